' Manages tax groups (name, HSN/SAC code, CGST, SGST, IGST and cess rates) kept in the GroupMaster
' table of a SQL Server Compact database. It lists the groups, adds new ones and soft-deletes
' them, and hands edits to GroupEditForm. The list loads on a BackgroundWorker that fills
' BeforeLoadDT off the UI thread, and the completion handler binds it to the grid; every reload
' goes through RefreshGroupList, so only one load runs at a time. Unsaved changes are found by
' comparing two StringBuilder snapshots of the input boxes. A close requested while a load is
' running is put off until that load completes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Text

Public Class GroupMasterForm
    '============START VARIABLE DECLARATION

    Dim ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by GroupNameExists and GroupIsInUse, which open it and close it
    ''' again on every call.
    ''' </summary>
    Dim SQL As SqlCeConnection = New SqlCeConnection(ConnectionString)
    ''' <summary>
    ''' Replaced by the worker on each load and bound as the grid's DataSource; the Closing handler
    ''' sets it to Nothing only when no load is running.
    ''' </summary>
    Dim BeforeLoadDT As DataTable = New DataTable

    ''' <summary>
    ''' Set from the grid's hidden Id column just before the edit form opens or a delete runs. It is
    ''' public, so code outside this form can read it.
    ''' </summary>
    Public SelectedGroupId As String

    ''' <summary>
    ''' Snapshot of the trimmed input boxes, taken at load (after any prefill) and again after a
    ''' handoff save. It is the baseline that closing compares against.
    ''' </summary>
    Dim DataWasModified As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Snapshot of the same boxes in the same order, taken when the form is closing.
    ''' </summary>
    Dim DefaultDataWasModified As StringBuilder = New StringBuilder

    ''' <summary>
    ''' Set by FormClosing when a close arrives during a list load; the completion handler then
    ''' retries the close and resets it.
    ''' </summary>
    Dim IsSaveClicked As Boolean = False
    ''' <summary>
    ''' True only when the group name was prefilled through DashboardForm. A successful save then
    ''' reports back and closes instead of clearing the form.
    ''' </summary>
    Dim IsDBInfoFromOtherForm As Boolean = False
    ''' <summary>
    ''' Holds the prefilled name. While it is non-empty, the grid's click, double-click and key
    ''' handlers do nothing.
    ''' </summary>
    Dim TempID As String = String.Empty
    Dim typeofpopulate As String = String.Empty

    '============END VARIABLE DECLARATION

#Region "START EVENTS"
    'START LOADING FORM EVENTS

    Private Sub frmgroupmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the executable's own icon as the form icon.
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Without View rights the form closes straight from Load, before the snapshot is taken or
        ' the list loads.
        If UserRights.IsAllowed("group_master", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If


        ' Another form can open this one prefilled through DashboardForm. The handoff is cleared at
        ' once so a later opening starts empty. TempID stays set, and that turns off editing and
        ' deleting from the grid.
        If DashboardForm.DocumentType = "Group" Then
            _txtgroupname.Text = DashboardForm.DocumentNumber
            TempID = DashboardForm.DocumentNumber

            DashboardForm.DocumentType = ""
            DashboardForm.DocumentNumber = ""

            IsDBInfoFromOtherForm = True
        End If

        ' The cess box can only be used and tabbed into when cess is turned on globally; when it
        ' is off, the box stays empty and Val saves a cess rate of 0.
        If DashboardForm.GstCessEnabled = True Then
            _txtcess.Enabled = True
            _txtcess.TabStop = True
        Else
            _txtcess.Enabled = False
            _txtcess.TabStop = False
        End If


        ' Taken after the prefill, so a prefilled name alone does not count as an unsaved change
        ' when closing.
        GetAddDataWasModified()
        RefreshGroupList()
    End Sub

    ''' <summary>
    ''' Builds the baseline snapshot. Values are joined with no separator, so only changes to the
    ''' combined text are detected; for example, name "Ab" with HSN "C" matches name "A" with HSN
    ''' "bC".
    ''' </summary>
    Private Sub GetAddDataWasModified()

        DataWasModified.Clear()
        DataWasModified.Append(Trim(_txtgroupname.Text))
        DataWasModified.Append(Trim(_txtcgstrate.Text))
        DataWasModified.Append(Trim(_txtsgstrate.Text))
        DataWasModified.Append(Trim(_txtigstrate.Text))
        DataWasModified.Append(Trim(_txthsn.Text))
        DataWasModified.Append(Trim(_txtcess.Text))
    End Sub

    ''' <summary>
    ''' Builds the closing-time snapshot. The order must match GetAddDataWasModified, because
    ''' AreStringBuildersDifferent compares the two builders.
    ''' </summary>
    Private Sub GetDefaultDataIsModified()

        DefaultDataWasModified.Clear()

        DefaultDataWasModified.Append(Trim(_txtgroupname.Text))
        DefaultDataWasModified.Append(Trim(_txtcgstrate.Text))
        DefaultDataWasModified.Append(Trim(_txtsgstrate.Text))
        DefaultDataWasModified.Append(Trim(_txtigstrate.Text))
        DefaultDataWasModified.Append(Trim(_txthsn.Text))
        DefaultDataWasModified.Append(Trim(_txtcess.Text))
    End Sub

    '---------------------------------------------------------------------------------------------
    Public Sub RefreshGroupList()
        ' Only one load may run at a time; a second request is refused with a warning rather than
        ' queued, so the grid is not reloaded in that case.
        If Not Me.BackgroundLoadGrid.IsBusy Then
            ' The loading image replaces the grid until the completion handler decides which of
            ' the grid or the no-records image to show.
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            Me.BackgroundLoadGrid.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread, so it touches no controls; it only replaces BeforeLoadDT, which the
    ''' completion handler binds on the UI thread.
    ''' </summary>
    Private Sub BackgroundLoadGrid_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Using con As New SqlCeConnection(ConnectionString)
            ' Soft-deleted rows are left out, and the newest groups (highest Id) come first. Id is
            ' selected so the grid can look up rows by it while the column stays hidden.
            Using cmd As New SqlCeCommand("SELECT GroupName, HSNCode, CGSTRate, SGSTRate, IGSTRate, Id, CessRate from GroupMaster WHERE Deleted = 0 Order By Id Desc", con)
                Using da As New SqlCeDataAdapter(cmd)
                    BeforeLoadDT = New DataTable
                    da.Fill(BeforeLoadDT)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the worker finishes. At that point the worker no longer reports
    ''' busy, so the retried close below is not put off again.
    ''' </summary>
    Private Sub BackgroundLoadGrid_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        ' FormClosing sets this flag when a list load is still running and cancels that close.
        ' This completion handler then finishes the close. The grid is bound only when the user
        ' keeps the form open at the discard prompt.
        If IsSaveClicked = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            IsSaveClicked = False
            ' If the retried close went through, the form is gone and its controls must not be
            ' touched.
            If Me.IsDisposed Then Exit Sub
        End If


        ImageLoading.Visible = False
        ' An empty result shows the no-records image, but the table is still bound below so the
        ' grid keeps its columns and the Id lookup still works.
        If BeforeLoadDT.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
        End If

        Me.DataGridView1.RowTemplate.Height = 35
        Me.DataGridView1.DataSource = BeforeLoadDT
        ' Clearing the selection means no row looks chosen until the user clicks one.
        Me.DataGridView1.ClearSelection()
        ' The Id column exists because the query selects it; it is hidden, yet it is still the key
        ' that edit and delete read.
        DataGridView1.Columns("Id").Visible = False
    End Sub
    'END LOADING FORM EVENTS

    '================================================================START EVENTS OPERATION HERE=======================================================================================
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        ' Writes the 1-based row number into the first cell, so row index 0 shows 1 and index 4
        ' shows 5. The value is written only when it differs, which keeps repaints from rewriting
        ' unchanged cells.
        If e.RowIndex >= 0 AndAlso Not Equals(DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DataGridView1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Any click on a data row opens the context menu and records that row's Id; header clicks (row
    ''' index -1) are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If TempID = String.Empty Then
            If e.RowIndex >= 0 Then
                ' Turns the screen mouse position into coordinates relative to the form, using
                ' fixed offsets, so the menu opens near the pointer.
                Dim iX As Integer = MousePosition.X - Me.Location.X - 5
                Dim iY As Integer = MousePosition.Y - Me.Location.Y - 23
                Dim p As Point = New System.Drawing.Point(iX, iY)
                Me.ContextMenuStrip1.Show(Me, p)
                ' The menu opens without blocking, so the Id is recorded before the user can
                ' choose Modify from it.
                SelectedGroupId = DataGridView1.Rows(e.RowIndex).Cells("Id").Value.ToString
            End If
        End If

    End Sub

    Private Sub txtgroupname_LostFocus(sender As Object, e As EventArgs) Handles _txtgroupname.LostFocus
        ' Normalises the name as the user leaves the box; save applies the same normalisation
        ' again before the duplicate check.
        _txtgroupname.Text = AppUtilities.ToTitleCase(Trim(_txtgroupname.Text))
    End Sub

    ''' <summary>
    ''' Save sequence: Add rights, required name, HSN lookup, optional confirmation, duplicate-name
    ''' check, then the insert in a transaction. Each failed step returns before anything is
    ''' written.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles _btnsave.Click
        If UserRights.IsAllowed("group_master", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A blank or whitespace-only name shows the error marker and focuses the box. The insert
        ' sits only in the Else branch, so nothing is saved whether or not the alert is shown.
        If Trim(_txtgroupname.Text) = "" Then
            If Trim(_txtgroupname.Text) = "" Then
                ErrorGroup.Visible = True
                _txtgroupname.Focus()
            Else
                ErrorGroup.Visible = False
            End If
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ErrorGroup.Visible = False
            ' Both the HSN and the name are normalised before the name is used for the
            ' confirmation, the duplicate check and the insert.
            _txthsn.Text = _txthsn.Text.ToUpper
            _txtgroupname.Text = (AppUtilities.ToTitleCase(Trim(_txtgroupname.Text)))
            Dim GroupBoxName As String = Trim(_txtgroupname.Text)

            If Trim(_txthsn.Text) <> "" Then
                ' An HSN code is checked only when it is non-empty and PairTable has been
                ' populated. An unknown code can still be saved if the user answers Yes.
                If PairTable.IsPopulated = True Then
                    If PairTable.HasKey(Trim(_txthsn.Text)) = False Then
                        If MessageBox.Show(String.Format("Oops!! It seems that entered HSN/SAC code is invalid. Do you want to continue?", GroupBoxName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            _txthsn.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If


            ' Confirmation is asked only when DashboardForm.ConfirmActions is on; otherwise the
            ' save goes ahead without a prompt.
            If DashboardForm.ConfirmActions = True Then
                If MessageBox.Show(String.Format("Are you sure to save group '{0}' ?", GroupBoxName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
                    Exit Sub
                End If
            End If

            ' Because the name was title-cased above, names that differ only in letter case reach
            ' this check in the same form. Soft-deleted groups are not counted, so their names can
            ' be reused.
            If GroupNameExists(GroupBoxName) = True Then
                MessageBox.Show("Group name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                _txtgroupname.Focus()
                Exit Sub
            End If

            ' Drops a trailing dot from the CGST entry; for example "12." becomes "12". Replace
            ' removes every dot, but this branch only runs when the text ends in one.
            If Trim(_txtcgstrate.Text).EndsWith(".") Then
                _txtcgstrate.Text = Trim(_txtcgstrate.Text).Replace(".", "")
            End If

            Dim HSN As String = Trim(_txthsn.Text)
            ' Val reads the leading number and gives 0 for empty or non-numeric text, so blank
            ' rates are stored as "0". The Double result is turned into a string for the
            ' parameter.
            Dim CGSTRate As String = Val(Trim(_txtcgstrate.Text))
            Dim SGSTRate As String = Val(Trim(_txtsgstrate.Text))
            Dim IGSTRate As String = Val(Trim(_txtigstrate.Text))
            Dim CessRate As String = Val(Trim(_txtcess.Text))
            Dim queryAdd As String = String.Empty
            queryAdd += "INSERT INTO GroupMaster (GroupName, HSNCode, CGSTRate, SGSTRate, IGSTRate, CessRate, CreatedBy, CreatedOn) "
            queryAdd += "VALUES (@GroupName, @HSNCode, @CGSTRate, @SGSTRate, @IGSTRate, @CessRate, @CreatedBy, @CreatedOn)"

            Using connection As New SqlCeConnection(ConnectionString)
                connection.Open()

                ' The insert runs on its own connection inside a transaction, so a failure can be
                ' rolled back without leaving a partial row.
                Dim SQLCETransaction As SqlCeTransaction = connection.BeginTransaction()
                Using cmd As New SqlCeCommand
                    cmd.Transaction = SQLCETransaction
                    cmd.Connection = connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = queryAdd

                    With cmd
                        .Parameters.AddWithValue("@GroupName", GroupBoxName)
                        .Parameters.AddWithValue("@HSNCode", HSN)
                        .Parameters.AddWithValue("@CGSTRate", CGSTRate)
                        .Parameters.AddWithValue("@SGSTRate", SGSTRate)
                        .Parameters.AddWithValue("@IGSTRate", IGSTRate)
                        .Parameters.AddWithValue("@CessRate", CessRate)
                        ' The creator column is filled with Defaults.CompanyName, and the time
                        ' with the local clock.
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        Try
                            cmd.ExecuteNonQuery()
                            ' CommitMode.Immediate writes the commit to the database file before
                            ' returning.
                            SQLCETransaction.Commit(CommitMode.Immediate)
                            connection.Close()
                            MessageBox.Show(String.Format("Group '{0}' Added Successfully !!", GroupBoxName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("Group '{0}' added successfully", GroupBoxName), "User", "Group Master Save")

                            ' When the form was opened with a prefilled name, the saved name is
                            ' handed back through DashboardForm as "Group Added". The snapshot is
                            ' retaken first so the close does not prompt about discarding data.
                            If IsDBInfoFromOtherForm = True Then
                                GetAddDataWasModified()
                                DashboardForm.DocumentType = "Group Added"
                                DashboardForm.DocumentNumber = GroupBoxName
                                Me.Close()
                            End If

                            ' Empties the boxes and reloads the list so the new group appears at
                            ' the top.
                            ClearControls()
                        Catch ex As Exception
                            ' If the rollback itself fails, only that failure is logged and shown,
                            ' and the method returns before the original error is logged.
                            Try
                                SQLCETransaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Group Master RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            ' The insert used its own connection; this only closes the shared
                            ' field connection if it was left open.
                            If SQL.State = ConnectionState.Open Then
                                SQL.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Logs only the first 250 characters of the exception text.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Group Master Save")
                            Exit Try
                        End Try
                    End With
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Exact match on GroupName among rows that are not deleted. It opens the shared connection, so
    ''' it must not be called while that connection is already open.
    ''' </summary>
    Public Function GroupNameExists(ByVal Name As String) As Boolean
        SQL.Open()

        Dim qString As String = "Select GroupName from GroupMaster where GroupName = @GroupName and Deleted = 0"
        Dim cmd As SqlCeCommand = New SqlCeCommand(qString, SQL)

        cmd.Parameters.AddWithValue("GroupName", Name)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader

        If reader.Read Then
            reader.Close()
            Me.SQL.Close()
            Return True
        Else
            reader.Close()
            Me.SQL.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Clears every input and reloads the list; the unsaved-change baseline is not retaken here.
    ''' </summary>
    Private Sub ClearControls()
        _txtgroupname.Text = ""
        _txthsn.Text = ""
        _txtcgstrate.Text = ""
        _txtsgstrate.Text = ""
        _txtigstrate.Text = ""
        _txtcess.Text = ""
        _txtgroupname.Focus()
        RefreshGroupList()
    End Sub

    Private Sub frmgroupmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form (still subject to the discard prompt), Ctrl+S runs the normal
        ' save path, and PageDown moves focus to the grid.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf (e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control) Then
            _btnsave.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            Me.DataGridView1.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txthsn_LostFocus(sender As Object, e As EventArgs) Handles _txthsn.LostFocus
        ' HSN codes are kept in upper case; save does this again before its lookup.
        _txthsn.Text = _txthsn.Text.ToUpper
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ModifyParticularToolStripMenuItem.Click
        If UserRights.IsAllowed("group_master", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Opens the edit form only if it is not already visible. It is shown with this form as its
        ' owner, after SelectedGroupId was set by the cell click.
        If GroupEditForm.Visible = False Then
            GroupEditForm.Show(Me)
            Exit Sub
        End If
    End Sub

    Private Sub frmgroupmaster_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Takes the current values and compares them with the baseline from load; any difference
        ' asks whether to discard.
        GetDefaultDataIsModified()

        If AppUtilities.AreStringBuildersDifferent(DataWasModified, DefaultDataWasModified) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If

        ' Kept while the list loads, because the close is retried once the load ends.
        If BackgroundLoadGrid.IsBusy Then Exit Sub
        ' Releases the list and snapshots only on a close that is not being put off for a running
        ' load.
        BeforeLoadDT = Nothing

        SelectedGroupId = Nothing
        DefaultDataWasModified = Nothing
        DataWasModified = Nothing
    End Sub

    Private Sub txthsn_KeyDown(sender As Object, e As KeyEventArgs) Handles _txthsn.KeyDown
        ' Enter on HSN, the last box in the Enter chain, triggers save.
        If e.KeyCode = Keys.Enter Then
            _btnsave.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub txtgroupname_KeyDown(sender As Object, e As KeyEventArgs) Handles _txtgroupname.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from name to CGST and then to HSN. SGST and IGST are skipped because
            ' they are filled from CGST.
            _txtcgstrate.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtcgstrate_KeyDown(sender As Object, e As KeyEventArgs) Handles _txtcgstrate.KeyDown
        If e.KeyCode = Keys.Enter Then
            _txthsn.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtcgstrate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _txtcgstrate.KeyPress
        ' Accepts only digits, control keys such as Backspace, and a dot.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            ' A second dot is refused.
            If _txtcgstrate.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If _txtcgstrate.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                'to prevent more than 3 digit after decimal safely
                If _txtcgstrate.Text.Length - _txtcgstrate.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub txtigstrate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _txtigstrate.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            If _txtigstrate.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If _txtigstrate.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                'to prevent more than 2 digit after decimal safely
                If _txtigstrate.Text.Length - _txtigstrate.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub txtsgstrate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _txtsgstrate.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            If _txtsgstrate.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If _txtsgstrate.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                'to prevent more than 2 digit after decimal safely
                If _txtsgstrate.Text.Length - _txtsgstrate.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub txtcgstrate_TextChanged(sender As Object, e As EventArgs) Handles _txtcgstrate.TextChanged
        ' SGST is kept equal to CGST and IGST to twice CGST; for example, CGST "9" gives SGST "9"
        ' and IGST "18", and "2.5" gives "2.5" and "5".
        _txtsgstrate.Text = CDec(Val(_txtcgstrate.Text)) * 1
        _txtigstrate.Text = CDec(Val(_txtcgstrate.Text)) * 2

        ' A zero or empty CGST clears both derived boxes instead of showing 0.
        If Val(_txtcgstrate.Text) * 2 = 0 Then
            _txtigstrate.Text = ""
            _txtsgstrate.Text = ""
        End If
        ' Values above 999 reset CGST to "0". Setting the text runs this handler again, which
        ' clears SGST and IGST; the lines after it then set both to "0".
        If Val(_txtcgstrate.Text) > 999 Then
            _txtcgstrate.Text = "0"
            _txtcgstrate.Select(_txtcgstrate.Text.Length, 0)
            _txtsgstrate.Text = CDec(Val(_txtcgstrate.Text)) * 1
            _txtigstrate.Text = CDec(Val(_txtcgstrate.Text)) * 2
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        ' Grid editing and deleting are off while a prefilled name is in use.
        If TempID = String.Empty Then
            ' Enter opens the edit form for the current row if Update is allowed. The key is
            ' consumed either way, so the grid does not move to the next row.
            If e.KeyCode = Keys.Enter AndAlso DataGridView1.CurrentCell.RowIndex >= 0 Then
                If GroupEditForm.Visible = False Then
                    If UserRights.IsAllowed("group_master", "Update") = False Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        SelectedGroupId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells("Id").Value.ToString
                        GroupEditForm.Show(Me)
                    End If
                End If
                e.Handled = True
            End If
            If e.KeyCode = Keys.Delete AndAlso DataGridView1.CurrentCell.RowIndex >= 0 Then
                SelectedGroupId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells("Id").Value.ToString
                ' The second cell's value is passed as the name shown in the prompt and written to
                ' the log.
                Delete_Click(SelectedGroupId, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value.ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Soft delete: the in-use check, Delete rights, a confirmation that defaults to No, and an
    ''' optional passcode must all pass before the row's Deleted flag is set. The row stays in the
    ''' table but disappears from the list and from the duplicate-name check.
    ''' </summary>
    Private Sub Delete_Click(IDs As String, name As String)
        ' Reads the SelectedGroupId field, which each caller sets just before calling.
        If GroupIsInUse(SelectedGroupId) = True Then
            MessageBox.Show("Oops!! You cannot delete group which is in use and linked with products/services!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        If UserRights.IsAllowed("group_master", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(String.Format("Are you sure to delete group '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", name), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Exit Sub
        End If

        ' A passcode dialog is required only when DashboardForm.ApprovalCode is set; cancelling it
        ' leaves the row untouched.
        If DashboardForm.ApprovalCode <> String.Empty Then
            If New PasscodeForm().ShowDialog() <> DialogResult.OK Then Return
        End If

        Dim QueryUpdate As String = String.Empty
        ' The same parameters fill UpdatedBy and UpdatedOn; CreatedBy and CreatedOn are left as
        ' they were.
        QueryUpdate += "UPDATE GroupMaster SET Deleted = @Deleted, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using connection As New SqlCeConnection(ConnectionString)
            connection.Open()

            Dim SQLCETransaction As SqlCeTransaction = connection.BeginTransaction()
            Using cmd As New SqlCeCommand
                cmd.Transaction = SQLCETransaction
                cmd.Connection = connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = QueryUpdate

                With cmd
                    .Parameters.AddWithValue("@Id", SelectedGroupId)
                    .Parameters.AddWithValue("@Deleted", True)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        cmd.ExecuteNonQuery()
                        SQLCETransaction.Commit(CommitMode.Immediate)
                        connection.Close()
                        MessageBox.Show(String.Format("Group '{0}' Deleted Successfully!!", name), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("Group '{0}' deleted successfully", name), "User", "Group Master Delete")
                        ' Reloads the list so the deleted group disappears from the grid.
                        RefreshGroupList()
                    Catch ex As Exception
                        Try
                            ' A failed rollback is logged under its own source and ends the method
                            ' before the original error is logged.
                            SQLCETransaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Group Master Delete RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        ' The update ran on its own connection; this only closes the shared field
                        ' connection if it was left open.
                        If SQL.State = ConnectionState.Open Then
                            SQL.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Group Master Delete")
                        Exit Try
                    End Try
                End With
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Same Update-rights gate as pressing Enter, but it uses the current cell rather than the
    ''' clicked cell's arguments.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If TempID = String.Empty Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                If GroupEditForm.Visible = False Then
                    If UserRights.IsAllowed("group_master", "Update") = False Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    SelectedGroupId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells("Id").Value.ToString
                    GroupEditForm.Show(Me)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Uses the grid's current row for both the Id and the displayed name.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If DataGridView1.CurrentCell.RowIndex >= 0 Then
            SelectedGroupId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells("Id").Value.ToString
            Delete_Click(SelectedGroupId, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    Private Sub frmgroupmaster_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown, because controls cannot take focus reliably before the form is
        ' visible.
        _txtgroupname.Focus()
    End Sub

    Private Sub frmgroupmaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While a load is running, the close is cancelled, the form is disabled and the flag is
        ' set; the completion handler re-enables the form and closes it.
        If Me.BackgroundLoadGrid.IsBusy = True Then
            IsSaveClicked = True
            If BackgroundLoadGrid.IsBusy Then
                BackgroundLoadGrid.CancelAsync()
                ' Disable the form until the background operation is cancelled
                e.Cancel = True
                Me.Enabled = False
            End If
            Exit Sub
        End If

    End Sub

    Private Sub txtcess_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _txtcess.KeyPress
        ' Same key filter as the GST boxes: digits, control keys and a single dot.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            If _txtcess.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If _txtcess.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                'to prevent more than 2 digit after decimal safely
                If _txtcess.Text.Length - _txtcess.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub txtcess_TextChanged(sender As Object, e As EventArgs) Handles _txtcess.TextChanged
        ' Cess above 100 is reset to "100" and the caret moved to the end; for example, typing
        ' "150" becomes "100".
        If Val(_txtcess.Text) > 100 Then
            _txtcess.Text = "100"
            _txtcess.Select(_txtcess.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Looks for any non-deleted ProductMaster row whose GroupName column equals the given value.
    ''' It opens the shared connection, like GroupNameExists.
    ''' </summary>
    Public Function GroupIsInUse(ByVal idnumber As String) As Boolean
        SQL.Open()

        Dim qString As String = "Select GroupName from ProductMaster where GroupName = @Id and Deleted = 0"
        Dim cmd As SqlCeCommand = New SqlCeCommand(qString, SQL)

        cmd.Parameters.AddWithValue("Id", idnumber)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader

        If reader.Read Then
            reader.Close()
            Me.SQL.Close()
            Return True
        Else
            reader.Close()
            Me.SQL.Close()
            Return False
        End If
    End Function

    'END EVENTS----------------

#End Region

End Class
