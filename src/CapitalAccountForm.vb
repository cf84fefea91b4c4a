' Lists the accounts stored in CapitalAcMaster and shows the CapitalAcRegister ledger and running
' balance of whichever one is selected. A list reload, a row click or a dialog returning OK leads
' to update_details_as_initial and/or LoadLedgerAsync. LoadLedgerAsync starts SearchWorker, whose
' DoWork fills dtall, and RunWorkerCompleted binds that table and sums it into the balance. The
' flags begin, termthread and terminatethread are shared between the handlers and the worker. A
' close requested while the worker runs is held back until the worker completes.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class CapitalAccountForm
    ''' <summary>
    ''' One connection string is shared by every query here. objconnection is reused by
    ''' update_details_as_initial and btndelete_Click, which open and close it themselves, while the
    ''' list and ledger loads build their own connections.
    ''' </summary>
    Dim dbpath As String = BillingData.GetConnectionString()
    Dim objconnection As New SqlCeConnection(dbpath)
    ''' <summary>
    ''' True until the user clicks an account row, and set True again after an account is deleted.
    ''' While True, each list reload highlights row 0 and loads that account, so the dialog handlers
    ''' skip their own ledger reload.
    ''' </summary>
    Dim begin As Boolean = True
    Dim terminatethread As Boolean = False
    ''' <summary>
    ''' True from the start of SearchWorker.DoWork until RunWorkerCompleted; CategoryGrid clicks do
    ''' not start a new load while it is set. terminatethread records that the form asked to close
    ''' while the worker was busy.
    ''' </summary>
    Dim termthread As Boolean = False
    ''' <summary>
    ''' Filled on the worker thread and read only in RunWorkerCompleted, which binds a copy of it to
    ''' LedgerGrid.
    ''' </summary>
    Dim dtall As New DataTable
    Dim totalcapbal, totalintroduced, totalprofit, totalloss, totalcapitalinterest, totaldrawinginterest, totalresidual As Decimal
    ''' <summary>
    ''' CapitalAcId and CapitalAcName are both set from the CapitalAcName column. The ledger query
    ''' and the account delete therefore match on the account name.
    ''' </summary>
    Dim CapitalAcId As String = String.Empty
    Dim CapitalAcName As String = String.Empty
    Dim tranid As String = String.Empty
    Dim trandetail As String = String.Empty
    Dim groupactuserid As String = String.Empty
    Dim dt2 As New DataTable

    Private Sub frmmanagecapitalaccounts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("capital_account", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        load_grid_or_show_no_capitalaccount()
    End Sub
    Private Sub lbladdcapitalac_Click(sender As Object, e As EventArgs) Handles AddCapitalAccountLabel.Click
        Dim add As New AddCapitalAccountForm
        If add.ShowDialog = DialogResult.OK Then
            load_grid_or_show_no_capitalaccount()
        End If
    End Sub
    Private Sub load_grid_or_show_no_capitalaccount()
        ' A fresh connection is used here rather than objconnection, so this reload does not
        ' depend on the shared connection's state.
        Using objconnection = New SqlCeConnection(dbpath)
            Using SqlCeCommand = New SqlCeCommand("SELECT CapitalAcName, Id from CapitalAcMaster Order By Id ASC", objconnection)
                Using sda = New SqlCeDataAdapter(SqlCeCommand)
                    dt2 = New DataTable
                    sda.Fill(dt2)
                End Using
            End Using
        End Using

        ' With no accounts, every account control is hidden and the empty table is still bound,
        ' which clears any rows left from before a delete.
        If dt2.Rows.Count <= 0 Then
            AddCapitalButton.Visible = False
            LedgerButtonPanel.Visible = False
            BalanceLabel.Visible = False
            AccountIdLabel.Visible = False
            AccountNameLabel.Visible = False
            LedgerGroupBox.Visible = False
            NoDataLabel.Visible = True
            CategoryGrid.DataSource = dt2
            Exit Sub
        Else
            AddCapitalButton.Visible = True
            LedgerButtonPanel.Visible = True
            BalanceLabel.Visible = True
            AccountIdLabel.Visible = True
            AccountNameLabel.Visible = True
            LedgerGroupBox.Visible = True
            NoDataLabel.Visible = False

            CategoryGrid.RowTemplate.Height = 40
            CategoryGrid.DataSource = dt2
            ' Column 1 is Id. Only the name column stays visible, and handlers read the name from
            ' Cells(0).
            CategoryGrid.Columns(1).Visible = False
            ' Row 0 gets a grey highlight and is loaded as the default account only until the user
            ' has clicked a row. After that, reloads keep the current account.
            If begin = True Then
                Me.CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.Black
                Me.CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
                groupactuserid = Me.CategoryGrid.Rows(0).Cells(0).Value.ToString
                update_details_as_initial(groupactuserid)
            End If
        End If
    End Sub
    Private Sub DataGridViewCategory_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim r As New Point(x, y)
            ' Records the clicked row's account name. When a row other than the first is picked,
            ' row 0 loses its grey start-up highlight and takes the white-on-blue style used for
            ' visited rows.
            groupactuserid = Me.CategoryGrid.Rows(e.RowIndex).Cells(0).Value.ToString
            If e.RowIndex > 0 Then
                Me.CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.White
                Me.CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            End If
            begin = False
            ' termthread is True while DoWork runs. Skipping the load then avoids
            ' LoadLedgerAsync's busy message, and the click only changes the stored name.
            If termthread = False Then
                update_details_as_initial(groupactuserid)
            End If
        End If
    End Sub
    'row selection utilities
    Private Sub DataGridViewCategory_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles CategoryGrid.DataBindingComplete
        ' Binding would otherwise leave the first cell selected. Clearing it leaves the colours
        ' set in code as the only highlight.
        CategoryGrid.ClearSelection()
    End Sub
    Private Sub DataGridViewCategory_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseEnter
        CategoryGrid.Cursor = Cursors.Hand
    End Sub

    Private Sub DataGridViewCategory_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseLeave
        ' Once the user has clicked, every row the pointer leaves is painted white on blue and the
        ' cursor goes back to the default hand-less arrow.
        If begin = False AndAlso e.RowIndex >= 0 Then
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Resets the running totals, looks the account up by name through the shared connection and
    ''' stores it in CapitalAcId/CapitalAcName. It shows a zero balance and the name in the title
    ''' until the background load finishes, then starts that load.
    ''' </summary>
    Private Sub update_details_as_initial(groupactuserid As String)
        totalcapbal = 0.0
        totalintroduced = 0.0
        totalprofit = 0.0
        totalcapitalinterest = 0.0
        totaldrawinginterest = 0.0
        totalresidual = 0.0

        objconnection.Open()
        Dim valueone As String = "Select * from CapitalAcMaster where CapitalAcName = @Id"
        Dim cve_cmd As New SqlCeCommand(valueone, objconnection)
        ' The parameter is named Id but carries the account name, matched against CapitalAcName.
        cve_cmd.Parameters.AddWithValue("Id", groupactuserid)
        Dim dr1 As SqlCeDataReader = cve_cmd.ExecuteReader()
        If dr1.Read Then
            If dr1.Item("CapitalAcName") IsNot System.DBNull.Value Then
                AccountIdLabel.Text = "Capital Account : " + dr1.Item("CapitalAcName").ToString
                CapitalAcId = dr1.Item("CapitalAcName").ToString
                CapitalAcName = dr1.Item("CapitalAcName").ToString
            End If
            ' If no row matches, the labels and CapitalAcId keep the previous account's values.
            AccountNameLabel.Text = ""
        End If
        dr1.Close()
        objconnection.Close()

        BalanceLabel.Text = Defaults.CurrencySymbol + " 0.00"
        Me.Text = "Capital Account - " + CapitalAcId
        LoadLedgerAsync()
    End Sub

    Friend Sub LoadLedgerAsync()
        ' Only one load can run at a time. A second request while SearchWorker is busy is refused
        ' with a message rather than queued.
        If SearchWorker.IsBusy <> True Then
            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            LedgerGrid.Visible = False
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub BackgroundSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        ' This runs on the worker thread, so it reads CapitalAcId and writes dtall and termthread
        ' without touching any control. Every control update is left to RunWorkerCompleted.
        termthread = True
        Dim sqlstr As String = String.Empty
        ' Rows come back in date order. Columns are TranDate 0, TranType 1, PayMode 2, Amount 3,
        ' Remarks 4, Id 5, and other handlers rely on these positions.
        sqlstr = "SELECT TranDate, TranType, PayMode, Amount, Remarks, Id from CapitalAcRegister WHERE CapitalAcId = @Id ORDER BY TranDate ASC"
        Using conn = New SqlCeConnection(dbpath)
            Using SqlCeCommand = New SqlCeCommand(sqlstr, conn)
                SqlCeCommand.Parameters.AddWithValue("Id", CapitalAcId)
                Using sda = New SqlCeDataAdapter(SqlCeCommand)
                    dtall = New DataTable
                    sda.Fill(dtall)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        termthread = False
        ' Set by FormClosing when the close was held back for the worker. The form is enabled
        ' again before Close, and the close then goes through because the worker is no longer
        ' busy.
        If terminatethread = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            terminatethread = False
            Exit Sub
        End If

        LoadingPictureBox.Visible = False
        ' On a failed load the grid stays hidden and the balance label keeps its zero value from
        ' update_details_as_initial.
        If e.Error IsNot Nothing Then
            LedgerGrid.Visible = False
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If dtall.Rows.Count <= 0 Then
            NoRecordsPictureBox.Visible = True
            LedgerGrid.Visible = False
        Else
            NoRecordsPictureBox.Visible = False
            LedgerGrid.Visible = True
        End If

        LedgerGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        LedgerGrid.RowTemplate.Height = 30
        ' A copy is bound, so the grid does not hold the table that the next DoWork replaces.
        LedgerGrid.DataSource = dtall.Copy
        LedgerGrid.ClearSelection()
        LedgerGrid.PerformLayout()
        LedgerGrid.Columns(5).Visible = False

        ' Compute returns DBNull when no row has that TranType, so the string "0" is used and
        ' converted to Decimal on assignment. IIf evaluates both arms, so each sum is computed
        ' twice. The variable names do not match their contents: totalcapbal holds Capital
        ' Introduced and totalintroduced holds Drawings.
        totalcapbal = IIf(IsDBNull(dtall.Compute("SUM(Amount)", "TranType = 'Capital Introduced'")), "0", dtall.Compute("SUM(Amount)", "TranType = 'Capital Introduced'"))
        totalintroduced = IIf(IsDBNull(dtall.Compute("SUM(Amount)", "TranType = 'Drawings'")), "0", dtall.Compute("SUM(Amount)", "TranType = 'Drawings'"))
        totalprofit = IIf(IsDBNull(dtall.Compute("SUM(Amount)", "TranType = 'Current Year Profit'")), "0", dtall.Compute("SUM(Amount)", "TranType = 'Current Year Profit'"))
        totalloss = IIf(IsDBNull(dtall.Compute("SUM(Amount)", "TranType = 'Current Year Loss'")), "0", dtall.Compute("SUM(Amount)", "TranType = 'Current Year Loss'"))
        totalcapitalinterest = IIf(IsDBNull(dtall.Compute("SUM(Amount)", "TranType = 'Capital Interest'")), "0", dtall.Compute("SUM(Amount)", "TranType = 'Capital Interest'"))
        totaldrawinginterest = IIf(IsDBNull(dtall.Compute("SUM(Amount)", "TranType = 'Drawings Interest'")), "0", dtall.Compute("SUM(Amount)", "TranType = 'Drawings Interest'"))


        ' Balance = Capital Introduced + Capital Interest + Profit - Drawings - Drawings Interest
        ' - Loss. For example 100000 + 5000 + 20000 - 30000 - 1000 - 0 = 94000, shown as "Balance
        ' : " plus the currency symbol and "94,000.00". en-IN grouping gives 1234567 as
        ' "12,34,567.00".
        totalresidual = totalcapbal + totalcapitalinterest + totalprofit
        totalresidual = totalresidual - totalintroduced
        totalresidual = totalresidual - totaldrawinginterest - totalloss
        BalanceLabel.Text = "Balance : " + Defaults.CurrencySymbol + " " + totalresidual.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    Private Sub btnaddcapital_Click(sender As Object, e As EventArgs) Handles AddCapitalButton.Click
        Dim add As New CapitalEntryForm
        ' The new entry dialog gets the account name from both CapitalAcId and CapitalAcName. On
        ' OK only the ledger is reloaded, because the account list has not changed.
        add._accountName = CapitalAcId
        add._accountTitle = CapitalAcName
        If add.ShowDialog = DialogResult.OK Then
            LoadLedgerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the account list, then the ledger. While begin is still True, the list reload loads the ledger itself.
    ''' </summary>
    Private Sub btndrawing_Click(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DrawingLink.LinkClicked
        Dim drawing As New DrawingForm
        drawing._accountName = CapitalAcId
        If drawing.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_grid_or_show_no_capitalaccount()
            If begin = False Then LoadLedgerAsync()
        End If
    End Sub

    Private Sub btnprofit_Click(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ProfitShareLink.LinkClicked
        Dim profit As New CapitalShareForm
        profit._capitalAccountId = CapitalAcId

        If profit.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The list reload loads the ledger itself only while begin is True, so the explicit
            ' reload is added when the user has already picked an account.
            load_grid_or_show_no_capitalaccount()
            If begin = False Then LoadLedgerAsync()
        End If
    End Sub

    Private Sub btndrawinginterest_Click(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DrawingInterestLink.LinkClicked
        Dim drawing As New DrawingInterestForm
        drawing._accountId = CapitalAcId
        If drawing.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Same sequence as the drawing and profit links: reload the list, then the ledger once
            ' begin is False.
            load_grid_or_show_no_capitalaccount()
            If begin = False Then LoadLedgerAsync()
        End If
    End Sub

    Private Sub btncapitalinterest_Click(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CapitalInterestLink.LinkClicked
        Dim interest As New CapitalInterestForm
        interest.CapitalAccountId = CapitalAcId
        If interest.ShowDialog = Windows.Forms.DialogResult.OK Then
            load_grid_or_show_no_capitalaccount()
            If begin = False Then LoadLedgerAsync()
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles LedgerGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim r As New Point(x, y)
            ' Stores the clicked entry's Id (hidden column 5) and its TranType (column 1). The
            ' edit and delete menu items use these values later.
            tranid = LedgerGrid.Rows(e.RowIndex).Cells(5).Value.ToString
            trandetail = LedgerGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            ' Clicks on the date column only record the row, while clicks on any other column also
            ' open the context menu. It is placed at the pointer, moved by the form's location and
            ' fixed offsets into form coordinates.
            If e.ColumnIndex = 0 Then
            Else
                CellContextMenu.Show(Me, r)
            End If
        End If
    End Sub

    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        Dim edit As New CapitalEntryForm
        edit._accountName = CapitalAcId
        ' Passing _entryId makes the shared entry dialog edit the chosen row instead of adding
        ' one.
        edit._entryId = tranid
        edit._accountTitle = CapitalAcName
        If edit.ShowDialog = DialogResult.OK Then
            LoadLedgerAsync()
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If UserRights.IsAllowed("capital_account", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The No button is the default. When the dashboard holds a non-empty approval code, the
        ' passcode dialog must also return OK before anything is deleted.
        Dim MsgDelete = MessageBox.Show(String.Format("Are you sure to delete selected '{0}' transaction of this asset?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", trandetail), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If MsgDelete = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            If My.Forms.DashboardForm.ApprovalCode = String.Empty Then
            Else
                Dim form As New PasscodeForm
                If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If
        End If

        Dim sqlstr As String = String.Empty
        sqlstr = "Delete From CapitalAcRegister WHERE Id = @Id"
        ' The delete runs in its own connection and transaction, committed immediately. The
        ' message, log entry and ledger reload follow only after a successful commit.
        Using conn = New SqlCeConnection(dbpath)
            conn.Open()
            Dim trans = conn.BeginTransaction
            Using Command = New SqlCeCommand()
                Command.Transaction = trans
                Command.Connection = conn
                Command.CommandType = CommandType.Text
                Command.CommandText = sqlstr
                Command.Parameters.AddWithValue("@Id", tranid)
                Try
                    Command.ExecuteNonQuery()
                    trans.Commit(CommitMode.Immediate)
                    conn.Close()
                    MessageBox.Show(String.Format("Selected '{0}' Transaction Deleted Successfully!!", trandetail), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Selected '{0}' tranaction deleted successfully", trandetail), "User", "Cap Item Delete")
                    LoadLedgerAsync()
                Catch ex As Exception
                    ' If the rollback itself fails, only that failure is logged and reported.
                    ' Otherwise the original error is reported and its first 250 characters are
                    ' logged.
                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Cap Item Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Cap Item Delete")
                    Exit Sub
                End Try
            End Using
        End Using
    End Sub

    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If UserRights.IsAllowed("capital_account", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Uses the same confirmation and approval-code gate as deleting a single entry, but
        ' removes the account row and all of its ledger rows.
        Dim MsgDelete = MessageBox.Show(String.Format("Are you sure to delete capital account '{0}' and it all entries" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", CapitalAcName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If MsgDelete = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            If My.Forms.DashboardForm.ApprovalCode = String.Empty Then
            Else
                Dim form As New PasscodeForm
                If form.ShowDialog = Windows.Forms.DialogResult.OK Then
                Else
                    Exit Sub
                End If
            End If
        End If
        ' Both deletes share one transaction on objconnection. If either one fails, the rollback
        ' leaves the account and its entries untouched. Each failure path closes the connection
        ' before leaving.
        objconnection.Open()
        Dim trans = objconnection.BeginTransaction
        Dim sqlstr As String = String.Empty

        sqlstr = "Delete from CapitalAcMaster WHERE CapitalAcId = @Id"
        Using SqlCeCommand = New SqlCeCommand()
            SqlCeCommand.Transaction = trans
            SqlCeCommand.Connection = objconnection
            SqlCeCommand.CommandType = CommandType.Text
            SqlCeCommand.CommandText = sqlstr
            SqlCeCommand.Parameters.AddWithValue("@Id", CapitalAcId)
            Try
                SqlCeCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "CDel 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If objconnection.State = ConnectionState.Open Then
                    objconnection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CDel 1 Save")
                Exit Sub
            End Try
        End Using

        sqlstr = "Delete from CapitalAcRegister WHERE CapitalAcId = @Id"
        Using SqlCeCommand = New SqlCeCommand()
            SqlCeCommand.Transaction = trans
            SqlCeCommand.Connection = objconnection
            SqlCeCommand.CommandType = CommandType.Text
            SqlCeCommand.CommandText = sqlstr
            SqlCeCommand.Parameters.AddWithValue("@Id", CapitalAcId)
            Try
                SqlCeCommand.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "CDel 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If objconnection.State = ConnectionState.Open Then
                    objconnection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CDel 2 Save")
                Exit Sub
            End Try
        End Using

        ' The commit is reached only when both deletes succeeded, since every catch exits the
        ' method.
        trans.Commit(CommitMode.Immediate)
        If objconnection.State = ConnectionState.Open Then
            objconnection.Close()
        End If

        MessageBox.Show(String.Format("Capital Account '{0}' Deleted Successfully!!", CapitalAcName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Setting begin back to True makes the reload highlight and load the first remaining
        ' account. If none remain, it hides the account controls.
        begin = True
        load_grid_or_show_no_capitalaccount()
    End Sub

    Private Sub btnreminder_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        Dim frm As New ReminderForm
        frm.ShowDialog()
    End Sub

    Private Sub btncalc_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        ' Starts the system calculator as a separate process that the form does not track.
        Process.Start("calc.exe")
    End Sub

    Private Sub frmmanagecapitalaccounts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' If a ledger load is running, the close is cancelled and the form disabled.
        ' RunWorkerCompleted then sees terminatethread and closes the form itself, so results are
        ' never bound to a closed form.
        terminatethread = True
        If SearchWorker.IsBusy Then
            SearchWorker.CancelAsync()
            e.Cancel = True
            Me.Enabled = False
        End If
    End Sub
End Class
