' Creates or edits one row of the OnlineStoreCollections table: a name, an optional display order,
' five visibility flags and a comma-separated list of item ids held in a token editor. On load it
' fills the editor's choices from items whose Deleted flag is 0. When _collectionId is set, it
' then reads that row and strips the ids of deleted items from its list. Dragging inside the token
' editor reorders the id string: MouseDown records the token under the cursor, MouseMove starts
' the drag with it, and DragDrop rebuilds the list. Saving checks the subscription level and
' required fields, then runs an INSERT or UPDATE in a transaction and closes with DialogResult.OK.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.ViewInfo
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class CollectionEditForm
    ''' <summary>
    ''' Connection string shared by every method; Fillfields uses the form-level conex built from
    ''' it, while the other methods open their own connections.
    ''' </summary>
    Dim conset As String = BillingData.GetConnectionString()
    Dim conex As New SqlCeConnection(conset)
    ''' <summary>
    ''' Empty means a new collection, so saving inserts; otherwise it is the Id of the row to load
    ''' and update. Nothing in this class assigns it, so it must be set before the form loads.
    ''' </summary>
    Friend _collectionId As String = String.Empty
    ''' <summary>
    ''' Holds ItemId and ItemName of the items that are not deleted, filled once by binditems.
    ''' </summary>
    Dim gridtablecat As New DataTable
    ''' <summary>
    ''' Only the value 3 allows saving; the default 0 blocks it.
    ''' </summary>
    Friend _subscriptionLevel As Integer = 0
    ''' <summary>
    ''' Set on every MouseDown and sent as the drag payload from MouseMove; DragDrop reads it back
    ''' as the dragged token.
    ''' </summary>
    Private hitInfo As TokenEditHitInfo

    Private Sub CollectionEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.ItemsTokenEdit.AllowDrop = True
        AddHandler Me.ItemsTokenEdit.Properties.TokenRemoving, AddressOf TokenEdit1_TokenRemoving

        ' Tokens are added before Fillfields assigns the stored list to EditValue, so the stored
        ' ids have matching tokens when shown.
        binditems()
        If _collectionId <> String.Empty Then
            Fillfields(_collectionId)
        End If
    End Sub
    ''' <summary>
    ''' Reads the row with the given Id; if none exists, every field stays blank and the title
    ''' becomes " - Collection".
    ''' </summary>
    Private Sub Fillfields(ByVal colid As String)
        conex.Open()
        Dim query As String = "Select * from OnlineStoreCollections where Id = @Id"
        Dim command As SqlCeCommand = New SqlCeCommand(query, conex)
        command.Parameters.AddWithValue("@Id", colid)
        Dim rd As SqlCeDataReader = command.ExecuteReader
        If rd.Read Then
            If rd("DisplayOrder") IsNot DBNull.Value Then
                DisplayOrderTextBox.Text = rd("DisplayOrder").ToString
            End If
            If rd("CollectionName") IsNot DBNull.Value Then
                NameTextBox.Text = rd("CollectionName").ToString
            End If

            ' ItemColl is a comma-separated string of ItemId values; it is cleaned of deleted
            ' items before being shown.
            If rd("ItemColl") IsNot DBNull.Value Then
                ItemsTokenEdit.EditValue = RemoveUnavailableItems(CStr(rd("ItemColl")))
            End If

            ' Each flag treats a NULL column the same as False, leaving its checkbox unchecked.
            If rd("ShowOnHome") IsNot DBNull.Value Then
                If CBool(rd("ShowOnHome")) Then
                    ShowOnHomeCheckBox.Checked = True
                Else
                    ShowOnHomeCheckBox.Checked = False
                End If
            Else
                ShowOnHomeCheckBox.Checked = False
            End If

            If rd("ShowOnCart") IsNot DBNull.Value Then
                If CBool(rd("ShowOnCart")) Then
                    ShowOnCartCheckBox.Checked = True
                Else
                    ShowOnCartCheckBox.Checked = False
                End If
            Else
                ShowOnCartCheckBox.Checked = False
            End If

            If rd("ShowOnDetail") IsNot DBNull.Value Then
                If CBool(rd("ShowOnDetail")) Then
                    ShowOnDetailCheckBox.Checked = True
                Else
                    ShowOnDetailCheckBox.Checked = False
                End If
            Else
                ShowOnDetailCheckBox.Checked = False
            End If

            If rd("ShowOnSearch") IsNot DBNull.Value Then
                If CBool(rd("ShowOnSearch")) Then
                    ShowOnSearchCheckBox.Checked = True
                Else
                    ShowOnSearchCheckBox.Checked = False
                End If
            Else
                ShowOnSearchCheckBox.Checked = False
            End If

            If rd("Enabled") IsNot DBNull.Value Then
                If CBool(rd("Enabled")) Then
                    EnabledCheckBox.Checked = True
                Else
                    EnabledCheckBox.Checked = False
                End If
            Else
                EnabledCheckBox.Checked = False
            End If
        End If
        rd.Close()
        conex.Close()
        Me.Text = NameTextBox.Text & " - Collection"

    End Sub
    ''' <summary>
    ''' Loads the ItemIds of deleted items, blanks each list part that matches one after trimming,
    ''' then collapses the doubled commas left behind. Example: "3,7,9" with item 7 deleted becomes
    ''' "3,,9" after the Replace, then "3,9".
    ''' </summary>
    Public Function RemoveUnavailableItems(ByVal itemcol As String) As String
        Dim gridtablepfi As New DataTable
        Using conper As New SqlCeConnection(conset)
            Using cmdper As New SqlCeCommand("SELECT ItemId from OnlineStoreItems WHERE Deleted = 1 Order By Id ASC", conper)
                Using aper As New SqlCeDataAdapter(cmdper)
                    aper.Fill(gridtablepfi)
                End Using
            End Using
        End Using

        'removing permanently deleted items from the collection
        Dim parts() As String = itemcol.Split(","c)
        ' Every part is compared with every deleted id, so the work grows with parts times deleted
        ' rows.
        For Each part As String In parts
            For Each pfidr As DataRow In gridtablepfi.Rows
                If Trim(part) = pfidr("ItemId").ToString Then
                    itemcol = itemcol.Replace(part, "")
                End If
            Next
        Next
        'removing unwanted commas
        itemcol = itemcol.Replace(",,", ",")
        ' Covers lists written with a space after each comma, where a blanked part leaves ", ,".
        itemcol = itemcol.Replace(", ,", ",")

        Return itemcol
    End Function
    ''' <summary>
    ''' Adds one token per item, with the name as its description and the ItemId as its value; rows
    ''' with a NULL name get no token.
    ''' </summary>
    Private Sub binditems()

        Using conser As New SqlCeConnection(conset)
            Using cmdser As New SqlCeCommand("SELECT ItemId, ItemName from OnlineStoreItems WHERE Deleted = 0 Order By Id ASC", conser)
                Using aser As New SqlCeDataAdapter(cmdser)
                    aser.Fill(gridtablecat)
                End Using
            End Using
        End Using

        ' BeginUpdate and EndUpdate wrap the additions so the token list is rebuilt once rather
        ' than per token.
        ItemsTokenEdit.Properties.BeginUpdate()
        For Each rowcat As DataRow In gridtablecat.Rows
            If rowcat("ItemName") IsNot DBNull.Value Then
                ItemsTokenEdit.Properties.Tokens.AddToken(rowcat("ItemName").ToString, rowcat("ItemId").ToString)
            End If
        Next
        ItemsTokenEdit.Properties.EndUpdate()
        ItemsTokenEdit.Properties.ShowDropDown = True
    End Sub

    ''' <summary>
    ''' containerTokenInfo is the token picked up at MouseDown; the local hitInfo, which hides the
    ''' field, describes the drop point.
    ''' </summary>
    Private Sub ItemsTokenEdit_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles ItemsTokenEdit.DragDrop
        Dim containerTokenInfo As TokenEditHitInfo = CType(e.Data.GetData(GetType(TokenEditHitInfo)), TokenEditHitInfo)
        Dim hitInfo As TokenEditHitInfo = ItemsTokenEdit.CalcHitInfo(ItemsTokenEdit.PointToClient(New Point(e.X, e.Y)))
        ' Dropped on empty editor space: the dragged id moves to the end. Example: "4,5,6"
        ' dragging 4 keeps "5,6," and appends "4", giving "5,6,4".
        If Not hitInfo.InToken And hitInfo.InEditorRect Then
            Dim collect() As String = ItemsTokenEdit.EditValue.Split(","c)
            Dim msg As String = String.Empty
            For Each part As String In collect
                ' Val compares the parts as numbers, so " 5" equals "5", and empty or non-numeric
                ' parts count as 0.
                If Val(part) <> Val(containerTokenInfo.Token.Value.ToString) Then
                    msg += Trim(part) & ","
                End If
            Next
            msg += containerTokenInfo.Token.Value.ToString

            ' Strip a trailing comma, collapse doubled commas, trim and strip again, so the stored
            ' list does not end in a comma.
            If msg.EndsWith(",") Then
                Dim pos As Integer = msg.LastIndexOf(",")
                msg = msg.Substring(0, pos)
            End If
            msg = msg.Replace(",,", ",")

            msg = Trim(msg)
            If msg.EndsWith(",") Then
                Dim pos As Integer = msg.LastIndexOf(",")
                msg = msg.Substring(0, pos)
            End If
            ItemsTokenEdit.EditValue = msg
            Exit Sub
        End If
        ' Dropped on another token: the dragged id is placed just before that token. Example:
        ' "4,5,6" dragging 6 onto 4 gives "4,5," after removal, then "6,4,5,," from the loop, and
        ' "6,4,5" after the trims.
        If hitInfo.InToken Then
            Dim msg As String = ItemsTokenEdit.EditValue

            ' The id is first removed together with its following comma, then bare, which covers
            ' both a middle and a last position.
            If msg.Contains(containerTokenInfo.Token.Value.ToString & ",") Then
                msg = msg.Replace(containerTokenInfo.Token.Value.ToString & ",", "")
            End If

            If msg.Contains(containerTokenInfo.Token.Value.ToString) Then
                msg = msg.Replace(containerTokenInfo.Token.Value.ToString, "")
            End If
            Dim collect() As String = msg.Split(","c)

            ' counter ends as the position of the target token in the remaining list.
            Dim counter As Integer = 0
            For Each part As String In collect

                If Val(part) = Val(hitInfo.Token.Value.ToString) Then
                    Exit For
                Else
                    counter += 1
                End If
            Next

            Dim s As String = String.Empty

            Dim no As Integer = 0
            For Each part As String In collect
                ' Writing the dragged id before the part at that position puts it to the left of
                ' the target.
                If no = counter Then
                    s += Trim(containerTokenInfo.Token.Value.ToString) & ","
                End If

                ' Skipping parts equal to the dragged id keeps it from appearing twice.
                If Val(part) <> Val(containerTokenInfo.Token.Value.ToString) Then
                    s += Trim(part) & ","
                End If

                no += 1
            Next

            If s.EndsWith(",") Then
                Dim pos As Integer = s.LastIndexOf(",")
                s = s.Substring(0, pos)
            End If
            s = s.Replace(",,", ",")

            s = Trim(s)
            If s.EndsWith(",") Then
                Dim pos As Integer = s.LastIndexOf(",")
                s = s.Substring(0, pos)
            End If
            ItemsTokenEdit.EditValue = s
        End If
    End Sub

    Private Sub ItemsTokenEdit_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ItemsTokenEdit.DragOver
        ' Move is reported on both enter and over so the editor accepts the drop anywhere inside
        ' it.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub ItemsTokenEdit_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles ItemsTokenEdit.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub ItemsTokenEdit_MouseMove(sender As Object, e As MouseEventArgs) Handles ItemsTokenEdit.MouseMove
        ' Any movement with the left button held starts a drag that carries the hit info from the
        ' last MouseDown.
        If ((e.Button And MouseButtons.Left) = MouseButtons.Left) Then
            ItemsTokenEdit.DoDragDrop(hitInfo, DragDropEffects.Move)
        End If
    End Sub

    Private Sub ItemsTokenEdit_MouseDown(sender As Object, e As MouseEventArgs) Handles ItemsTokenEdit.MouseDown
        hitInfo = ItemsTokenEdit.CalcHitInfo(e.Location)
    End Sub

    Private Sub ItemsTokenEdit_EditValueChanged(sender As Object, e As EventArgs) Handles ItemsTokenEdit.EditValueChanged
        ' Keeps the count label in step with every change to the list, including drag reorders and
        ' Fillfields.
        countnum()
    End Sub
    ''' <summary>
    ''' Counts the parts whose numeric value is above 0, so empty pieces are skipped. Example:
    ''' "3,,9" shows "2 / 40".
    ''' </summary>
    Private Sub countnum()
        Dim itemcount As Integer = 0
        Dim parts() As String = ItemsTokenEdit.EditValue.Split(","c)
        For Each part As String In parts
            If Val(part) > 0 Then
                itemcount += 1
            End If
        Next
        CountLabel.Text = itemcount & " / 40"
    End Sub
    Private Sub TokenEdit1_TokenRemoving(ByVal sender As Object, ByVal e As TokenEditTokenRemovingEventArgs)
        ' Answering No cancels the removal and keeps the token.
        If MessageBox.Show(String.Format("Are you sure to remove item '{0}' from this collection?", (CType(e, TokenEditTokenRemovedEventArgs)).Token.Description), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            e.Cancel = True
        End If
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        'subscription checking
        If _subscriptionLevel <> 3 Then
            MessageBox.Show("This feature is not available in your subscription!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'check field entry
        Dim nomCat As String = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
        Dim itemlist As String = ItemsTokenEdit.EditValue

        ' Both error icons are refreshed on each attempt, so fixing one field hides its icon. The
        ' message box appears only when ConfirmActions is on.
        If Trim(NameTextBox.Text) = "" OrElse itemlist = "" Then
            If Trim(NameTextBox.Text) = "" Then
                NameErrorIcon.Visible = True
            Else
                NameErrorIcon.Visible = False
            End If
            If itemlist = "" Then
                ItemErrorIcon.Visible = True
            Else
                ItemErrorIcon.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        Else
            ItemErrorIcon.Visible = False
            NameErrorIcon.Visible = False
        End If
        'check confirmation
        If _collectionId = String.Empty Then
            If (My.Forms.DashboardForm.ConfirmActions = True AndAlso MessageBox.Show(String.Format("Are you sure to save collection '{0}'?", nomCat), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then Exit Sub
        Else
            If (My.Forms.DashboardForm.ConfirmActions = True AndAlso MessageBox.Show(String.Format("Are you sure to update collection '{0}'?", nomCat), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then Exit Sub
        End If
        Dim display As String = String.Empty
        Dim onsearch As Boolean = False
        Dim ondetail As Boolean = False
        Dim onhome As Boolean = False
        Dim oncart As Boolean = False
        Dim isEnabled As Boolean = False

        ' A blank display order is saved as NULL, not as an empty string.
        If Trim(DisplayOrderTextBox.Text) <> "" Then
            display = Trim(DisplayOrderTextBox.Text)
        End If
        If EnabledCheckBox.Checked = True Then
            isEnabled = True
        End If
        If ShowOnCartCheckBox.Checked = True Then
            oncart = True
        End If
        If ShowOnDetailCheckBox.Checked = True Then
            ondetail = True
        End If
        If ShowOnHomeCheckBox.Checked = True Then
            onhome = True
        End If
        If ShowOnSearchCheckBox.Checked = True Then
            onsearch = True
        End If

        Dim query As String = String.Empty

        ' New collections insert a row; existing ones update the row matching _collectionId.
        If _collectionId = String.Empty Then
            query += "INSERT INTO OnlineStoreCollections (CollectionName, ItemColl, ShowOnHome, ShowOnCart, ShowOnDetail, ShowOnSearch, Enabled, Sync, DisplayOrder) "
            query += "VALUES (@CollectionName, @ItemColl, @ShowOnHome, @ShowOnCart, @ShowOnDetail, @ShowOnSearch, @Enabled, @Sync, @DisplayOrder)"
        Else
            query = "Update OnlineStoreCollections set CollectionName = @CollectionName, ItemColl = @ItemColl, ShowOnHome = @ShowOnHome, ShowOnCart = @ShowOnCart, ShowOnDetail = @ShowOnDetail, ShowOnSearch = @ShowOnSearch, Enabled = @Enabled, Sync = @Sync, DisplayOrder = @DisplayOrder where Id = @Id"
        End If

        Using con As New SqlCeConnection(conset)
            con.Open()
            Dim savingTransaction As SqlCeTransaction = con.BeginTransaction()
            Using comm As New SqlCeCommand()
                With comm
                    .Transaction = savingTransaction
                    .Connection = con
                    .CommandType = CommandType.Text
                    .CommandText = query
                    ' @Id is bound in both cases, but only the UPDATE text refers to it.
                    .Parameters.AddWithValue("@Id", _collectionId)
                    .Parameters.AddWithValue("@CollectionName", nomCat)
                    If display = String.Empty Then
                        .Parameters.AddWithValue("@DisplayOrder", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@DisplayOrder", display)
                    End If
                    If itemlist = String.Empty Then
                        .Parameters.AddWithValue("@ItemColl", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ItemColl", itemlist)
                    End If
                    If oncart = True Then
                        .Parameters.AddWithValue("@ShowOnCart", True)
                    Else
                        .Parameters.AddWithValue("@ShowOnCart", False)
                    End If
                    If ondetail = True Then
                        .Parameters.AddWithValue("@ShowOnDetail", True)
                    Else
                        .Parameters.AddWithValue("@ShowOnDetail", False)
                    End If
                    If onhome = True Then
                        .Parameters.AddWithValue("@ShowOnHome", True)
                    Else
                        .Parameters.AddWithValue("@ShowOnHome", False)
                    End If
                    If onsearch = True Then
                        .Parameters.AddWithValue("@ShowOnSearch", True)
                    Else
                        .Parameters.AddWithValue("@ShowOnSearch", False)
                    End If
                    ' Sync is set to True on every save, whether insert or update.
                    .Parameters.AddWithValue("@Sync", True)
                    If isEnabled = True Then
                        .Parameters.AddWithValue("@Enabled", True)
                    Else
                        .Parameters.AddWithValue("@Enabled", False)
                    End If
                End With
                Try
                    comm.ExecuteNonQuery()
                    ' CommitMode.Immediate flushes the commit to the database file before the
                    ' success message is shown.
                    savingTransaction.Commit(CommitMode.Immediate)
                    con.Close()
                    MessageBox.Show(String.Format("Collection '{0}' Saved Successfully!!", nomCat), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' DialogResult.OK lets the caller tell a completed save from a cancelled
                    ' dialog.
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Catch rb As Exception
                    ' If the rollback itself fails, that error is logged and the method returns
                    ' without logging the original exception.
                    Try
                        savingTransaction.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Store Coll Save RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conex.State = ConnectionState.Open Then conex.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Logs the first 250 characters of the exception text under a fixed source
                    ' tag.
                    DatabaseLogging.LogEvent(rb.ToString.Substring(0, 250), "Error", "Store Coll Save")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub
    Private Sub CollectionEditForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()
    End Sub

    Private Sub CollectionEditForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then ' control + S
            ' Ctrl+S goes through the Save button, so the same subscription, field and
            ' confirmation checks apply.
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub DisplayOrderTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DisplayOrderTextBox.KeyPress
        ' Key presses for which AppUtilities.IsNumericKeyAllowed returns False are discarded
        ' before they reach the text box.
        If AppUtilities.IsNumericKeyAllowed(sender, e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub
End Class
