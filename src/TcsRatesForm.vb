' Maintains the TCS rate list: rows from the TCSRates table are shown in a grid, new name and rate
' pairs are inserted, and a rate can be deleted after several checks. Saving, deleting and opening
' the form all end in LoadRates, which starts LoadWorker. DoWork fills the dt field, and
' RunWorkerCompleted binds dt to the grid and switches between the loading, empty and grid views.
' TcsNameExists and TcsInUse share the sqlconn field, opening it and closing it within each call,
' while the load, insert and delete each use their own connection. If the user closes the form
' during a load, the close waits until the worker finishes, using the isClose flag.
Imports System.Data.SqlServerCe

Public Class TcsRatesForm
    Dim conString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by TcsNameExists and TcsInUse, and it must be closed when they are entered because
    ''' opening an already open connection throws.
    ''' </summary>
    Dim sqlconn As New SqlCeConnection(conString)
    ''' <summary>
    ''' Replaced by DoWork on the worker thread and read in RunWorkerCompleted, which runs after the
    ''' worker has finished writing it.
    ''' </summary>
    Dim dt As New DataTable
    Dim sb As New System.Text.StringBuilder
    Dim sbi As New System.Text.StringBuilder
    ''' <summary>
    ''' Set when a close is deferred because a load is running; RunWorkerCompleted checks it first
    ''' and closes the form instead of binding data.
    ''' </summary>
    Dim isClose As Boolean = False

    Private Sub TcsRatesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Without View rights the form closes before any load is started.
        If UserRights.IsAllowed("tcs_master", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        LoadRates()
    End Sub

    Private Sub LoadWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        ' This local connection hides the sqlconn field, so the background query never touches the
        ' connection used by the UI-thread lookups.
        Using sqlconn As New SqlCeConnection(conString)
            Using command As New SqlCeCommand("SELECT TcsName, TcsRate, Id from TCSRates Order By Id Desc", sqlconn)
                Using da As New SqlCeDataAdapter(command)
                    ' A fresh table on each run keeps rows from a previous load from piling up in
                    ' the new result.
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using
    End Sub

    Private Sub LoadWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' A deferred close takes priority, so no binding is done on a form that is about to go
        ' away.
        If isClose = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            isClose = False
            Return
        End If
        LoadingImage.Visible = False
        ' An empty result swaps the grid for the no-records image, but the empty table is still
        ' bound below.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            RatesGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            RatesGrid.Visible = True
        End If

        RatesGrid.RowTemplate.Height = 35
        RatesGrid.DataSource = dt
        RatesGrid.ClearSelection()
        ' Index 3 is the Id column: cell 0 holds the row number written in RowPrePaint, and the
        ' delete paths read cells 1 and 3 as name and Id.
        RatesGrid.Columns(3).Visible = False
    End Sub
    Sub LoadRates()
        ' RunWorkerAsync throws if the worker is already running, so a second request is refused
        ' with a message instead.
        If LoadWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            RatesGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Private Sub RatesGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles RatesGrid.RowPrePaint
        ' Writes a 1-based serial number into cell 0, so row index 0 shows 1. The value is written
        ' only when it differs, so the paint that follows a write does not trigger yet another
        ' write.
        If e.RowIndex >= 0 AndAlso Not Equals(RatesGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(RatesGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then RatesGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub
    Public _selectedTcsId As String
    Private Sub RatesGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RatesGrid.CellClick
        If (e.RowIndex >= 0) Then
            ' Converts the screen mouse position to a point relative to the form by subtracting
            ' the form's location and fixed offsets, so the menu opens near the click.
            Dim xp As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim yp As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim p As New Point(xp, yp)
            Me.RowContextMenu.Show(Me, p)
            ' DeleteMenuItem_Click overwrites this with the Id cell before deleting, so the value
            ' stored here is not the one used for the delete.
            _selectedTcsId = RatesGrid.Rows(e.RowIndex).Cells(2).Value.ToString
        End If
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Admin mode turns off saving entirely, before the rights check.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If UserRights.IsAllowed("tcs_master", "Add") = False Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        ' Val reads the leading number, so "abc" or "" gives 0 and is rejected, while "0.5"
        ' passes. Each field's error icon is set on its own, and when both fields are bad the
        ' focus ends on RateBox because it is set last.
        If Trim(NameBox.Text) = "" OrElse Val(RateBox.Text) <= 0 Then
            If Trim(NameBox.Text) = "" Then
                NameErrorIcon.Visible = True
                NameBox.Focus()
            Else
                NameErrorIcon.Visible = False
            End If
            If Val(RateBox.Text) <= 0 Then
                RateErrorIcon.Visible = True
                RateBox.Focus()
            Else
                RateErrorIcon.Visible = False
            End If

            ' The message appears only when ConfirmActions is on; otherwise the method ends
            ' quietly with just the error icons showing.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            NameErrorIcon.Visible = False
            RateErrorIcon.Visible = False
            Dim tn As String = Trim(NameBox.Text)
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show(String.Format("Are you sure to save TCS '{0}' ?", tn), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' The exact-name check runs after the confirmation and before any insert, so a
            ' duplicate is reported without touching the table.
            If TcsNameExists(tn) = True Then
                MessageBox.Show("TCS name already exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                NameBox.Focus()
                Exit Sub
            End If

            ' With at most one dot, as RateBox_KeyPress allows when typing, this only strips a
            ' trailing dot: "12." becomes "12".
            If Trim(RateBox.Text).EndsWith(".") Then
                RateBox.Text = Trim(RateBox.Text).Replace(".", "")
            End If
            Dim Val33 As String
            ' Val returns a Double that is stored in a String, so the rate is sent in its shortest
            ' numeric form: "12.50" becomes "12.5".
            Val33 = Val(Trim(RateBox.Text))


            Dim InsrtValTax As String = String.Empty
            InsrtValTax += "INSERT INTO TcsRates (TcsName, TcsRate, CreatedBy, CreatedOn) "
            InsrtValTax += "VALUES (@TcsName, @TcsRate, @CreatedBy, @CreatedOn)"
            ' The insert runs on its own connection and transaction, separate from the shared
            ' sqlconn field.
            Using connTrans As New SqlCeConnection(conString)
                connTrans.Open()
                Dim transaction As SqlCeTransaction
                transaction = connTrans.BeginTransaction()
                Using command As New SqlCeCommand()
                    command.Transaction = transaction
                    command.Connection = connTrans
                    command.CommandType = CommandType.Text
                    command.CommandText = InsrtValTax
                    With command
                        .Parameters.AddWithValue("@TcsName", tn)
                        .Parameters.AddWithValue("@TcsRate", Val33)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        command.ExecuteNonQuery()
                        ' CommitMode.Immediate writes the change to the database file at commit
                        ' time rather than later.
                        transaction.Commit(CommitMode.Immediate)
                        connTrans.Close()
                        MessageBox.Show(String.Format("TCS '{0}' Added Successfully !!", tn), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DatabaseLogging.LogEvent(String.Format("TCS '{0}' added successfully", tn), "User", "Tcs Master Save")
                        ' Clears both inputs and reloads the grid so the new rate appears.
                        EmptyData()
                    Catch ex As Exception
                        ' If the rollback itself fails, that failure is logged and the method
                        ' returns without logging the original error.
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Tcs Master RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Tcs Master Save")
                        Exit Sub
                    End Try
                End Using
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Returns True when at least one row has exactly this name. The shared connection is closed on
    ''' both return paths.
    ''' </summary>
    Public Function TcsNameExists(ByVal tcsname As String) As Boolean
        sqlconn.Open()
        Dim sql As String = "Select TcsName from TCSRates where TcsName = @TcsName"
        Dim cmd As New SqlCeCommand(sql, sqlconn)
        cmd.Parameters.AddWithValue("TcsName", tcsname)
        Dim dr As SqlCeDataReader
        dr = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            sqlconn.Close()
            Return True
        Else
            dr.Close()
            sqlconn.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Called only after a successful save, and it starts a fresh load through LoadRates.
    ''' </summary>
    Private Sub EmptyData()
        NameBox.Text = ""
        RateBox.Text = ""
        NameBox.Focus()
        LoadRates()
    End Sub

    Private Sub TcsRatesForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc closes the form, Ctrl+S saves through the button so all of its checks still run, and
        ' PageDown moves focus to the grid.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control = True Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
        If e.KeyCode = Keys.PageDown Then
            RatesGrid.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TcsRatesForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Drops references held by the form once it is closing.
        dt = Nothing
        _selectedTcsId = Nothing
        sbi = Nothing
        sb = Nothing
    End Sub

    Private Sub NameBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NameBox.KeyDown
        ' Enter moves from name to rate; Enter in RateBox then saves, so the form can be filled
        ' without a mouse.
        If e.KeyCode = Keys.Enter Then
            RateBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub RateBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RateBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub RateBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RateBox.KeyPress
        ' Only digits, control keys such as Backspace, and "." get through.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' A second dot is blocked, so "1.2" cannot become "1.2.".
        If RateBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If RateBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' Limits input to three decimals, based on the text and not the caret. For "12.345", 6
            ' minus 2 equals 4, so any further digit is rejected.
            If RateBox.Text.Length - RateBox.Text.IndexOf(".") = 4 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub RatesGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RatesGrid.KeyDown
        ' The Delete key uses the same path as the context menu: it reads the Id from cell 3 and
        ' the name from cell 1.
        If e.KeyCode = Keys.Delete AndAlso RatesGrid.CurrentCell.RowIndex >= 0 Then
            _selectedTcsId = RatesGrid.Rows(RatesGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
            DeleteTCS(_selectedTcsId, RatesGrid.Rows(RatesGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    Private Sub DeleteTCS(ByVal id As String, ByVal tcsname As String)
        ' Both callers set _selectedTcsId to the same value they pass as id. The in-use check runs
        ' before the rights check and the confirmation.
        If TcsInUse(_selectedTcsId) = True Then
            MessageBox.Show("Oops!! You cannot TCS which is in use and linked with invoice/bill!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If UserRights.IsAllowed("tcs_master", "Delete") = False Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        ' The default button is No, so pressing Enter in this dialog cancels the delete.
        If MessageBox.Show(String.Format("Are you sure to delete TCS '{0}'?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", tcsname), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' The passcode dialog appears only when an approval code is set; with no code the
            ' delete goes ahead right after confirmation.
            If My.Forms.DashboardForm.ApprovalCode = String.Empty OrElse (New PasscodeForm).ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim DelQuery As String = String.Empty
                DelQuery += "Delete From TCSRates WHERE Id = @Id"
                Using connTrans As New SqlCeConnection(conString)
                    connTrans.Open()
                    Dim transaction As SqlCeTransaction
                    transaction = connTrans.BeginTransaction()
                    Using command As New SqlCeCommand()
                        command.Transaction = transaction
                        command.Connection = connTrans
                        command.CommandType = CommandType.Text
                        command.CommandText = DelQuery
                        With command
                            .Parameters.AddWithValue("@Id", _selectedTcsId)
                        End With
                        Try
                            command.ExecuteNonQuery()
                            transaction.Commit(CommitMode.Immediate)
                            connTrans.Close()
                            MessageBox.Show(String.Format("TCS '{0}' Deleted Successfully!!", tcsname), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            DatabaseLogging.LogEvent(String.Format("TCS '{0}' deleted successfully", tcsname), "User", "TCS Master Delete")
                            ' Reloads the grid so the deleted row disappears.
                            LoadRates()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "TCS Master Delete RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "TCS Master Delete")
                            Exit Sub
                        End Try
                    End Using
                End Using
            End If
        End If
    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        ' A cell must be current; the Id and name are read from the same cells used by the Delete
        ' key.
        If RatesGrid.CurrentCell.RowIndex >= 0 Then
            _selectedTcsId = RatesGrid.Rows(RatesGrid.CurrentCell.RowIndex).Cells(3).Value.ToString
            DeleteTCS(_selectedTcsId, RatesGrid.Rows(RatesGrid.CurrentCell.RowIndex).Cells(1).Value.ToString)
        End If
    End Sub

    Private Sub TcsRatesForm_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' Focus moves to NameBox once the form is visible, so typing can start at once.
        NameBox.Focus()
    End Sub

    Private Sub TcsRatesForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When a load is running, the close is cancelled and the form disabled. RunWorkerCompleted
        ' then sees isClose, re-enables the form and closes it again; by then the worker is idle,
        ' so the second close goes through.
        If LoadWorker.IsBusy = True Then
            isClose = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks SaleInvoices first and ProductPurchases only when that finds nothing, returning True
    ''' on the first match. The first reader is closed before the second command runs on the same
    ''' connection.
    ''' </summary>
    Public Function TcsInUse(ByVal tcsname As String) As Boolean
        sqlconn.Open()
        Dim sql As String = "Select TCS from SaleInvoices where TCS = @TCS"
        Dim cmd As New SqlCeCommand(sql, sqlconn)
        cmd.Parameters.AddWithValue("TCS", tcsname)
        Dim dr As SqlCeDataReader
        dr = cmd.ExecuteReader
        If dr.Read Then
            dr.Close()
            sqlconn.Close()
            Return True
        Else
            dr.Close()
            sql = "Select TCS from ProductPurchases where TCS = @TCS"
            Dim cmd1 As New SqlCeCommand(sql, sqlconn)
            cmd1.Parameters.AddWithValue("TCS", tcsname)
            dr = cmd1.ExecuteReader
            If dr.Read Then
                dr.Close()
                sqlconn.Close()
                Return True
            Else
                dr.Close()
                sqlconn.Close()
                Return False
            End If
        End If
    End Function
End Class
