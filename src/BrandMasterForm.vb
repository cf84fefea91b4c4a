' Lists, adds, edits and soft-deletes brand records in a SQL Server Compact database, and checks
' the UserRights entry "brand_master" before each action. The grid loads on LoadGridWorker:
' LoadMainGrid shows a loading image and starts the worker, DoWork fills the shared dtGrid, and
' RunWorkerCompleted binds it and picks the grid or the no-records image. Save and delete each
' open their own connection and transaction, then call LoadMainGrid to refresh. The two existence
' checks share the form-level connection con. Closing can happen in two stages: FormClosing
' cancels while a load runs and sets closeRequested, and RunWorkerCompleted calls Close again when
' the load ends.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Text

Public Class BrandMasterForm
    'global variables section starts
    Dim connString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used by checkExistBrand and checkIfExistProduct, which each open it and close it again
    ''' before returning.
    ''' </summary>
    Dim con As SqlCeConnection = New SqlCeConnection(connString)
    ''' <summary>
    ''' Replaced on the worker thread in DoWork and read on the UI thread in RunWorkerCompleted, so
    ''' it must stay alive while a load runs.
    ''' </summary>
    Dim dtGrid As DataTable = New DataTable
    ''' <summary>
    ''' Holds the Id from hidden grid column 2 as a string. It starts as Nothing, and VB compares
    ''' Nothing equal to String.Empty, which the double-click handler relies on.
    ''' </summary>
    Public _selectedBrandId As String
    ''' <summary>
    ''' Trimmed brand-name text captured at load; Closing compares currentText against it to decide
    ''' whether to ask about discarding.
    ''' </summary>
    Dim initialText As StringBuilder = New StringBuilder
    Dim currentText As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Set by FormClosing when a close is put off behind a running load, and cleared by
    ''' RunWorkerCompleted.
    ''' </summary>
    Dim closeRequested As Boolean = False
    'global variables section ends

    ' main form load section starts
    Private Sub frmbrandmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without View rights the form closes from inside Load and no grid load is started.
        If Not UserRights.IsAllowed("brand_master", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Close()
            Exit Sub
        End If
        ' Captured before the user types, so any later non-blank text counts as an unsaved change.
        initialText.Append(Trim(BrandNameBox.Text))
        LoadMainGrid()
    End Sub

    ' this function load grid data from Database
    Private Sub LoadGridWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        ' Runs off the UI thread, so it opens its own connection instead of con and touches no
        ' controls. It never reads CancellationPending, so a cancel request does not cut the load
        ' short.
        Using conn As New SqlCeConnection(connString)
            Using cmd As New SqlCeCommand("SELECT BrandName, Id from BrandMaster WHERE Deleted = 0 Order By Id Desc", conn)
                Using da As New SqlCeDataAdapter(cmd)
                    ' A fresh table on each run, so the grid binds to a new source instead of rows
                    ' appended to the old one.
                    dtGrid = New DataTable()
                    da.Fill(dtGrid)
                End Using
            End Using
        End Using
    End Sub

    Private Sub LoadGridWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        ' This is the second half of a put-off close. The flag is cleared afterwards so later
        ' loads show the grid normally, as does this one when the user stays at the discard prompt.
        If closeRequested Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            ' By now IsBusy is false, so FormClosing lets this close through. The Closing handler
            ' may still ask about discarding, and if the user answers No the form stays open and
            ' the grid is shown below.
            Close()
            closeRequested = False
            ' A completed close disposes the form, so the controls below must not be touched.
            If Me.IsDisposed Then Exit Sub
        End If
        LoadingImage.Visible = False
        ' An empty result, for example when every brand is soft-deleted, shows the no-records
        ' image instead of the grid.
        If dtGrid.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            BrandGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            BrandGrid.Visible = True
        End If
        BrandGrid.RowTemplate.Height = 35
        BrandGrid.DataSource = dtGrid
        BrandGrid.ClearSelection()
        ' Column 1 holds BrandName and column 2 the Id read by the row handlers; column 0 is
        ' filled with serial numbers in RowPrePaint.
        BrandGrid.Columns(2).Visible = False
    End Sub

    Public Sub LoadMainGrid()
        ' A second request during a load is refused rather than queued, so a save made then shows
        ' this message and the grid is not refreshed.
        If Not Me.LoadGridWorker.IsBusy Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            BrandGrid.Visible = False
            Me.LoadGridWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ' this function serial id in grid view
    Private Sub BrandGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles BrandGrid.RowPrePaint
        ' Writes a 1-based serial into column 0 only when it differs: row index 0 shows 1, row
        ' index 4 shows 5.
        If e.RowIndex >= 0 AndAlso Not Equals(BrandGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then BrandGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    'click event to enable right click menu
    Private Sub BrandGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles BrandGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form by subtracting the
            ' form location and fixed offsets of 5 and 23 pixels.
            Dim p As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim q As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim point As New Point(p, q)
            RowContextMenu.Show(Me, point)
            ' The edit and delete actions read this id later.
            _selectedBrandId = BrandGrid.Rows(e.RowIndex).Cells(2).Value.ToString()
        End If
    End Sub

    ' lost focus event formats the brand name
    Private Sub BrandNameBox_LostFocus(sender As Object, e As EventArgs) Handles BrandNameBox.LostFocus
        ' Same normalisation as in the save path, so the user sees the stored form of the name
        ' after leaving the box.
        Me.BrandNameBox.Text = AppUtilities.ToTitleCase(Trim(Me.BrandNameBox.Text))
    End Sub

    'save button click section starts
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If Not UserRights.IsAllowed("brand_master", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Normalised again here because Ctrl+S or Enter can save without the box ever losing
        ' focus.
        BrandNameBox.Text = AppUtilities.ToTitleCase(Trim(BrandNameBox.Text))
        Dim brandname As String = Trim(BrandNameBox.Text)
        If brandname = "" Then
            MessageBox.Show("Brand name is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            BrandNameBox.Focus()
            Exit Sub
        End If

        ' The confirmation prompt appears only when the dashboard's ConfirmActions setting is on.
        If My.Forms.DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to save brand name '" + brandname + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Duplicate test on the normalised name against non-deleted rows only, so a name whose row
        ' was soft-deleted can be added again.
        If checkExistBrand(brandname) Then
            MessageBox.Show("Brand name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            BrandNameBox.Focus()
            Exit Sub
        End If

        Dim cmdtext As String = String.Empty
        cmdtext += "INSERT INTO BrandMaster (BrandName, CreatedBy, CreatedOn) "
        cmdtext += "VALUES (@BrandName, @CreatedBy, @CreatedOn)"
        ' A separate connection and transaction; the rollback below undoes a failed insert.
        Using sqlConnection As New SqlCeConnection(connString)
            sqlConnection.Open()
            Dim sqlTransaction = sqlConnection.BeginTransaction()
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = sqlTransaction
                    .Connection = sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = cmdtext
                    With .Parameters
                        .AddWithValue("@BrandName", brandname)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                        ' CommitMode.Immediate flushes the change to the database file at commit
                        ' time.
                        sqlTransaction.Commit(CommitMode.Immediate)
                        sqlConnection.Close()
                        MessageBox.Show(String.Format("Brand Name '{0}' Added Successfully!!", brandname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("Brand name '{0}' added successfully", brandname), "User", "Brand Master Save")
                        ' Clearing the box makes the text match the captured initial text again,
                        ' so closing does not prompt for discard after a save.
                        BrandNameBox.Text = ""
                        BrandNameBox.Focus()
                        LoadMainGrid()
                    Catch ex As Exception
                        Try
                            ' If the rollback itself throws, the error is logged and the method
                            ' leaves before the generic error message below.
                            sqlTransaction.Rollback()
                        Catch exRollback As Exception
                            DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Brand Master Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Brand Master Save")
                    End Try
                End With
            End Using
        End Using

    End Sub
    'save button click section ends

    ' Check Existing Brand
    Public Function checkExistBrand(ByVal brandName As String) As Boolean
        ' Opens the shared connection. Both branches close the reader and the connection before
        ' returning, and any matching row means the name is taken.
        con.Open()
        Dim out As Boolean
        Dim strq As String = "select BrandName from BrandMaster where BrandName = @BrandName and Deleted = 0"
        Dim cmd As SqlCeCommand = New SqlCeCommand(strq, con)
        cmd.Parameters.AddWithValue("BrandName", brandName)
        Dim rdr As SqlCeDataReader = cmd.ExecuteReader()
        If (rdr.Read()) Then
            rdr.Close()
            con.Close()
            out = True
        Else
            rdr.Close()
            con.Close()
            out = False
        End If
        Return out
    End Function

    ' keyboard shortcuts: Escape closes the form, Ctrl+S saves, PageDown moves to the grid
    Private Sub frmbrandmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' PerformClick sends the shortcut through the same rights, validation and duplicate
            ' checks as a mouse click.
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            BrandGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ' click section of edit & delete menu starts
    ' this function edit particular record on user click or chosing from menu
    Private Sub EditBrandItem_Click(sender As Object, e As EventArgs) Handles EditBrandItem.Click
        ' Checks Update rights first, then refuses brands still referenced by active products.
        If Not UserRights.IsAllowed("brand_master", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If checkIfExistProduct(_selectedBrandId) Then
            MessageBox.Show("Oops!! You cannot edit brand which is in use and linked with products/services!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Only one edit window is shown at a time; it is owned by this form.
        If Not My.Forms.BrandEditForm.Visible Then My.Forms.BrandEditForm.Show(Me)
    End Sub

    ' this function edit particular record on user click or chosing from menu
    Private Sub BrandGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles BrandGrid.KeyDown
        ' Enter takes the id from the current row. Here the product-link check comes before the
        ' rights check.
        If e.KeyCode = Keys.Enter AndAlso BrandGrid.CurrentCell.RowIndex >= 0 Then
            _selectedBrandId = BrandGrid.Rows(BrandGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
            If checkIfExistProduct(_selectedBrandId) Then
                MessageBox.Show("Oops!! You cannot edit brand which is in use and linked with products/services!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not My.Forms.BrandEditForm.Visible Then
                If Not UserRights.IsAllowed("brand_master", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    _selectedBrandId = BrandGrid.Rows(BrandGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
                    My.Forms.BrandEditForm.Show(Me)
                End If
            End If
            ' Marks the key handled so the grid does not also act on Enter.
            e.Handled = True
        End If
        If e.KeyCode = Keys.Delete AndAlso BrandGrid.CurrentCell.RowIndex >= 0 Then
            _selectedBrandId = BrandGrid.Rows(BrandGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
            ' Passes the current row's Id and BrandName; deletePermenant tests _selectedBrandId,
            ' which was just set to the same Id.
            deletePermenant(_selectedBrandId, BrandGrid.Rows(BrandGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Deletes only after every gate passes: no linked active product, Delete rights, confirmation,
    ''' then a passcode when an approval code is set. The record is flagged, not removed.
    ''' </summary>
    Private Sub deletePermenant(ByVal id As String, ByVal brandName As String)
        If checkIfExistProduct(_selectedBrandId) Then
            MessageBox.Show("Oops!! You cannot delete brand which is in use and linked with products/services!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not UserRights.IsAllowed("brand_master", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Button2 is the default, so pressing Enter at this prompt answers No.
        If MessageBox.Show("Are you sure to delete brand name '" + brandName + "'?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' With a non-empty dashboard ApprovalCode, the PasscodeForm dialog must return OK before
        ' the update runs.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim fd As New PasscodeForm
            Dim dr As DialogResult = fd.ShowDialog()
            If dr <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        Dim cmdtext As String = String.Empty
        ' Soft delete: the row stays but Deleted is set, so the grid load and the duplicate check
        ' both skip it afterwards.
        cmdtext += "UPDATE BrandMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using sqlConnection As New SqlCeConnection(connString)
            sqlConnection.Open()
            Dim sqlTransaction = sqlConnection.BeginTransaction()
            Using cmd As New SqlCeCommand
                With cmd
                    .Transaction = sqlTransaction
                    .Connection = sqlConnection
                    .CommandType = CommandType.Text
                    .CommandText = cmdtext
                    With .Parameters
                        .AddWithValue("@Id", id)
                        .AddWithValue("@Deleted", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                        sqlTransaction.Commit(CommitMode.Immediate)
                        sqlConnection.Close()
                        MessageBox.Show(String.Format("Brand Name '{0}' Deleted Successfully!!", brandName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("Brand name '{0}' deleted successfully", brandName), "User", "Brand Master Delete")
                        ' Refreshes so the deleted brand drops out of the grid.
                        LoadMainGrid()
                    Catch ex As Exception
                        Try
                            sqlTransaction.Rollback()
                        Catch exRollback As Exception
                            DatabaseLogging.LogEvent(exRollback.ToString.Substring(0, 250), "Error", "Brand Master Delete RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then con.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Brand Master Delete")
                    End Try
                End With
            End Using
        End Using

    End Sub

    ' this function also edit particular record on user click or chosing from menu
    Private Sub BrandGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles BrandGrid.CellDoubleClick
        ' Does nothing until a row has been clicked once; after that CellClick, which fires before
        ' the double-click, has stored that row's id for the product-link check.
        If _selectedBrandId = String.Empty Then Exit Sub
        If BrandGrid.CurrentCell.RowIndex >= 0 Then
            If checkIfExistProduct(_selectedBrandId) Then
                MessageBox.Show("Oops!! You cannot edit brand which is in use and linked with products/services!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not My.Forms.BrandEditForm.Visible Then
                If Not UserRights.IsAllowed("brand_master", "Update") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Re-reads the id from the current row just before opening the edit window.
                _selectedBrandId = BrandGrid.Rows(BrandGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
                My.Forms.BrandEditForm.Show(Me)
            End If
        End If
    End Sub

    ' this function deletes particular record on user click or chosing from menu
    Private Sub DeleteBrandItem_Click(sender As Object, e As EventArgs) Handles DeleteBrandItem.Click
        ' The context-menu delete uses the current row rather than the id stored by CellClick.
        If BrandGrid.CurrentCell.RowIndex >= 0 Then
            _selectedBrandId = BrandGrid.Rows(BrandGrid.CurrentCell.RowIndex).Cells(2).Value.ToString()
            deletePermenant(_selectedBrandId, BrandGrid.Rows(BrandGrid.CurrentCell.RowIndex).Cells(1).Value.ToString())
        End If
    End Sub

    Private Sub frmbrandmaster_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BrandNameBox.Focus()
    End Sub

    Private Sub BrandNameBox_KeyDown(sender As Object, e As KeyEventArgs) Handles BrandNameBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs before FormClosing. It rebuilds currentText from the box and compares it with
    ''' initialText to decide whether to ask about discarding changes.
    ''' </summary>
    Private Sub frmbrandmaster_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        currentText.Clear()
        currentText.Append(Trim(BrandNameBox.Text))
        If AppUtilities.AreStringBuildersDifferent(initialText, currentText) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                ' Answering No cancels the close, whatever started it.
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        ' While a load runs, FormClosing will put the close off. The fields stay alive because
        ' RunWorkerCompleted still reads dtGrid and reruns this handler.
        If LoadGridWorker.IsBusy Then Exit Sub
        ' Drops references only on a close that is not being put off.
        dtGrid = Nothing
        _selectedBrandId = Nothing
        currentText = Nothing
        initialText = Nothing
    End Sub

    Private Sub BrandMasterForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancels the close, records the request and disables the form until RunWorkerCompleted
        ' closes it.
        If LoadGridWorker.IsBusy Then
            closeRequested = True
            If (LoadGridWorker.IsBusy) Then
                ' DoWork ignores the cancel request, so the load finishes and its completion
                ' handler performs the close.
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any non-deleted ProductMaster row references the brand Id. It uses the
    ''' shared con, and the Finally block closes the reader and the connection even if the query
    ''' throws.
    ''' </summary>
    Public Function checkIfExistProduct(ByVal brandId As String) As Boolean
        con.Open()
        Dim flag As Boolean
        Dim rdr As SqlCeDataReader = Nothing
        Try
            Dim strq = "Select Brand from ProductMaster where Brand = @Id and Deleted = 0"
            Dim cmd As SqlCeCommand = New SqlCeCommand(strq, con)
            cmd.Parameters.AddWithValue("Id", brandId)
            rdr = cmd.ExecuteReader()

            If (rdr.Read()) Then
                rdr.Close()
                con.Close()
                flag = True
            Else
                rdr.Close()
                con.Close()
                flag = False
            End If
        Finally
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            If con.State <> ConnectionState.Closed Then con.Close()
        End Try
        Return flag
    End Function

End Class
