' Shows other-income accounts from a SQL Server Compact database in CategoryGrid and the register
' entries of the chosen account in RegisterGrid, where they can be added, edited and deleted. Load
' checks view rights, then load_category fills the account list and opens the first account
' through get_balance. get_balance reads that account's master row into the labels and fields,
' then loadrecords starts BackgroundSearch, whose completion handler binds the entries and sums
' their amounts. The current account is held in earnacid and earnacname, and the last clicked
' register row is held in remdescription and remarks; the menu and button handlers act on these
' fields. Closing the form while the worker runs is put off until the worker completes.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class OtherIncomeForm
    ''' <summary>
    ''' Shared by load_category, the worker and the delete handlers, each of which opens its own
    ''' connection from this string.
    ''' </summary>
    Dim SQL_CurrentConn As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Only get_balance and btndelete_Click use this form-level connection; each opens it and
    ''' closes it again within the same call.
    ''' </summary>
    Dim acon As New SqlCeConnection(SQL_CurrentConn)
    ''' <summary>
    ''' Stays True until the user clicks an account; while True, load_category highlights row 0 and
    ''' loads that account. Account deletion sets it back to True.
    ''' </summary>
    Dim firstitem As Boolean = True
    ''' <summary>
    ''' Set by FormClosing; the completion handler reads it to finish a close that was put off while
    ''' the worker ran.
    ''' </summary>
    Dim isthreadclosed As Boolean = False
    ''' <summary>
    ''' True from the start of DoWork until RunWorkerCompleted; CategoryGrid clicks skip get_balance
    ''' while it is set.
    ''' </summary>
    Dim backsearchbusy As Boolean = False
    ''' <summary>
    ''' Filled on the worker thread and read on the UI thread only after the worker completes.
    ''' </summary>
    Dim ldt As New DataTable

    Dim ptotal As Decimal = 0

    ''' <summary>
    ''' earnacid and earnacname both receive the IncomeAcName value; earnacid is then passed as the
    ''' IncomeAcId filter to the register query and both delete statements.
    ''' </summary>
    Dim earnacid As String = String.Empty
    Dim earnacname As String = String.Empty
    ''' <summary>
    ''' remdescription holds the hidden Id and remarks holds the RefNo of the last clicked register
    ''' row; the edit and delete menu items read them.
    ''' </summary>
    Dim remdescription As String = String.Empty
    Dim remarks As String = String.Empty
    Dim gname As String = String.Empty

    Dim nodata As DataTable = New DataTable

    Private Sub frmmanageotherincome_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Close followed by Return stops load_category from running on a form the user may not
        ' view.
        If UserRights.IsAllowed("other_income_account", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Return
        End If

        load_category()
    End Sub

    Private Sub lblencddetails_Click(sender As Object, e As EventArgs) Handles AddIncomeAccountLabel.Click
        Dim objfrmincomeaccount As New OtherIncomeAccountForm
        ' The account list is reloaded only when the dialog returns OK, so a cancelled dialog
        ' leaves the grid unchanged.
        If objfrmincomeaccount.ShowDialog = DialogResult.OK Then
            load_category()
        End If
    End Sub

    Private Sub load_category()
        Using conx As New SqlCeConnection(SQL_CurrentConn)
            ' Ordered by Id, so row 0 is the account with the lowest Id, and column 1 (Id) is
            ' hidden further down, which leaves the name in column 0.
            Using cmdx As New SqlCeCommand("SELECT IncomeAcName, Id from OtherIncomeMaster Order By Id ASC", conx)
                Using adp As New SqlCeDataAdapter(cmdx)
                    nodata = New DataTable
                    adp.Fill(nodata)
                End Using
            End Using
        End Using

        ' With no accounts, the ledger controls are hidden and the method returns before binding
        ' or reading row 0, which would not exist.
        If nodata.Rows.Count <= 0 Then
            AddIncomeButton.Visible = False
            LedgerSummaryPanel.Visible = False
            BalanceLabel.Visible = False
            AccountIdLabel.Visible = False
            AccountNameLabel.Visible = False
            LedgerGroup.Visible = False
            NoDataLabel.Visible = True
            Return
        Else
            AddIncomeButton.Visible = True
            LedgerSummaryPanel.Visible = True
            BalanceLabel.Visible = True
            AccountIdLabel.Visible = True
            AccountNameLabel.Visible = True
            LedgerGroup.Visible = True
            NoDataLabel.Visible = False
        End If

        CategoryGrid.RowTemplate.Height = 40
        CategoryGrid.DataSource = nodata
        CategoryGrid.Columns.Item(1).Visible = False
        ' Opening the form or deleting an account leaves firstitem True, so the first account is
        ' shaded grey and its register loads without a click.
        If firstitem Then
            CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.Black
            CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)

            gname = CategoryGrid.Rows(0).Cells(0).Value.ToString
            get_balance(gname)
        End If
    End Sub

    Private Sub DataGridViewCategory_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellClick
        ' A negative RowIndex is a header click and is ignored.
        If e.RowIndex >= 0 Then
            gname = CategoryGrid.Rows(e.RowIndex).Cells(0).Value.ToString

            ' Clicking any row but the first repaints row 0 in the blue style, which removes the
            ' grey first-item shading.
            If e.RowIndex > 0 Then
                CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.White
                CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            End If
            firstitem = False
            ' While the worker is loading, only gname is updated and the account is not reloaded,
            ' so the running load is not interrupted.
            If backsearchbusy = False Then
                get_balance(gname)
            End If

        End If
    End Sub

    Private Sub DataGridViewCategory_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles CategoryGrid.DataBindingComplete
        ' Binding would otherwise leave the first row selected.
        CategoryGrid.ClearSelection()
    End Sub

    Private Sub DataGridViewCategory_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseEnter
        CategoryGrid.Cursor = Cursors.Hand
    End Sub

    Private Sub DataGridViewCategory_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseLeave
        ' After the first click, any row the mouse leaves is painted in the blue and white style;
        ' before that, rows keep their bound colours.
        If firstitem = False AndAlso e.RowIndex >= 0 Then
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Looks up the master row by account name. If no row matches, the labels and earnacid keep
    ''' their previous values.
    ''' </summary>
    Private Sub get_balance(dname As String)
        ptotal = 0
        acon.Open()
        Dim sql As String = "Select * from OtherIncomeMaster where IncomeAcName = @Id"
        Dim cmd As New SqlCeCommand(sql, acon)
        cmd.Parameters.AddWithValue("Id", dname)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If (rd.Item("IncomeAcName") IsNot DBNull.Value) Then
                AccountIdLabel.Text = "Income Account : " & rd.Item("IncomeAcName").ToString
                earnacid = rd.Item("IncomeAcName").ToString
                earnacname = rd.Item("IncomeAcName").ToString
            End If

            If (rd.Item("Description") IsNot DBNull.Value) Then
                AccountNameLabel.Text = rd.Item("Description").ToString
            Else
                AccountNameLabel.Text = ""
            End If
        End If
        rd.Close()
        acon.Close()

        ' The total is shown as zero until the worker completes and RunWorkerCompleted writes the
        ' real sum.
        BalanceLabel.Text = "Total : " & Defaults.CurrencySymbol & " 0.00"
        Me.Text = "Income Account - " & earnacid
        loadrecords()
    End Sub

    Friend Sub loadrecords()
        ' A second request during a load is refused with a warning rather than queued; the loading
        ' image stays up until the running load completes.
        If BackgroundSearch.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            RegisterGrid.Visible = False
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again",
                            "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls; the result is passed back through the ldt
    ''' field, not through e.Result.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork
        backsearchbusy = True

        Dim sqlstr As String = String.Empty
        sqlstr = "SELECT TranDate, RefNo, CustomerName, ContactNo, PayMode, Amount, Remarks, Id" +
            " from OtherIncomeAcRegister WHERE IncomeAcId = @Id ORDER BY TranDate ASC"

        ' This local connection shadows the form-level acon, so the worker never shares a
        ' connection with get_balance or the delete handlers.
        Using acon As New SqlCeConnection(SQL_CurrentConn)
            Using acmd As New SqlCeCommand(sqlstr, acon)
                acmd.Parameters.AddWithValue("Id", earnacid)
                Using adp As New SqlCeDataAdapter(acmd)
                    ldt = New DataTable
                    adp.Fill(ldt)
                End Using
            End Using
        End Using
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        backsearchbusy = False
        ' A close was put off while the worker ran. The form is re-enabled and closed again; the
        ' worker is no longer busy now, so FormClosing lets the close through.
        If isthreadclosed = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            isthreadclosed = False
            Return
        End If

        LoadingImage.Visible = False

        ' On a worker error the loading image is cleared but RegisterGrid stays hidden from
        ' loadrecords.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        If ldt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            RegisterGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            RegisterGrid.Visible = True
        End If

        ' Column 5 is Amount in the SELECT order; the Indian culture groups digits, so 125000 is
        ' shown as 1,25,000.00.
        RegisterGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        RegisterGrid.RowTemplate.Height = 30
        ' The grid is bound to a copy, so the next worker run can replace ldt without touching the
        ' rows on screen.
        RegisterGrid.DataSource = ldt.Copy
        RegisterGrid.ClearSelection()
        RegisterGrid.PerformLayout()
        ' Column 7 is the register Id; it is hidden but still read by the RegisterGrid click
        ' handler.
        RegisterGrid.Columns(7).Visible = False

        ' Compute returns DBNull when there are no rows, and the "0" branch then converts to 0D.
        ' IIf evaluates both branches, so the sum is computed twice. For example, amounts of 100.5
        ' and 250 give 350.5, shown as "Total : " plus the symbol and "350.50".
        ptotal = IIf(IsDBNull(ldt.Compute("SUM(Amount)", "")), "0", ldt.Compute("SUM(Amount)", ""))
        BalanceLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & ptotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    Private Sub AddincomeEntryToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles AddIncomeButton.Click
        ' Opens the entry dialog for the current account with no entry Id, so it adds a new entry;
        ' the register reloads only on OK.
        Dim obj As New AddOtherIncomeForm With {
            ._incomeAccountName = earnacid,
            ._reservedText = earnacname
        }
        If obj.ShowDialog = DialogResult.OK Then
            loadrecords()
        End If
    End Sub

    Private Sub ModifyParticularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditMenuItem.Click
        ' Passes the Id of the last clicked register row as _incomeId, so the dialog works on that
        ' existing entry.
        Dim obj As New AddOtherIncomeForm With {
            ._incomeAccountName = earnacid,
            ._reservedText = earnacname,
            ._incomeId = remdescription
        }
        If obj.ShowDialog = DialogResult.OK Then
            loadrecords()
        End If
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If UserRights.IsAllowed("other_income_account", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The default button is No (Button2), so pressing Enter does not delete.
        If MessageBox.Show(String.Format("Are you sure to delete selected transaction of this account?" &
                                         Environment.NewLine & Environment.NewLine &
                                         "Warning : You won't be able to undo this change.",
                                         remarks), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        ' A further passcode prompt is required only when the dashboard has a non-empty approval
        ' code.
        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim obj As New PasscodeForm
            If obj.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End If

        Dim str As String = String.Empty
        str = "Delete From OtherIncomeAcRegister WHERE Id = @Id"

        Using acon As New SqlCeConnection(SQL_CurrentConn)
            acon.Open()
            ' The single delete runs in a transaction and is committed with CommitMode.Immediate,
            ' so the change is flushed to the database file before the success message.
            Dim trans As SqlCeTransaction = acon.BeginTransaction()
            Using cmddelete As New SqlCeCommand
                cmddelete.Transaction = trans
                cmddelete.Connection = acon
                cmddelete.CommandType = CommandType.Text
                cmddelete.CommandText = str
                cmddelete.Parameters.AddWithValue("@Id", remdescription)
                Try
                    cmddelete.ExecuteNonQuery()
                    trans.Commit(CommitMode.Immediate)
                    acon.Close()

                    MessageBox.Show(String.Format("Selected '{0}' Transaction Deleted Successfully!!", remarks),
                                    "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    DatabaseLogging.LogEvent(String.Format("Selected '{0}' tranaction deleted successfully", remarks),
                                           "User", "Inc Item Delete")

                    ' Reloading the register also recomputes the total label.
                    loadrecords()
                Catch ex As Exception
                    Try
                        ' If the rollback itself fails, that failure is logged and the method
                        ' returns without logging the original delete error.
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Inc Item Delete RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Inc Item Delete")
                    Return
                End Try
            End Using
        End Using
    End Sub

    Private Sub btndelete_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If UserRights.IsAllowed("other_income_account", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If MessageBox.Show(String.Format("Are you sure to delete income account '{0}' and it all entries" + Environment.NewLine + Environment.NewLine +
                                         "Warning : You won't be able to undo this change.", earnacname), "User Confirmation",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If

        If My.Forms.DashboardForm.ApprovalCode <> String.Empty Then
            Dim obj As New PasscodeForm
            If obj.ShowDialog <> DialogResult.OK Then
                Return
            End If
        End If

        ' Both deletes share one transaction on the form-level connection, so the master row and
        ' the register rows are removed together or not at all.
        acon.Open()
        Dim transdelete As SqlCeTransaction = acon.BeginTransaction()

        Dim sqlstr As String = String.Empty
        sqlstr = "Delete from OtherIncomeMaster WHERE IncomeAcId = @Id"

        Using cmddd As New SqlCeCommand
            cmddd.Transaction = transdelete
            cmddd.Connection = acon
            cmddd.CommandType = CommandType.Text
            cmddd.CommandText = sqlstr
            cmddd.Parameters.AddWithValue("@Id", earnacid)
            Try
                ' On failure the transaction is rolled back and the method returns before the
                ' register delete runs.
                cmddd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transdelete.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IDel 1 RB")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                If acon.State = ConnectionState.Open Then
                    acon.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "ADel 1 Save")
                Return
            End Try
        End Using

        sqlstr = "Delete from OtherIncomeAcRegister WHERE IncomeAcId = @Id"

        Using cmddd As New SqlCeCommand
            cmddd.Transaction = transdelete
            cmddd.Connection = acon
            cmddd.CommandType = CommandType.Text
            cmddd.CommandText = sqlstr
            cmddd.Parameters.AddWithValue("@Id", earnacid)
            Try
                cmddd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transdelete.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "IDel 2 RB")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                If acon.State = ConnectionState.Open Then
                    acon.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "IDel 2 Save")
                Return
            End Try
        End Using

        ' The commit is reached only after both statements succeed.
        transdelete.Commit(CommitMode.Immediate)

        If acon.State = ConnectionState.Open Then
            acon.Close()
        End If

        MessageBox.Show(String.Format("Income Account '{0}' Deleted Successfully!!", earnacname),
                            "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Resetting firstitem makes load_category highlight and load the first remaining account,
        ' or show NoDataLabel if none remain.
        firstitem = True
        load_category()
    End Sub

    Private Sub btncalc_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        System.Diagnostics.Process.Start("calc.exe")
    End Sub

    Private Sub btnreminder_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        Dim obj As New ReminderForm
        obj.ShowDialog()
    End Sub

    Private Sub frmincomereports_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Set before the busy check, so a close that happens while the worker is idle also leaves
        ' it True, but it is read only in RunWorkerCompleted.
        isthreadclosed = True
        ' DoWork never checks CancellationPending, so the query runs to the end; the close is
        ' cancelled, the form is disabled, and RunWorkerCompleted closes the form afterwards.
        If BackgroundSearch.IsBusy = True Then
            BackgroundSearch.CancelAsync()
            e.Cancel = True
            Me.Enabled = False
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles RegisterGrid.CellClick
        If e.RowIndex >= 0 Then
            ' The menu position is the screen mouse position made relative to the form, shifted by
            ' fixed offsets.
            Dim xx As Integer = MousePosition.X - Me.Location.X - 5
            Dim yy As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim p As New Point(xx, yy)

            ' Cells 7 (Id) and 1 (RefNo) are stored for the edit and delete menu items before the
            ' menu is shown.
            remdescription = RegisterGrid.Rows(e.RowIndex).Cells(7).Value.ToString()
            remarks = RegisterGrid.Rows(e.RowIndex).Cells(1).Value.ToString()

            ' A click in column 0 (TranDate) still records the row but opens no context menu.
            If e.ColumnIndex <> 0 Then
                RowContextMenu.Show(Me, p)
            End If
        End If
    End Sub
End Class
