' Shows a filterable history of payments made to employees over a chosen date range, with totals
' by payment mode, a comparison against the preceding period and against sales, a bar chart, and
' PDF, print, email and spreadsheet output. RunSearch copies the filter controls into form fields
' on the UI thread and starts SearchWorker. DoWork reads only those fields, queries the database
' and fills SearchResultData, TypeandTotalAmount, MonthwiseAmount and the Total_ values.
' RunWorkerCompleted then binds the grid, writes the labels and draws the chart. ExportData is a
' flattened copy of the results that OnlyRearrangeDataGrid rebuilds only while IsNewSearch is set,
' which happens after every search and every grid sort.
Imports Microsoft.Reporting.WinForms

Public Class StaffPaymentHistoryForm
	''' <summary>
	''' Connection string for every query; each query opens its own connection inside a Using block
	''' and closes it there.
	''' </summary>
	Dim strcon As String = BillingData.GetConnectionString()
	Dim sqlcon As New SqlServerCe.SqlCeConnection(strcon)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, placed before every amount shown in the labels and
    ''' chart point labels.
    ''' </summary>
    Dim strcurrencysymbol As String = Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Date part of FromPicker, captured by RunSearch so the worker, the previous-period window,
    ''' the report period and the export file names all use the range of the last search, not
    ''' whatever the pickers show now.
    ''' </summary>
    Dim Total_FromDate As DateTime
    ''' <summary>
    ''' End of the searched range, date part only, set together with Total_FromDate.
    ''' </summary>
    Dim Total_ToDate As DateTime

    'Variables
    Dim SearchResultData As New DataTable
    ''' <summary>
    ''' One row per distinct payment mode in the results with its summed amount; feeds the payment
    ''' mode chart, which pads and re-sorts it.
    ''' </summary>
    Dim TypeandTotalAmount As New DataTable
    ''' <summary>
    ''' Holds exactly twelve rows after each search, one per calendar month 1 to 12, with amounts
    ''' summed by month across every year in the range.
    ''' </summary>
    Dim MonthwiseAmount As New DataTable
    ''' <summary>
    ''' Eight string columns holding the serial number and formatted fields of each result row in
    ''' grid order; the source for PDF, print, email and spreadsheet output.
    ''' </summary>
    Dim ExportData As New DataTable
    ''' <summary>
    ''' Set when the user closes the form during a search, so RunWorkerCompleted closes the form
    ''' instead of showing results.
    ''' </summary>
    Dim IsClosing As Boolean = False
    ''' <summary>
    ''' True when ExportData no longer matches the results or their sort order;
    ''' OnlyRearrangeDataGrid rebuilds only while it is set and then clears it.
    ''' </summary>
    Dim IsNewSearch As Boolean = False
    ''' <summary>
    ''' These four trimmed filter values are written by RunSearch before the worker starts and read
    ''' by DoWork; an empty value means that filter is left out of the query.
    ''' </summary>
    Dim strname As String = String.Empty
    Dim strremarks As String = String.Empty
    Dim strcontact As String = String.Empty
    Dim strpaymode As String = String.Empty
    ''' <summary>
    ''' Rows of the staff lookup table; only its EmpName column is read.
    ''' </summary>
    Dim strstaffname As DataTable = New DataTable
    Dim strstaffnamesearch As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set when the suggestion list is shown or gets keyboard focus, so the next LostFocus of the
    ''' name box keeps the list open instead of hiding it; that LostFocus then resets it.
    ''' </summary>
    Dim IsSuggestionItemSelected As Boolean = False
    ''' <summary>
    ''' Totals computed by DoWork and shown by RunWorkerCompleted: overall, cash, bank (every mode
    ''' outside a fixed non-bank list) and the remainder as others.
    ''' </summary>
    Dim Total_Amount As Decimal = 0D
    Dim Total_Cash As Decimal = 0D
    Dim Total_Bank As Decimal = 0D
    Dim Total_Others As Decimal = 0D
    ''' <summary>
    ''' Payments as a percentage of the sales subtotal in the same range, rounded to two places.
    ''' </summary>
    Dim Total_PercentOfTotalSale As Decimal = 0D
    ''' <summary>
    ''' Size of the change against Total_LastAmount in percent, computed in RunWorkerCompleted.
    ''' </summary>
    Dim Total_PercentByLast As Decimal = 0D
    ''' <summary>
    ''' Payment total for the window of equal length ending on the From date; stays 0 when the range
    ''' is a single day.
    ''' </summary>
    Dim Total_LastAmount As Decimal = 0D
    Dim strClickON As String = ""
    ''' <summary>
    ''' Chart mode: "1" plots totals per payment mode, "2" plots monthly totals.
    ''' </summary>
    Dim charttopperiod As String = "1"
    ''' <summary>
    ''' Set in Form_Shown when the export role is missing; the print, PDF, email and spreadsheet
    ''' handlers then return at once.
    ''' </summary>
    Dim blnLiteEdition As Boolean = False
    ''' <summary>
    ''' Header data from GetHeaderPrintData, bound to the report as DataSet1.
    ''' </summary>
    Dim dtClientData As DataTable = New DataTable
    ''' <summary>
    ''' Full path of the temporary PDF, passed to the report handler together with its folder and
    ''' file name.
    ''' </summary>
    Dim strReportLogPath As String = String.Empty


    ''' <summary>
    ''' Checks the view right first and closes if it is denied. Otherwise it defaults the range to
    ''' the last seven days, fills the payment mode combo and the name suggestions, creates the
    ''' table columns once (adding them a second time would raise a duplicate column error) and runs
    ''' the first search, which needs those columns because DoWork fills those tables.
    ''' </summary>
    Private Sub Load_Form(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("staff_payment_history_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        Me.Total_FromDate = FromPicker.Value.Date
        Me.Total_ToDate = UpToPicker.Value.Date

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        HistoryGrid.Visible = False

        ' The lookups must be loaded before RunSearch, which reads PaymentModeCombo.SelectedIndex
        ' and SelectedItem.
        Me.Load_paymentbankcombo()
        Me.Load_paymentstaffnames()

        'Initialize all datatable columns
        Me.initialize_TypeandTotalAmount()
        Me.initialize_MonthwiseAmount()
        Me.initialize_ExportData()

        RunSearch()
    End Sub

    ''' <summary>
    ''' Runs once the form is visible. In admin mode without the export role it limits the grid to
    ''' single-cell selection with clipboard copying off, sets blnLiteEdition so the output handlers
    ''' do nothing, and explains this in the icon tooltips. The suggestion list is also placed 22
    ''' pixels below the name box so it drops down under it.
    ''' </summary>
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                'Lite Edition Restriction - disable data export
                HistoryGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                HistoryGrid.MultiSelect = False
                HistoryGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                blnLiteEdition = True
                HintToolTip.SetToolTip(ExcelExportIcon, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(PdfExportIcon, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(EmailIcon, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(PrintIcon, "This feature is not available in the Lite Edition.")
            End If
        End If

        ClientSuggestions.Location = New Point(ClientTextBox.Location.X, ClientTextBox.Location.Y + 22)
    End Sub

#Region "Initialize Columns"

    ''' <summary>
    ''' Each initializer is called once from Load_Form; DoWork and setup_ChartData address these
    ''' columns by name.
    ''' </summary>
    Private Sub initialize_TypeandTotalAmount()
        TypeandTotalAmount.Columns.Add("Type", GetType(String))
        TypeandTotalAmount.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub initialize_MonthwiseAmount()
        MonthwiseAmount.Columns.Add("MonthCount", GetType(Integer))
        MonthwiseAmount.Columns.Add("Type", GetType(String))
        MonthwiseAmount.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Col1 to Col8 follow the order used in OnlyRearrangeDataGrid: serial, date, name, contact,
    ''' amount, mode, reference, remarks; the spreadsheet export replaces these names with readable
    ''' headers.
    ''' </summary>
    Private Sub initialize_ExportData()
        ExportData.Columns.Add("Col1", GetType(String))
        ExportData.Columns.Add("Col2", GetType(String))
        ExportData.Columns.Add("Col3", GetType(String))
        ExportData.Columns.Add("Col4", GetType(String))
        ExportData.Columns.Add("Col5", GetType(String))
        ExportData.Columns.Add("Col6", GetType(String))
        ExportData.Columns.Add("Col7", GetType(String))
        ExportData.Columns.Add("Col8", GetType(String))
    End Sub

#End Region

    ''' <summary>
    ''' Escape goes through the normal close path, so Form_Closing still defers the close while a
    ''' search runs.
    ''' </summary>
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the payment mode combo from the first column of the "bank" lookup. Index 0 is
    ''' selected, and RunSearch treats index 0 as no mode filter, so the first lookup row acts as
    ''' the all-modes choice; the lookup needs at least one row for SelectedIndex = 0 to succeed.
    ''' </summary>
    Private Sub Load_paymentbankcombo()
        Dim banking As DataTable = BillingData.LoadLookupTable("bank")
        For t As Integer = 0 To banking.Rows.Count - 1 Step +1
            PaymentModeCombo.Items.Add(banking.Rows(t).Item(0).ToString)
        Next
        PaymentModeCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Called only from Load_Form, so the suggestions reflect the staff list as it was when the
    ''' form opened.
    ''' </summary>
    Private Sub Load_paymentstaffnames()
        strstaffname = BillingData.LoadLookupTable("paymentstaff")
        For Each r As DataRow In strstaffname.Rows
            ' The key is the display name and the value is its lowercase form for case-insensitive
            ' matching. Staff sharing the same EmpName appear once.
            strstaffnamesearch(r.Item("EmpName").ToString()) = r.Item("EmpName").ToString().ToLower()
        Next
    End Sub

#Region "Client Search"
    ''' <summary>
    ''' Rebuilds the suggestions on every text change: a name is listed when its lowercase form
    ''' contains the trimmed, lowercased text, so typing "AN" lists every name containing "an" in
    ''' any case. Dictionary order sets the list order. Empty or blank text hides the list.
    ''' </summary>
    Private Sub txtclient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientTextBox.TextChanged
        If Trim(ClientTextBox.Text).Count > 0 Then 'If the text is not empty, then search and show. Otherwise hide the list box
            ClientSuggestions.Items.Clear()
            Dim contactname As String = Trim(ClientTextBox.Text).ToLower()

            For Each searchitem In strstaffnamesearch
                If searchitem.Value.Contains(contactname) Then
                    ClientSuggestions.Items.Add(searchitem.Key)
                End If
            Next

            If ClientSuggestions.Items.Count > 0 Then
                'Limit the height of the list to 10 items only
                If ClientSuggestions.Items.Count < 10 Then
                    ' Items are counted as 20 pixels high: 4 matches give 80 pixels, while 10 or
                    ' more are capped at 145 pixels and the list scrolls.
                    ClientSuggestions.Height = 20 * ClientSuggestions.Items.Count
                Else
                    ClientSuggestions.Height = 145
                End If

                'show the list
                IsSuggestionItemSelected = True
                ' The flag is set here so that when the user moves focus into the list,
                ' txtclient_LostFocus keeps it open.
                ClientSuggestions.Visible = True
            Else
                ClientSuggestions.Visible = False
            End If
        Else
            ClientSuggestion_Hide()
        End If
    End Sub

    ''' <summary>
    ''' Tab jumps to the contact box and closes the list. Down or Page Down selects the first
    ''' suggestion and Up or Page Up selects the last, moving focus into the list. If the list is
    ''' hidden, those keys first fill it with every staff name, so the user can browse without
    ''' typing. The two If blocks are separate, but no key code can satisfy both.
    ''' </summary>
    Private Sub txtclient_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ClientTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then 'if tab presses, hide listbox, and take cursor to next textbox
            ContactTextBox.Focus()
            ClientSuggestion_Hide()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then 'When the user wants to select by using up/down arrows
            If ClientSuggestions.Visible = True Then 'if listbox is already visible then give selection cursor on top item of the list
                ClientSuggestions.SelectedIndex = 0
                IsSuggestionItemSelected = True
                ClientSuggestions.Focus()
                e.Handled = True
            Else 'if listbox is not visible, show it when the datasource has records in it.
                ' The hidden list is empty here because the paths in this form that hide it leave
                ' it empty, so adding every name does not duplicate entries.
                For Each searchitem In strstaffnamesearch
                    ClientSuggestions.Items.Add(searchitem.Key)
                Next

                If ClientSuggestions.Items.Count > 0 Then
                    'Limit the height of the list to 10 items only
                    If ClientSuggestions.Items.Count < 10 Then
                        ClientSuggestions.Height = 20 * ClientSuggestions.Items.Count
                    Else
                        ClientSuggestions.Height = 145
                    End If

                    'show the list with default item selected
                    ClientSuggestions.PerformLayout() 'without this line, selected item is not loading upwards
                    ClientSuggestions.Visible = True

                    'Change the selectedIndex value to load default item
                    ClientSuggestions.SelectedIndex = 0

                    IsSuggestionItemSelected = True

                    ClientSuggestions.Focus()
                End If
                e.Handled = True
            End If
        End If
        If e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then 'When the user wants to select by using up/down arrows
            If ClientSuggestions.Visible = True Then 'if listbox is already visible then give selection cursor on last item of the list
                ' Mirrors the Down handling above but starts from the last suggestion.
                ClientSuggestions.SelectedIndex = ClientSuggestions.Items.Count - 1
                IsSuggestionItemSelected = True
                ClientSuggestions.Focus()
                e.Handled = True
            Else 'if listbox is not visible, show it when the datasource has records in it.
                For Each searchitem In strstaffnamesearch
                    ClientSuggestions.Items.Add(searchitem.Key)
                Next

                If ClientSuggestions.Items.Count > 0 Then
                    'Limit the height of the list to 10 items only
                    If ClientSuggestions.Items.Count < 10 Then
                        ClientSuggestions.Height = 20 * ClientSuggestions.Items.Count
                    Else
                        ClientSuggestions.Height = 145
                    End If

                    'show the list with default item selected
                    ClientSuggestions.PerformLayout() 'without this line, selected item is not loading upwards
                    ClientSuggestions.Visible = True

                    'Change the selectedIndex value to load default item
                    ClientSuggestions.SelectedIndex = ClientSuggestions.Items.Count - 1

                    IsSuggestionItemSelected = True

                    ClientSuggestions.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hiding also clears the items, so the next Down or Up key refills the list from the full name
    ''' set.
    ''' </summary>
    Private Sub ClientSuggestion_Hide()
        ClientSuggestions.Visible = False
        ClientSuggestions.Items.Clear()
    End Sub

    ''' <summary>
    ''' Enter copies the highlighted name into the name box and moves on to the contact box; Escape
    ''' only closes the list and keeps the typed text.
    ''' </summary>
    Private Sub listclients_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ClientSuggestions.KeyDown
        If e.KeyCode = Keys.Enter Then
            ClientTextBox.Text = ClientSuggestions.SelectedItem
            ContactTextBox.Focus()
            ClientSuggestion_Hide()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ClientSuggestion_Hide()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click copies a name only when an item is actually selected, so clicking empty space in the
    ''' list changes nothing.
    ''' </summary>
    Private Sub listclients_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ClientSuggestions.MouseClick
        If ClientSuggestions.Items.Count > 0 And ClientSuggestions.SelectedIndex > -1 Then
            ClientTextBox.Text = ClientSuggestions.SelectedItem
            ContactTextBox.Focus()
            ClientSuggestion_Hide()
        End If
    End Sub

    ''' <summary>
    ''' The flag lets exactly one focus loss pass without hiding the list, the one caused by moving
    ''' into it; any focus loss with the flag clear hides it.
    ''' </summary>
    Private Sub txtclient_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientTextBox.LostFocus
        If IsSuggestionItemSelected = True Then
            IsSuggestionItemSelected = False
        Else
            ClientSuggestion_Hide()
        End If
    End Sub

    ''' <summary>
    ''' Tab in the list is taken in PreviewKeyDown so the highlighted name is accepted as with
    ''' Enter; IsInputKey marks Tab as a key the list handles itself.
    ''' </summary>
    Private Sub listclients_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ClientSuggestions.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ClientTextBox.Text = ClientSuggestions.SelectedItem
            ContactTextBox.Focus()
            ClientSuggestion_Hide()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving the list by any other route closes it without changing the name box.
    ''' </summary>
    Private Sub listclients_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientSuggestions.LostFocus
        ClientSuggestion_Hide()
    End Sub

    ''' <summary>
    ''' Clicking empty form space dismisses the suggestions.
    ''' </summary>
    Private Sub Form_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ClientSuggestion_Hide()
    End Sub
#End Region

#Region "Search Process"
    ''' <summary>
    ''' Starts a search unless one is already running. It clears the summary labels, shows the
    ''' loading image and copies every filter into form fields here, because DoWork runs on a worker
    ''' thread and reads only those fields. A second start while busy would make two searches share
    ''' those fields, so the user is asked to wait instead. Payment mode index 0 means no mode
    ''' filter.
    ''' </summary>
    Sub RunSearch()

        If SearchWorker.IsBusy <> True Then
            TotalLabel.Text = "---"
            PaidCashLabel.Text = ""
            PaidBankLabel.Text = ""
            PaidOthersLabel.Text = ""
            QuickInfoLabelOne.Text = ""
            QuickInfoLabelTwo.Text = ""

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            HistoryGrid.Visible = False


            strname = Trim(ClientTextBox.Text) 'Name
            strremarks = Trim(NarrationTextBox.Text) 'Narration / Remarks
            strcontact = Trim(ContactTextBox.Text) 'Contact no
            If PaymentModeCombo.SelectedIndex > 0 Then 'Payment Mode
                strpaymode = PaymentModeCombo.SelectedItem
            Else
                strpaymode = String.Empty
            End If

            Me.Total_FromDate = FromPicker.Value.Date
            Me.Total_ToDate = UpToPicker.Value.Date

            HistoryGroup.Text = "Payment history from " & Format(Me.Total_FromDate, "dd-MMM-yyyy") & " to " & Format(Me.Total_ToDate, "dd-MMM-yyyy")

            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    'Command to Search
    Private Sub BackgroundSearch_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        ' Builds the query from a base that joins payments to employees and keeps undeleted
        ' employee payments in the range, then appends one LIKE clause per non-empty filter joined
        ' with "and". A name and a mode filter give "... and E.EmpName like @FullName and
        ' P.PaymentMode like @PayMode Order By TranDate1 ASC, P.Id ASC". TranDate is converted
        ' with style 101, month/day/year text, which the monthly sums below rely on.
        Dim Select_PaymentData1 As String = "Select CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.TranDate as TranDate1, E.EmpName, E.ContactNo, P.Amount, P.PaymentMode, P.PaymentRef, P.Remarks, P.ID  from PaymentRegister P, EmployeeRegister E WHERE P.AccountType = 'EMPLOYEE' and P.AccountId = E.EmpId and P.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate <= @ToDate "
        Dim WhereCondition As String = String.Empty
        Dim OrderbyCondition As String = String.Empty

        'Searching for Staff Name
        If strname <> String.Empty Then
            ' Each filter value is wrapped in % on both sides below, so it matches anywhere in the
            ' field; a mode filter of "Cash" also matches any mode whose name contains "Cash".
            WhereCondition = "E.EmpName like @FullName"
        End If
        'Searching for Contact No
        If strcontact <> String.Empty Then
            If WhereCondition = String.Empty Then
                WhereCondition = "E.ContactNo like @ContactNo"
            Else
                WhereCondition &= " and E.ContactNo like @ContactNo"
            End If
        End If
        'Searching for Narration / Remarks
        If strremarks <> String.Empty Then
            If WhereCondition = String.Empty Then
                WhereCondition = "P.Remarks like @Remarks"
            Else
                WhereCondition &= " and P.Remarks like @Remarks"
            End If
        End If
        'Searching for Payment mode
        If strpaymode <> String.Empty Then
            If WhereCondition = String.Empty Then
                WhereCondition = "P.PaymentMode like @PayMode"
            Else
                WhereCondition &= " and P.PaymentMode like @PayMode"
            End If
        End If
        'Order by Clause
        OrderbyCondition = " Order By TranDate1 ASC, P.Id ASC"

        ' With no filters only the ordering is appended; otherwise " and " links the filters to
        ' the base conditions.
        If WhereCondition = String.Empty Then
            Select_PaymentData1 = Select_PaymentData1 & WhereCondition & OrderbyCondition
        Else
            Select_PaymentData1 = Select_PaymentData1 & " and " & WhereCondition & OrderbyCondition
        End If

        'Select Query to get data for the grid
        Using sqlcon As New SqlServerCe.SqlCeConnection(strcon)
            ' Filter values go in as parameters rather than into the SQL text; both dates are
            ' midnight values taken from Total_FromDate and Total_ToDate.
            Using cmd As New SqlServerCe.SqlCeCommand(Select_PaymentData1, sqlcon)
                With cmd
                    .Parameters.AddWithValue("FullName", String.Concat("%", strname, "%"))
                    .Parameters.AddWithValue("ContactNo", String.Concat("%", strcontact, "%"))
                    .Parameters.AddWithValue("Remarks", String.Concat("%", strremarks, "%"))
                    .Parameters.AddWithValue("PayMode", String.Concat("%", strpaymode, "%"))
                    .Parameters.AddWithValue("FromDate", Me.Total_FromDate)
                    .Parameters.AddWithValue("ToDate", Me.Total_ToDate)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        ' A new table is assigned on each run, so the grid, still bound to the
                        ' previous table until RunWorkerCompleted, receives no change events from
                        ' the worker thread.
                        SearchResultData = New DataTable
                        da.Fill(SearchResultData)
                    End Using
                End With
            End Using
        End Using

        'Fill TypeandTotalAmount Datatable
        TypeandTotalAmount.Clear()
        ' Builds one row per payment mode in the order modes first appear. When Select finds
        ' nothing, FirstOrDefault gives Nothing and IndexOf returns -1, so only the first row of
        ' each mode adds an entry, holding Compute's SUM over every row of that mode. Rows Cash
        ' 100, Cheque 50, Cash 200 give Cash 300 then Cheque 50.
        Dim Amount_String1 As Object
        Dim Total_AmountType As Decimal = 0D

        For Each row As DataRow In SearchResultData.Rows
            ' Doubling single quotes keeps a mode containing an apostrophe from breaking the
            ' Select and Compute filter strings.
            If TypeandTotalAmount.Rows.IndexOf(TypeandTotalAmount.Select(String.Format("Type = '{0}'", row("PaymentMode").ToString().Replace("'", "''"))).FirstOrDefault()) < 0 Then
                ' SUM over no rows gives DBNull, which is replaced by "0" before Val converts it.
                Amount_String1 = IIf(IsDBNull(SearchResultData.Compute("SUM(Amount)", "PaymentMode = '" & row("PaymentMode").ToString().Replace("'", "''") & "'")), "0", SearchResultData.Compute("SUM(Amount)", "PaymentMode = '" & row("PaymentMode").ToString().Replace("'", "''") & "'"))
                Total_AmountType = Val(Amount_String1)
                TypeandTotalAmount.Rows.Add(row("PaymentMode"), Math.Round(Total_AmountType, 2))
            End If
        Next

        'Fill MonthwiseAmount Datatable
        Dim Total_AmountMonthwise As Decimal = 0D
        Dim Amount_Stringmonthwise As Object
        Dim intMonth As Integer = 1
        Dim MonthName As String = String.Empty

        MonthwiseAmount.Clear()

        While intMonth <= 12
            If intMonth < 10 Then
                Amount_Stringmonthwise = IIf(IsDBNull(SearchResultData.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & intMonth & "/*'")), "0", SearchResultData.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & intMonth & "/*'"))
            Else
                Amount_Stringmonthwise = IIf(IsDBNull(SearchResultData.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & intMonth & "/*'")), "0", SearchResultData.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & intMonth & "/*'"))
            End If

            Total_AmountMonthwise = Val(Amount_Stringmonthwise)

            ' Short month labels for the chart; intMonth only takes the values 1 to 12 here.
            Select Case intMonth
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

            MonthwiseAmount.Rows.Add(intMonth, MonthName, Math.Round(Total_AmountMonthwise, 2))

            intMonth = intMonth + 1
        End While

        'Calculate other data for Panel
        Dim Amount_TotalAmount As Object = IIf(IsDBNull(SearchResultData.Compute("SUM(Amount)", "")), "0", SearchResultData.Compute("SUM(Amount)", ""))
        ' Overall, cash and bank totals come from the loaded rows, so they agree with the grid; an
        ' empty SUM counts as 0.
        Total_Amount = Val(Amount_TotalAmount)

        Dim Amount_BilledInCash As Object = IIf(IsDBNull(SearchResultData.Compute("SUM(Amount)", "PaymentMode = 'Cash'")), "0", SearchResultData.Compute("SUM(Amount)", "PaymentMode = 'Cash'"))
        Total_Cash = Val(Amount_BilledInCash)

        ' Bank means every mode other than Cash, Cheque, Demand Draft, Mobile Wallet and Voucher,
        ' so any mode outside that list is counted as bank.
        Dim Amount_BilledInBank As Object = IIf(IsDBNull(SearchResultData.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'")), "0", SearchResultData.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'"))
        Total_Bank = Val(Amount_BilledInBank)

        ' Others is the remainder, which holds the Cheque, Demand Draft, Mobile Wallet and Voucher
        ' amounts. Cash 500, Cheque 200 and a transfer mode 300 give total 1,000, cash 500, bank
        ' 300 and others 200.
        Total_Others = Total_Amount - Total_Cash - Total_Bank

        ' Counts whole days between the two dates; a single-day range gives 0, which skips the
        ' comparison and leaves Total_LastAmount at 0.
        Dim diffDays As Integer = DateDiff(DateInterval.Day, Me.Total_FromDate, Me.Total_ToDate)
        Total_LastAmount = 0D

        If diffDays <= 0 Then
            Total_PercentByLast = 0D
        Else

            ' Same base conditions and filters as the grid query, summed over the previous window
            ' instead of the selected range.
            Dim Payment_Query As String = "SELECT SUM(P.Amount) AS Expr1 from PaymentRegister P, EmployeeRegister E WHERE P.AccountType = 'EMPLOYEE' and P.AccountId = E.EmpId and P.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate <= @ToDate "

            If WhereCondition = String.Empty Then
                Payment_Query = Payment_Query
            Else
                Payment_Query = Payment_Query & " and " & WhereCondition
            End If

            'Query to Calculate Total Payments of last days of selected days
            Using sqlcon As New SqlServerCe.SqlCeConnection(strcon)
                Using cmdTotalLast As New SqlServerCe.SqlCeCommand(Payment_Query, sqlcon)
                    With cmdTotalLast
                        .Parameters.AddWithValue("FullName", String.Concat("%", strname, "%"))
                        .Parameters.AddWithValue("ContactNo", String.Concat("%", strcontact, "%"))
                        .Parameters.AddWithValue("Remarks", String.Concat("%", strremarks, "%"))
                        .Parameters.AddWithValue("PayMode", String.Concat("%", strpaymode, "%"))
                        ' The previous window has the same length and ends on the From date: a
                        ' range from the 8th to the 15th gives diffDays 7 and a window from the
                        ' 1st to the 8th, so payments dated on the From date count in both.
                        .Parameters.AddWithValue("FromDate", Me.Total_FromDate.AddDays(diffDays * -1))
                        .Parameters.AddWithValue("ToDate", Me.Total_FromDate)
                        sqlcon.Open()
                        Using sdrLastTotal As SqlServerCe.SqlCeDataReader = cmdTotalLast.ExecuteReader
                            ' No row or a NULL sum leaves Total_LastAmount at 0.
                            If sdrLastTotal.Read Then 'read value
                                If sdrLastTotal("Expr1") IsNot DBNull.Value Then
                                    Total_LastAmount = Val(sdrLastTotal("Expr1"))
                                End If
                            Else
                                Total_LastAmount = 0D
                                sdrLastTotal.Close()
                            End If
                        End Using
                    End With
                End Using
            End Using
        End If


        Dim Total_TotalSale As Decimal = 0D
        Total_PercentOfTotalSale = 0D

        'Query to calculate total sale
        Dim Expense_Query As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"

        ' The sales total uses the same date range but none of the staff filters, summing
        ' SubTotalAmount of undeleted sale invoices.
        Using sqlcon As New SqlServerCe.SqlCeConnection(strcon)
            Using cmdTotalbyType As New SqlServerCe.SqlCeCommand(Expense_Query, sqlcon)
                With cmdTotalbyType
                    .Parameters.AddWithValue("FromDate", Me.Total_FromDate)
                    .Parameters.AddWithValue("ToDate", Me.Total_ToDate)
                    sqlcon.Open()
                    Using sdrAmount As SqlServerCe.SqlCeDataReader = cmdTotalbyType.ExecuteReader
                        If sdrAmount.Read Then 'read value
                            If sdrAmount("Expr1") IsNot DBNull.Value Then
                                Total_TotalSale = Val(sdrAmount("Expr1"))
                            End If
                        Else
                            Total_TotalSale = 0D
                            sdrAmount.Close()
                        End If
                    End Using
                End With
            End Using
        End Using

        ' Payments of 2,500 against sales of 10,000 give 25.00; with no sales the share stays 0.
        If Total_TotalSale > 0 Then
            Total_PercentOfTotalSale = Math.Round(((Total_Amount / Total_TotalSale) * 100), 2)
        Else
            Total_PercentOfTotalSale = 0D
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread when DoWork ends. A pending close takes priority over everything else,
    ''' and an error shows a message with the grid still hidden. Otherwise it rebuilds ExportData,
    ''' binds the new table, fills the summary labels, works out the change against the previous
    ''' window and redraws the chart from the tables DoWork filled.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' Close succeeds here because the worker is no longer busy, so Form_Closing lets it
        ' through.
        If IsClosing = True Then
            Me.Close()
            IsClosing = False
            Exit Sub
        End If

        If e.Error IsNot Nothing Then
            LoadingImage.Visible = False
            NoRecordsImage.Visible = True
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Marks the export table as stale and rebuilds it here on the UI thread, so ExportData
        ' matches the new results before the grid is bound.
        IsNewSearch = True
        OnlyRearrangeDataGrid()

        LoadingImage.Visible = False
        ' Column 5 is formatted with en-IN number conventions, matching the summary labels.
        HistoryGrid.Columns(5).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")

        If SearchResultData.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            HistoryGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            HistoryGrid.Visible = True
        End If

        ' RowTemplate affects rows created after it is set, so the height is set before
        ' DataSource.
        HistoryGrid.RowTemplate.Height = 35
        HistoryGrid.DataSource = SearchResultData
        ' Clears the default selection so no row appears selected after binding.
        HistoryGrid.ClearSelection()
        HistoryGrid.Columns(1).Visible = False 'TranDate1 column
        HistoryGrid.Columns(9).Visible = False 'Payment ID

        TotalLabel.Text = strcurrencysymbol & " " & Total_Amount.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        PaidCashLabel.Text = "Paid in cash : " & strcurrencysymbol & " " & Total_Cash.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        PaidBankLabel.Text = "Paid through bank : " & strcurrencysymbol & " " & Total_Bank.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        PaidOthersLabel.Text = "Paid through others : " & strcurrencysymbol & " " & Total_Others.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        ' Total_PercentByLast holds only the size of the change; the branch below chooses the
        ' wording and colour for its direction.
        If Total_LastAmount > 0 Then
            ' Size of the change from the previous total, e.g. 1,200 against 1,000 gives 20.00.
            Total_PercentByLast = Math.Round(((Math.Abs(Total_Amount - Total_LastAmount) / Total_LastAmount) * 100), 2)
        Else
            Total_PercentByLast = 0D
        End If

        ' Current at or below previous shows a green reduction, including 0% when both are zero. A
        ' previous total of 0 with current payments shows an increase with no percentage, since no
        ' ratio exists. Otherwise a red increase with the percentage is shown: 800 against 1,000
        ' reads "reduced by 20%", 1,200 against 1,000 reads "increased by 20%".
        If Total_Amount <= Total_LastAmount Then
            QuickInfoLabelTwo.Text = "Your payments outflow reduced by " & Total_PercentByLast & "% in the same category from previous period"
            QuickInfoLabelTwo.ForeColor = Color.Green
        ElseIf Total_LastAmount <= 0 Then
            QuickInfoLabelTwo.Text = "Your payments outflow increased in the same category from previous period"
            QuickInfoLabelTwo.ForeColor = Color.Red
        Else
            QuickInfoLabelTwo.Text = "Your payments outflow increased by " & Total_PercentByLast & "% in the same category from previous period"
            QuickInfoLabelTwo.ForeColor = Color.Red
        End If

        ' Share of sales is coloured red at 50% or more, green above 0, and grey at 0, which
        ' includes ranges with no sales.
        If Total_PercentOfTotalSale > 0 Then
            If Total_PercentOfTotalSale >= 50 Then
                QuickInfoLabelOne.Text = "These payments outflows are " & Total_PercentOfTotalSale & "% of total sale in the same period"
                QuickInfoLabelOne.ForeColor = Color.Red
            Else
                QuickInfoLabelOne.Text = "These payments outflows are " & Total_PercentOfTotalSale & "% of total sale in the same period"
                QuickInfoLabelOne.ForeColor = Color.Green
            End If
        Else
            QuickInfoLabelOne.Text = "These payments outflows are " & Total_PercentOfTotalSale & "% of total sale in the same period"
            QuickInfoLabelOne.ForeColor = Color.DimGray
        End If

        ' Chart styling is applied before each redraw from the freshly filled tables.
        setup_Chart()
        setup_ChartData()
    End Sub

    ''' <summary>
    ''' Writes each row's 1-based position into its first cell before painting, so the serial number
    ''' follows the displayed order after a sort; the comparison skips the write when the value is
    ''' already right.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles HistoryGrid.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(HistoryGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(HistoryGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then HistoryGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

#End Region

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub

    ''' <summary>
    ''' Resets every filter and the seven-day range, then searches; index 0 in the combo removes the
    ''' mode filter.
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        PaymentModeCombo.SelectedIndex = 0
        ClientTextBox.Text = ""
        NarrationTextBox.Text = ""
        ContactTextBox.Text = ""

        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

#Region "Setup Chart"

    ''' <summary>
    ''' Turns off grid lines, axis lines, axis labels and tick marks on the first chart area, so
    ''' only the plotted points and their text labels show.
    ''' </summary>
    Private Sub setup_Chart()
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

    ''' <summary>
    ''' Redraws Series1 from one of the two tables depending on charttopperiod. Points are cleared
    ''' first so index i always refers to the point just added when its label is set. Labels show
    ''' the mode or month, cut to 20 characters, then the amount in en-IN format; padding rows with
    ''' an empty type get no label.
    ''' </summary>
    Private Sub setup_ChartData()

        PaymentChart.Series("Series1").Points.Clear()

        If charttopperiod = "1" Then
            Dim i, j As Integer

            i = 0
            ' Pads to 12 rows with blank zero rows so the chart has at least 12 points. With no
            ' results nothing is drawn and the cleared chart stays empty. The sorted copy replaces
            ' TypeandTotalAmount, so the padding stays until the next search clears it, and
            ' switching charts again does not add more.
            j = TypeandTotalAmount.Rows.Count
            If j > 0 Then
                While j < 12
                    j = j + 1
                    TypeandTotalAmount.Rows.Add("", 0)
                End While

                ' Ascending by amount, so the blank zero rows come first and the largest mode is
                ' plotted last. ToTable returns a copy with the same columns, so the Clear and
                ' Rows.Add calls in DoWork keep working on it.
                TypeandTotalAmount.DefaultView.Sort = "Amount ASC"
                TypeandTotalAmount = TypeandTotalAmount.DefaultView.ToTable

                For Each row As DataRow In TypeandTotalAmount.Rows
                    PaymentChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                    PaymentChart.Series("Series1").YValueMembers = Val(row("Amount"))

                    If row("Type").ToString = "" Then
                        PaymentChart.Series("Series1").Points(i).Label = ""
                    ElseIf row("Type").ToString.Length > 20 Then
                        PaymentChart.Series("Series1").Points(i).Label = row("Type").ToString.Substring(0, 20) & " : " & strcurrencysymbol & " " & Val(row("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        PaymentChart.Series("Series1").Points(i).Label = row("Type").ToString & " : " & strcurrencysymbol & " " & Val(row("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If

                    i = i + 1
                Next
            Else
                Exit Sub
            End If
        Else
            Dim i, j As Integer

            i = 0
            ' MonthwiseAmount holds 12 rows after each search, so the padding loop does not run;
            ' sorting by MonthCount descending plots Dec first and Jan last.
            j = MonthwiseAmount.Rows.Count
            If j > 0 Then
                While j <> 12
                    j = j + 1
                    MonthwiseAmount.Rows.Add("", 0)
                End While

                MonthwiseAmount.DefaultView.Sort = "MonthCount DESC"
                MonthwiseAmount = MonthwiseAmount.DefaultView.ToTable

                For Each row As DataRow In MonthwiseAmount.Rows
                    PaymentChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                    PaymentChart.Series("Series1").YValueMembers = Val(row("Amount"))

                    If row("Type").ToString = "" Then
                        PaymentChart.Series("Series1").Points(i).Label = ""
                    ElseIf row("Type").ToString.Length > 20 Then
                        PaymentChart.Series("Series1").Points(i).Label = row("Type").ToString.Substring(0, 20) & " : " & strcurrencysymbol & " " & Val(row("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        PaymentChart.Series("Series1").Points(i).Label = row("Type").ToString & " : " & strcurrencysymbol & " " & Val(row("Amount")).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If

                    i = i + 1
                Next
            Else
                Exit Sub
            End If
        End If

        ' Recalculates the axis ranges for the new point values.
        PaymentChart.ResetAutoValues()

    End Sub

#End Region

    ''' <summary>
    ''' Switches to the payment mode chart and highlights its button; redraws from the current
    ''' tables without a new search.
    ''' </summary>
    Private Sub btntop_Click(sender As Object, e As EventArgs) Handles CategoryButton.Click
        ClientSuggestion_Hide()
        charttopperiod = "1"

        MonthButton.BackColor = Color.FromArgb(224, 224, 224)
        MonthButton.ForeColor = Color.Black

        CategoryButton.BackColor = Color.FromArgb(25, 118, 210)
        CategoryButton.ForeColor = Color.White

        setup_ChartData()

    End Sub

    ''' <summary>
    ''' Switches to the monthly chart and highlights its button; redraws from the current tables
    ''' without a new search.
    ''' </summary>
    Private Sub btnmonth_Click(sender As Object, e As EventArgs) Handles MonthButton.Click
        ClientSuggestion_Hide()
        charttopperiod = "2"

        CategoryButton.BackColor = Color.FromArgb(224, 224, 224)
        CategoryButton.ForeColor = Color.Black

        MonthButton.BackColor = Color.FromArgb(25, 118, 210)
        MonthButton.ForeColor = Color.White

        setup_ChartData()
    End Sub

    ''' <summary>
    ''' Sets both pickers to now, a single-day range, so no previous-period amount is calculated.
    ''' </summary>
    Private Sub btntoday_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        ClientSuggestion_Hide()
        FromPicker.Value = Now
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Sets both pickers one day back, also a single-day range with no previous-period amount.
    ''' </summary>
    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        ClientSuggestion_Hide()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        RunSearch()
    End Sub

    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        ClientSuggestion_Hide()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Thirty days back gives diffDays 30 and a previous window of 30 days ending on the From date.
    ''' </summary>
    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        ClientSuggestion_Hide()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Each output icon does nothing when blnLiteEdition is set, otherwise asks for confirmation
    ''' with No as the default; any answer but No continues and passes the action word to
    ''' Exportdata_Process.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfExportIcon.Click
        If blnLiteEdition = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Exportdata_Process("EXPORT")
        End If
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click
        If blnLiteEdition = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Exportdata_Process("PRINT")
        End If
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click
        If blnLiteEdition = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Exportdata_Process("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' Shared by PDF, print and email: brings ExportData up to date, stops when it is empty, builds
    ''' a local report from the embedded definition with header data and export rows, prepares a
    ''' fresh folder under the temp path and lets InvoicePrinter2.HandleReportAction carry out the
    ''' requested action. The report is disposed in Finally on every path.
    ''' </summary>
    Private Sub Exportdata_Process(strAction As String)
        OnlyRearrangeDataGrid()
        If ExportData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Set logo path for print or export
        dtClientData = BillingData.GetHeaderPrintData("")

        Dim rpt As New LocalReport

        Try
            'Create a report using the ReportViewer control
            rpt.DataSources.Add(New ReportDataSource("DataSet1", dtClientData))
            rpt.DataSources.Add(New ReportDataSource("DataSet2", ExportData))
            rpt.ReportEmbeddedResource = "ZalvoVia.rptsupplierpaymentreport.rdlc"

            'Create Parameter for report to show company details 
            Dim reportParameterDocumentTitle As New ReportParameter("documentTitle", "STAFF PAYMENT HISTORY")
            ' The period shown on the report uses dd-MM-yyyy dates from the last search, not the
            ' current picker values.
            Dim reportParameterTime As New ReportParameter("timePeriod", "From " & Format(Me.Total_FromDate, "dd-MM-yyyy") & " to " & Format(Me.Total_ToDate, "dd-MM-yyyy"))
            Dim reportParameters() As ReportParameter = {reportParameterTime, reportParameterDocumentTitle}
            rpt.SetParameters(reportParameters)

            'Report report as PDF File and save
            Dim strFilePath As String = String.Empty
            strFilePath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            'Check whether directory exists or not
            If Not System.IO.Directory.Exists(strFilePath) Then
                'Create directory
                System.IO.Directory.CreateDirectory(strFilePath)
            Else
                'Remove directory first and then create directory; a file still open elsewhere is left in place
                Try
                    ' If the delete fails, CreateDirectory on the folder that still exists does
                    ' nothing, so the run continues.
                    System.IO.Directory.Delete(strFilePath, True)
                Catch ex As System.IO.IOException
                End Try
                System.IO.Directory.CreateDirectory(strFilePath)
            End If

            ' Dashes become underscores, giving names such as
            ' Staff_Payment_History_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim fromdate As String = Format(Me.Total_FromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim todate As String = Format(Me.Total_ToDate, "dd-MM-yyyy").Replace("-", "_")

            Dim strFileName As String = "Staff_Payment_History_" & fromdate & "_to_" & todate & ".pdf"
            strReportLogPath = strFilePath & "\" & strFileName

            Dim resultgpid As String = InvoicePrinter2.HandleReportAction(strAction, strFilePath, strFileName, strReportLogPath, rpt, "", "")

            Me.Cursor = Cursors.Default

            ' Only EXPORT shows a confirmation on "SUCCESS"; print and email succeed silently,
            ' "INVALID" shows the generic error, and any other result shows nothing.
            If resultgpid = "SUCCESS" Then
                If strAction = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf resultgpid = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            rpt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Spreadsheet output with the same restriction and empty checks as the others, though here the
    ''' empty check runs before the confirmation. Builds a worksheet from ExportData with
    ''' OfficeOpenXml, styles it, asks for a file name and opens the saved file.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelExportIcon.Click
        If blnLiteEdition = True Then
            Exit Sub
        End If
        OnlyRearrangeDataGrid()
        If ExportData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Try
                'Create excel sheet and add data
                Dim excel As New OfficeOpenXml.ExcelPackage
                Dim wsSheet1 As OfficeOpenXml.ExcelWorksheet = excel.Workbook.Worksheets.Add("Staff Payment History")
                ' Loads ExportData with its column names in row 1, so data starts at row 2; the
                ' Col1 to Col8 headers are overwritten below with readable titles.
                wsSheet1.Cells("A1").LoadFromDataTable(ExportData, True)
                wsSheet1.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                'Format cell size and data type
                wsSheet1.Column(1).Width = 10 's. no
                wsSheet1.Column(2).Width = 12 'date
                wsSheet1.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center 'align center
                wsSheet1.Column(3).Width = 40 'staff name
                wsSheet1.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left 'align left 
                wsSheet1.Column(4).Width = 20 'contact no
                wsSheet1.Column(5).Width = 20 'amount column
                wsSheet1.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right 'align right
                wsSheet1.Column(6).Width = 20 'payment mode
                wsSheet1.Column(7).Width = 20 'payment ref.
                wsSheet1.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left 'align left
                wsSheet1.Column(8).Width = 20 'remarks
                wsSheet1.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left 'align left

                'Add header name
                wsSheet1.Cells("A1").Value = "S.No."
                wsSheet1.Cells("B1").Value = "Date"
                wsSheet1.Cells("C1").Value = "Employee Name"
                wsSheet1.Cells("D1").Value = "Contact No"
                wsSheet1.Cells("E1").Value = "Amount"
                wsSheet1.Cells("F1").Value = "Mode"
                wsSheet1.Cells("G1").Value = "Payment Ref."
                wsSheet1.Cells("H1").Value = "Description"

                'Bold the Header Names and set background color
                Dim rangedata As OfficeOpenXml.ExcelRange = wsSheet1.Cells("A1:XFD1")
                ' A1:XFD1 spans the whole first row up to the last sheet column, so the header
                ' style covers every column.
                rangedata.Style.Font.Bold = True
                rangedata.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                rangedata.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                rangedata.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                rangedata.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

                'Save excel sheet and export
                Dim sfdgallery As New SaveFileDialog
                Dim afromdate As String = Format(Me.Total_FromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim atodate As String = Format(Me.Total_ToDate, "dd-MM-yyyy").Replace("-", "_")
                ' With the .xlsx filter selected, the dialog supplies the extension for this
                ' extensionless default name.
                sfdgallery.FileName = "Staff_Payment_History_" & afromdate & "_to_" & atodate 'kept this line to manage file name with extension
                sfdgallery.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                sfdgallery.FilterIndex = 1

                If sfdgallery.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file is created and closed first, then WriteAllBytes replaces its
                    ' content with the workbook bytes, and Process.Start opens it with the program
                    ' associated with its extension.
                    Dim afso As System.IO.FileStream = System.IO.File.Create(sfdgallery.FileName)
                    afso.Close()
                    System.IO.File.WriteAllBytes(sfdgallery.FileName, excel.GetAsByteArray())
                    afso.Dispose()
                    Me.Cursor = Cursors.Default
                    System.Diagnostics.Process.Start(sfdgallery.FileName)
                End If

                Me.Cursor = Cursors.Default

                rangedata.Dispose()

                wsSheet1.Dispose()
                excel.Dispose()

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Clicking the chart dismisses the suggestions.
    ''' </summary>
    Private Sub Chart1_Click(sender As Object, e As EventArgs) Handles PaymentChart.Click
        ClientSuggestion_Hide()
    End Sub

    ''' <summary>
    ''' Disabling the form blocks new searches and other input while the close waits. DoWork does
    ''' not read CancellationPending, so CancelAsync only flags the request and the form closes when
    ''' the current search ends.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'This function is used to check whether background worker is busy or not...
        'is background worker is busy, then it sends cancel message to cancel previous process.
        'So return true will come in RunWorkerCompleted Event then he will close the form.
        If SearchWorker.IsBusy = True Then
            IsClosing = True

            If SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the form's references to the result and summary tables when the form closes.
    ''' </summary>
    Private Sub Form_Closing2(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SearchResultData = Nothing
        TypeandTotalAmount = Nothing
        MonthwiseAmount = Nothing
        ExportData = Nothing
    End Sub

    Private Sub OnlyRearrangeDataGrid()
        'This function rebuilds the export data when search results are
        'reloaded with a new search or new sorting. The variable is set to true
        'once each background search finishes and whenever the grid is sorted.
        If IsNewSearch = True Then
            Dim sno As Integer = 1
            Dim DateSelect As String = String.Empty
            Dim NameSelect As String = String.Empty
            Dim ContactSelect As String = String.Empty
            Dim AmountSelect As String = String.Empty
            Dim PayModeSelect As String = String.Empty
            Dim PayRefSelect As String = String.Empty
            Dim RemarksSelect As String = String.Empty

            ExportData.Clear()

            ' DefaultView carries the sort the grid applies to its bound table, so ToTable returns
            ' rows in displayed order and the serial numbers match the grid.
            For Each row As DataRow In SearchResultData.DefaultView.ToTable.Rows

                ' The date is taken from TranDate1, the full date value, rather than the style-101
                ' text, and written as dd-MM-yyyy.
                DateSelect = Date.Parse(row.Item("TranDate1")).ToString("dd-MM-yyyy")
                NameSelect = row("EmpName").ToString
                ContactSelect = row("ContactNo").ToString
                AmountSelect = row("Amount").ToString
                PayModeSelect = row("PaymentMode").ToString
                PayRefSelect = row("PaymentRef").ToString
                RemarksSelect = row("Remarks").ToString

                ' Amount passes through CDec but is stored as text, because every ExportData
                ' column is a string.
                ExportData.Rows.Add(sno, DateSelect, NameSelect, ContactSelect, CDec(AmountSelect), PayModeSelect, PayRefSelect, RemarksSelect)

                sno = sno + 1
            Next
            ' Clearing the flag lets repeated exports reuse the table until the next search or
            ' sort.
            IsNewSearch = False
        End If
    End Sub

    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles HistoryGrid.Sorted
        'This function is only used to reset data variable when your search results are 
        'changed by sorting or any other change that takes place.
        'This variable makes sure that when you print or export search results
        'the export data is rebuilt when the variable is set to true.
        IsNewSearch = True
    End Sub

End Class
