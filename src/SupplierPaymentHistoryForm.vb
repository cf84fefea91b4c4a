' Searches supplier payments within a date range, with optional filters on supplier name, contact,
' remarks and payment mode, and summarises them for display and export. RunSearch copies the
' filter controls into form fields on the UI thread and starts BackgroundSearch. DoWork runs the
' main query into dataload, then fills the per-mode and per-month tables and the summary totals.
' RunWorkerCompleted binds the grid, writes the summary labels and draws the chart from those
' tables. The GoStopSearch flag tells CreateReportGridData when DataReport must be rebuilt from
' dataload before a PDF, print, email or Excel export.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.IO

Public Class SupplierPaymentHistoryForm

    ''' <summary>
    ''' Connection string for this form. Each query below opens its own connection from it,
    ''' including the ones run on the worker thread.
    ''' </summary>
    Dim DBLocation As String = BillingData.GetConnectionString()
    Dim SQLCn As SqlCeConnection = New SqlCeConnection(DBLocation)
    ''' <summary>
    ''' Currency symbol from the en-IN culture. It is put before every amount shown in the labels
    ''' and chart points.
    ''' </summary>
    Dim CurrencySymbol As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Date-only bounds of the current search. RunSearch sets them before the worker starts, and
    ''' the export file names and report period text reuse them.
    ''' </summary>
    Dim SearchFrom As DateTime
    Dim SearchUpto As DateTime
    ''' <summary>
    ''' Rows from the latest main query. DoWork replaces it with a new table on each search, and it
    ''' becomes the grid's data source.
    ''' </summary>
    Dim dataload As DataTable = New DataTable
    ''' <summary>
    ''' One row per distinct payment mode with its summed amount. DoWork rebuilds it and the
    ''' category chart reads it.
    ''' </summary>
    Dim DataTypeWise As DataTable = New DataTable
    ''' <summary>
    ''' Twelve rows, one per calendar month, each with the payments summed for that month number.
    ''' </summary>
    Dim DataMonthWise As DataTable = New DataTable
    ''' <summary>
    ''' Eight string columns holding the rows for PDF, print, email and Excel output.
    ''' CreateReportGridData fills it from dataload.
    ''' </summary>
    Dim DataReport As DataTable = New DataTable
    ''' <summary>
    ''' Set by FormClosing when the window is closed during a search, so that RunWorkerCompleted
    ''' closes the form once the worker has finished.
    ''' </summary>
    Dim StopSearch As Boolean = False
    ''' <summary>
    ''' True when DataReport no longer matches dataload. It is set after each search and after each
    ''' grid sort, and CreateReportGridData clears it after rebuilding.
    ''' </summary>
    Dim GoStopSearch As Boolean = False
    ''' <summary>
    ''' fullname, narration, contact and paymode are snapshots of the filter controls. The worker
    ''' thread reads these fields instead of the controls.
    ''' </summary>
    Dim fullname As String = String.Empty
    Dim narration As String = String.Empty
    Dim contact As String = String.Empty
    Dim paymode As String = String.Empty
    Dim cldata As DataTable = New DataTable
    ''' <summary>
    ''' Key is the supplier name as stored and value is the same name in lowercase, for
    ''' case-insensitive matching. Names must be unique, because Dictionary.Add throws on a repeated
    ''' key.
    ''' </summary>
    Dim pastClientsList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Marks that focus is moving on purpose from the supplier text box to the suggestion list, so
    ''' the text box's LostFocus handler keeps the list open once.
    ''' </summary>
    Dim listboxfocus As Boolean = False

    ''' <summary>
    ''' Sum of Amount over every row of the searched range, whatever the length of that range.
    ''' </summary>
    Dim CurrentMonthExp As Decimal = 0
    Dim PaidInCash As Decimal = 0
    Dim PaidThroughBank As Decimal = 0
    Dim PaidThroughOthers As Decimal = 0
    ''' <summary>
    ''' Payment total as a percentage of the sales subtotal in the same range, rounded to two
    ''' places. It stays 0 when there are no sales.
    ''' </summary>
    Dim CurrentMonthExpPercent As Decimal = 0
    Dim PastMonthPercentDiff As Decimal = 0
    ''' <summary>
    ''' Payment total for the window of equal length just before SearchFrom, with the same filters.
    ''' It stays 0 for a single-day search.
    ''' </summary>
    Dim PreviousMonthExp As Decimal = 0
    Dim SelectedType As String = String.Empty
    ''' <summary>
    ''' "1" draws the chart by payment mode and "2" draws it by month. The two chart label handlers
    ''' switch between these values.
    ''' </summary>
    Dim MonthlyTrendsChartCriteria As String = "1"
    ''' <summary>
    ''' Set in the Shown handler. Every export, print and email handler checks it before doing
    ''' anything.
    ''' </summary>
    Dim ExportDisabled As Boolean = False
    ''' <summary>
    ''' Header data passed to the report as DataSet1.
    ''' </summary>
    Dim CreatedDocumentLocation As DataTable = New DataTable
    Dim PdfFileFullLocation As String = String.Empty

    ''' <summary>
    ''' The rights check runs first. On denial, the form closes and Exit Sub stops any loading or
    ''' querying.
    ''' </summary>
    Private Sub SupplierPaymentHistoryForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("supplier_payment_history_report", "View") = False Then   'User Credentials Privilege Check.
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' The default range runs from seven days ago to today, the same range the Reset and Last 7
        ' Days actions use.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        SearchFrom = FromPicker.Value.Date
        SearchUpto = UpToPicker.Value.Date
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        HistoryGrid.Visible = False

        ' Fills the payment mode combo. RunSearch treats index 0 as "any mode".
        loadbanks()  ' Bank Listed
        loadallcst()
        ' The three column setups must run before RunSearch, because DoWork adds rows to these
        ' tables. They run only once, since adding a column name twice would throw.
        createreportdatatable()
        createreportdatatable2()
        CreateReportGridToPrint()
        RunSearch()
    End Sub

    Private Sub SupplierPaymentHistoryForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In admin mode, a missing export role blocks grid copying and sets ExportDisabled, so the
        ' four export icons do nothing and show a tooltip instead.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                HistoryGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                HistoryGrid.MultiSelect = False
                HistoryGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                ExportDisabled = True
                ToolTip1.SetToolTip(ExcelExportIcon, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(ExportPdfIcon, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(EmailIcon, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(PrintIcon, "This feature is not available in the Lite Edition.")
            End If
        End If
        ' Places the suggestion list 22 pixels below the supplier text box, so it opens directly
        ' under it.
        ClientListBox.Location = New Point(ClientTextBox.Location.X, ClientTextBox.Location.Y + 22)
    End Sub

    Private Sub SupplierPaymentHistoryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any control that passes the key to the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    'Created report column for categorywise data
    Private Sub createreportdatatable()
        ' Type holds the payment mode text and Amount its rounded sum. DoChartPrepare may pad the
        ' table with blank rows.
        DataTypeWise.Columns.Add("Type", GetType(String))
        DataTypeWise.Columns.Add("Amount", GetType(Decimal))
    End Sub
    'Created report column for monthwise trends 
    Private Sub createreportdatatable2()
        ' MonthCount is 1 to 12 and Type holds the month abbreviation, so the chart code can label
        ' both tables the same way.
        DataMonthWise.Columns.Add("MonthCount", GetType(Integer))
        DataMonthWise.Columns.Add("Type", GetType(String))
        DataMonthWise.Columns.Add("Amount", GetType(Decimal))
    End Sub

    'Created report column for export
    Private Sub CreateReportGridToPrint()
        ' The column order is serial number, date, supplier, contact, amount, mode, reference and
        ' remarks. The Excel header cells A1 to H1 rely on this order.
        DataReport.Columns.Add("Col1", GetType(String))
        DataReport.Columns.Add("Col2", GetType(String))
        DataReport.Columns.Add("Col3", GetType(String))
        DataReport.Columns.Add("Col4", GetType(String))
        DataReport.Columns.Add("Col5", GetType(String))
        DataReport.Columns.Add("Col6", GetType(String))
        DataReport.Columns.Add("Col7", GetType(String))
        DataReport.Columns.Add("Col8", GetType(String))
    End Sub

    'load banks
    Private Sub loadbanks()
        ' Adds the first column of each lookup row as a payment mode choice.
        Dim bnkdata As DataTable = BillingData.LoadLookupTable("bank")
        Dim dtr As Integer = bnkdata.Rows.Count - 1
        For i As Integer = 0 To dtr
            PaymentModeComboBox.Items.Add(bnkdata.Rows(i).Item(0).ToString)
        Next
        ' Needs at least one item in the combo, or setting index 0 throws. Index 0 is then read as
        ' "no mode filter".
        PaymentModeComboBox.SelectedIndex = 0
    End Sub
    Private Sub loadallcst()
        ' Loads supplier names, and each CompanyName becomes a suggestion entry.
        cldata = BillingData.LoadLookupTable("paymentsupplier")
        For Each dtr As DataRow In cldata.Rows
            pastClientsList.Add(dtr("CompanyName").ToString, dtr("CompanyName").ToString.ToLower)
        Next
    End Sub

    'Textbox key down and search
    Private Sub ClientTextBox_TextChanged(sender As Object, e As EventArgs) Handles ClientTextBox.TextChanged
        ' Matches the typed text anywhere in the lowercase name. For example, "ram" matches "Sri
        ' Ram Traders". The list is rebuilt from scratch on every change.
        If Trim(ClientTextBox.Text).Count > 0 Then
            ClientListBox.Items.Clear()
            Dim itemtofind As String = Trim(ClientTextBox.Text).ToLower
            For Each o As KeyValuePair(Of String, String) In pastClientsList
                If o.Value.Contains(itemtofind) Then
                    ClientListBox.Items.Add(o.Key)
                End If
            Next
            ' The list is 20 pixels tall per item up to nine items, and a fixed 145 pixels from
            ' ten on. For example, three matches give 60 pixels and twelve give 145.
            If ClientListBox.Items.Count > 0 Then
                If ClientListBox.Items.Count < 10 Then
                    ClientListBox.Height = 20 * ClientListBox.Items.Count
                Else
                    ClientListBox.Height = 145
                End If
                ' Set before the list is shown, so a focus move away from the text box does not
                ' hide the list at once.
                listboxfocus = True
                ClientListBox.Visible = True
                Exit Sub
            Else
                ClientListBox.Visible = False
                Exit Sub
            End If
        Else
            ' Blank or whitespace-only text hides and empties the list.
            hidelistboxitem()
        End If
    End Sub

    Private Sub ClientTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientTextBox.KeyDown
        ' Tab skips the list, moves straight to the contact box and closes any open suggestions.
        If e.KeyCode = Keys.Tab Then
            ContactTextBox.Focus()
            hidelistboxitem()
            e.Handled = True
            Exit Sub
        End If
        ' Down or Page Down moves into an open list at its first item. With the list closed, it
        ' opens the list with every supplier so one can be picked without typing.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Next Then
            If ClientListBox.Visible = True Then
                ClientListBox.SelectedIndex = 0
                listboxfocus = True
                ClientListBox.Focus()
                e.Handled = True
                Exit Sub
            Else
                For Each o As KeyValuePair(Of String, String) In pastClientsList
                    ClientListBox.Items.Add(o.Key)
                Next
                If ClientListBox.Items.Count > 0 Then
                    If ClientListBox.Items.Count < 10 Then
                        ClientListBox.Height = 20 * ClientListBox.Items.Count
                    Else
                        ClientListBox.Height = 145
                    End If
                    ' listboxfocus is set before Focus, so the text box's LostFocus sees it and
                    ' does not hide the list that was just opened.
                    ClientListBox.PerformLayout()
                    ClientListBox.Visible = True
                    ClientListBox.SelectedIndex = 0
                    listboxfocus = True
                    ClientListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
        ' Up or Page Up works like Down but selects the last item.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Prior Then
            If ClientListBox.Visible = True Then
                ClientListBox.SelectedIndex = ClientListBox.Items.Count - 1
                listboxfocus = True
                ClientListBox.Focus()
                e.Handled = True
                Exit Sub
            Else
                For Each o As KeyValuePair(Of String, String) In pastClientsList
                    ClientListBox.Items.Add(o.Key)
                Next
                If ClientListBox.Items.Count > 0 Then
                    If ClientListBox.Items.Count < 10 Then
                        ClientListBox.Height = 20 * ClientListBox.Items.Count
                    Else
                        ClientListBox.Height = 145
                    End If
                    ClientListBox.PerformLayout()
                    ClientListBox.Visible = True
                    ClientListBox.SelectedIndex = ClientListBox.Items.Count - 1
                    listboxfocus = True
                    ClientListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing the items as well as hiding the list means the next Down or Up key refills it from
    ''' the full supplier list instead of adding to stale entries.
    ''' </summary>
    Private Sub hidelistboxitem()
        ClientListBox.Visible = False
        ClientListBox.Items.Clear()
    End Sub

    Private Sub ClientListBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ClientListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Setting the text fires TextChanged, which reopens the list with matches. The hide
            ' call therefore has to come after the assignment.
            ClientTextBox.Text = ClientListBox.SelectedItem
            ContactTextBox.Focus()
            hidelistboxitem()
            e.Handled = True
            Exit Sub
        End If
        ' Escape closes the list and leaves the typed text unchanged.
        If e.KeyCode = Keys.Escape Then
            hidelistboxitem()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub ClientListBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ClientListBox.MouseClick
        ' Acts only when a click actually selected an item, so a click on the empty part of the
        ' list does nothing.
        If ClientListBox.Items.Count > 0 And ClientListBox.SelectedIndex > -1 Then
            ClientTextBox.Text = ClientListBox.SelectedItem
            ContactTextBox.Focus()
            hidelistboxitem()
        End If
    End Sub

    Private Sub ClientTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientTextBox.LostFocus
        ' Consumes the one-time flag. Focus moving into the list keeps it open, while any other
        ' focus loss hides it.
        If listboxfocus = True Then
            listboxfocus = False
            Exit Sub
        Else
            hidelistboxitem()
        End If
    End Sub

    Private Sub ClientListBox_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ClientListBox.PreviewKeyDown
        ' Tab in the list accepts the selection like Enter. Marking it as an input key keeps the
        ' default Tab navigation from handling it as well.
        If e.KeyData = Keys.Tab Then
            ClientTextBox.Text = ClientListBox.SelectedItem
            ContactTextBox.Focus()
            hidelistboxitem()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub ClientListBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientListBox.LostFocus
        hidelistboxitem()
    End Sub

    Private Sub SupplierPaymentHistoryForm_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        hidelistboxitem()
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub

    Sub RunSearch()
        ' Only one search can run at a time. A click during a running search shows a warning
        ' instead of queuing another one.
        If BackgroundSearch.IsBusy <> True Then

            'Clear labels
            TotalLabel.Text = "---"
            PaidCashLabel.Text = ""
            PaidBankLabel.Text = ""
            PaidOthersLabel.Text = ""
            QuickInfo1Label.Text = ""
            QuickInfo2Label.Text = ""
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            HistoryGrid.Visible = False
            ' Filter values are copied into fields here, on the UI thread, because DoWork reads
            ' only these fields and never the controls.
            fullname = Trim(ClientTextBox.Text)
            narration = Trim(NarrationTextBox.Text)
            contact = Trim(ContactTextBox.Text)
            ' Index 0 of the combo means no mode filter.
            If PaymentModeComboBox.SelectedIndex > 0 Then
                paymode = PaymentModeComboBox.SelectedItem
            Else
                paymode = String.Empty
            End If
            ' The "Card Payment" choice is searched as the substring "Card", so the filter becomes
            ' LIKE '%Card%'.
            If paymode = "Card Payment" Then
                paymode = "Card"
            End If
            ' Date strips the time of day, so both ends of the range are midnight values.
            SearchFrom = FromPicker.Value.Date
            SearchUpto = UpToPicker.Value.Date
            PaymentHistoryGroup.Text = "Payment history from " & Format(SearchFrom, "dd-MMM-yyyy") & " to " & Format(SearchUpto, "dd-MMM-yyyy")
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BackgroundSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork
        ' Selects non-deleted supplier payments that have no PReturnId, with TranDate from
        ' FromDate to ToDate inclusive. Style 101 gives a mm/dd/yyyy string that the month totals
        ' below match on, and TranDate1 keeps the raw date for sorting and export.
        Dim SQLQuery1 As String = "Select CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.TranDate as TranDate1, S.CompanyName, S.ContactNo, P.Amount, P.PaymentMode, P.PaymentRef, P.Remarks, P.ID  from PaymentRegister P, SupplierRegister S WHERE P.AccountType = 'SUPPLIER' and P.AccountId = S.Id and P.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate <= @ToDate and P.PReturnId IS NULL "
        Dim WhereClause As String = String.Empty
        Dim SortingOrder As String = String.Empty

        ' Each non-empty filter adds one LIKE condition, joined with "and". For example, name plus
        ' mode gives "CompanyName like @FullName and PaymentMode like @PayMode".
        If Not fullname = String.Empty Then
            WhereClause = "CompanyName like @FullName"
        End If

        If Not contact = String.Empty Then
            If WhereClause = String.Empty Then
                WhereClause = "ContactNo like @ContactNo"
            Else
                WhereClause = WhereClause & " and ContactNo like @ContactNo"
            End If
        End If

        If Not narration = String.Empty Then
            If WhereClause = String.Empty Then
                WhereClause = "P.Remarks like @Remarks"
            Else
                WhereClause = WhereClause & " and P.Remarks like @Remarks"
            End If
        End If

        If Not paymode = String.Empty Then
            If WhereClause = String.Empty Then
                WhereClause = "PaymentMode like @PayMode"
            Else
                WhereClause = WhereClause & " and PaymentMode like @PayMode"
            End If
        End If

        ' Sorting by the raw date and then by Id keeps payments on the same day in insertion
        ' order.
        SortingOrder = " Order By TranDate1 ASC, P.Id ASC"

        ' With no filters, only the sort is appended. Otherwise the conditions are added after the
        ' base WHERE with a leading "and".
        If WhereClause = String.Empty Then
            SQLQuery1 = SQLQuery1 & WhereClause & SortingOrder
        Else
            SQLQuery1 = SQLQuery1 & " and " & WhereClause & SortingOrder
        End If

        Using connection1 As SqlCeConnection = New SqlCeConnection(DBLocation)
            Using cmd1 As SqlCeCommand = New SqlCeCommand(SQLQuery1, connection1)
                ' Every parameter gets a value even when its condition is absent. Each filter is
                ' wrapped in % so it matches anywhere in the field.
                cmd1.Parameters.AddWithValue("FullName", "%" & fullname & "%")
                cmd1.Parameters.AddWithValue("ContactNo", "%" & contact & "%")
                cmd1.Parameters.AddWithValue("Remarks", "%" & narration & "%")
                cmd1.Parameters.AddWithValue("PayMode", "%" & paymode & "%")
                cmd1.Parameters.AddWithValue("FromDate", SearchFrom)
                cmd1.Parameters.AddWithValue("ToDate", SearchUpto)
                Using adapter As New SqlCeDataAdapter(cmd1)
                    ' A new table is created on every search, so earlier results and columns never
                    ' mix into this one.
                    dataload = New DataTable()
                    adapter.Fill(dataload)
                End Using
            End Using
        End Using

        'To prepare data for quick info
        DataTypeWise.Clear()
        Dim amt11 As Object = Nothing
        Dim amt111 As Decimal = 0
        For Each dt As DataRow In dataload.Rows
            ' Select finds an existing row for this mode. FirstOrDefault gives Nothing when there
            ' is none, and IndexOf(Nothing) returns -1, so each mode is summed only once, in order
            ' of first appearance. For example, Cash 100, Cheque 50 and Cash 25 give the rows Cash
            ' 125 and Cheque 50.
            If DataTypeWise.Rows.IndexOf(DataTypeWise.Select(String.Format("Type = '{0}'", dt("PaymentMode").ToString.Replace("'", "''"))).FirstOrDefault()) < 0 Then
                ' Single quotes in the mode are doubled so the filter expression stays valid. A
                ' DBNull sum becomes "0", and Val then turns it into a number.
                amt11 = IIf(IsDBNull(dataload.Compute("SUM(Amount)", "PaymentMode = '" & dt("PaymentMode").ToString.Replace("'", "''") & "'")), "0", dataload.Compute("SUM(Amount)", "PaymentMode = '" & dt("PaymentMode").ToString.Replace("'", "''") & "'"))
                amt111 = Val(amt11)
                DataTypeWise.Rows.Add(dt("PaymentMode"), Math.Round(amt111, 2))
            End If
        Next

        'To prepare monthwise data 
        Dim amt22 As Object = Nothing
        Dim amt222 As Decimal = 0
        Dim Iterate As Integer = 1
        Dim MonthName As String = String.Empty
        DataMonthWise.Clear()
        Do While Iterate <= 12
            If Iterate < 10 Then
                amt22 = IIf(IsDBNull(dataload.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & Iterate & "/*'")), "0", dataload.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & Iterate & "/*'"))
            Else
                amt22 = IIf(IsDBNull(dataload.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & Iterate & "/*'")), "0", dataload.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & Iterate & "/*'"))
            End If
            amt222 = Val(amt22)
            Select Case Iterate
                Case 1
                    MonthName = "Jan"
                Case 2
                    MonthName = "Feb"
                Case 3
                    MonthName = "Mar"
                Case 4
                    MonthName = "Apr"
                Case 5
                    MonthName = "May"
                Case 6
                    MonthName = "Jun"
                Case 7
                    MonthName = "Jul"
                Case 8
                    MonthName = "Aug"
                Case 9
                    MonthName = "Sep"
                Case 10
                    MonthName = "Oct"
                Case 11
                    MonthName = "Nov"
                Case 12
                    MonthName = "Dec"
            End Select
            ' Every month gets a row even at zero, so DataMonthWise always has exactly 12 rows
            ' after a search.
            DataMonthWise.Rows.Add(Iterate, MonthName, Math.Round(amt222, 2))
            Iterate = Iterate + 1
        Loop

        'To prepare data for paid cash, paid through bank and paid through other
        Dim amt1 As Object = IIf(IsDBNull(dataload.Compute("SUM(Amount)", "")), "0", dataload.Compute("SUM(Amount)", ""))
        ' The empty filter sums every row. With no rows, the DBNull check turns the result into 0.
        CurrentMonthExp = Val(amt1)
        amt1 = IIf(IsDBNull(dataload.Compute("SUM(Amount)", "PaymentMode = 'Cash'")), "0", dataload.Compute("SUM(Amount)", "PaymentMode = 'Cash'"))
        PaidInCash = Val(amt1)
        ' "Bank" is every mode except Cash, Cheque, Demand Draft, Mobile Wallet and Voucher.
        amt1 = IIf(IsDBNull(dataload.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'")), "0", dataload.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'"))
        PaidThroughBank = Val(amt1)
        ' Others is what is left after cash and bank, so it covers Cheque, Demand Draft, Mobile
        ' Wallet and Voucher. For example, total 1000, cash 300 and bank 500 give 200.
        PaidThroughOthers = CurrentMonthExp - PaidInCash - PaidThroughBank

        'To select the last period result for comparison purposes
        Dim DateDiffDays As Integer = DateDiff(DateInterval.Day, SearchFrom, SearchUpto)
        PreviousMonthExp = 0
        If DateDiffDays > 0 Then
            Dim SQLQuery12 As String = "SELECT SUM(P.Amount) AS Expr1 from PaymentRegister P, SupplierRegister S WHERE P.AccountType = 'SUPPLIER' and P.AccountId = S.Id and P.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate <= @ToDate and P.PReturnId IS NULL "
            If WhereClause = String.Empty Then
                SQLQuery12 = SQLQuery12
            Else
                ' Reusing WhereClause applies the same filters to the earlier window. No sort is
                ' added because the query returns a single sum.
                SQLQuery12 = SQLQuery12 & " and " & WhereClause
            End If
            Using connection12 As SqlCeConnection = New SqlCeConnection(DBLocation)
                Using cmd12 As SqlCeCommand = New SqlCeCommand(SQLQuery12, connection12)
                    cmd12.Parameters.AddWithValue("FullName", "%" & fullname & "%")
                    cmd12.Parameters.AddWithValue("ContactNo", "%" & contact & "%")
                    cmd12.Parameters.AddWithValue("Remarks", "%" & narration & "%")
                    cmd12.Parameters.AddWithValue("PayMode", "%" & paymode & "%")
                    ' The earlier window has the same number of days and ends the day before
                    ' SearchFrom. For example, a search from day 10 to day 16 gives 6, so the
                    ' window runs from day 3 to day 9.
                    cmd12.Parameters.AddWithValue("FromDate", SearchFrom.AddDays((DateDiffDays + 1) * -1))
                    cmd12.Parameters.AddWithValue("ToDate", SearchFrom.AddDays(-1))
                    ' ExecuteReader needs an open connection. The adapter used above opens one by
                    ' itself.
                    connection12.Open()    'connection is opened
                    Using dr13 As SqlCeDataReader = cmd12.ExecuteReader()
                        If dr13.Read() Then
                            ' SUM over no rows still returns one row, holding NULL, so the DBNull
                            ' test keeps PreviousMonthExp at 0.
                            If Not dr13("Expr1") Is DBNull.Value Then PreviousMonthExp = Val(dr13("Expr1"))
                        Else
                            PreviousMonthExp = 0
                            dr13.Close()
                        End If
                    End Using
                End Using
            End Using
        Else
            PastMonthPercentDiff = 0
        End If

        'Get sale total from the selected period
        Dim SaleAmt As Decimal = 0
        CurrentMonthExpPercent = 0
        ' Sums SubTotalAmount of non-deleted sale invoices over the same date range, as the base
        ' for the percentage of sales.
        Dim SQLQuery2 As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Using connection1 As SqlCeConnection = New SqlCeConnection(DBLocation)
            Using cmd As SqlCeCommand = New SqlCeCommand(SQLQuery2, connection1)
                cmd.Parameters.AddWithValue("FromDate", SearchFrom)
                cmd.Parameters.AddWithValue("ToDate", SearchUpto)
                connection1.Open()    'connection is opened
                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                    If dr.Read() Then
                        If Not dr("Expr1") Is DBNull.Value Then SaleAmt = Val(dr("Expr1"))
                    Else
                        SaleAmt = 0
                        dr.Close()
                    End If
                End Using
            End Using
        End Using
        If SaleAmt > 0 Then
            ' For example, 2500 paid against 10000 in sales gives 25.00.
            CurrentMonthExpPercent = Math.Round((CurrentMonthExp / SaleAmt) * 100, 2)
        Else
            CurrentMonthExpPercent = 0
        End If
        ' Marks DataReport as stale, so the next CreateReportGridData call rebuilds it from the
        ' new rows.
        GoStopSearch = True
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' FormClosing cancelled the close while the worker ran. Now that the worker has finished,
        ' the form is closed again. The second FormClosing finds the worker idle and lets the
        ' close go through.
        If StopSearch = True Then
            Me.Close()
            StopSearch = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' Rebuilds the export table straight away, because GoStopSearch was just set by DoWork.
        CreateReportGridData()
        HistoryGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        If dataload.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
            HistoryGrid.Visible = True
        Else
            NoRecordsImage.Visible = True
            HistoryGrid.Visible = False
        End If

        ' The row height is set before binding, so the new rows use it.
        HistoryGrid.RowTemplate.Height = 35
        HistoryGrid.DataSource = dataload
        HistoryGrid.ClearSelection()
        HistoryGrid.PerformLayout()
        ' Columns 1 and 9 are hidden by position. These indexes depend on the grid's own columns
        ' plus the select order of the main query, so changing either shifts which columns are
        ' hidden.
        HistoryGrid.Columns.Item(1).Visible = False
        HistoryGrid.Columns.Item(9).Visible = False

        'show entries in quick info (top panel)
        TotalLabel.Text = CurrencySymbol & " " & CurrentMonthExp.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        PaidCashLabel.Text = "Paid in cash : " & CurrencySymbol & " " & PaidInCash.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        PaidBankLabel.Text = "Paid through bank : " & CurrencySymbol & " " & PaidThroughBank.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        PaidOthersLabel.Text = "Paid through others : " & CurrencySymbol & " " & PaidThroughOthers.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        If PreviousMonthExp > 0 Then
            ' The absolute change as a percentage of the earlier total. For example, 1200 now
            ' against 1000 before gives 20. The sign comes from the branch below.
            PastMonthPercentDiff = Math.Round((Math.Abs(CurrentMonthExp - PreviousMonthExp) / PreviousMonthExp) * 100, 2)
        Else
            PastMonthPercentDiff = 0
        End If
        ' An equal total counts as reduced by 0%. With no earlier total and a positive current
        ' total, the message says "increased" without a figure.
        If CurrentMonthExp <= PreviousMonthExp Then
            QuickInfo2Label.Text = "Your payments outflow reduced by " & PastMonthPercentDiff & "% in the same category from previous period"
            QuickInfo2Label.ForeColor = Color.Green
        ElseIf PreviousMonthExp <= 0 Then
            QuickInfo2Label.Text = "Your payments outflow increased in the same category from previous period"
            QuickInfo2Label.ForeColor = Color.Red
        Else
            QuickInfo2Label.Text = "Your payments outflow increased by " & PastMonthPercentDiff & "% in the same category from previous period"
            QuickInfo2Label.ForeColor = Color.Red
        End If
        ' Payments at 50% or more of sales are shown in red, below that in green, and gray when
        ' there were no sales.
        If CurrentMonthExpPercent > 0 Then
            If CurrentMonthExpPercent >= 50 Then
                QuickInfo1Label.Text = "These payments outflows are " & CurrentMonthExpPercent & "% of total sale in the same period"
                QuickInfo1Label.ForeColor = Color.Red
            Else
                QuickInfo1Label.Text = "These payments outflows are " & CurrentMonthExpPercent & "% of total sale in the same period"
                QuickInfo1Label.ForeColor = Color.Green
            End If
        Else
            QuickInfo1Label.Text = "These payments outflows are " & CurrentMonthExpPercent & "% of total sale in the same period"
            QuickInfo1Label.ForeColor = Color.DimGray
        End If

        'Adjust chart
        DoAdjustChart()

        'Bar chart
        DoChartPrepare()

    End Sub

    'serial number autofill by datagridview
    Private Sub HistoryGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles HistoryGrid.RowPrePaint
        ' Writes a running serial number into the first cell of each painted row. The Equals check
        ' writes only when the value differs, so repeated paints do not keep setting the cell.
        ' Numbers follow the displayed order, so they renumber after a sort.
        If e.RowIndex >= 0 Then
            If Not Equals(HistoryGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then HistoryGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Clears every filter, restores the default seven-day range and searches again.
        PaymentModeComboBox.Text = ""
        ClientTextBox.Text = ""
        NarrationTextBox.Text = ""
        ContactTextBox.Text = ""
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Turns off gridlines, axis lines, labels and tick marks, so only the bars and their own
    ''' labels are drawn.
    ''' </summary>
    Private Sub DoAdjustChart()
        PaymentChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        PaymentChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        PaymentChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        PaymentChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        PaymentChart.ChartAreas(0).AxisX.LineWidth = 0
        PaymentChart.ChartAreas(0).AxisY.LineWidth = 0
        PaymentChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        PaymentChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        PaymentChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        PaymentChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        PaymentChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        PaymentChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub

    Private Sub DoChartPrepare()
        ' While a search runs, DoWork may be rewriting the tables, so the chart is left as it is
        ' until the completion handler calls this again.
        If BackgroundSearch.IsBusy Then Exit Sub
        PaymentChart.Series("Series1").Points.Clear()
        If MonthlyTrendsChartCriteria = "1" Then
            Dim i As Integer = 0
            Dim R As Integer = DataTypeWise.Rows.Count
            If R > 0 Then
                ' When there are fewer than 12 modes, blank zero rows bring the count up to 12.
                ' With more than 12 modes, nothing is added.
                Dim I1 As Integer = 12 - R
                Do While R < 12
                    DataTypeWise.Rows.Add("", 0)
                    R = R + 1
                Loop
                DataTypeWise.DefaultView.Sort = "Amount ASC"
                ' The sorted copy replaces the field, so the blank padding rows stay until the
                ' next search clears the table. A later redraw therefore finds 12 rows and adds no
                ' more.
                DataTypeWise = DataTypeWise.DefaultView.ToTable
                For Each dt As DataRow In DataTypeWise.Rows
                    PaymentChart.Series("Series1").Points.AddXY(0, Val(dt("Amount")))
                    PaymentChart.Series("Series1").YValueMembers = Val(dt("Amount"))
                    ' Padding rows get no label. Real labels are cut to 20 characters of mode
                    ' text, followed by the formatted amount.
                    If dt("Type").ToString = "" Then
                        PaymentChart.Series("Series1").Points(i).Label = ""
                    ElseIf dt("Type").ToString.Length > 20 Then
                        PaymentChart.Series("Series1").Points(i).Label = dt("Type").ToString.Substring(0, 20) & " : " & CurrencySymbol & " " & Val(dt("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        PaymentChart.Series("Series1").Points(i).Label = "" & dt("Type").ToString & " : " & CurrencySymbol & " " & Val(dt("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If
                    i = i + 1
                Next
            Else
                Exit Sub
            End If
        Else
            Dim i As Integer = 0
            Dim R As Integer = DataMonthWise.Rows.Count
            ' After a search the month table already has 12 rows, so the padding loop does not
            ' run. The descending sort puts December first.
            If R > 0 Then
                Dim I1 As Integer = 12 - R
                Do While Not R = 12
                    DataMonthWise.Rows.Add("", 0)
                    R = R + 1
                Loop
                DataMonthWise.DefaultView.Sort = "MonthCount DESC"
                DataMonthWise = DataMonthWise.DefaultView.ToTable
                For Each dt As DataRow In DataMonthWise.Rows
                    PaymentChart.Series("Series1").Points.AddXY(0, Val(dt("Amount")))
                    PaymentChart.Series("Series1").YValueMembers = Val(dt("Amount"))
                    If dt("Type").ToString = "" Then
                        PaymentChart.Series("Series1").Points(i).Label = ""
                    ElseIf dt("Type").ToString.Length > 20 Then
                        PaymentChart.Series("Series1").Points(i).Label = dt("Type").ToString.Substring(0, 20) & " : " & CurrencySymbol & " " & Val(dt("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        PaymentChart.Series("Series1").Points(i).Label = "" & dt("Type").ToString & " : " & CurrencySymbol & " " & Val(dt("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If
                    i = i + 1
                Next
            Else
                Exit Sub
            End If
        End If
        ' Recalculates the axis ranges for the new points.
        PaymentChart.ResetAutoValues()
    End Sub

    Private Sub CategoryWiseLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryWiseLabel.Click
        hidelistboxitem()
        ' Switches the chart to per-mode totals and redraws from the cached tables without running
        ' a new query.
        MonthlyTrendsChartCriteria = "1"

        MonthWiseLabel.BackColor = Color.FromArgb(224, 224, 224)
        MonthWiseLabel.ForeColor = Color.Black
        CategoryWiseLabel.BackColor = Color.FromArgb(25, 118, 210)
        CategoryWiseLabel.ForeColor = Color.White
        DoChartPrepare()
        Exit Sub
    End Sub

    Private Sub MonthWiseLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthWiseLabel.Click
        hidelistboxitem()
        ' Switches the chart to month totals, again using the cached tables.
        MonthlyTrendsChartCriteria = "2"

        CategoryWiseLabel.BackColor = Color.FromArgb(224, 224, 224)
        CategoryWiseLabel.ForeColor = Color.Black
        MonthWiseLabel.BackColor = Color.FromArgb(25, 118, 210)
        MonthWiseLabel.ForeColor = Color.White
        DoChartPrepare()
        Exit Sub
    End Sub

    Private Sub TodayLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodayLabel.Click
        hidelistboxitem()
        ' Both pickers get the current moment. RunSearch keeps only the date part, which gives a
        ' one-day range with no previous-period comparison.
        FromPicker.Value = Now
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    Private Sub YesterdayLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesterdayLabel.Click
        hidelistboxitem()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        RunSearch()
    End Sub

    Private Sub Last7DaysLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last7DaysLabel.Click
        hidelistboxitem()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    Private Sub Last30DaysLabel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Last30DaysLabel.Click
        hidelistboxitem()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    Private Sub ExportPdfIcon_Click(sender As Object, e As EventArgs) Handles ExportPdfIcon.Click
        If Not ExportDisabled Then
            ' The default button is No, so pressing Enter on the prompt cancels the export.
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            SavePdfFile("EXPORT")
        End If
    End Sub

    Private Sub PrintIcon_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click
        If Not ExportDisabled Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            SavePdfFile("PRINT")
        End If
    End Sub

    Private Sub EmailIcon_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click
        If Not ExportDisabled Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            SavePdfFile("EMAIL")
        End If
    End Sub

    Private Sub SavePdfFile(action As String)
        ' Brings DataReport up to date with the grid's current rows and order before checking
        ' whether there is anything to output.
        CreateReportGridData()
        If DataReport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Header rows for the report's DataSet1, while DataSet2 holds the payment rows.
        CreatedDocumentLocation = BillingData.GetHeaderPrintData("")
        Dim rp1 As Microsoft.Reporting.WinForms.LocalReport = New Microsoft.Reporting.WinForms.LocalReport
        Try
            rp1.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", CreatedDocumentLocation))
            rp1.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", DataReport))
            rp1.ReportEmbeddedResource = "ZalvoVia.rptsupplierpaymentreport.rdlc"
            Dim parameter99 As New Microsoft.Reporting.WinForms.ReportParameter("documentTitle", "SUPPLIER PAYMENT HISTORY")
            Dim parameter89 As New Microsoft.Reporting.WinForms.ReportParameter("timePeriod", "From " & Format(SearchFrom, "dd-MM-yyyy") & " to " & Format(SearchUpto, "dd-MM-yyyy"))
            Dim parameterinsert As Microsoft.Reporting.WinForms.ReportParameter() = {parameter89, parameter99}
            rp1.SetParameters(parameterinsert)
            Dim tempLocation As String = String.Empty
            tempLocation = Path.Combine(Path.GetTempPath(), "ZalvoVia")
            ' The temporary folder is emptied by deleting and recreating it, so earlier output
            ' files are removed first. If a file in it is locked, Directory.Delete throws and the
            ' catch below shows the generic error.
            If Not Directory.Exists(tempLocation) Then
                Directory.CreateDirectory(tempLocation)
            Else
                Directory.Delete(tempLocation, True)
                Directory.CreateDirectory(tempLocation)
            End If
            Dim sDate As String = Format(SearchFrom, "dd-MM-yyyy").Replace("-", "_")
            Dim eDate As String = Format(SearchUpto, "dd-MM-yyyy").Replace("-", "_")
            ' For example, a search from 01-02-2024 to 07-02-2024 produces
            ' Supplier_Payment_History_01_02_2024_to_07_02_2024.pdf.
            Dim fname As String = "Supplier_Payment_History_" & sDate & "_to_" & eDate & ".pdf"
            PdfFileFullLocation = tempLocation & "\" & fname
            ' The action string (EXPORT, PRINT or EMAIL) decides what the helper does with the
            ' rendered report. Only "SUCCESS" for EXPORT shows a message, "INVALID" shows an
            ' error, and any other result stays silent.
            Dim Result As String = InvoicePrinter2.HandleReportAction(action, tempLocation, fname, PdfFileFullLocation, rp1, "", "")
            rp1.Dispose()
            Me.Cursor = Cursors.Default
            If Result = "SUCCESS" Then
                If action = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf Result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ExcelExportIcon_Click(sender As Object, e As EventArgs) Handles ExcelExportIcon.Click
        If Not ExportDisabled Then
            ' The table is rebuilt before the empty check, so a sort made since the last build is
            ' reflected in the workbook.
            CreateReportGridData()
            If DataReport.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                Try
                    Dim p As New OfficeOpenXml.ExcelPackage()
                    Dim ws As OfficeOpenXml.ExcelWorksheet = p.Workbook.Worksheets.Add("Supplier Payment History")
                    ' Writes DataReport with its header row. The placeholder names Col1 to Col8 in
                    ' row 1 are replaced by readable headers below. Because every column is a
                    ' string, the amounts land as text cells.
                    ws.Cells("A1").LoadFromDataTable(DataReport, True)
                    ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                    ws.Column(1).Width = 10           'serial no
                    ws.Column(2).Width = 12           'date
                    ws.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    ws.Column(3).Width = 40
                    ws.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                    ws.Column(4).Width = 20
                    ws.Column(5).Width = 20
                    ws.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                    ws.Column(6).Width = 20
                    ws.Column(7).Width = 20
                    ws.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                    ws.Column(8).Width = 20
                    ws.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                    ws.Cells("A1").Value = "S.No."
                    ws.Cells("B1").Value = "Date"
                    ws.Cells("C1").Value = "Supplier Name"
                    ws.Cells("D1").Value = "Contact No"
                    ws.Cells("E1").Value = "Amount"
                    ws.Cells("F1").Value = "Mode"
                    ws.Cells("G1").Value = "Payment Ref."
                    ws.Cells("H1").Value = "Description"
                    ' Styles the whole first row, up to the last Excel column XFD, not only the
                    ' eight header cells.
                    Dim excelrange As OfficeOpenXml.ExcelRange = ws.Cells("A1:XFD1")
                    excelrange.Style.Font.Bold = True
                    excelrange.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    excelrange.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    excelrange.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    excelrange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    Dim sfld As New SaveFileDialog
                    Dim sDate As String = Format(SearchFrom, "dd-MM-yyyy").Replace("-", "_")
                    Dim eDate As String = Format(SearchUpto, "dd-MM-yyyy").Replace("-", "_")
                    sfld.FileName = "Supplier_Payment_History_" & sDate & "_to_" & eDate
                    sfld.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    sfld.FilterIndex = 1
                    ' Cancelling the dialog writes nothing, and the package is still disposed
                    ' below.
                    If sfld.ShowDialog() = DialogResult.OK Then
                        ' File.Create makes or truncates the file. WriteAllBytes then writes the
                        ' full workbook over it.
                        Dim Fi As IO.FileStream = IO.File.Create(sfld.FileName)
                        Fi.Close()
                        IO.File.WriteAllBytes(sfld.FileName, p.GetAsByteArray())
                        Fi.Dispose()
                        Me.Cursor = Cursors.Default
                        ' Opens the saved file with the program associated with .xlsx.
                        Process.Start(sfld.FileName)
                    End If
                    Me.Cursor = Cursors.Default
                    excelrange.Dispose()
                    ws.Dispose()
                    p.Dispose()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub PaymentChart_Click(sender As Object, e As EventArgs) Handles PaymentChart.Click
        hidelistboxitem()
    End Sub

    Private Sub SupplierPaymentHistoryForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing during a search cancels the close, disables the form and sets StopSearch.
        ' CancelAsync only raises the cancellation request, which DoWork does not check, so the
        ' search runs to completion and RunWorkerCompleted then closes the form.
        If BackgroundSearch.IsBusy Then
            StopSearch = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub SupplierPaymentHistoryForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Drops the form's references to the result and report tables as the form closes.
        dataload = Nothing
        DataTypeWise = Nothing
        DataMonthWise = Nothing
        DataReport = Nothing
    End Sub

    Private Sub CloseOnEscape_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form. This handler and SupplierPaymentHistoryForm_KeyDown both react
        ' to the same key.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub CreateReportGridData()
        ' Rebuilds only when flagged. Reading dataload.DefaultView keeps the sort order applied
        ' through the grid, so the export matches what is on screen.
        If GoStopSearch = True Then
            Dim Iterater1 As Integer = 1
            Dim R1C1 As String = String.Empty
            Dim R1C2 As String = String.Empty
            Dim R1C3 As String = String.Empty
            Dim R1C4 As String = String.Empty
            Dim R1C5 As String = String.Empty
            Dim R1C6 As String = String.Empty
            Dim R1C7 As String = String.Empty
            Dim R1C8 As String = String.Empty
            DataReport.Clear()
            For Each dtrw As DataRow In dataload.DefaultView.ToTable.Rows
                ' The date comes from the raw TranDate1 column, reformatted as dd-MM-yyyy.
                R1C1 = DateTime.Parse(dtrw("TranDate1")).ToString("dd-MM-yyyy")
                R1C2 = dtrw("CompanyName").ToString
                R1C3 = dtrw("ContactNo").ToString
                R1C4 = dtrw("Amount").ToString
                R1C5 = dtrw("PaymentMode").ToString
                R1C6 = dtrw("PaymentRef").ToString
                R1C7 = dtrw("Remarks").ToString
                ' Serial numbers start at 1 in the export order. The amount passes through CDec
                ' but is stored as text, because every DataReport column is a string.
                DataReport.Rows.Add(Iterater1, R1C1, R1C2, R1C3, CDec(R1C4), R1C5, R1C6, R1C7)
                Iterater1 = Iterater1 + 1
            Next
            GoStopSearch = False
        End If
    End Sub

    Private Sub HistoryGrid_Sorted(sender As Object, e As EventArgs) Handles HistoryGrid.Sorted
        ' A grid sort changes the row order of dataload's default view, so the export table is
        ' marked for rebuilding.
        GoStopSearch = True
    End Sub

End Class
