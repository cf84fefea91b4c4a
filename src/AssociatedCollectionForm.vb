' Lets the user pick and order two comma-separated lists of store item ids, one in a category
' token editor and one in a bundle token editor, both offered from the non-deleted rows of
' OnlineStoreItems. A caller sets _tokenIds, _bundleIds and _subscriptionLevel before showing the
' form, and on load the ids of items marked deleted are stripped from both lists before they
' become the editors' values. Category tokens can be reordered by dragging: MouseDown records the
' hit, MouseMove starts the drag with it, and DragDrop rebuilds the id string. Save copies both
' editor values back into the Friend fields and closes with OK, unless the subscription level is
' 0, 1 or 2.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors.ViewInfo

Public Class AssociatedCollectionForm
    Private _connectionString As String = BillingData.GetConnectionString()
    Private _connection As New SqlCeConnection(_connectionString)
    Friend _statusText As String = String.Empty
    ''' <summary>
    ''' Holds the ItemId and ItemName of every non-deleted item and is filled once, by
    ''' LoadItemTokens.
    ''' </summary>
    Private _itemTable As New DataTable
    Friend _subscriptionLevel As Integer = 0
    Friend _bundleIds As String = String.Empty
    Friend _tokenIds As String = String.Empty
    ''' <summary>
    ''' Set on every MouseDown, so MouseMove starts a drag only when the press began on a token.
    ''' </summary>
    Private _hitInfo As TokenEditHitInfo

    Private Sub AssociatedCollectionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        CategoryTokenEdit.AllowDrop = True
        ' Attached here rather than through a Handles clause, so every token removal in the
        ' category editor first asks the user to confirm.
        AddHandler CategoryTokenEdit.Properties.TokenRemoving, AddressOf CategoryTokenEdit_TokenRemoving
        ' The tokens are loaded before the values are assigned, so the editors already hold the id
        ' and name pairs that those values refer to.
        LoadItemTokens()
        Me.CategoryTokenEdit.EditValue = RemoveDeletedItemIds(_tokenIds)
        Me.BundleTokenEdit.EditValue = RemoveDeletedItemIds(_bundleIds)
    End Sub

    ''' <summary>
    ''' Blanks each entry whose trimmed text equals a deleted ItemId, then joins and collapses the
    ''' empty slots; for example "3, 7, 9" with 7 deleted becomes "3,, 9" and then "3, 9". A blanked
    ''' first or last entry leaves a leading or trailing comma.
    ''' </summary>
    Public Function RemoveDeletedItemIds(ByVal selitemid As String) As String
        Dim dtload As New DataTable
        Using dbc1 As New SqlCeConnection(_connectionString)
            Using dbcmd1 As New SqlCeCommand("SELECT ItemId from OnlineStoreItems WHERE Deleted = 1 Order By Id ASC", dbc1)
                Using dbda1 = New SqlCeDataAdapter(dbcmd1)
                    dbda1.Fill(dtload)
                End Using
            End Using
        End Using

        Dim arr() As String = selitemid.Split(","c)
        For Each datax As String In arr
            For Each dr As DataRow In dtload.Rows
                If Trim(datax) = dr("ItemId").ToString() Then
                    ' Array.IndexOf finds the first element equal to this text, so with duplicates
                    ' each pass blanks the next remaining copy.
                    arr(Array.IndexOf(arr, datax)) = ""
                    Exit For
                End If
            Next
        Next
        selitemid = String.Join(",", arr)
        ' The second replace handles gaps that kept the space after the comma.
        selitemid = selitemid.Replace(",,", ",")
        selitemid = selitemid.Replace(", ,", ",")
        Return selitemid
    End Function

    Private Sub LoadItemTokens()
        Using dbc As New SqlCeConnection(_connectionString)
            Using dbcmd As New SqlCeCommand("SELECT ItemId, ItemName from OnlineStoreItems WHERE Deleted = 0 Order By Id ASC", dbc)
                Using dbda = New SqlCeDataAdapter(dbcmd)
                    dbda.Fill(_itemTable)
                End Using
            End Using
        End Using
        CategoryTokenEdit.Properties.BeginUpdate()
        BundleTokenEdit.Properties.BeginUpdate()
        For Each dr As DataRow In _itemTable.Rows
            ' Rows with a null name get no token in either editor.
            If Not dr("ItemName") Is DBNull.Value Then
                CategoryTokenEdit.Properties.Tokens.AddToken(dr("ItemName").ToString(), dr("ItemId").ToString())
                BundleTokenEdit.Properties.Tokens.AddToken(dr("ItemName").ToString(), dr("ItemId").ToString())
            End If
        Next

        CategoryTokenEdit.Properties.EndUpdate()
        CategoryTokenEdit.Properties.ShowDropDown = True

        BundleTokenEdit.Properties.EndUpdate()
        BundleTokenEdit.Properties.ShowDropDown = True

    End Sub

    Private Sub CategoryTokenEdit_DragDrop(sender As Object, e As DragEventArgs) Handles CategoryTokenEdit.DragDrop

        ' This is the hit info that MouseMove passed to DoDragDrop.
        Dim draggedHit As TokenEditHitInfo = CType(e.Data.GetData(GetType(TokenEditHitInfo)), TokenEditHitInfo)
        CategoryTokenEdit.GetTokenList()
        ' The drop position comes in screen coordinates and must be converted to the editor's
        ' client area before the hit test.
        Dim targetHit As TokenEditHitInfo = CategoryTokenEdit.CalcHitInfo(CategoryTokenEdit.PointToClient(New Point(e.X, e.Y)))

        '---------------------------------------------------------------
        '               Condition 1
        '               Simple Sorting
        '--------------------------------------------------------------

        If Not targetHit.InToken And targetHit.InEditorRect Then
            ' A drop on free space in the editor moves the dragged id to the end: every other
            ' entry is kept in order and the dragged id is appended, so "4,7,9" with 4 dragged
            ' becomes "7,9,4". Entries are compared with Val, so spaces do not matter.
            Dim items As String() = CategoryTokenEdit.EditValue.Split(","c)
            Dim getstr As String = String.Empty

            For Each ies As String In items
                If Not Val(ies) = Val(draggedHit.Token.Value.ToString) Then
                    getstr = getstr & Trim(ies) & ","
                End If
            Next
            getstr = getstr & draggedHit.Token.Value.ToString()

            If getstr.EndsWith(",") Then
                Dim lastcommaindex As Integer = getstr.LastIndexOf(",")
                getstr = getstr.Substring(0, lastcommaindex)
            End If

            ' Collapses empty entries left in the incoming value.
            getstr = getstr.Replace(",,", ",")
            getstr = Trim(getstr)
            If getstr.EndsWith(",") Then
                Dim getlastindex As Integer = getstr.LastIndexOf(",")
                getstr = getstr.Substring(0, getlastindex)
            End If
            CategoryTokenEdit.EditValue = getstr

            '---------------------------------------------------------------
            '               Condition 2
            '               Insert In Between
            '--------------------------------------------------------------

        ElseIf targetHit.InToken AndAlso Not targetHit.Token.Value.ToString() = draggedHit.Token.Value.ToString() Then
            Dim tokOffset As Integer = targetHit.HitPoint.X
            Dim startTok As Integer = targetHit.TokenInfo.Bounds.X
            Dim endTok As Integer = targetHit.TokenInfo.Bounds.X + targetHit.TokenInfo.Bounds.Width

            Dim startDistance As Integer = tokOffset - startTok
            Dim endDistance As Integer = endTok - tokOffset
            Dim storestring As String = CategoryTokenEdit.EditValue
            ' The dragged id is blanked rather than removed, so the other entries keep their
            ' positions and the target index found below still matches splitstring.
            storestring = String.Join(",", Array.ConvertAll(Of String, String)(storestring.Split(","c), Function(entry As String) If(Trim(entry) = draggedHit.Token.Value.ToString(), "", entry)))
            Dim splitstring() As String = storestring.Split(","c)
            Dim splitstringarraypos As Integer = 0
            ' Finds the index of the target token; if none matches, the index runs past the end
            ' and the dragged id is never reinserted.
            For Each getdata As String In splitstring
                If Val(getdata) = Val(targetHit.Token.Value.ToString) Then
                    Exit For
                Else
                    splitstringarraypos = splitstringarraypos + 1
                End If
            Next

            Dim getstr As String = String.Empty
            Dim c As Integer = 0
            ' Writes the dragged id just before the target entry. For example, "4,7,9" with 9
            ' dropped on 7 gives splitstring ["4","7",""], target index 1, and then "4,9,7,,"
            ' because the blank slot still adds a comma.
            For Each ies As String In splitstring
                If c = splitstringarraypos Then
                    getstr = getstr & Trim(draggedHit.Token.Value.ToString()) & ","
                End If

                If Not Val(ies) = Val(draggedHit.Token.Value.ToString) Then
                    getstr = getstr & Trim(ies) & ","
                End If
                c = c + 1
            Next

            ' Both trailing-comma trims are needed: in the example above the first one turns
            ' "4,9,7,," into "4,9,7," and the second one gives "4,9,7".
            If getstr.EndsWith(",") Then
                Dim lastcommaindex As Integer = getstr.LastIndexOf(",")
                getstr = getstr.Substring(0, lastcommaindex)
            End If

            getstr = getstr.Replace(",,", ",")
            getstr = Trim(getstr)
            If getstr.EndsWith(",") Then
                Dim getlastindex As Integer = getstr.LastIndexOf(",")
                getstr = getstr.Substring(0, getlastindex)
            End If
            CategoryTokenEdit.EditValue = getstr
        End If
    End Sub

    Private Sub CategoryTokenEdit_DragOver(sender As Object, e As DragEventArgs) Handles CategoryTokenEdit.DragOver
        ' Without a Move effect the editor would refuse the drop.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub CategoryTokenEdit_DragEnter(sender As Object, e As DragEventArgs) Handles CategoryTokenEdit.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub CategoryTokenEdit_MouseMove(sender As Object, e As MouseEventArgs) Handles CategoryTokenEdit.MouseMove
        ' Bitwise test, so the drag starts while the left button is held, even if other buttons
        ' are held as well.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left AndAlso _hitInfo IsNot Nothing AndAlso _hitInfo.InToken Then
            CategoryTokenEdit.DoDragDrop(_hitInfo, DragDropEffects.Move)
        End If
    End Sub

    Private Sub CategoryTokenEdit_MouseDown(sender As Object, e As MouseEventArgs) Handles CategoryTokenEdit.MouseDown
        _hitInfo = CategoryTokenEdit.CalcHitInfo(e.Location)
    End Sub

    Private Sub CategoryTokenEdit_EditValueChanged(sender As Object, e As EventArgs) Handles CategoryTokenEdit.EditValueChanged
        UpdateCategoryCount()
    End Sub

    ''' <summary>
    ''' Counts the entries whose Val is above zero, so blanks and non-numeric text are not counted.
    ''' </summary>
    Private Sub UpdateCategoryCount()
        Dim storecount As Integer = 0
        Dim s() As String = CategoryTokenEdit.EditValue.Split(","c)
        For Each f As String In s
            If Val(f) > 0 Then
                storecount = storecount + 1
            End If
        Next
        CountLabel.Text = storecount & " / 20"
    End Sub

    Private Sub CategoryTokenEdit_TokenRemoving(sender As Object, e As DevExpress.XtraEditors.TokenEditTokenRemovingEventArgs)
        ' Answering No cancels the removal and the token stays.
        Dim dr As Integer = MessageBox.Show(String.Format("Are you sure to remove item '{0}' from this collection?", e.Token.Description), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dr = DialogResult.No Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same counting rule as UpdateCategoryCount, shown against 3.
    ''' </summary>
    Private Sub BundleTokenEdit_EditValueChanged(sender As Object, e As EventArgs) Handles BundleTokenEdit.EditValueChanged
        Dim bundlecount As Integer = 0
        Dim s() As String = BundleTokenEdit.EditValue.Split(","c)
        For Each f As String In s
            If Val(f) > 0 Then
                bundlecount = bundlecount + 1
            End If
        Next
        BundleCountLabel.Text = bundlecount & " / 3"
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Levels 0 to 2 are refused before anything is copied, so the caller's fields keep their
        ' earlier values; any other level, including a negative one, may save.
        If _subscriptionLevel = 0 OrElse _subscriptionLevel = 1 OrElse _subscriptionLevel = 2 Then
            MessageBox.Show("This feature is not available in your subscription!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' These fields are how the caller reads back the chosen ids after an OK result.
        _tokenIds = CategoryTokenEdit.EditValue
        _bundleIds = Me.BundleTokenEdit.EditValue
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub AssociatedCollectionForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Me.Dispose()
    End Sub

End Class
