' Searches loan records in a SQL Server Compact database by date range, status and keyword, lists
' them in a grid with totals, opens a loan in the loan form, deletes loans singly or in batches,
' and exports the list to an .xlsx file through EPPlus. Control events funnel into SearchCommand,
' which copies the control values into the user* fields on the UI thread and starts
' BackgroundLoadGrid. Its DoWork handler fills datatableloanac and adds a paid amount per loan,
' and its completion handler binds the table and writes the totals. DeleteSingleRecord and the
' paid-amount loop share the sqlconnect connection, opening and closing it around each use. While
' a worker runs, closing is put off and finished by the completion handler.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class SearchCustomerLoansForm

#Region "Variable"
    ''' <summary>
    ''' Read once when the form is constructed. Each search and delete uses this same string.
    ''' </summary>
    Private connectionstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection shared by the worker's paid-amount loop and by DeleteSingleRecord. Both open
    ''' it on entry and close it when done, so it must be closed before either starts.
    ''' </summary>
    Private sqlconnect As New SqlCeConnection(connectionstring)
    ''' <summary>
    ''' Result of the latest search. The worker replaces it with a new table on each run. The grid
    ''' binds to it on completion, and the totals, cell colouring and export all read it.
    ''' </summary>
    Dim datatableloanac As DataTable
    ''' <summary>
    ''' Id of the loan last picked in the grid, read from hidden column 10. It is handed to the loan
    ''' form through DashboardForm.DocumentNumber and cleared by the add button.
    ''' </summary>
    Public SelectedLoanId As String = String.Empty
    Public SavedSelection As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a worker is busy. The completion handler checks it and closes the
    ''' form once the worker has finished.
    ''' </summary>
    Private closingRequested As Boolean = False
    ''' <summary>
    ''' The user* fields snapshot the search inputs in SearchCommand, so the worker thread reads
    ''' these fields and never touches the controls.
    ''' </summary>
    Private userkeyword As String = String.Empty
    Private userperiod As String = String.Empty
    Private userdatefrom As Date
    Private userdateto As Date
    ''' <summary>
    ''' True when exporting is blocked for the current user. The Shown handler sets it, and the
    ''' export button then returns at once.
    ''' </summary>
    Private excelperform As Boolean = False
    ''' <summary>
    ''' Denied users are told so and the form closes before any control is set up.
    ''' </summary>
    Private Sub frmsearchcustomerloans_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        'verification of user
        If Not UserRights.IsAllowed("customer_loan", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        PanelMessage.Visible = False

        ' Setting cmbfilter with its handler detached avoids a search here. The search instead
        ' comes from setting cmbperiodselect on the next line: its Handles-bound handler sets the
        ' dates and calls SearchCommand. cmbfilter must be set first so that search reads a valid
        ' status filter.
        RemoveHandler cmbfilter.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
        cmbfilter.SelectedIndex = 0
        cmbperiodselect.SelectedIndex = 3
        AddHandler cmbfilter.SelectedIndexChanged, AddressOf cmbfilter_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It picks one of six queries: the status filter comes from
    ''' userperiod ("Pending", "Closed", anything else meaning all), and the keyword decides whether
    ''' a four-column LIKE clause is added. Results are newest first, with Id breaking ties within a
    ''' date.
    ''' </summary>
    Private Sub loadGrid(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoadGrid.DoWork
        Dim query As String = String.Empty
        If userkeyword = String.Empty Then
            Select Case userperiod
                Case "Pending"
                    query = "SELECT TranDate, ClientName, ContactNo, InvoiceNo, LoanAcName, LoanAmount, Status, Id from LoanRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Status = 'PENDING' Order By TranDate Desc, Id Desc"
                Case "Closed"
                    query = "SELECT TranDate, ClientName, ContactNo, InvoiceNo, LoanAcName, LoanAmount, Status, Id from LoanRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Status = 'CLOSED' Order By TranDate Desc, Id Desc"
                Case Else
                    query = "SELECT TranDate, ClientName, ContactNo, InvoiceNo, LoanAcName, LoanAmount, Status, Id from LoanRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate Order By TranDate Desc, Id Desc"
            End Select

        Else
            ' Each keyword prefix ends with an open parenthesis, which the next appended clause
            ' closes. This keeps the OR terms grouped under the Deleted, date and status
            ' conditions.
            Select Case userperiod
                Case "Pending"
                    query = "SELECT TranDate, ClientName, ContactNo, InvoiceNo, LoanAcName, LoanAmount, Status, Id from LoanRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Status = 'PENDING' and ("
                Case "Closed"
                    query = "SELECT TranDate, ClientName, ContactNo, InvoiceNo, LoanAcName, LoanAmount, Status, Id from LoanRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and Status = 'CLOSED' and ("
                Case Else
                    query = "SELECT TranDate, ClientName, ContactNo, InvoiceNo, LoanAcName, LoanAmount, Status, Id from LoanRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ("
            End Select

            ' Each of the four columns is compared with the same pattern. A keyword of "ram"
            ' becomes "%ram%" and matches any row where one of these columns contains it.
            query &= "ClientName like @SearchWord or ContactNo like @SearchWord or InvoiceNo like @SearchWord or LoanAcName like @SearchWord) Order By TranDate Desc, Id Desc"
        End If

        Using sqlcon As New SqlCeConnection(connectionstring)
            Using sqlcmd As New SqlCeCommand(query, sqlcon)
                With sqlcmd
                    ' The dates are midnight values from SearchCommand. SearchWord is added in
                    ' both branches, and the no-keyword queries simply do not reference it.
                    .Parameters.AddWithValue("FromDate", userdatefrom)
                    .Parameters.AddWithValue("ToDate", userdateto)
                    .Parameters.AddWithValue("@SearchWord", "%" & userkeyword & "%")
                    Using sda = New SqlCeDataAdapter(sqlcmd)
                        ' A fresh table is built here. The grid stays bound to the previous one
                        ' until the completion handler rebinds it on the UI thread.
                        datatableloanac = New DataTable()
                        sda.Fill(datatableloanac)
                    End Using
                End With
            End Using
        End Using

        ' AmtPaid is not in the query. It is added as a Decimal column and filled per loan below.
        If Not datatableloanac.Columns.Contains("AmtPaid") Then
            datatableloanac.Columns.Add("AmtPaid", GetType(Decimal))
        End If

        Dim rowindex = 0
        Dim paidAmount As Decimal = 0
        Dim drAmtPaid As SqlCeDataReader
        ' The Finally closes the shared connection even when a row's query throws. The exception
        ' then reaches the completion handler as e.Error.
        sqlconnect.Open()
        Try
            ' Only Installment rows of the loan's schedule count as paid. SUM over no matching
            ' rows gives NULL, which the DBNull check turns into 0.
            Dim queryAmtPaid As String = "Select Sum(PaidAmt) as Expr1 from LoanSchedule where LoanTranId = @Id and EMIType = 'Installment'"
            For Each dr As DataRow In datatableloanac.Rows
                paidAmount = 0
                Dim cmd1AmtPaid As SqlCeCommand = New SqlCeCommand(queryAmtPaid, sqlconnect)
                cmd1AmtPaid.Parameters.AddWithValue("Id", dr("Id").ToString)
                drAmtPaid = cmd1AmtPaid.ExecuteReader()
                If drAmtPaid.Read() Then
                    If Not drAmtPaid("Expr1") Is DBNull.Value Then
                        ' Val reads the sum's text with '.' as the decimal separator, whatever the
                        ' current culture.
                        paidAmount = Val(drAmtPaid("Expr1").ToString())
                    End If
                End If
                drAmtPaid.Close()
                ' rowindex advances in step with the For Each, so it addresses the same row as dr.
                datatableloanac.Rows(rowindex)("AmtPaid") = paidAmount

                rowindex += 1
            Next
        Finally
            sqlconnect.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread once the worker ends, whether it succeeded or threw.
    ''' </summary>
    Private Sub loadgridoptimise(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoadGrid.RunWorkerCompleted
        ' With the worker finished, FormClosing no longer cancels, so this Close goes through and
        ' Closing disposes the form.
        If closingRequested Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            closingRequested = False
            Exit Sub
        End If

        'Hides ImageLoading
        ImageLoading.Visible = False
        ' SearchCommand detached the select-all handler, so it is reattached on the error path
        ' too. The grid stays hidden, as SearchCommand left it.
        If e.Error IsNot Nothing Then
            AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Columns 7 and 8 use Indian digit grouping, the same culture used for the total labels.
        DataGridView1.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.Columns(8).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView1.RowTemplate.Height = 35
        DataGridView1.DataSource = datatableloanac
        DataGridView1.ClearSelection()
        ' Grid columns are addressed by position throughout this form, including cells 3 and 10
        ' elsewhere. Reordering the designer columns changes what each index refers to.
        DataGridView1.Columns(10).Visible = False

        ' An empty result hides the grid together with its select and delete links, so those links
        ' never act on an empty grid.
        If datatableloanac.Rows.Count <= 0 Then

            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
            chkselect.Visible = False
            LinkSelect.Visible = False
            LinkDelete.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
            chkselect.Visible = True
            LinkSelect.Visible = True
            LinkDelete.Visible = True
        End If

        ' This reattaches the handler that SearchCommand removed before unchecking the box.
        AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged

        'calculates loan and outstanding amount
        Dim loanamt As Decimal = IIf(IsDBNull(datatableloanac.Compute("SUM(LoanAmount)", "")), "0", datatableloanac.Compute("SUM(LoanAmount)", ""))
        lbltotalloan.Text = "Loan Amt. : " & loanamt.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim amtpaidss As Decimal = IIf(IsDBNull(datatableloanac.Compute("SUM(AmtPaid)", "")), "0", datatableloanac.Compute("SUM(AmtPaid)", ""))
        ' Outstanding is total loan minus total paid. Loans of 50000 and 30000 with 12000 paid
        ' show "68,000.00", and 1234567.5 formats as "12,34,567.50" under en-IN grouping.
        lbloutstanding.Text = "Outstanding Amt. : " & Val(loanamt - amtpaidss).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

    End Sub
#End Region

#Region "SearchCommand"
    ''' <summary>
    ''' All searches pass through here. It snapshots the inputs, resets the select-all state and
    ''' starts the worker. The grid is refreshed only when the worker completes.
    ''' </summary>
    Private Sub SearchCommand()
        'check busy
        If BackgroundLoadGrid.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'set user search variable
        userperiod = cmbfilter.SelectedItem
        ' Unchecking with the handler detached stops selectallrow from running against the old
        ' rows. allboxchecked is reset so the next select-all checks rather than clears.
        RemoveHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
        chkselect.Checked = False
        allboxchecked = False
        userdatefrom = dtpfrom.Value.Date
        userdateto = dtpto.Value.Date
        ' A keyword of only spaces counts as no keyword, so the LIKE clause is left out.
        If Trim(txtkeyword.Text) = "" Then
            userkeyword = String.Empty
        Else
            userkeyword = Trim(txtkeyword.Text)
        End If

        'if BackgroundLoadGrid is not busy then
        ImageLoading.Visible = True
        ImageNoRecords.Visible = False
        DataGridView1.Visible = False
        'call background load here
        BackgroundLoadGrid.RunWorkerAsync()
    End Sub
#End Region

#Region "Form Event"
    Private Sub SecDatagridview2RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint

        If e.RowIndex >= 0 Then
            ' The serial number is written at paint time from the row's position, so it always
            ' runs 1, 2, 3 in display order, even after a sort.
            ' Set only when it changes: setting a cell repaints its row.
            If Not Equals(DataGridView1.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then DataGridView1.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' A click on any cell of a row records that row's Id. The context menu is shown only when the
    ''' column is not 0, the checkbox column, so ticking a box does not pop the menu.
    ''' </summary>
    Private Sub SecondDataGridview2Click(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex >= 0 Then
            ' Calculate the position for the ContextMenuStrip
            Dim mouseX As Integer = MousePosition.X - Me.Location.X - 5
            Dim mouseY As Integer = MousePosition.Y - Me.Location.Y - 23

            ' Show the ContextMenuStrip at the calculated position
            Dim menuPoint As System.Drawing.Point
            menuPoint = New System.Drawing.Point(mouseX, mouseY)
            If e.ColumnIndex <> 0 Then
                ContextMenuStrip1.Show(Me, menuPoint)
            End If


            ' Column 10 is the hidden column holding the record Id, and every open and delete path
            ' reads the Id from it.
            SelectedLoanId = DataGridView1.Rows(e.RowIndex).Cells(10).Value.ToString()
        End If
    End Sub
    ''' <summary>
    ''' When the loan form is already visible nothing happens, so an open loan is not swapped for
    ''' another. Otherwise the Id is passed through DashboardForm.DocumentNumber before the form is
    ''' shown.
    ''' </summary>
    Private Sub DetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsToolStripMenuItem.Click
        'If form is already opened
        If My.Forms.CustomerLoanForm.Visible Then

        Else
            'pass info to form
            My.Forms.DashboardForm.DocumentNumber = SelectedLoanId

            'show form
            My.Forms.CustomerLoanForm.Show(Me)

        End If
    End Sub
    ''' <summary>
    ''' Needs the Add right. SelectedLoanId is cleared before the loan form is shown.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        'verification of user
        If Not UserRights.IsAllowed("customer_loan", "Add") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'If form is already opened
        If My.Forms.CustomerLoanForm.Visible Then

        Else
            'pass info to form
            SelectedLoanId = String.Empty

            'show form
            My.Forms.CustomerLoanForm.Show(Me)

        End If
    End Sub
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        SearchCommand()
    End Sub
    ''' <summary>
    ''' Escape closes the form, which goes through the deferred close when a worker is busy.
    ''' PageDown moves focus into the grid.
    ''' </summary>
    Private Sub frmqm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.PageDown Then
            DataGridView1.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub frmqm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If BackgroundLoadGrid.IsBusy Or BackgroundSearch.IsBusy Then Exit Sub
        ' The form is disposed here only when no worker is running. Otherwise the close is left to
        ' the completion handler.
        datatableloanac = Nothing
        Dispose()
    End Sub
    ''' <summary>
    ''' Enter opens the current row in the loan form. Delete removes the current row after a
    ''' confirmation.
    ''' </summary>
    Private Sub Datagridview_keydown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then

            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                If Not My.Forms.CustomerLoanForm.Visible Then
                    SelectedLoanId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(10).Value.ToString()
                    My.Forms.DashboardForm.DocumentNumber = SelectedLoanId
                    My.Forms.CustomerLoanForm.Show(Me)
                End If

                ' Marking Enter handled stops the grid from also moving to the next row.
                e.Handled = True
            End If
        End If
        If e.KeyCode = Keys.Delete Then
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                SelectedLoanId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(10).Value.ToString()
                ' Cell 3's text names the loan in the confirmation and log messages. Passing True
                ' selects the interactive path.
                DeleteSingleRecord(SelectedLoanId, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(3).Value.ToString, True)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Deletes one loan in a single transaction: its LoanRegister row, its LoanSchedule rows, and
    ''' its AccountRegister rows of type "Loan Account". With askconfirmation True it asks first,
    ''' may ask for the passcode, and afterwards reports and reruns the search. With False (batch
    ''' mode) it does none of these. lastDeleteDone tells the caller whether the commit happened.
    ''' </summary>
    Private Sub DeleteSingleRecord(ByVal transid As String, ByVal custName As String, ByVal askconfirmation As Boolean)
        ' Cleared first so a batch caller counts only loans whose commit succeeded.
        lastDeleteDone = False
        'verification of user
        If Not UserRights.IsAllowed("customer_loan", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Button2 is the default, so pressing Enter on the prompt answers No.
        If askconfirmation Then
            Dim confirm As DialogResult
            confirm = MessageBox.Show(String.Format("Are you sure to delete selected customer loan of '{0}'?" & Environment.NewLine & Environment.NewLine & _
                  "Warning : You won't be able to undo this change.", custName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If confirm = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' With OrElse, the passcode dialog appears only on a single delete when an approval code
        ' is set. When it is empty, or in the batch delete that asked once, it goes ahead.
        If Not askconfirmation OrElse My.Forms.DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = DialogResult.OK Then
            ' Opening throws if the shared connection is already open, so it must be closed here
            ' on entry.
            sqlconnect.Open()
            Dim sqltransaction As SqlCeTransaction
            ' Each command below is given both this transaction and sqlconnect. The three deletes
            ' therefore commit or roll back together.
            sqltransaction = sqlconnect.BeginTransaction
            Dim query As String = String.Empty

            'delete data from loan register
            query = "Delete from LoanRegister WHERE Id = @Id"
            ' The sqlcon created in each Using is not the connection the command runs on;
            ' sqlconnect is.
            Using sqlcon As New SqlCeConnection(connectionstring)
                Using sqlcmd As New SqlCeCommand()
                    With sqlcmd
                        .Transaction = sqltransaction
                        .Connection = sqlconnect
                        .CommandType = CommandType.Text
                        .CommandText = query
                        .Parameters.AddWithValue("@Id", transid)
                        Try
                            .ExecuteNonQuery()
                        Catch et As Exception
                            'Error In 1st Query
                            Try
                                'roll back
                                sqltransaction.Rollback()
                            Catch ex As Exception
                                'handler for failure in rollback
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Loan Del 1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            ' After a successful rollback the connection is closed, so a later
                            ' delete or search can open it again.
                            If sqlconnect.State = ConnectionState.Open Then
                                sqlconnect.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(et.ToString.Substring(0, 250), "Error", "Loan Del 1")
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
            'delete data from loan schedule
            query = "Delete from LoanSchedule WHERE LoanTranId = @LoanTranId"

            Using sqlcon As New SqlCeConnection(connectionstring)
                Using sqlcmd As New SqlCeCommand()
                    With sqlcmd
                        .Transaction = sqltransaction
                        .Connection = sqlconnect
                        .CommandType = CommandType.Text
                        .CommandText = query
                        .Parameters.AddWithValue("@LoanTranId", transid)
                        Try
                            .ExecuteNonQuery()
                        Catch et As Exception
                            'Error In 2nd Query
                            Try
                                'roll back
                                sqltransaction.Rollback()
                            Catch ex As Exception
                                'handler for failure in rollback
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Loan Del 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlconnect.State = ConnectionState.Open Then
                                sqlconnect.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(et.ToString.Substring(0, 250), "Error", "Loan Del 2")
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
            'delete account register
            query = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"

            Using sqlcon As New SqlCeConnection(connectionstring)
                Using sqlcmd As New SqlCeCommand()
                    With sqlcmd
                        .Transaction = sqltransaction
                        .Connection = sqlconnect
                        .CommandType = CommandType.Text
                        .CommandText = query
                        .Parameters.AddWithValue("@TranId", transid)
                        .Parameters.AddWithValue("@TranType", "Loan Account")
                        Try
                            .ExecuteNonQuery()
                        Catch et As Exception
                            'Error In 3rd Query
                            Try
                                'roll back
                                sqltransaction.Rollback()
                            Catch ex As Exception
                                'handler for failure in rollback
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Loan Del 3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If sqlconnect.State = ConnectionState.Open Then
                                sqlconnect.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(et.ToString.Substring(0, 250), "Error", "Loan Del 3")
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using

            ' Reached only when all three deletes succeed. With CommitMode.Immediate, SQL Server
            ' Compact flushes the commit to disk before returning.
            sqltransaction.Commit(CommitMode.Immediate)
            lastDeleteDone = True
            If sqlconnect.State = ConnectionState.Open Then
                sqlconnect.Close()
            End If

            'handler for success log
            DatabaseLogging.LogEvent(String.Format("'{0}' loan account deleted successfully", custName), "User", "Loan Ac Delete")

            ' A batch caller reports the count and refreshes once for the whole batch, so both
            ' steps happen here only for a single delete.
            If askconfirmation Then
                MessageBox.Show(String.Format("'{0}' Loan Account Deleted Successfully!!", custName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                SearchCommand()
            End If
        End If
    End Sub
#End Region

#Region "GetHighLevelValue"
    ''' <summary>
    ''' A double-click on column 0 is ignored, so quick ticks on the checkbox do not open the loan.
    ''' The row comes from CurrentCell, which the click has already moved.
    ''' </summary>
    Private Sub SecondDatagridview2CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        'view details on double click
        If e.ColumnIndex = 0 OrElse DataGridView1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If

        'If form is already opened
        If My.Forms.CustomerLoanForm.Visible Then

        Else
            'pass info to form

            SelectedLoanId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(10).Value.ToString()
            My.Forms.DashboardForm.DocumentNumber = SelectedLoanId

            'show form
            My.Forms.CustomerLoanForm.Show(Me)

        End If
    End Sub
    ''' <summary>
    ''' Deletes the grid's current row with the same confirmation path as the Delete key.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If DataGridView1.CurrentCell.RowIndex < 0 Then
            Exit Sub
        End If
        SelectedLoanId = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(10).Value.ToString()
        DeleteSingleRecord(SelectedLoanId, DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(3).Value.ToString, True)
    End Sub
#End Region

#Region "Control Event"

    ''' <summary>
    ''' Runs when the form is first shown. In admin mode without the export role, the grid allows
    ''' only a single cell to be selected, clipboard copying is turned off and the export button is
    ''' disabled through excelperform.
    ''' </summary>
    Private Sub frmqm_Load(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Check for demo version
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
            DataGridView1.MultiSelect = False
            DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            excelperform = True
            ToolTip1.SetToolTip(btnexcel, "This feature is not available in the Lite Edition.")
        End If

        'call focus on text box
        txtkeyword.Focus()

    End Sub
    ''' <summary>
    ''' Enter in the keyword box goes through the search button, so it takes the same path as a
    ''' click.
    ''' </summary>
    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtkeyword.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsearch.PerformClick()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' While a worker runs, the close is cancelled, the form is disabled and cancellation is
    ''' requested. loadGrid never reads CancellationPending, so it runs to the end, and its
    ''' completion handler then closes the form because closingRequested is set.
    ''' </summary>
    Private Sub frmqm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If BackgroundLoadGrid.IsBusy Or BackgroundSearch.IsBusy Then
            closingRequested = True
            If BackgroundLoadGrid.IsBusy Then
                BackgroundLoadGrid.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows a green status message that stays until the timer's first tick.
    ''' </summary>
    Public Sub ShowMessage(ByVal msg As String)
        PanelMessage.Visible = True
        PanelMessage.BackColor = Color.LightGreen
        lblmsg.ForeColor = Color.Black
        lblmsg.Text = msg
        TimerMessage.Enabled = True
    End Sub
    ''' <summary>
    ''' Disabling the timer makes it fire only once per ShowMessage call.
    ''' </summary>
    Private Sub TimerMessage_Tick(sender As Object, e As EventArgs) Handles TimerMessage.Tick
        PanelMessage.Visible = False
        TimerMessage.Enabled = False
    End Sub
    Private Sub RefreshList(sender As Object, e As EventArgs)
        ReloadLoans()
    End Sub
    ''' <summary>
    ''' Reruns the search with whatever the controls hold, then puts the cursor back in the keyword
    ''' box.
    ''' </summary>
    Public Sub ReloadLoans()
        'call search command
        SearchCommand()

        'call focus on text box
        txtkeyword.Focus()

    End Sub

    ''' <summary>
    ''' Sets both date pickers from the chosen period, then searches once. The picker handlers are
    ''' detached so that setting the dates neither switches this combo to index 9 nor starts a
    ''' search for each picker. Times carry the current clock, but SearchCommand keeps only the date
    ''' part.
    ''' </summary>
    Private Sub cmbperiodselect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbperiodselect.SelectedIndexChanged
        'Removes handlers
        RemoveHandler dtpto.ValueChanged, AddressOf dtpto_ValueChanged
        RemoveHandler dtpfrom.ValueChanged, AddressOf dtpfrom_ValueChanged

        Dim period As Object = cmbperiodselect.SelectedItem
        If period = "Today" Then
            dtpfrom.Value = Now()
            dtpto.Value = Now()
        ElseIf period = "Yesterday" Then
            dtpfrom.Value = AppUtilities.AddDaysTo(Now(), -1)
            dtpto.Value = AppUtilities.AddDaysTo(Now(), -1)

        ElseIf period = "This week" Then
            ' The week starts on Monday. On a Wednesday (DayOfWeek 3), (3+6) Mod 7 = 2 days back;
            ' on a Sunday (0), (0+6) Mod 7 = 6 days back.
            dtpfrom.Value = Now().AddDays(-((CInt(System.DateTime.Now.DayOfWeek) + 6) Mod 7))
            dtpto.Value = Now()
        ElseIf period = "Last 7 days" Then
            dtpfrom.Value = AppUtilities.AddDaysTo(Now(), -7)
            dtpto.Value = Now()
        ElseIf period = "Last 14 days" Then
            dtpfrom.Value = AppUtilities.AddDaysTo(Now(), -14)
            dtpto.Value = Now()

        ElseIf period = "This month" Then
            ' "MM" in ParseExact needs two digits, so months below 10 get a leading "0": month 3
            ' gives "03/01/" followed by the year.
            If Now().Month < 10 Then
                dtpfrom.Value = System.DateTime.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy",
                   System.Globalization.CultureInfo.GetCultureInfo("en-US"))
            Else
                dtpfrom.Value = System.DateTime.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy",
                    System.Globalization.CultureInfo.GetCultureInfo("en-US"))
            End If
            dtpto.Value = Now()

        ElseIf period = "Last 30 days" Then
            dtpfrom.Value = AppUtilities.AddDaysTo(Now(), -30)
            dtpto.Value = Now()
        ElseIf period = "Last month" Then
            ' In January the previous month is December of the year before.
            If Now().Month - 1 = 0 Then
                dtpfrom.Value = System.DateTime.ParseExact("12/01/" & Now().Year - 1, "MM/dd/yyyy",
                System.Globalization.CultureInfo.GetCultureInfo("en-US"))
            Else
                If Now().Month - 1 < 10 Then

                    dtpfrom.Value = System.DateTime.ParseExact("0" & Now().Month - 1 & "/01/" & Now().Year, "MM/dd/yyyy",
                  System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    dtpfrom.Value = System.DateTime.ParseExact(Now().Month - 1 & "/01/" & Now().Year, "MM/dd/yyyy",
                  System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
            End If
            ' From day d of the month, going back d+1 days lands one day before the previous
            ' month's last day. That date is always in the previous month, whose month-end is
            ' passed to GetLastDayOfMonth. For example, day 10 minus 11 days is the previous
            ' month's second-to-last day.
            dtpto.Value = AppUtilities.GetLastDayOfMonth(Now().AddDays(-(Now.Day + 1)))

        ElseIf period = "This year" Then
            dtpfrom.Value = System.DateTime.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy",
               System.Globalization.CultureInfo.GetCultureInfo("en-US"))
            dtpto.Value = Now()
        End If

        'Adds handlers
        AddHandler dtpto.ValueChanged, AddressOf dtpto_ValueChanged
        AddHandler dtpfrom.ValueChanged, AddressOf dtpfrom_ValueChanged

        'call search command
        SearchCommand()

    End Sub
    ''' <summary>
    ''' The label sits over the keyword box while it is empty. Clicking it moves focus into the box.
    ''' </summary>
    Private Sub lblmask_Click(sender As Object, e As EventArgs) Handles lblmask.Click
        txtkeyword.Focus()
    End Sub

    ''' <summary>
    ''' Batch delete: it checks rights, asks once, asks for the passcode at most once, then deletes
    ''' every row whose column 0 box is ticked, in silent mode. It then reports how many committed
    ''' and refreshes once.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkDelete.LinkClicked
        'verification of user
        If Not UserRights.IsAllowed("customer_loan", "Delete") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim confirm As DialogResult
        confirm = MessageBox.Show(String.Format("Are you sure to delete selected customer loan(s)?" & Environment.NewLine & Environment.NewLine & _
                    "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If confirm = DialogResult.No Then
            Exit Sub
        End If

        If My.Forms.DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog() = DialogResult.OK Then
            ' Moving the current cell commits a checkbox edit still pending in the grid, so the
            ' last box the user ticked is counted.
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
            DataGridView1.ClearSelection()
            Dim deletecount As Integer = 0
            Dim loanAccountId As String = String.Empty

            For Each dgvrow As DataGridViewRow In DataGridView1.Rows
                If Convert.ToBoolean(dgvrow.Cells(0).Value) Then
                    loanAccountId = dgvrow.Cells(10).Value.ToString
                    DeleteSingleRecord(loanAccountId, dgvrow.Cells(3).Value.ToString, False)
                    ' Only committed deletes count. If the count is zero, whether because nothing
                    ' was ticked or every delete failed, the warning is shown.
                    If lastDeleteDone Then deletecount += 1
                End If
            Next

            If deletecount > 0 Then
                MessageBox.Show(deletecount & " customer loan(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                SearchCommand()
            Else
                MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Toggles every row's checkbox. The checkbox handler is detached because selectallrow sets
    ''' chkselect.Checked itself, and re-entering through the handler would toggle the rows straight
    ''' back.
    ''' </summary>
    Private Sub LinkSelect_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkSelect.LinkClicked
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        RemoveHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
        selectallrow()
        AddHandler chkselect.CheckedChanged, AddressOf chkselect_CheckedChanged
    End Sub

    ''' <summary>
    ''' allboxchecked records whether the last toggle checked all rows; the next toggle does the
    ''' opposite. lastDeleteDone holds the outcome of the most recent DeleteSingleRecord call.
    ''' </summary>
    Dim allboxchecked As Boolean = False
    Dim lastDeleteDone As Boolean = False
    ''' <summary>
    ''' The ticks are written by name to the SelectAll column, which the batch delete reads as cell
    ''' 0. The visible checkbox is kept in step with the state.
    ''' </summary>
    Private Sub selectallrow()
        Dim rowCount = 0
        If allboxchecked = False Then
            While rowCount < DataGridView1.RowCount
                DataGridView1.Rows(rowCount).Cells("SelectAll").Value = True
                rowCount += 1
            End While
            allboxchecked = True
            chkselect.Checked = True
        Else
            While rowCount < DataGridView1.RowCount
                DataGridView1.Rows(rowCount).Cells("SelectAll").Value = False
                rowCount += 1
            End While
            chkselect.Checked = False
            allboxchecked = False
        End If
    End Sub
    ''' <summary>
    ''' When the user clicks the box, Checked already holds the value selectallrow will set, so
    ''' setting it again raises no further event. For example, ticking the box calls selectallrow
    ''' with allboxchecked False, which checks every row and sets Checked to True, which it already
    ''' is.
    ''' </summary>
    Private Sub chkselect_CheckedChanged(sender As Object, e As EventArgs) Handles chkselect.CheckedChanged
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(1)
        DataGridView1.ClearSelection()
        selectallrow()
    End Sub

    ''' <summary>
    ''' Exports the rows in the grid's current sort order to an .xlsx file and then opens the file.
    ''' </summary>
    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles btnexcel.Click
        If excelperform Then
            Exit Sub
        End If

        Dim confirm As DialogResult
        confirm = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If confirm = DialogResult.No Then
            Exit Sub
        End If

        ' create a new table to view in excel
        Dim datatableamcapacupdate As New DataTable
        ' A bound grid sorts through DefaultView, so the export follows what the user sees.
        ' ToTable copies the rows, so the edits below leave the bound table untouched.
        datatableamcapacupdate = datatableloanac.DefaultView.ToTable()

        'Add A New Column Called SNo
        datatableamcapacupdate.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        ' After SNo is inserted and Id removed, the columns run SNo, TranDate, ClientName,
        ' ContactNo, InvoiceNo, LoanAcName, LoanAmount, Status, AmtPaid. The two SetOrdinal calls
        ' below move AmtPaid ahead of Status.
        datatableamcapacupdate.Columns.Remove("Id")

        Dim rowIndex As Integer = 0
        Dim sno As String = 1

        For Each dr As DataRow In datatableamcapacupdate.Rows
            datatableamcapacupdate.Rows(rowIndex)("SNo") = sno

            sno = sno + 1
            rowIndex = rowIndex + 1
        Next

        rowIndex = 0
        ' The final order, columns A through I, is SNo, Date, Customer, Contact, Invoice, Loan
        ' Account, Loan Amount, Amt. Paid, Status. The column formats and header texts below rely
        ' on this order.
        datatableamcapacupdate.Columns("AmtPaid").SetOrdinal(7)
        datatableamcapacupdate.Columns("Status").SetOrdinal(8)
        Try
            'Package
            Dim eppackstock As New ExcelPackage()
            'Worksheet
            Dim workSheet As ExcelWorksheet = eppackstock.Workbook.Worksheets.Add("Customer Loans")
            ' True writes the table's column names into row 1. Those names are then replaced with
            ' display headers.
            workSheet.Cells("A1").LoadFromDataTable(datatableamcapacupdate, True)

            'Formatting
            workSheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
            workSheet.Column(1).Width = 15
            ' Column 2 (B) holds TranDate. Columns 7 and 8 (G, H) hold the loan and paid amounts,
            ' shown with two decimals.
            workSheet.Column(2).Style.Numberformat.Format = "dd-MMM-yy"
            workSheet.Column(2).Width = 15
            workSheet.Column(3).Width = 40
            workSheet.Column(4).Width = 15
            workSheet.Column(5).Width = 15
            workSheet.Column(6).Width = 15
            workSheet.Column(7).Width = 15
            workSheet.Column(7).Style.Numberformat.Format = "0.00"
            workSheet.Column(8).Width = 15
            workSheet.Column(8).Style.Numberformat.Format = "0.00"
            workSheet.Column(9).Width = 15

            workSheet.Cells("A1").Value = "SNo."
            workSheet.Cells("B1").Value = "Date"
            workSheet.Cells("C1").Value = "Customer"
            workSheet.Cells("D1").Value = "Contact No."
            workSheet.Cells("E1").Value = "Invoice"
            workSheet.Cells("F1").Value = "Loan Account"
            workSheet.Cells("G1").Value = "Loan Amount"
            workSheet.Cells("H1").Value = "Amt. Paid"
            workSheet.Cells("I1").Value = "Status"

            'bulding heading
            Dim cellHeadingrange As ExcelRange = workSheet.Cells("A1:I1")
            cellHeadingrange.Style.Font.Bold = True
            cellHeadingrange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            cellHeadingrange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            cellHeadingrange.Style.Fill.PatternType = ExcelFillStyle.Solid
            cellHeadingrange.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

            'asking user where to save file
            Dim sf As New SaveFileDialog
            ' The suggested file name carries the search range with underscores, for example
            ' Customer_Loans_01_04_2024-style parts taken from the from and to dates.
            Dim datefrm As String = Format(userdatefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim dateto As String = Format(userdateto, "dd-MM-yyyy").Replace("-", "_")

            sf.FileName = "Customer_Loans_" & datefrm & "_to_" & dateto
            sf.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            sf.FilterIndex = 1
            If sf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'save as file in user selected path name
                Dim strm As FileStream = System.IO.File.Create(sf.FileName)
                strm.Close()
                File.WriteAllBytes(sf.FileName, eppackstock.GetAsByteArray())
                strm.Dispose()
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(sf.FileName)
            End If
            Me.Cursor = Cursors.Default
            cellHeadingrange.Dispose()
            workSheet.Dispose()
            eppackstock.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Date Into Dropdown"
    ''' <summary>
    ''' Changing the status filter reruns the search straight away.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbfilter.SelectedIndexChanged
        SearchCommand()
        'call focus on text box
        txtkeyword.Focus()
    End Sub
    ''' <summary>
    ''' Colours the status cell, column 9. The status is read from DefaultView at the same index,
    ''' because a sorted grid shows the view's order. Statuses other than OPEN and CLOSED keep their
    ''' current colour.
    ''' </summary>
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' The upper bound keeps the lookup inside the table.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= datatableloanac.Rows.Count - 1 Then
            Select Case datatableloanac.DefaultView.Item(e.RowIndex)("Status").ToString()
                Case "OPEN"
                    DataGridView1.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Green
                Case "CLOSED"
                    DataGridView1.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Shows the overlay label only while the keyword box is empty.
    ''' </summary>
    Private Sub txtkeyword_TextChanged(sender As Object, e As EventArgs) Handles txtkeyword.TextChanged
        If txtkeyword.Text = "" Then
            lblmask.Visible = True
        Else
            lblmask.Visible = False
        End If
    End Sub

#Region "Date into datetimepicker"
    ''' <summary>
    ''' Changing a date by hand switches the period combo to index 9. Its handler is detached so the
    ''' chosen dates are not overwritten, and the search then runs with the dates as picked.
    ''' </summary>
    Private Sub dtpto_ValueChanged(sender As Object, e As EventArgs) Handles dtpto.ValueChanged
        'Removes handler
        RemoveHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        cmbperiodselect.SelectedIndex = 9

        'Adds handler
        AddHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged

        'call search command
        SearchCommand()
    End Sub
    ''' <summary>
    ''' Same as the to-date handler: the period combo goes to index 9 without firing, then one
    ''' search runs.
    ''' </summary>
    Private Sub dtpfrom_ValueChanged(sender As Object, e As EventArgs) Handles dtpfrom.ValueChanged
        'Removes handler
        RemoveHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged
        cmbperiodselect.SelectedIndex = 9

        'Adds handler
        AddHandler cmbperiodselect.SelectedIndexChanged, AddressOf cmbperiodselect_SelectedIndexChanged

        'call search command
        SearchCommand()
    End Sub

#End Region
End Class
