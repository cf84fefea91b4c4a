' Searches client payment records in a local SQL Server Compact database for a date range, with
' optional client, contact, remarks and payment-mode filters, and shows them in a grid with
' totals, trend notes and a chart. RunSearch copies the filter controls into fields on the UI
' thread and starts SearchWorker. DoWork fills dt, derives per-mode totals into dtc, per-month
' totals into dtpl, the cash/bank/other split, the previous-period sum and the share of sales,
' then rebuilds dtm. RunWorkerCompleted binds dt, writes the labels and redraws the chart. PDF,
' print, email and Excel output all read dtm, which UpdateReport rebuilds from dt only while
' ReportStatus is set.
Imports System.IO
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports Microsoft.Reporting.WinForms

Public Class ClientPaymentHistoryForm
    ''' <summary>
    ''' Each query opens its own SqlCeConnection from this string inside a Using block, so the
    ''' worker never shares a connection with the UI thread.
    ''' </summary>
    Dim connstring As String = BillingData.GetConnectionString()
    Dim sqlconnect As New SqlCeConnection(connstring)
    ''' <summary>
    ''' Every amount label puts this symbol in front of a value formatted N2 with the en-IN culture,
    ''' so symbol and grouping come from the same culture.
    ''' </summary>
    Dim curr As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' The picker values with the time removed, captured in RunSearch. The worker, the report
    ''' header and the export file names all read these two fields.
    ''' </summary>
    Dim datefrom As DateTime
    Dim dateupto As DateTime
    ''' <summary>
    ''' Raw search results, replaced by a new table on each search and bound to ResultsGrid once the
    ''' worker completes.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' One row per distinct payment mode with its summed amount. It feeds the category view of the
    ''' chart and is replaced by a sorted, padded copy when that view is drawn.
    ''' </summary>
    Dim dtc As New DataTable
    ''' <summary>
    ''' Twelve rows, one per calendar month (number, short name, summed amount), feeding the month
    ''' view of the chart.
    ''' </summary>
    Dim dtpl As New DataTable
    ''' <summary>
    ''' Export table rebuilt by UpdateReport. Its column order is the positional order used there
    ''' and becomes Excel columns A to J.
    ''' </summary>
    Dim dtm As New DataTable
    ''' <summary>
    ''' Set when the user closes the form while the worker runs. The completion handler then closes
    ''' the form itself.
    ''' </summary>
    Dim CloseRequested As Boolean = False
    ''' <summary>
    ''' Dirty flag for dtm. A finished search or a grid sort sets it, and UpdateReport clears it
    ''' after rebuilding.
    ''' </summary>
    Dim ReportStatus As Boolean = False
    ''' <summary>
    ''' The four search values are copied from the controls before the worker starts, so DoWork
    ''' reads only these fields and never touches a control.
    ''' </summary>
    Dim SearchClientValue As String = String.Empty
    Dim SearchRemarksValue As String = String.Empty
    Dim SearchContactValue As String = String.Empty
    Dim SearchPayModeValue As String = String.Empty
    Dim dtclients As New DataTable
    ''' <summary>
    ''' Maps each client's display name to its lower-cased form, so suggestions match
    ''' case-insensitively while the list still shows the original spelling.
    ''' </summary>
    Private clients As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set whenever the suggestion list is shown or focused. It lets the next ClientBox LostFocus,
    ''' caused by focus moving into the list, pass once without hiding the list.
    ''' </summary>
    Dim SelectedCl As Boolean = False
    ''' <summary>
    ''' Computed by the worker and read by the completion handler. TotalAmount is also written into
    ''' the Excel total row.
    ''' </summary>
    Dim TotalAmount, CashAmount, BankAmount, OthersAmount, PercentIncDecSlsInv, PercentIncDecAmount, TotalAmtDateCompare As Decimal
    Dim TotalCategory As String = String.Empty
    ''' <summary>
    ''' "1" draws the chart by payment mode from dtc; "2" draws it by month from dtpl.
    ''' </summary>
    Dim ChartView As String = "1"
    ''' <summary>
    ''' True in admin mode without the report.export role. Every export, print and email handler
    ''' checks for False, so when this is True those buttons do nothing.
    ''' </summary>
    Dim Authorized As Boolean = False
    Dim dtProfileData1 As DataTable = New DataTable
    ''' <summary>
    ''' Full path of the temporary PDF handed to the report action helper.
    ''' </summary>
    Dim ExportPDFFilePath As String = String.Empty

    Private Sub ClientPaymentHistoryForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' A user without the view right gets a message and the form closes before any lookup or
        ' query runs.
        If UserRights.IsAllowed("customer_payment_history_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' The default range runs from seven days back to today. Both ends are cut to whole dates
        ' at 44–45 and again in RunSearch.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now

        datefrom = FromDatePicker.Value.Date
        dateupto = ToDatePicker.Value.Date

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False
        ' The table schemas must exist before RunSearch, because the worker adds rows to dtc and
        ' dtpl and UpdateReport fills dtm positionally.
        GenerateBankInfo()
        GetListClients()
        Createdtemp()
        Createmonthtbl()
        CreateExportDatatable()
        RunSearch()
    End Sub

    Private Sub ClientPaymentHistoryForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Puts the suggestion list 22 pixels below ClientBox so it sits under the text box like a
        ' drop-down.
        ListClients.Location = New Point(ClientBox.Location.X, ClientBox.Location.Y + 22)
        If (AccessControl.IsAdminMode = True) Then
            ' Without the export role the grid allows only single-cell selection and no clipboard
            ' copy. Authorized is set, and the tooltips explain why the four output buttons stay
            ' inert.
            If Not AccessControl.IsRoleValid("report.export") Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                Authorized = True
                Me.HintProvider.SetToolTip(Me.ExcelButton, "This feature is not available in the Lite Edition.")
                Me.HintProvider.SetToolTip(Me.PdfButton, "This feature is not available in the Lite Edition.")
                Me.HintProvider.SetToolTip(Me.EmailButton, "This feature is not available in the Lite Edition.")
                Me.HintProvider.SetToolTip(Me.PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Schema for dtc. The worker adds rows as (PaymentMode, rounded sum), and the chart pads it
    ''' with ("", 0) rows.
    ''' </summary>
    Private Sub Createdtemp()
        dtc.Columns.Add("Type", GetType(String))
        dtc.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Schema for dtpl. The worker adds rows as (month number, short name, rounded sum), and the
    ''' month view sorts on MonthCount.
    ''' </summary>
    Private Sub Createmonthtbl()
        dtpl.Columns.Add("MonthCount", GetType(Integer))
        dtpl.Columns.Add("Type", GetType(String))
        dtpl.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Column order here is the argument order of dtm.Rows.Add in UpdateReport and the Excel column
    ''' order A to J. Amount is Decimal so Excel receives numbers and not text.
    ''' </summary>
    Private Sub CreateExportDatatable()
        dtm.Columns.Add("Serial", GetType(String))
        dtm.Columns.Add("TranDate", GetType(String))
        dtm.Columns.Add("ReceiptNo", GetType(String))
        dtm.Columns.Add("ClientName", GetType(String))
        dtm.Columns.Add("ContactNo", GetType(String))
        dtm.Columns.Add("Amount", GetType(Decimal))

        dtm.Columns.Add("PayMode", GetType(String))
        dtm.Columns.Add("PayRef", GetType(String))
        dtm.Columns.Add("Description", GetType(String))
        dtm.Columns.Add("CreatedBy", GetType(String))
    End Sub


    ''' <summary>
    ''' Fills the payment-mode box from the first column of each row in the "bank" lookup. RunSearch
    ''' treats item 0 as "no mode filter". An empty lookup makes SelectedIndex = 0 throw.
    ''' </summary>
    Private Sub GenerateBankInfo()
        Dim dtBank As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dtBank.Rows.Count - 1
            PaymentModeBox.Items.Add(dtBank.Rows(i)(0).ToString)
        Next
        PaymentModeBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Loads the client names once per form. Suggestions are matched against this dictionary, not
    ''' against the database.
    ''' </summary>
    Private Sub GetListClients()
        dtclients = BillingData.LoadLookupTable("paymentclients")
        For Each row As DataRow In dtclients.Rows
            ' A duplicate FullName in the lookup makes Dictionary.Add throw ArgumentException,
            ' which stops the form load.
            clients.Add(row("FullName").ToString(), row("FullName").ToString().ToLower())
        Next
    End Sub

    Private Sub ClientBox_TextChanged(sender As Object, e As EventArgs) Handles ClientBox.TextChanged
        ' Typing re-filters on every change with a trimmed, lower-cased substring match. Clearing
        ' the box, or entering only spaces, hides and empties the list.
        If Trim(ClientBox.Text).Count > 0 Then
            Me.ListClients.Items.Clear()
            Dim search As String = Trim(ClientBox.Text).ToLower()
            For Each cl In Me.clients
                If cl.Value.Contains(search) Then
                    Me.ListClients.Items.Add(cl.Key)
                End If
            Next
            If (Me.ListClients.Items.Count > 0) Then
                ' The list is 20 pixels per item below 10 matches and a fixed 145 pixels (seven
                ' rows plus 5) otherwise. For example, 3 matches give 60 pixels and 12 matches
                ' give 145.
                If (Me.ListClients.Items.Count < 10) Then
                    Me.ListClients.Height = (20 * Me.ListClients.Items.Count)
                Else
                    Me.ListClients.Height = 20 * 7 + 5
                End If
                ' Set before the list becomes visible, so a focus change into the list does not
                ' hide it through ClientBox_LostFocus.
                SelectedCl = True
                Me.ListClients.Visible = True
            Else
                ListClients.Visible = False
            End If
        Else
            HideListClients()
        End If
    End Sub

    Private Sub ClientBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientBox.KeyDown
        ' Tab skips the suggestion list and moves straight to ContactBox. Handled stops the key
        ' from going further.
        If e.KeyCode = Keys.Tab Then
            ContactBox.Focus()
            HideListClients()
            e.Handled = True
        ElseIf ((e.KeyCode = Keys.Next) OrElse (e.KeyCode = Keys.Down)) Then
            If Me.ListClients.Visible Then
                Me.ListClients.SelectedIndex = 0
                ' SelectedCl is set before Focus() because moving focus raises ClientBox
                ' LostFocus, which would otherwise hide the list straight away.
                SelectedCl = True
                Me.ListClients.Focus()
                e.Handled = True
            Else
                For Each cl In Me.clients
                    Me.ListClients.Items.Add(cl.Key)
                Next
                If (Me.ListClients.Items.Count > 0) Then
                    If (Me.ListClients.Items.Count < 10) Then
                        Me.ListClients.Height = (20 * Me.ListClients.Items.Count)
                    Else
                        Me.ListClients.Height = 20 * 7 + 5
                    End If
                    Me.ListClients.PerformLayout()
                    Me.ListClients.Visible = True
                    Me.ListClients.SelectedIndex = 0
                    SelectedCl = True
                    Me.ListClients.Focus()
                End If
                e.Handled = True
            End If
        ElseIf ((e.KeyCode = Keys.Prior) OrElse (e.KeyCode = Keys.Up)) Then
            If Me.ListClients.Visible Then
                Me.ListClients.SelectedIndex = Me.ListClients.Items.Count - 1
                SelectedCl = True
                Me.ListClients.Focus()
                e.Handled = True
            Else
                For Each cl In Me.clients
                    Me.ListClients.Items.Add(cl.Key)
                Next
                If (Me.ListClients.Items.Count > 0) Then
                    If (Me.ListClients.Items.Count < 10) Then
                        Me.ListClients.Height = (20 * Me.ListClients.Items.Count)
                    Else
                        Me.ListClients.Height = 20 * 7 + 5
                    End If
                    Me.ListClients.PerformLayout()
                    Me.ListClients.Visible = True
                    Me.ListClients.SelectedIndex = Me.ListClients.Items.Count - 1
                    SelectedCl = True
                    Me.ListClients.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hiding also clears the items, so the next keyboard open or filter starts from an empty list.
    ''' </summary>
    Private Sub HideListClients()
        Me.ListClients.Visible = False
        Me.ListClients.Items.Clear()
    End Sub

    Private Sub ListClients_KeyDown(sender As Object, e As KeyEventArgs) Handles ListClients.KeyDown
        ' Enter accepts the highlighted name. Escape closes the list and leaves ClientBox
        ' unchanged.
        If e.KeyCode = Keys.Enter Then
            ' Setting the text raises ClientBox TextChanged, which refills and shows the list.
            ' HideListClients must run after this line so the list ends up closed.
            ClientBox.Text = CType(Me.ListClients.SelectedItem, String)
            ContactBox.Focus()
            HideListClients()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideListClients()
            e.Handled = True
        End If
    End Sub

    Private Sub ListClients_MouseClick(sender As Object, e As MouseEventArgs) Handles ListClients.MouseClick
        ' A click on empty list space with nothing selected is ignored, so ClientBox keeps its
        ' text.
        If ((Me.ListClients.Items.Count > 0) And (Me.ListClients.SelectedIndex > -1)) Then
            ClientBox.Text = CType(Me.ListClients.SelectedItem, String)
            ContactBox.Focus()
            HideListClients()
        End If
    End Sub

    Private Sub ClientBox_LostFocus(sender As Object, e As EventArgs) Handles ClientBox.LostFocus
        ' Consumes the one-shot flag: the focus move into the list keeps it open, and any later
        ' loss of focus hides it.
        If SelectedCl Then
            SelectedCl = False
        Else
            HideListClients()
        End If
    End Sub


    ''' <summary>
    ''' Tab normally goes to focus navigation and never reaches KeyDown, so it is caught in
    ''' PreviewKeyDown. IsInputKey makes the control treat it as input. With no selection the cast
    ''' yields Nothing and ClientBox is emptied.
    ''' </summary>
    Private Sub ListClients_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ListClients.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ClientBox.Text = CType(Me.ListClients.SelectedItem, String)
            ContactBox.Focus()
            HideListClients()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub ListClients_LostFocus(sender As Object, e As EventArgs) Handles ListClients.LostFocus
        HideListClients()
    End Sub

    Private Sub ClientPaymentHistoryForm_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        HideListClients()
    End Sub

    Public Sub RunSearch()
        ' Only one search can run at a time. A second request while the worker is busy shows a
        ' warning and keeps the current results.
        If SearchWorker.IsBusy <> True Then
            '     ******** configure the labels *********
            TotalLabel.Text = "---"
            PaidLabel1.Text = ""
            PaidLabel2.Text = ""
            PaidLabel3.Text = ""
            QuickInfoLabel1.Text = ""
            QuickInfoLabel2.Text = ""
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False

            SearchClientValue = Trim(ClientBox.Text)
            SearchRemarksValue = Trim(NarrationBox.Text)
            SearchContactValue = Trim(ContactBox.Text)

            ' Index 0 and no selection (-1) both mean "any mode". Only a real choice above index 0
            ' adds the PaymentMode filter.
            If (PaymentModeBox.SelectedIndex > 0) Then
                SearchPayModeValue = PaymentModeBox.SelectedItem
            Else
                SearchPayModeValue = String.Empty
            End If

            ' The list text "Card Payment" is searched as "Card", and the LIKE '%Card%' filter
            ' then matches any mode containing that word.
            If SearchPayModeValue = "Card Payment" Then
                SearchPayModeValue = "Card"
            End If

            ' The dates are read again here, so the quick-range tabs and the pickers both take
            ' effect. .Date drops the time part before it reaches the query.
            datefrom = FromDatePicker.Value.Date
            dateupto = ToDatePicker.Value.Date

            DataGroup.Text = "Payment received from " + Format(datefrom, "dd-MMM-yyyy") + " to " + Format(dateupto, "dd-MMM-yyyy")
            ' From here until RunWorkerCompleted the worker owns dt, dtc, dtpl, dtm and the total
            ' fields.
            SearchWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork


        ' ************ fillup the datagrid with data *************
        Dim SearchCommand As String
        ' Style 101 turns TranDate into MM/dd/yyyy text, which the month buckets below depend on.
        ' The raw value comes back as TranDate1 for sorting and the export date. Rows with a
        ' ReturnTranId are left out.
        SearchCommand = "Select CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, ReceiptNo, FullName, MobileNo, Amount, PaymentMode, PaymentRef, Remarks, CreatedBy, ID, TranDate as TranDate1 from PaymentRegister WHERE AccountType = 'CLIENT' and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ReturnTranId IS NULL "
        Dim SearchCondition As String = String.Empty
        Dim SortBy As String = String.Empty

        ' Each non-empty filter adds one LIKE clause, and the clauses are joined with " and ". The
        ' same SearchCondition is reused by the previous-period query.
        If SearchClientValue <> String.Empty Then
            SearchCondition = "FullName like @FullName"
        End If
        If SearchContactValue <> String.Empty Then
            If SearchCondition = String.Empty Then
                SearchCondition = "MobileNo like @ContactNo"
            Else
                SearchCondition = SearchCondition + " and MobileNo like @ContactNo"
            End If
        End If
        If SearchRemarksValue <> String.Empty Then
            If SearchCondition = String.Empty Then
                SearchCondition = "Remarks like @Remarks"
            Else
                SearchCondition = SearchCondition + " and Remarks like @Remarks"
            End If
        End If
        If SearchPayModeValue <> String.Empty Then
            If SearchCondition = String.Empty Then
                SearchCondition = "PaymentMode like @PayMode"
            Else
                SearchCondition = SearchCondition + " and PaymentMode like @PayMode"
            End If
        End If

        ' Ordering by the raw date and then Id keeps rows of the same day in the order they were
        ' entered.
        SortBy = " Order By TranDate1 ASC, Id ASC"


        ' With no filters the condition string is empty, so only the ORDER BY is appended.
        If SearchCondition = String.Empty Then
            SearchCommand = SearchCommand + SearchCondition + SortBy
        Else
            SearchCommand = SearchCommand + " and " + SearchCondition + SortBy
        End If


        ' ************ fillup the datatable with data *************
        Using connectionsearch As New SqlCeConnection(connstring)
            Using commandsearch As New SqlCeCommand(SearchCommand, connectionsearch)

                ' All four LIKE values are wrapped in % for substring matching, and they are added
                ' whether or not their clause is in the SQL. An empty value becomes "%%".
                commandsearch.Parameters.AddWithValue("FullName", "%" + SearchClientValue + "%")
                commandsearch.Parameters.AddWithValue("ContactNo", "%" + SearchContactValue + "%")
                commandsearch.Parameters.AddWithValue("Remarks", "%" + SearchRemarksValue + "%")
                commandsearch.Parameters.AddWithValue("PayMode", "%" + SearchPayModeValue + "%")
                commandsearch.Parameters.AddWithValue("FromDate", datefrom)
                commandsearch.Parameters.AddWithValue("ToDate", dateupto)

                Using sda As New SqlCeDataAdapter(commandsearch)
                    ' A fresh table is assigned on each run, so the grid keeps showing the
                    ' previous table until the completion handler rebinds it.
                    dt = New DataTable
                    sda.Fill(dt)
                End Using
            End Using
        End Using

        dtc.Clear()

        Dim Amount As Object
        Dim PayModeAmount As Decimal = 0

        For Each rowpmethod As DataRow In dt.Rows
            ' FirstOrDefault yields Nothing when dtc has no row for this mode, and
            ' IndexOf(Nothing) returns -1, so each mode is summed once. Single quotes are doubled
            ' for the filter syntax. For example, Cash 100, Cheque 50, Cash 25 gives Cash 125 and
            ' Cheque 50.
            If dtc.Rows.IndexOf(dtc.Select(String.Format("Type = '{0}'", rowpmethod("PaymentMode").ToString().Replace("'", "''"))).FirstOrDefault()) < 0 Then
                ' Compute returns DBNull when nothing matches. That case becomes "0", and Val
                ' turns either result into a number.
                Amount = IIf(IsDBNull(dt.Compute("SUM(Amount)", "PaymentMode = '" & rowpmethod("PaymentMode").ToString().Replace("'", "''") & "'")), "0", dt.Compute("SUM(Amount)", "PaymentMode = '" & rowpmethod("PaymentMode").ToString().Replace("'", "''") & "'"))

                PayModeAmount = Val(Amount)
                dtc.Rows.Add(rowpmethod("PaymentMode"), Math.Round(PayModeAmount, 2))
            End If
        Next

        Dim MonthOnly As Decimal
        MonthOnly = 0
        Dim Month As Integer
        Month = 1
        Dim monthres As String
        monthres = String.Empty
        dtpl.Clear()

        ' Builds exactly twelve month rows whatever the date range. Because the month comes from
        ' the MM/dd/yyyy text, rows from the same month of different years add into one bucket.
        While Month <= 12
            If Month < 10 Then
                Amount = IIf(IsDBNull(dt.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & Month & "/*'")), "0", dt.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & Month & "/*'"))
            Else
                Amount = IIf(IsDBNull(dt.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & Month & "/*'")), "0", dt.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & Month & "/*'"))
            End If

            MonthOnly = Val(Amount)
            Select Case Month
                Case 1
                    monthres = "Jan"
                Case 2
                    monthres = "Feb"
                Case 3
                    monthres = "Mar"
                Case 4
                    monthres = "Apr"
                Case 5
                    monthres = "May"
                Case 6
                    monthres = "Jun"
                Case 7
                    monthres = "Jul"
                Case 8
                    monthres = "Aug"
                Case 9
                    monthres = "Sep"
                Case 10
                    monthres = "Oct"
                Case 11
                    monthres = "Nov"
                Case 12
                    monthres = "Dec"

            End Select
            dtpl.Rows.Add(Month, monthres, Math.Round(MonthOnly, 2))
            Month = Month + 1
        End While

        ' ************ display the total *************

        Dim DatesTotal As Object
        ' An empty filter string sums all rows of dt, which is the grand total for the label and
        ' the Excel total row.
        DatesTotal = IIf(IsDBNull(dt.Compute("SUM(Amount)", "")), "0", dt.Compute("SUM(Amount)", ""))
        TotalAmount = Val(DatesTotal)

        DatesTotal = IIf(IsDBNull(dt.Compute("SUM(Amount)", "PaymentMode = 'Cash'")), "0", dt.Compute("SUM(Amount)", "PaymentMode = 'Cash'"))
        CashAmount = Val(DatesTotal)

        ' Bank is every mode that is not Cash, Cheque, Demand Draft, Mobile Wallet or Voucher.
        ' Those four non-cash modes therefore fall into Others below.
        DatesTotal = IIf(IsDBNull(dt.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'")), "0", dt.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'"))
        BankAmount = Val(DatesTotal)

        ' Others is the remainder. For example, total 1,000, cash 400 and bank 350 leave 250 for
        ' cheques, drafts, wallets and vouchers.
        OthersAmount = TotalAmount - CashAmount - BankAmount

        ' ************ compute percentage change between totals and from timeperiod *************

        Dim DateCompare As Integer = DateDiff(DateInterval.Day, datefrom, dateupto)

        ' DateCompare is 0 for a single day and negative when From is after To. In both cases no
        ' previous-period query runs, the compare amount stays 0 and no percentage is shown.
        TotalAmtDateCompare = 0
        If DateCompare <= 0 Then
            PercentIncDecAmount = 0
        Else
            ' The previous period has the same length and ends the day before datefrom. For 8th to
            ' 15th the difference is 7, so it spans the 8 days up to the 7th.
            Dim sqlstring As String = "SELECT SUM(Amount) AS Expr1 from PaymentRegister WHERE AccountType = 'CLIENT' and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ReturnTranId IS NULL "

            If SearchCondition = String.Empty Then
                sqlstring = sqlstring
            Else
                ' The comparison query uses the same filters as the main search, so the trend
                ' compares like with like.
                sqlstring = sqlstring + " and " + SearchCondition
            End If

            Using connectioncomparison As New SqlCeConnection(connstring)

                Using command = New SqlCeCommand(sqlstring, connectioncomparison)
                    command.Parameters.AddWithValue("FullName", "%" + SearchClientValue + "%")
                    command.Parameters.AddWithValue("ContactNo", "%" + SearchContactValue + "%")
                    command.Parameters.AddWithValue("Remarks", "%" + SearchRemarksValue + "%")
                    command.Parameters.AddWithValue("PayMode", "%" + SearchPayModeValue + "%")
                    command.Parameters.AddWithValue("FromDate", datefrom.AddDays((DateCompare + 1) * (-1)))
                    command.Parameters.AddWithValue("ToDate", datefrom.AddDays(-1))

                    connectioncomparison.Open()

                    Using reader = command.ExecuteReader()
                        If (reader.Read()) Then
                            ' SUM over no rows still returns one row holding NULL, so this check
                            ' keeps the compare amount at 0 when the previous period is empty.
                            If reader.Item("Expr1") IsNot DBNull.Value Then
                                TotalAmtDateCompare = Val(reader.Item("Expr1"))
                            End If
                        Else
                            TotalAmtDateCompare = 0
                            reader.Close()
                        End If
                    End Using
                End Using
            End Using
        End If

        Dim TotalSalesInPeriod As Decimal = 0
        PercentIncDecSlsInv = 0

        ' Sales come from SaleInvoices for the same dates, with no client or mode filter, so the
        ' ratio relates the filtered payments to all sales.
        Dim TotalSalesInvPeriod As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"

        Using connectioncomparison2 As New SqlCeConnection(connstring)

            Using command2 = New SqlCeCommand(TotalSalesInvPeriod, connectioncomparison2)
                command2.Parameters.AddWithValue("FromDate", datefrom)
                command2.Parameters.AddWithValue("ToDate", dateupto)


                connectioncomparison2.Open()

                Using reader2 = command2.ExecuteReader()
                    If (reader2.Read()) Then
                        If reader2.Item("Expr1") IsNot DBNull.Value Then
                            TotalSalesInPeriod = Val(reader2.Item("Expr1"))
                        End If
                    Else
                        TotalSalesInPeriod = 0
                        reader2.Close()
                    End If
                End Using
            End Using
        End Using
        ' For example, 30,000 received against 120,000 of sales gives 25. With no sales the ratio
        ' stays 0 instead of dividing by zero.
        If TotalSalesInPeriod > 0 Then
            PercentIncDecSlsInv = Math.Round(((TotalAmount / TotalSalesInPeriod) * 100), 2)
        Else
            PercentIncDecSlsInv = 0
        End If


        ' dtm is rebuilt here on the worker thread, so an export right after a search does not
        ' need another pass.
        ReportStatus = True
        UpdateReport()
    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' The user closed the form during the search. The worker has finished, so IsBusy is now
        ' false and this Close goes through FormClosing without being cancelled again.
        If CloseRequested Then
            Me.Close()
            CloseRequested = False
            Exit Sub
        Else
            LoadingImage.Visible = False
            ' On failure the grid stays hidden and the labels keep their placeholder text.
            If e.Error IsNot Nothing Then
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If dt.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = True
            End If

            ' Grid columns are addressed by position here and in the hover handler, so they depend
            ' on the grid's column layout and the query's column order.
            ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.RowTemplate.Height = 35
            ResultsGrid.DataSource = dt
            ResultsGrid.ClearSelection()
            ResultsGrid.Columns(9).Visible = False
            ResultsGrid.Columns(10).Visible = False
            ResultsGrid.Columns(1).Visible = False
            TotalLabel.Text = curr + " " + TotalAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

            PaidLabel1.Text = "Received in cash : " + curr + " " + CashAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            PaidLabel2.Text = "Received through bank : " + curr + " " + BankAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            PaidLabel3.Text = "Received through others : " + curr + " " + OthersAmount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            ' This is the size of the change from the previous period: 1,200 against 1,000
            ' gives 20, and 800 against 1,000 gives 20.
            If TotalAmtDateCompare > 0 Then
                PercentIncDecAmount = Math.Round(((Math.Abs(TotalAmount - TotalAmtDateCompare) / TotalAmtDateCompare) * 100), 2)
            Else
                PercentIncDecAmount = 0
            End If

            ' Equal totals also count as a reduction. With nothing received in either period the
            ' label reads "reduced by 0%".
            If TotalAmount <= TotalAmtDateCompare Then
                QuickInfoLabel2.Text = "Your payments received reduced by " & PercentIncDecAmount & "% in the same category from previous period"
                QuickInfoLabel2.ForeColor = Color.Red
            Else
                ' With no previous-period amount no percentage can be computed, so the label
                ' reports an increase without a number.
                If TotalAmtDateCompare <= 0 Then
                    QuickInfoLabel2.Text = "Your payments received increased in the same category from previous period"
                    QuickInfoLabel2.ForeColor = Color.Green
                Else
                    QuickInfoLabel2.Text = "Your payments received increased by " & PercentIncDecAmount & "% in the same category from previous period"
                End If
                QuickInfoLabel2.ForeColor = Color.Green
            End If

            ' Payments of 50% or more of sales show in green and smaller shares in red. A 0 ratio,
            ' including when there were no sales, shows in grey.
            If PercentIncDecSlsInv > 0 Then
                If PercentIncDecSlsInv >= 50 Then
                    QuickInfoLabel1.Text = "These payments received are " & PercentIncDecSlsInv & "% of total sale in the same period"
                    QuickInfoLabel1.ForeColor = Color.Green
                Else
                    QuickInfoLabel1.Text = "These payments received are " & PercentIncDecSlsInv & "% of total sale in the same period"
                    QuickInfoLabel1.ForeColor = Color.Red
                End If
            Else
                QuickInfoLabel1.Text = "These payments received are " & PercentIncDecSlsInv & "% of total sale in the same period"
                QuickInfoLabel1.ForeColor = Color.DimGray
            End If

            ' IsBusy is already false here, so ChartBmonthPopulate runs instead of returning
            ' early.
            ChartRefresh()
            ChartBmonthPopulate()

        End If

    End Sub

    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Cell 0 shows the 1-based display position, so the numbering follows the current
            ' sort. It is written only when different, because writing unconditionally would
            ' trigger another repaint.
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ResultsGrid_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ResultsGrid.CellMouseMove
        ' The hover note appears only when the dashboard option is on. It shows the description
        ' and operator cells of the row under the mouse.
        If My.Forms.DashboardForm.ShowRecordInfoMouseHover = True Then
            If e.RowIndex >= 0 Then
                Dim xCoordinate, yCoordinate As Integer

                ' MousePosition is in screen coordinates. Subtracting the form's location, plus
                ' fixed 5 and 23 pixel offsets, places the note near the pointer.
                xCoordinate = MousePosition.X - Me.Location.X - 5
                yCoordinate = MousePosition.Y - Me.Location.Y - 23
                Dim TooltipLocation As New Point(xCoordinate, yCoordinate)

                HoverMessage.Location = New Point(xCoordinate, yCoordinate)
                HoverMessage.Text = "Description : " + ResultsGrid.Rows(e.RowIndex).Cells(8).Value.ToString() + "    Operator : " + ResultsGrid.Rows(e.RowIndex).Cells(9).Value.ToString()
                HoverMessage.Visible = True
            End If
        End If
    End Sub

    Private Sub ResultsGrid_MouseLeave(sender As Object, e As EventArgs) Handles ResultsGrid.MouseLeave
        HoverMessage.Visible = False
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click            ' ************* Search Button *************
        RunSearch()
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Clearing the mode box leaves no index above 0, so RunSearch drops the mode filter. The
        ' dates go back to the seven-day default.
        PaymentModeBox.Text = ""
        ClientBox.Text = ""
        NarrationBox.Text = ""
        ContactBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now

        RunSearch()
    End Sub

    ''' <summary>
    ''' Removes gridlines, axis lines, tick marks and axis labels, so only the points and their text
    ''' labels show.
    ''' </summary>
    Private Sub ChartRefresh()
        ExpenseChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False  'Hides horizontal gridlines
        ExpenseChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False

        ExpenseChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        ExpenseChart.ChartAreas(0).AxisX.LineWidth = 0
        ExpenseChart.ChartAreas(0).AxisY.LineWidth = 0

        ExpenseChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False 'Hides the axis lables

        ExpenseChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        ExpenseChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False

        ExpenseChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub

    Private Sub ChartBmonthPopulate()
        ' The worker owns dtc and dtpl while it runs; RunWorkerCompleted redraws the chart.
        If SearchWorker.IsBusy Then
            Exit Sub
        End If
        ExpenseChart.Series("Series1").Points.Clear()

        If ChartView = "1" Then
            Dim arr As Integer = 0

            ' An empty dtc (no results) leaves the chart cleared. Otherwise blank zero rows pad it
            ' to 12, so the chart always has at least twelve slots.
            Dim RemainingRows As Integer = dtc.Rows.Count
            If RemainingRows <= 0 Then
                Exit Sub
            End If
            While RemainingRows < 12
                dtc.Rows.Add("", 0)
                RemainingRows = RemainingRows + 1
            End While

            ' The sorted copy replaces dtc, and the padding rows stay in it until the next search
            ' clears the table.
            dtc.DefaultView.Sort = "Amount ASC"
            dtc = dtc.DefaultView.ToTable()

            For Each xy As DataRow In dtc.Rows
                ' Every point gets X = 0, so points are told apart by their order in the series.
                ' arr tracks the index of the point just added so its label can be set.
                ExpenseChart.Series("Series1").Points.AddXY(0, Val(xy.Item("Amount")))
                ExpenseChart.Series("Series1").YValueMembers = Val(xy.Item("Amount"))
                If xy.Item("Type").ToString = "" Then
                    ExpenseChart.Series("Series1").Points(arr).Label = ""
                Else
                    ' Mode names are cut to 20 characters before the amount is appended, which
                    ' keeps the labels short.
                    If xy.Item("Type").ToString.Length > 20 Then
                        ExpenseChart.Series("Series1").Points(arr).Label = xy.Item("Type").ToString.Substring(0, 20) + " : " + curr + " " + Val(xy.Item("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        ExpenseChart.Series("Series1").Points(arr).Label = xy.Item("Type").ToString + " : " + curr + " " + Val(xy.Item("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If

                arr = arr + 1
            Next
        Else
            Dim arr As Integer = 0
            ' dtpl always holds twelve rows after a search, so the padding loop does not add rows
            ' in this view.
            Dim RemainingRows As Integer = dtpl.Rows.Count
            If RemainingRows <= 0 Then
                Exit Sub
            End If
            While RemainingRows < 12
                dtpl.Rows.Add("", 0)
                RemainingRows = RemainingRows + 1
            End While
            ' Months are added from December back to January.
            dtpl.DefaultView.Sort = "MonthCount DESC"
            dtpl = dtpl.DefaultView.ToTable()

            For Each xy As DataRow In dtpl.Rows
                ExpenseChart.Series("Series1").Points.AddXY(0, Val(xy.Item("Amount")))
                ExpenseChart.Series("Series1").YValueMembers = Val(xy.Item("Amount"))
                If xy.Item("Type").ToString = "" Then
                    ExpenseChart.Series("Series1").Points(arr).Label = ""
                Else
                    If xy.Item("Type").ToString.Length > 20 Then
                        ExpenseChart.Series("Series1").Points(arr).Label = xy.Item("Type").ToString.Substring(0, 20) + " : " + curr + " " + Val(xy.Item("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        ExpenseChart.Series("Series1").Points(arr).Label = xy.Item("Type").ToString + " : " + curr + " " + Val(xy.Item("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If

                End If

                arr = arr + 1
            Next

        End If
        ' Lets the chart recompute its axis ranges for the new points.
        ExpenseChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Switching views only redraws from the tables already computed. No query runs. The active tab
    ''' is blue with white text and the other one grey.
    ''' </summary>
    Private Sub CategoryTab_Click(sender As Object, e As EventArgs) Handles CategoryTab.Click
        HideListClients()
        ChartView = "1"
        MonthTab.BackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        MonthTab.ForeColor = Color.Black
        CategoryTab.BackColor = Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        CategoryTab.ForeColor = Color.White
        ChartBmonthPopulate()
    End Sub

    Private Sub MonthTab_Click(sender As Object, e As EventArgs) Handles MonthTab.Click
        HideListClients()
        ChartView = "2"
        CategoryTab.BackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CategoryTab.ForeColor = Color.Black
        MonthTab.BackColor = Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        MonthTab.ForeColor = Color.White
        ChartBmonthPopulate()
    End Sub


    Private Sub TodayTab_Click(sender As Object, e As EventArgs) Handles TodayTab.Click
        HideListClients()
        ' From and To are the same day, so DateCompare is 0 and no previous-period comparison is
        ' made.
        FromDatePicker.Value = Now
        ToDatePicker.Value = Now
        RunSearch()
    End Sub

    Private Sub YesterdayTab_Click(sender As Object, e As EventArgs) Handles YesterdayTab.Click
        HideListClients()
        ' Both pickers are set to yesterday, a one-day range, so this tab also shows no trend
        ' percentage.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        RunSearch()
    End Sub

    Private Sub Last7DaysTab_Click(sender As Object, e As EventArgs) Handles Last7DaysTab.Click
        HideListClients()
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        RunSearch()
    End Sub

    Private Sub Last30DaysTab_Click(sender As Object, e As EventArgs) Handles Last30DaysTab.Click
        HideListClients()
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. On Yes the mode string "EXPORT", "PRINT" or "EMAIL" is
    ''' passed through to the report action helper.
    ''' </summary>
    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        If Authorized = False Then

            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Else
                ExportDataGrid("EXPORT")
            End If
        End If
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If Authorized = False Then

            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Else
                ExportDataGrid("PRINT")
            End If
        End If
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If Authorized = False Then

            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Else
                ExportDataGrid("EMAIL")
            End If
        End If
    End Sub

    Private Sub ExportDataGrid(ExportMode As String)

        ' dtm is rebuilt first if the grid was re-sorted, so the report follows the on-screen
        ' order.
        UpdateReport()
        If dtm.Rows.Count > 0 Then
            dtProfileData1 = BillingData.GetHeaderPrintData("")
            Dim rptviewer As New LocalReport

            Try

                ' "DataSet1" carries the company header data and "DataSet2" the payment rows.
                ' These names must match the datasets in the embedded report.
                rptviewer.DataSources.Add(New ReportDataSource("DataSet1", dtProfileData1))
                rptviewer.DataSources.Add(New ReportDataSource("DataSet2", dtm))

                rptviewer.ReportEmbeddedResource = "ZalvoVia.rptpaymentreport.rdlc"

                ' Supplies the report's title and period parameters, with the dates written as
                ' dd-MM-yyyy.
                Dim logopath As New ReportParameter("documentTitle", "CLIENT PAYMENT HISTORY")
                Dim TxnDateTime As New ReportParameter("timePeriod", "From " + Format(datefrom, "dd-MM-yyyy") + " to " + Format(dateupto, "dd-MM-yyyy"))

                Dim Param() As ReportParameter = {TxnDateTime, logopath}

                rptviewer.SetParameters(Param)

                Dim FilePath As String = String.Empty
                Dim tempFolder As String = System.IO.Path.GetTempPath
                FilePath = Path.Combine(tempFolder, "ZalvoVia")
                ' The temporary subfolder is deleted and recreated on every run, so it holds only
                ' the file produced now.
                If Not (System.IO.Directory.Exists(FilePath)) Then
                    System.IO.Directory.CreateDirectory(FilePath)
                Else
                    System.IO.Directory.Delete(FilePath, True)
                    System.IO.Directory.CreateDirectory(FilePath)
                End If
                ' Dashes become underscores, so the file name follows the pattern
                ' Client_Payment_History_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
                Dim datefromstring As String = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
                Dim dateuptostring As String = Format(dateupto, "dd-MM-yyyy").Replace("-", "_")

                Dim sourceFileName As String = "Client_Payment_History_" + datefromstring + "_to_" + dateuptostring + ".pdf"

                Dim FilePathName As String = FilePath + "\" + sourceFileName
                ExportPDFFilePath = FilePathName

                Dim printerr As String = InvoicePrinter2.HandleReportAction(ExportMode, FilePath, sourceFileName, ExportPDFFilePath, rptviewer, "", "")
                rptviewer.Dispose()
                Me.Cursor = Cursors.Default
                ' Only a successful "EXPORT" gets a confirmation message, and "INVALID" shows an
                ' error. Any other result string shows nothing.
                If printerr = "SUCCESS" Then
                    If ExportMode = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf printerr = "INVALID" Then
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                ' The report object is disposed and the cursor restored on the exception path too.
                rptviewer.Dispose()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Else
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If Authorized = False Then

            UpdateReport()
            ' dtm is checked after rebuilding, so an empty search shows a warning before the
            ' confirmation question.
            If dtm.Rows.Count > 0 Then
                If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Else
                    Try
                        Dim pck As New ExcelPackage()
                        Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Customer Payment History")

                        ' The header goes in row 1 and data starts at row 2, so n data rows end at
                        ' row n + 1.
                        ws.Cells("A1").LoadFromDataTable(dtm, True)

                        ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                        ' The total goes two rows below the last data row, leaving one blank row.
                        ' For example, 5 rows fill rows 2–6 and the total lands in E8/F8.
                        ws.Cells("E" + (dtm.Rows.Count + 3).ToString()).Style.Font.Bold = True
                        ws.Cells("F" + (dtm.Rows.Count + 3).ToString()).Style.Font.Bold = True
                        ws.Cells("E" + (dtm.Rows.Count + 3).ToString()).Value = "TOTAL"
                        ws.Cells("F" + (dtm.Rows.Count + 3).ToString()).Value = TotalAmount

                        ws.Column(1).Width = 10
                        ws.Column(2).Width = 12
                        ws.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        ws.Column(3).Width = 15
                        ws.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        ws.Column(4).Width = 40
                        ws.Column(5).Width = 15
                        ws.Column(6).Width = 15
                        ws.Column(7).Width = 15
                        ws.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        ws.Column(8).Width = 15
                        ws.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        ws.Column(9).Width = 45
                        ws.Column(9).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                        ws.Column(10).Width = 15
                        ws.Column(10).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

                        ' These captions replace the dtm column names that LoadFromDataTable wrote
                        ' into row 1.
                        ws.Cells("A1").Value = "S.No."
                        ws.Cells("B1").Value = "Date"
                        ws.Cells("C1").Value = "Receipt No."
                        ws.Cells("D1").Value = "Customer"
                        ws.Cells("E1").Value = "Contact No"
                        ws.Cells("F1").Value = "Amount"
                        ws.Cells("G1").Value = "Mode"
                        ws.Cells("H1").Value = "Payment Ref."
                        ws.Cells("I1").Value = "Description"
                        ws.Cells("J1").Value = "Operator"

                        ' The style covers the whole first row, out to the last worksheet column
                        ' XFD.
                        With ws.Cells("A1:XFD1")
                            .Style.Font.Bold = True
                            .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                            .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                            .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                            .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
                        End With

                        Dim savefile As New System.Windows.Forms.SaveFileDialog
                        Dim datefromstring As String = Format(datefrom, "dd-MM-yyyy").Replace("-", "_")
                        Dim dateuptostring As String = Format(dateupto, "dd-MM-yyyy").Replace("-", "_")
                        savefile.FileName = "Customer_Payment_History_" + datefromstring + "_to_" + dateuptostring
                        savefile.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                        savefile.FilterIndex = 1
                        If savefile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                            ' The workbook bytes overwrite the chosen file, and the file is then
                            ' opened with its associated application.
                            File.Create(savefile.FileName).Close()
                            File.WriteAllBytes(savefile.FileName, pck.GetAsByteArray)
                            Me.Cursor = Cursors.Default
                            System.Diagnostics.Process.Start(savefile.FileName)
                        End If
                        Me.Cursor = Cursors.Default
                    Catch ex As Exception
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    Me.Cursor = Cursors.Default
                End If
            Else
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub ExpenseChart_Click(sender As Object, e As EventArgs) Handles ExpenseChart.Click
        HideListClients()
    End Sub

    Private Sub ClientPaymentHistoryForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing during a search is postponed. The close is cancelled and the form disabled, and
        ' RunWorkerCompleted closes the form once the worker finishes.
        If (SearchWorker.IsBusy) Then
            CloseRequested = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub ClientPaymentHistoryForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Drops the form's references to the four data tables.
        dt = Nothing
        dtc = Nothing
        dtpl = Nothing
        dtm = Nothing
    End Sub

    Private Sub ClientPaymentHistoryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the normal path, so a running search still postpones the
        ' close.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub UpdateReport()
        ' Does nothing unless dt changed through a search or sort since the last rebuild, so
        ' repeated exports reuse dtm.
        If ReportStatus Then
            Dim rowscount As Integer = 1
            Dim TranDate, ReceiptNo, FullName, MobileNo, Amount, PaymentMode, PayRef, Remarks, CreatedBy As String

            TranDate = String.Empty
            ReceiptNo = String.Empty
            FullName = String.Empty
            MobileNo = String.Empty
            Amount = String.Empty
            PaymentMode = String.Empty
            PayRef = String.Empty
            Remarks = String.Empty
            CreatedBy = String.Empty


            dtm.Clear()

            ' The default view carries the sort set by clicking grid headers, so dtm rows and
            ' their serial numbers follow the order shown in the grid.
            For Each row As DataRow In dt.DefaultView.ToTable().Rows
                ' The date comes from the raw TranDate1 value and is reformatted dd-MM-yyyy. The
                ' display column holds MM/dd/yyyy text.
                TranDate = (DateTime.Parse(row("TranDate1"))).ToString("dd-MM-yyyy")

                ReceiptNo = row("ReceiptNo").ToString
                FullName = row("FullName").ToString
                MobileNo = row("MobileNo").ToString
                Amount = row("Amount").ToString
                PaymentMode = row("PaymentMode").ToString
                PayRef = row("PaymentRef").ToString
                Remarks = row("Remarks").ToString
                CreatedBy = row("CreatedBy").ToString
                ' Values are passed in dtm's column order. Amount goes from text back through CDec
                ' into the Decimal column.
                dtm.Rows.Add(rowscount, TranDate, ReceiptNo, FullName, MobileNo, CDec(Amount), PaymentMode, PayRef, Remarks, CreatedBy)

                rowscount = rowscount + 1
            Next

            ReportStatus = False

        End If
    End Sub

    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        ' The grid's DataTable now has a different order, so the next export rebuilds dtm.
        ReportStatus = True
    End Sub


End Class
