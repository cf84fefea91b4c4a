' Builds a report of received payments for a chosen date range, with optional client, contact,
' narration and payment-mode filters. It shows the results as a grid, summary labels and a chart,
' and can print, email or export them. RunSearch copies the filter controls into form fields and
' starts SearchWorker. Its DoWork handler queries the database and fills dt1 with the raw rows,
' dt3 with per-mode totals, dt4 with per-month totals and ReportData with print rows, and it also
' computes the totals and percentages. RunWorkerCompleted then binds the grid, writes the labels
' and draws the chart from those shared fields, so the screen reads them only after the worker has
' finished. PDF, print and email output go through ExportPDFPrintEmail from ReportData, while the
' Excel export builds a workbook directly from the same table.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Globalization
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class PaymentReceivedReportForm

    ''' <summary>
    ''' Connection string used by every query in the background search; each query creates, opens
    ''' and disposes its own SqlCeConnection from it rather than sharing one.
    ''' </summary>
    Dim DBCS As String = BillingData.GetConnectionString()
    Dim DBCN As New SqlCeConnection(DBCS)
    ''' <summary>
    ''' Symbol of the en-IN culture, placed before every amount the form shows. The amounts
    ''' themselves are formatted with en-IN grouping, so 1234567.5 appears as 12,34,567.50.
    ''' </summary>
    Dim CurrencySymbol As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol

    ''' <summary>
    ''' Raw search rows that the grid binds to. A new table replaces this one on every search, and
    ''' the grid keeps showing the old one until RunWorkerCompleted rebinds it.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' Per-payment-mode totals for the category chart, with columns Type and Amount. Each search
    ''' rebuilds it, and drawing replaces it with a sorted copy.
    ''' </summary>
    Dim dt3 As New DataTable
    ''' <summary>
    ''' Per-month totals for the month chart, with columns MonthCount, Type and Amount. Each search
    ''' writes twelve rows into it, one for each calendar month.
    ''' </summary>
    Dim dt4 As New DataTable

    ''' <summary>
    ''' Set when the user closes the form while a search is running. RunWorkerCompleted checks it
    ''' and closes the form instead of showing the results.
    ''' </summary>
    Dim BackgroundBusy As Boolean = False
    ''' <summary>
    ''' RunSearch copies the filter values into these fields, so the background thread reads plain
    ''' strings and does not touch controls.
    ''' </summary>
    Dim Client As String = String.Empty
    Dim Narration As String = String.Empty
    Dim Contact As String = String.Empty
    Dim PaymentMode As String = String.Empty

    ''' <summary>
    ''' Client lookup rows. clientfullnames maps each display name to its lower-case form, so
    ''' suggestions match whatever the case of the typed text.
    ''' </summary>
    Dim clientslist As New DataTable
    Dim clientfullnames As New Dictionary(Of String, String)
    ''' <summary>
    ''' True while the suggestion list has been opened from the search box. The box's LostFocus is
    ''' raised when focus moves into the list, and this flag lets that event skip hiding the list
    ''' once.
    ''' </summary>
    Dim listclientsloaded As Boolean = False

    ''' <summary>
    ''' Date-only bounds of the last search. They also feed the report period text and the export
    ''' file names.
    ''' </summary>
    Dim SearchFromDate As Date
    Dim SearchToDate As Date

    ''' <summary>
    ''' Totals of the current search: cash, bank, the remainder shown as others, and the grand
    ''' total.
    ''' </summary>
    Dim payamountcash As Decimal = 0D
    Dim payamountbank As Decimal = 0D
    Dim payamountothers As Decimal = 0D
    Dim payamount As Decimal = 0D

    ''' <summary>
    ''' Previous-period total and the percentage change against it, plus the grand total as a
    ''' percentage of invoice subtotals in the same range.
    ''' </summary>
    Dim payamountold As Decimal = 0D
    Dim percentavgold As Decimal = 0D
    Dim percenttotalsales As Decimal = 0D

    Dim percentchange As String = String.Empty
    ''' <summary>
    ''' A value of "1" draws the per-mode chart and "2" draws the per-month chart. The two tab
    ''' labels set it.
    ''' </summary>
    Dim ChartIndex As String = "1"
    ''' <summary>
    ''' Set in Shown for restricted users. The export, print and email handlers all return at once
    ''' when it is true.
    ''' </summary>
    Dim DisableExport As Boolean = False
    ''' <summary>
    ''' Print rows, with columns in the order the report and the Excel export expect. The Serial
    ''' column holds a running count that starts at 1.
    ''' </summary>
    Dim ReportData As New DataTable
    Dim dscompanydetail As New DataTable

    ''' <summary>
    ''' Full path of the generated PDF in the temp folder. Despite its name, only
    ''' ExportPDFPrintEmail uses it.
    ''' </summary>
    Dim SaveExcel As String = String.Empty

    ''' <summary>
    ''' Checks view rights first and closes the form when they are missing. Otherwise it sets the
    ''' range to the last seven days, loads the lookups, creates the table columns and runs the
    ''' first search. The columns must exist before RunSearch, because DoWork adds rows to dt3, dt4
    ''' and ReportData by position.
    ''' </summary>
    Private Sub frmreportnewpaymentregister_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If Not UserRights.IsAllowed("payment_received_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now

        ' Only the date parts are kept, so the time of day at which the form opened is dropped
        ' from both bounds.
        SearchFromDate = FromPicker.Value.Date
        SearchToDate = UpToPicker.Value.Date

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        ' The mode list has to be filled before RunSearch reads PaymentModeComboBox.SelectedIndex.
        PopulatePayModes()
        SetClientsList()

        FillChartPayModesColumns()
        FillChartMonthsColumns()
        FillReportDataSetColumns()
        RunSearch()
    End Sub

    ''' <summary>
    ''' Runs after layout, so the suggestion list can be placed just under the client search box.
    ''' For an admin-mode session without the export role, it blocks multi-select and copying in the
    ''' grid and sets DisableExport, which the export buttons check.
    ''' </summary>
    Private Sub frmreportnewpaymentregister_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ClientSuggestionList.Location = New Point(ClientSearchTextBox.Location.X, ClientSearchTextBox.Location.Y + 22)

        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            DisableExport = True
            HelpToolTip.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(PdfExportButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If

    End Sub

    ''' <summary>
    ''' Columns of dt3. DoWork adds (mode, amount) pairs in this order.
    ''' </summary>
    Private Sub FillChartPayModesColumns()
        dt3.Columns.Add("Type", GetType(String))
        dt3.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Columns of dt4. DoWork adds (month number, short month name, amount) in this order, and the
    ''' month chart sorts on MonthCount.
    ''' </summary>
    Private Sub FillChartMonthsColumns()
        dt4.Columns.Add("MonthCount", GetType(Integer))
        dt4.Columns.Add("Type", GetType(String))
        dt4.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' The column order here must match the argument order in DoWork's ReportData.Rows.Add and the
    ''' A-to-J headers that the Excel export writes.
    ''' </summary>
    Private Sub FillReportDataSetColumns()
        ReportData.Columns.Add("Serial", GetType(String))
        ReportData.Columns.Add("TranDate", GetType(String))
        ReportData.Columns.Add("ReceiptNo", GetType(String))
        ReportData.Columns.Add("ClientName", GetType(String))
        ReportData.Columns.Add("ContactNo", GetType(String))
        ReportData.Columns.Add("Amount", GetType(Decimal))
        ReportData.Columns.Add("PayMode", GetType(String))
        ReportData.Columns.Add("PayRef", GetType(String))
        ReportData.Columns.Add("Description", GetType(String))
        ReportData.Columns.Add("CreatedBy", GetType(String))
    End Sub

    ''' <summary>
    ''' Fills the mode filter from the first column of the lookup table. Setting SelectedIndex to 0
    ''' needs at least one row, and RunSearch treats index 0 as no mode filter.
    ''' </summary>
    Private Sub PopulatePayModes()
        Dim paymodes As DataTable = BillingData.LoadLookupTable("bank")

        For i As Integer = 0 To paymodes.Rows.Count - 1
            PaymentModeComboBox.Items.Add(paymodes.Rows(i).Item(0).ToString)
        Next
        PaymentModeComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the name dictionary that the suggestions use. Names are its keys, so a FullName that
    ''' appears twice makes Dictionary.Add raise ArgumentException.
    ''' </summary>
    Private Sub SetClientsList()

        clientslist = BillingData.LoadLookupTable("paymentclients")

        For Each row1 As DataRow In clientslist.Rows
            clientfullnames.Add(row1("FullName").ToString, row1("FullName").ToString.ToLower)
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the suggestions on every edit, listing each client whose lower-case name contains
    ''' the trimmed lower-case input. Under ten matches the list is 20 pixels per item, so 3 matches
    ''' give 60. Ten or more matches cap it at 145 and it scrolls. Blank input hides and empties the
    ''' list.
    ''' </summary>
    Private Sub txtclient_TextChanged(sender As Object, e As EventArgs) Handles ClientSearchTextBox.TextChanged

        If Trim(ClientSearchTextBox.Text).Count > 0 Then

            ClientSuggestionList.Items.Clear()
            Dim input As String = Trim(ClientSearchTextBox.Text).ToLower

            For Each z In clientfullnames
                If z.Value.Contains(input) Then
                    ClientSuggestionList.Items.Add(z.Key)
                End If
            Next

            If ClientSuggestionList.Items.Count > 0 Then

                If ClientSuggestionList.Items.Count < 10 Then
                    ClientSuggestionList.Height = 20 * ClientSuggestionList.Items.Count
                Else
                    ClientSuggestionList.Height = 145
                End If

                ' Marks the list as open, so the search box's next LostFocus leaves it visible.
                listclientsloaded = True
                ClientSuggestionList.Visible = True
            Else
                ClientSuggestionList.Visible = False
            End If
        Else
            ClearClientList()
        End If

    End Sub

    ''' <summary>
    ''' Tab moves on to the contact box and closes the list. Down or Page Down selects the first
    ''' suggestion, and Up or Page Up selects the last. When no list is showing, either key first
    ''' lists every client, so the keys also let the user browse all names.
    ''' </summary>
    Private Sub txtclient_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientSearchTextBox.KeyDown

        If e.KeyCode = Keys.Tab Then
            ContactTextBox.Focus()
            ClearClientList()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then

            If ClientSuggestionList.Visible Then
                ClientSuggestionList.SelectedIndex = 0
                listclientsloaded = True
                ' Focus moves into the list; the flag set just above stops txtclient_LostFocus
                ' from hiding the list as a result.
                ClientSuggestionList.Focus()
                e.Handled = True
            Else

                ' The list is hidden at this point. Every client name is added without a filter,
                ' so the arrow keys can browse the full client list from an empty box.
                For Each z In clientfullnames
                    ClientSuggestionList.Items.Add(z.Key)
                Next

                If ClientSuggestionList.Items.Count > 0 Then

                    If ClientSuggestionList.Items.Count < 10 Then
                        ClientSuggestionList.Height = 20 * ClientSuggestionList.Items.Count
                    Else
                        ClientSuggestionList.Height = 145
                    End If

                    ClientSuggestionList.PerformLayout()
                    ClientSuggestionList.Visible = True
                    ClientSuggestionList.SelectedIndex = 0
                    listclientsloaded = True
                    ClientSuggestionList.Focus()
                End If

                e.Handled = True
            End If

        End If

        If e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then

            If ClientSuggestionList.Visible Then
                ' Starts at the last entry, mirroring Down, which starts at the first.
                ClientSuggestionList.SelectedIndex = ClientSuggestionList.Items.Count - 1
                listclientsloaded = True
                ClientSuggestionList.Focus()
                e.Handled = True
            Else

                For Each z In clientfullnames
                    ClientSuggestionList.Items.Add(z.Key)
                Next

                If ClientSuggestionList.Items.Count > 0 Then

                    If ClientSuggestionList.Items.Count < 10 Then
                        ClientSuggestionList.Height = 20 * ClientSuggestionList.Items.Count
                    Else
                        ClientSuggestionList.Height = 145
                    End If

                    ClientSuggestionList.PerformLayout()
                    ClientSuggestionList.Visible = True
                    ClientSuggestionList.SelectedIndex = ClientSuggestionList.Items.Count - 1
                    listclientsloaded = True
                    ClientSuggestionList.Focus()
                End If

                e.Handled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Hides and empties the suggestion list. It is called from most clicks and focus changes, so
    ''' an old list does not stay over other controls.
    ''' </summary>
    Private Sub ClearClientList()
        ClientSuggestionList.Visible = False
        ClientSuggestionList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Enter copies the highlighted name into the search box and moves on to the contact box.
    ''' Escape closes the list and leaves the typed text as it was.
    ''' </summary>
    Private Sub listclients_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientSuggestionList.KeyDown

        If e.KeyCode = Keys.Enter Then
            ClientSearchTextBox.Text = ClientSuggestionList.SelectedItem
            ContactTextBox.Focus()
            ' This must run after Text is set, because setting Text raises TextChanged, which
            ' refills the list and shows it again.
            ClearClientList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ClearClientList()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Takes the clicked name only when an item is actually selected, so a click on empty list
    ''' space does nothing. Setting Text refills the list, so ClearClientList has to come after it.
    ''' </summary>
    Private Sub listclients_MouseClick(sender As Object, e As MouseEventArgs) Handles ClientSuggestionList.MouseClick

        If ClientSuggestionList.Items.Count > 0 And ClientSuggestionList.SelectedIndex > -1 Then
            ClientSearchTextBox.Text = ClientSuggestionList.SelectedItem
            ContactTextBox.Focus()
            ClearClientList()
        End If

    End Sub

    ''' <summary>
    ''' Hides the list when focus leaves the search box, except the one time focus moves into the
    ''' list itself, as listclientsloaded signals.
    ''' </summary>
    Private Sub txtclient_LostFocus(sender As Object, e As EventArgs) Handles ClientSearchTextBox.LostFocus

        If listclientsloaded Then
            listclientsloaded = False
            Exit Sub
        End If

        ClearClientList()

    End Sub

    ''' <summary>
    ''' Tab inside the list is caught here and marked as an input key, so the list takes the
    ''' highlighted name before focus would move on.
    ''' </summary>
    Private Sub listclients_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ClientSuggestionList.PreviewKeyDown

        If e.KeyData = Keys.Tab Then
            ClientSearchTextBox.Text = ClientSuggestionList.SelectedItem
            ContactTextBox.Focus()
            ClearClientList()
            e.IsInputKey = True
        End If

    End Sub

    ''' <summary>
    ''' Leaving the list by any route other than picking a name closes it.
    ''' </summary>
    Private Sub listclients_LostFocus(sender As Object, e As EventArgs) Handles ClientSuggestionList.LostFocus
        ClearClientList()
    End Sub

    Private Sub frmreportnewpaymentregister_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        'If window is clicked anywhere other than list while list is visible, the list will disappear
        ClearClientList()
    End Sub

    ''' <summary>
    ''' Starts a search unless one is already running. It blanks the summary labels and shows the
    ''' loading image. It then copies every filter into fields, because DoWork runs on another
    ''' thread and WinForms controls must be read on the UI thread. Mode index 0 stands for all
    ''' modes.
    ''' </summary>
    Public Sub RunSearch()

        If SearchWorker.IsBusy <> True Then

            TotalLabel.Text = "---"
            PaidFirstLabel.Text = ""
            PaidSecondLabel.Text = ""
            PaidThirdLabel.Text = ""
            QuickInfoFirstLabel.Text = ""
            QuickInfoSecondLabel.Text = ""

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False

            Client = Trim(ClientSearchTextBox.Text)
            Narration = Trim(NarrationTextBox.Text)
            Contact = Trim(ContactTextBox.Text)
            If PaymentModeComboBox.SelectedIndex > 0 Then
                PaymentMode = PaymentModeComboBox.SelectedItem
            Else
                PaymentMode = String.Empty
            End If

            ' The selected "Card Payment" text is shortened to "Card", so the contains-pattern
            ' sent to the query is '%Card%'.
            If PaymentMode = "Card Payment" Then
                PaymentMode = "Card"
            End If

            SearchFromDate = FromPicker.Value.Date
            SearchToDate = UpToPicker.Value.Date

            RecordsGroupBox.Text = "Payment received from " & Format(SearchFromDate, "dd-MMM-yyyy") & " to " & Format(SearchToDate, "dd-MMM-yyyy")

            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and only fills fields; none of its code touches controls. It loads
    ''' the matching rows and works out the per-mode and per-month totals, the cash, bank and other
    ''' totals, the previous-period total and the share of invoice sales. It then builds ReportData
    ''' for printing. An exception thrown here reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        ' TranDate comes back as mm/dd/yyyy text (style 101) so the rows can be grouped by month
        ' below, while TranDate1 keeps the original value for ReportData. Rows that have a
        ' ReturnTranId or are marked deleted are left out.
        Dim qrygetdata As String = "Select CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, ReceiptNo, FullName, MobileNo, Amount, PaymentMode, PaymentRef, Remarks, CreatedBy, ID, TranDate as TranDate1 from PaymentRegister WHERE (AccountType = 'SALE' or AccountType = 'CLIENT') and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ReturnTranId IS NULL "
        Dim wherepart As String = String.Empty
        Dim orderpart As String = String.Empty

        ' Each non-empty filter adds one LIKE clause, joined by "and". For example, client "ram"
        ' with the other filters blank gives wherepart "FullName like @FullName", which is
        ' appended after an extra " and " and before the Order By.
        If Not Client = String.Empty Then
            wherepart = "FullName like @FullName"
        End If

        If Not Contact = String.Empty Then
            If wherepart = String.Empty Then
                wherepart = "MobileNo like @ContactNo"
            Else
                wherepart = wherepart & " and MobileNo like @ContactNo"
            End If
        End If

        If Not Narration = String.Empty Then
            If wherepart = String.Empty Then
                wherepart = "Remarks like @Remarks"
            Else
                wherepart = wherepart & " and Remarks like @Remarks"
            End If
        End If

        If Not PaymentMode = String.Empty Then
            If wherepart = String.Empty Then
                wherepart = "PaymentMode like @PayMode"
            Else
                wherepart = wherepart & " and PaymentMode like @PayMode"
            End If
        End If

        orderpart = " Order By Id ASC"

        If wherepart = String.Empty Then
            qrygetdata = qrygetdata & wherepart & orderpart
        Else
            qrygetdata = qrygetdata & " and " & wherepart & orderpart
        End If

        Using connection As New SqlCeConnection(DBCS)
            Using command As New SqlCeCommand(qrygetdata, connection)

                With command
                    ' All four pattern parameters are added every time, even when their clause is
                    ' absent. The wildcards on both sides make each one a contains-match, so "98"
                    ' finds any contact number containing 98.
                    .Parameters.AddWithValue("FullName", ("%" & Client & "%"))
                    .Parameters.AddWithValue("ContactNo", ("%" & Contact & "%"))
                    .Parameters.AddWithValue("Remarks", ("%" & Narration & "%"))
                    .Parameters.AddWithValue("PayMode", ("%" & PaymentMode & "%"))

                    .Parameters.AddWithValue("FromDate", SearchFromDate)
                    .Parameters.AddWithValue("ToDate", SearchToDate)
                End With

                Using adapter As New SqlCeDataAdapter(command)
                    dt1 = New DataTable
                    adapter.Fill(dt1)
                End Using
            End Using
        End Using

        dt3.Clear()
        Dim payamount1 As Decimal = 0D
        For Each row As DataRow In dt1.Rows
            ' Adds one dt3 row for each distinct mode. Select finds an existing row for the mode,
            ' and IndexOf returns -1 for Nothing, so only modes not yet seen pass. Single quotes
            ' are doubled so that a mode containing an apostrophe still forms a valid filter
            ' expression.
            If dt3.Rows.IndexOf(dt3.Select(String.Format("Type = '{0}'", row("PaymentMode").ToString().Replace("'", "''"))).FirstOrDefault()) < 0 Then
                ' Compute returns DBNull when no row matches, and "0" is used in that case; Val
                ' turns either result into a number.
                Dim payamountpaymode As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "PaymentMode = '" & row("PaymentMode").ToString().Replace("'", "''") & "'")), "0", dt1.Compute("SUM(Amount)", "PaymentMode = '" & row("PaymentMode").ToString().Replace("'", "''") & "'"))
                payamount1 = Val(payamountpaymode)
                dt3.Rows.Add(row("PaymentMode"), Math.Round(payamount1, 2))
            End If
        Next

        Dim MonthTotal As Decimal = 0D
        Dim i3 As Integer = 1
        Dim MonthString As String = String.Empty

        dt4.Clear()
        While i3 <= 12
            Dim PaySum As Object
            If i3 < 10 Then
                PaySum = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & i3 & "/*'")), "0", dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '0" & i3 & "/*'"))
            Else
                PaySum = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & i3 & "/*'")), "0", dt1.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & i3 & "/*'"))
            End If
            MonthTotal = Val(PaySum)
            Select Case i3
                Case 1
                    MonthString = "Jan"
                Case 2
                    MonthString = "Feb"
                Case 3
                    MonthString = "Mar"
                Case 4
                    MonthString = "Apr"
                Case 5
                    MonthString = "May"
                Case 6
                    MonthString = "Jun"
                Case 7
                    MonthString = "Jul"
                Case 8
                    MonthString = "Aug"
                Case 9
                    MonthString = "Sep"
                Case 10
                    MonthString = "Oct"
                Case 11
                    MonthString = "Nov"
                Case 12
                    MonthString = "Dec"
            End Select

            ' The short month name goes into the Type column, which the chart uses as the bar
            ' label.
            dt4.Rows.Add(i3, MonthString, Math.Round(MonthTotal, 2))

            i3 = i3 + 1
        End While

        ' An empty filter sums every row, and an empty result gives 0 through the DBNull check.
        Dim AllTotal As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "")), "0", dt1.Compute("SUM(Amount)", ""))
        payamount = Val(AllTotal)

        Dim TotalCash As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "PaymentMode = 'Cash'")), "0", dt1.Compute("SUM(Amount)", "PaymentMode = 'Cash'"))
        payamountcash = Val(TotalCash)

        ' Bank is every mode other than cash, cheque, demand draft, mobile wallet and voucher, and
        ' others is what remains. For example, a total of 10,000 with cash 3,000 and bank 5,000
        ' gives others 2,000, which covers those four excluded non-cash modes.
        Dim TotalBank As Object = IIf(IsDBNull(dt1.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'")), "0", dt1.Compute("SUM(Amount)", "Not PaymentMode = 'Cash' AND Not PaymentMode = 'Cheque' AND Not PaymentMode = 'Demand Draft' AND Not PaymentMode = 'Mobile Wallet' AND Not PaymentMode = 'Voucher'"))
        payamountbank = Val(TotalBank)

        payamountothers = payamount - payamountcash - payamountbank

        ' The previous period has the same length and ends the day before the search start day.
        ' Example: 01-Mar to 08-Mar gives daysdiff 7, compared with the 8 days up to the last day
        ' of February. A single-day or reversed range (daysdiff 0 or less) skips the
        ' comparison and leaves payamountold at 0.
        Dim daysdiff As Integer = DateDiff(DateInterval.Day, SearchFromDate, SearchToDate)
        payamountold = 0

        If daysdiff > 0 Then
            ' Uses the same filters as the main query through wherepart, but sums the previous
            ' window instead of listing its rows.
            Dim qrygetolddata As String = "SELECT SUM(Amount) AS Expr1 from PaymentRegister WHERE (AccountType = 'SALE' or AccountType = 'CLIENT') and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ReturnTranId IS NULL "

            If wherepart = String.Empty Then
                qrygetolddata = qrygetolddata
            Else
                qrygetolddata = qrygetolddata & " and " & wherepart
            End If

            Using connection As New SqlCeConnection(DBCS)
                Using command As New SqlCeCommand(qrygetolddata, connection)

                    With command
                        .Parameters.AddWithValue("FullName", ("%" & Client & "%"))
                        .Parameters.AddWithValue("ContactNo", ("%" & Contact & "%"))
                        .Parameters.AddWithValue("Remarks", ("%" & Narration & "%"))
                        .Parameters.AddWithValue("PayMode", ("%" & PaymentMode & "%"))

                        .Parameters.AddWithValue("FromDate", SearchFromDate.AddDays((daysdiff + 1) * -1))
                        .Parameters.AddWithValue("ToDate", SearchFromDate.AddDays(-1))
                    End With

                    connection.Open()

                    Using reader As SqlCeDataReader = command.ExecuteReader
                        ' A SUM without GROUP BY returns one row. Its value is NULL when nothing
                        ' matched, which leaves payamountold at 0.
                        If reader.Read Then
                            If Not reader("Expr1") Is DBNull.Value Then
                                payamountold = Val(reader("Expr1"))
                            End If
                        Else
                            payamountold = 0
                            reader.Close()
                        End If
                    End Using
                End Using
            End Using
        Else
            percentavgold = 0
        End If

        Dim totalsales As Decimal = 0
        percenttotalsales = 0

        ' Invoice subtotals over the same range, without the client, contact, narration or mode
        ' filters, so the percentage compares filtered receipts with all sales.
        Dim qrysalesdata As String = "SELECT SUM(SubTotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"

        Using connection As New SqlCeConnection(DBCS)
            Using command As New SqlCeCommand(qrysalesdata, connection)

                With command
                    .Parameters.AddWithValue("FromDate", SearchFromDate)
                    .Parameters.AddWithValue("ToDate", SearchToDate)
                End With

                connection.Open()

                Using reader As SqlCeDataReader = command.ExecuteReader
                    If reader.Read Then
                        If Not reader("Expr1") Is DBNull.Value Then
                            totalsales = Val(reader("Expr1"))
                        End If
                    Else
                        totalsales = 0
                        reader.Close()
                    End If
                End Using
            End Using
        End Using

        ' For example, receipts of 4,000 against sales of 10,000 give 40.00. With no sales the
        ' share is set to 0, so there is no division by zero.
        If totalsales > 0 Then
            percenttotalsales = Math.Round((payamount / totalsales) * 100, 2)
        Else
            percenttotalsales = 0
        End If

        Dim count As Integer = 1
        Dim RegDate As String = String.Empty
        Dim ReceiptNo As String = String.Empty
        Dim ClientName As String = String.Empty
        Dim MobileNo As String = String.Empty
        Dim AmountText As String = String.Empty
        Dim PayMode As String = String.Empty
        Dim PayRef As String = String.Empty
        Dim SalDescription As String = String.Empty
        Dim CreatedBy As String = String.Empty

        ' Rebuilt from dt1 in the same order. The date is rewritten as dd-MM-yyyy from TranDate1,
        ' and count gives a serial that starts at 1.
        ReportData.Clear()
        For Each row As DataRow In dt1.Rows
            RegDate = Date.Parse(row("TranDate1")).ToString("dd-MM-yyyy")
            ReceiptNo = row("ReceiptNo").ToString
            ClientName = row("FullName").ToString
            MobileNo = row("MobileNo").ToString
            AmountText = row("Amount").ToString
            PayMode = row("PaymentMode").ToString
            PayRef = row("PaymentRef").ToString
            SalDescription = row("Remarks").ToString
            CreatedBy = row("CreatedBy").ToString
            ' CDec turns the amount text back into a Decimal for the Amount column.
            ReportData.Rows.Add(count, RegDate, ReceiptNo, ClientName, MobileNo, CDec(AmountText), PayMode, PayRef, SalDescription, CreatedBy)
            count = count + 1
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. A close requested during the search comes first;
    ''' otherwise it shows either the error state or the results, the labels and the chart.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' FormClosing set this flag when it cancelled the first close. IsBusy is already false
        ' here, so this Close goes through.
        If BackgroundBusy Then
            Me.Close()
            BackgroundBusy = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' On failure, every derived table and the chart are cleared, so no figures from an earlier
        ' search remain on screen.
        If e.Error IsNot Nothing Then
            NoRecordsImage.Visible = True
            ReportData.Clear()
            dt3.Clear()
            dt4.Clear()
            CategoryChart.Series("Series1").Points.Clear()
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dt1.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If

        ' These indexes are positions in the grid after binding. If the query's column list
        ' changes, these indexes and the ones in the hover handler need checking.
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = dt1
        ResultsGrid.ClearSelection()
        ResultsGrid.Columns(9).Visible = False
        ResultsGrid.Columns(10).Visible = False
        ResultsGrid.Columns(1).Visible = False

        TotalLabel.Text = CurrencySymbol & " " & payamount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidFirstLabel.Text = "Received in cash : " & CurrencySymbol & " " & payamountcash.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidSecondLabel.Text = "Received through bank : " & CurrencySymbol & " " & payamountbank.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        PaidThirdLabel.Text = "Received through others : " & CurrencySymbol & " " & payamountothers.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        If payamountold > 0 Then
            ' This is the size of the change from the previous period. Example: 800 now against 1,000
            ' before gives 20.00. It stays 0 when there was no previous amount.
            percentavgold = Math.Round((Math.Abs(payamount - payamountold) / payamountold) * 100, 2)
        Else
            percentavgold = 0
        End If

        ' Equal totals, including both being zero, take this branch and report a 0% reduction. A
        ' positive total with no previous amount takes the next branch, which has no percentage to
        ' show.
        If payamount <= payamountold Then
            QuickInfoSecondLabel.Text = "Your payments received reduced by " & percentavgold & "% in the same category from previous period"
            QuickInfoSecondLabel.ForeColor = Color.Red
        ElseIf payamountold <= 0 Then
            QuickInfoSecondLabel.Text = "Your payments received increased in the same category from previous period"
            QuickInfoSecondLabel.ForeColor = Color.Green
        Else
            QuickInfoSecondLabel.Text = "Your payments received increased by " & percentavgold & "% in the same category from previous period"
            QuickInfoSecondLabel.ForeColor = Color.Green
        End If

        ' Colour of the share of sales: 50 or more is green, anything above 0 and below 50 is red,
        ' and 0 is grey. For example, 40.00 shows in red.
        If percenttotalsales > 0 Then
            If percenttotalsales >= 50 Then
                QuickInfoFirstLabel.Text = "These payments received are " & percenttotalsales & "% of total sale in the same period"
                QuickInfoFirstLabel.ForeColor = Color.Green
            Else
                QuickInfoFirstLabel.Text = "These payments received are " & percenttotalsales & "% of total sale in the same period"
                QuickInfoFirstLabel.ForeColor = Color.Red
            End If
        Else
            QuickInfoFirstLabel.Text = "These payments received are " & percenttotalsales & "% of total sale in the same period"
            QuickInfoFirstLabel.ForeColor = Color.DimGray
        End If

        ' Redraws the chart for whichever tab is currently selected.
        ResetChartScale()
        DisplayChartInCustomSCale()

    End Sub

    ''' <summary>
    ''' Writes the position of each row, counting from 1, into its first cell as the row is painted,
    ''' so the numbering follows the displayed order after sorting. The Equals check skips the write
    ''' when the value is already right.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' When the dashboard setting allows it, shows a label near the pointer with two cells of the
    ''' hovered row, captioned Description and Operator. The pointer's screen position is offset by
    ''' the form's location to place the label on the form.
    ''' </summary>
    Private Sub DataGridView1_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ResultsGrid.CellMouseMove
        If My.Forms.DashboardForm.ShowRecordInfoMouseHover Then
            If e.RowIndex >= 0 Then
                Dim x As Integer = MousePosition.X - Me.Location.X - 5
                Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
                HoverMessageLabel.Location = New Point(x, y)
                HoverMessageLabel.Text = "Description : " & ResultsGrid.Rows(e.RowIndex).Cells(8).Value.ToString & "    Operator : " & ResultsGrid.Rows(e.RowIndex).Cells(9).Value.ToString
                HoverMessageLabel.Visible = True

            End If
        End If
    End Sub

    Private Sub DataGridView1_MouseLeave(sender As Object, e As EventArgs) Handles ResultsGrid.MouseLeave
        HoverMessageLabel.Visible = False
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        RunSearch()
    End Sub

    ''' <summary>
    ''' Restores the same defaults that Load sets and searches again.
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        PaymentModeComboBox.SelectedIndex = 0
        ClientSearchTextBox.Text = ""
        NarrationTextBox.Text = ""
        ContactTextBox.Text = ""
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Turns off axis lines, grids, ticks and labels, so only the bars and their own labels are
    ''' drawn.
    ''' </summary>
    Private Sub ResetChartScale()
        CategoryChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        CategoryChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False

        CategoryChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        CategoryChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        CategoryChart.ChartAreas(0).AxisX.LineWidth = 0
        CategoryChart.ChartAreas(0).AxisY.LineWidth = 0

        CategoryChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        CategoryChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        CategoryChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        CategoryChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False

        CategoryChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        CategoryChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub

    ''' <summary>
    ''' Draws one bar per row of dt3 or dt4, chosen by ChartIndex, each labelled with its name and
    ''' amount. A name over 20 characters is cut to its first 20 followed by "...". Nothing is drawn
    ''' when the chosen table is empty.
    ''' </summary>
    Private Sub DisplayChartInCustomSCale()

        CategoryChart.Series("Series1").Points.Clear()

        If ChartIndex = "1" Then

            Dim i5 As Integer = 0
            Dim totaltype As Integer = dt3.Rows.Count
            If totaltype <= 0 Then
                Exit Sub
            End If

            ' Pads the table with blank zero rows until it has twelve, so the chart has at least
            ' twelve points; the blank rows get empty labels.
            While totaltype < 12
                dt3.Rows.Add("", 0)
                totaltype = totaltype + 1
            End While

            ' Puts the smallest amount first. dt3 is replaced by the sorted copy, so a later tab
            ' switch adds no more padding, because the table already holds twelve rows.
            dt3.DefaultView.Sort = "Amount ASC"

            dt3 = dt3.DefaultView.ToTable

            For Each row As DataRow In dt3.Rows
                CategoryChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                CategoryChart.Series("Series1").YValueMembers = Val(row("Amount"))
                If row("Type").ToString = "" Then
                    CategoryChart.Series("Series1").Points(i5).Label = ""
                Else
                    If row("Type").ToString.Length > 20 Then
                        CategoryChart.Series("Series1").Points(i5).Label = row("Type").ToString.Substring(0, 20) & "... : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        CategoryChart.Series("Series1").Points(i5).Label = row("Type").ToString & " : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
                i5 = i5 + 1
            Next
        Else

            Dim i5 As Integer = 0
            Dim totaltype As Integer = dt4.Rows.Count
            If totaltype <= 0 Then
                Exit Sub
            End If

            While totaltype < 12
                dt4.Rows.Add("", 0)
                totaltype = totaltype + 1
            End While

            ' Sorts by month number, descending. After a search dt4 already holds twelve month
            ' rows, so the padding loop above adds nothing.
            dt4.DefaultView.Sort = "MonthCount DESC"

            dt4 = dt4.DefaultView.ToTable

            For Each row As DataRow In dt4.Rows
                CategoryChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                CategoryChart.Series("Series1").YValueMembers = Val(row("Amount"))
                If row("Type").ToString = "" Then
                    CategoryChart.Series("Series1").Points(i5).Label = ""
                Else
                    If row("Type").ToString.Length > 20 Then
                        CategoryChart.Series("Series1").Points(i5).Label = row("Type").ToString.Substring(0, 20) & "... : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        CategoryChart.Series("Series1").Points(i5).Label = row("Type").ToString & " : " & CurrencySymbol & " " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
                i5 = i5 + 1
            Next
        End If

        ' Recalculates the axis ranges for the new points.
        CategoryChart.ResetAutoValues()

    End Sub

    ''' <summary>
    ''' Switches to the month chart and highlights its tab. While the worker is rewriting the tables
    ''' the redraw is skipped, and RunWorkerCompleted draws the chart when the search ends.
    ''' </summary>
    Private Sub MonthTabLabel_Click(sender As Object, e As EventArgs) Handles MonthTabLabel.Click
        ClearClientList()
        ChartIndex = "2"
        CategoryTabLabel.BackColor = Color.FromArgb(224, 224, 224)
        CategoryTabLabel.ForeColor = Color.Black
        MonthTabLabel.BackColor = Color.FromArgb(25, 118, 210)
        MonthTabLabel.ForeColor = Color.White
        If Not SearchWorker.IsBusy Then DisplayChartInCustomSCale()
    End Sub

    ''' <summary>
    ''' Switches to the per-mode chart. Redrawing follows the same busy rule as the month tab.
    ''' </summary>
    Private Sub CategoryTabLabel_Click(sender As Object, e As EventArgs) Handles CategoryTabLabel.Click
        ClearClientList()
        ChartIndex = "1"
        MonthTabLabel.BackColor = Color.FromArgb(224, 224, 224)
        MonthTabLabel.ForeColor = Color.Black
        CategoryTabLabel.BackColor = Color.FromArgb(25, 118, 210)
        CategoryTabLabel.ForeColor = Color.White
        If Not SearchWorker.IsBusy Then DisplayChartInCustomSCale()
    End Sub

    ''' <summary>
    ''' Sets both ends to today, which gives daysdiff 0 and so no previous-period comparison.
    ''' </summary>
    Private Sub btntoday_Click(sender As Object, e As EventArgs) Handles TodayButton.Click
        ClearClientList()
        FromPicker.Value = Now
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Sets both ends to yesterday, a single-day range, so there is again no previous-period
    ''' comparison.
    ''' </summary>
    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles YesterdayButton.Click
        ClearClientList()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        RunSearch()
    End Sub

    ''' <summary>
    ''' Seven days back gives an eight-day range counting both ends, which is compared with the
    ''' eight days before it.
    ''' </summary>
    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles SevenDaysButton.Click
        ClearClientList()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' Thirty days back gives daysdiff 30, so the previous window is the 31 days before the start.
    ''' </summary>
    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles ThirtyDaysButton.Click
        ClearClientList()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        RunSearch()
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No, and any answer other than No continues.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfExportButton.Click
        If DisableExport Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ExportPDFPrintEmail("EXPORT")
        End If
    End Sub
    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If DisableExport Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ExportPDFPrintEmail("EMAIL")
        End If
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If DisableExport Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ExportPDFPrintEmail("PRINT")
        End If
    End Sub

    ''' <summary>
    ''' Shared by PDF export, print and email; Caller names the action and is passed on unchanged.
    ''' It needs rows in ReportData, loads the company header table, and binds both tables to the
    ''' embedded report.
    ''' </summary>
    Private Sub ExportPDFPrintEmail(Caller As String)

        If ReportData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        dscompanydetail = BillingData.GetHeaderPrintData("")


        'This part is for the Pdf Exportation Option 

        Dim report As New LocalReport

        Try
            ' DataSet1 and DataSet2 must match the dataset names defined in the embedded report,
            ' and the two parameters must match its parameter names.
            report.DataSources.Add(New ReportDataSource("DataSet1", dscompanydetail))
            report.DataSources.Add(New ReportDataSource("DataSet2", ReportData))
            report.ReportEmbeddedResource = "ZalvoVia.rptpaymentreport.rdlc"

            Dim rptParameter1 As New ReportParameter("documentTitle", "Payment Register Report")
            Dim rptParameter2 As New ReportParameter("timePeriod", "From " & Format(SearchFromDate, "dd-MM-yyyy") & " to " & Format(SearchToDate, "dd-MM-yyyy"))
            Dim rptParameterArray() As ReportParameter = {rptParameter2, rptParameter1}
            report.SetParameters(rptParameterArray)


            Dim FolderPathMe As String = String.Empty
            FolderPathMe = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
            ' A folder for this application under the user's temp path holds the generated file.
            If (Not System.IO.Directory.Exists(FolderPathMe)) Then
                System.IO.Directory.CreateDirectory(FolderPathMe)
            Else
                ' The temp subfolder is deleted and recreated on every call, so any file from an
                ' earlier export there is removed unless it is still open.
                Try
                    System.IO.Directory.Delete(FolderPathMe, True)
                Catch ioEx As IOException
                Catch accessEx As UnauthorizedAccessException
                End Try
                System.IO.Directory.CreateDirectory(FolderPathMe)
            End If

            ' Dashes become underscores, so the file name reads
            ' Payment_Register_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim FromDate As String = Format(SearchFromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim ToDate As String = Format(SearchToDate, "dd-MM-yyyy").Replace("-", "_")
            Dim fileName As String = "Payment_Register_" & FromDate & "_to_" & ToDate & ".pdf"
            SaveExcel = FolderPathMe & "\" & fileName

            ' The returned string decides the message. SUCCESS shows one only for EXPORT, INVALID
            ' shows an error, and any other value shows nothing.
            Dim refreshresult As String = InvoicePrinter2.HandleReportAction(Caller, FolderPathMe, fileName, SaveExcel, report, "", "")
            'Disposing off the report to increase the performance
            report.Dispose()

            Me.Cursor = Cursors.Default

            If refreshresult = "SUCCESS" Then
                If Caller = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf refreshresult = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds an .xlsx with EPPlus from ReportData, adds a total row and styles the header. It then
    ''' writes the file where the user chooses and opens it.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click

        If DisableExport Then
            Exit Sub
        End If

        If ReportData.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            'New Excel Export Method Using Epplus Package
            Using excel As New ExcelPackage()
            Dim worksheet As ExcelWorksheet = excel.Workbook.Worksheets.Add("Payment Received")

            ' The header goes in row 1 and the data starts in row 2, so 5 rows fill rows 2 to 6.
            worksheet.Cells("A1").LoadFromDataTable(ReportData, True)

            'Set the font of all the cells 
            worksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            'Bold font for the sum of amount 
            worksheet.Cells("E" & ReportData.Rows.Count + 3).Style.Font.Bold = True
            worksheet.Cells("F" & ReportData.Rows.Count + 3).Style.Font.Bold = True

            ' The total goes two rows below the last data row, leaving one blank row, so with 5
            ' rows the label is in E8 and the amount in F8. It uses payamount, so it matches the
            ' total shown on screen.
            worksheet.Cells("E" & ReportData.Rows.Count + 3).Value = "TOTAL"
            worksheet.Cells("F" & ReportData.Rows.Count + 3).Value = payamount

            'Setting the header texts and the size for each columns

            'Set the column-1 width and alignment
            worksheet.Column(1).Width = 10
            ' Column widths and alignment follow the ReportData column order: serial, date,
            ' receipt, name, contact, amount, mode, reference, description, operator.
            worksheet.Column(2).Width = 12
            worksheet.Column(2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            worksheet.Column(3).Width = 15
            worksheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            worksheet.Column(4).Width = 40
            worksheet.Column(5).Width = 15
            worksheet.Column(6).Width = 15
            worksheet.Column(7).Width = 15
            worksheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            worksheet.Column(8).Width = 15
            worksheet.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center


            worksheet.Column(9).Width = 45
            worksheet.Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            worksheet.Column(10).Width = 15
            worksheet.Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

            ' These headers overwrite the raw column names that LoadFromDataTable wrote into row
            ' 1.
            worksheet.Cells("A1").Value = "S.No."
            worksheet.Cells("B1").Value = "Date"
            worksheet.Cells("C1").Value = "Receipt No."
            worksheet.Cells("D1").Value = "Customer Name"
            worksheet.Cells("E1").Value = "Contact No"
            worksheet.Cells("F1").Value = "Amount"
            worksheet.Cells("G1").Value = "Mode"
            worksheet.Cells("H1").Value = "Payment Ref."
            worksheet.Cells("I1").Value = "Description"
            worksheet.Cells("J1").Value = "Operator"

            ' A1:XFD1 covers row 1 up to the last column Excel allows, so the bold text and fill
            ' run across the whole header row.
            Dim range1 As ExcelRange = worksheet.Cells("A1:XFD1")
            range1.Style.Font.Bold = True
            range1.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            range1.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            range1.Style.Fill.PatternType = ExcelFillStyle.Solid
            range1.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim saveFileDialog As New SaveFileDialog()
            Dim FromDate As String = Format(SearchFromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim ToDate As String = Format(SearchToDate, "dd-MM-yyyy").Replace("-", "_")
            ' The suggested name carries the searched range with underscores; the filter offers
            ' .xlsx first.
            saveFileDialog.FileName = "Payment_Received_" & FromDate & "_to_" & ToDate
            saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveFileDialog.FilterIndex = 1

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' The file is created and then overwritten with the full workbook bytes.
                ' Process.Start then opens it with the program registered for .xlsx files.
                File.Create(saveFileDialog.FileName).Close() ' Create an empty file
                File.WriteAllBytes(saveFileDialog.FileName, excel.GetAsByteArray())
                Me.Cursor = Cursors.Default
                Process.Start(saveFileDialog.FileName)
            End If

            Me.Cursor = Cursors.Default
            End Using

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Exporting the report in the excel format ends here

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Chart1_Click(sender As Object, e As EventArgs) Handles CategoryChart.Click
        ClearClientList()
    End Sub

    ''' <summary>
    ''' A close during a search is cancelled and the form is disabled. The flag makes
    ''' RunWorkerCompleted close the form once the search has ended.
    ''' </summary>
    Private Sub frmreportnewpaymentregister_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If SearchWorker.IsBusy = True Then
            BackgroundBusy = True 'Report Generation Cancelled by User.Returning from Background worker thread
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs as the form closes, after any deferred close has gone through, and drops the references
    ''' to the result tables.
    ''' </summary>
    Private Sub frmreportnewpaymentregister_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        dt1 = Nothing
        dt3 = Nothing
        dt4 = Nothing
        ReportData = Nothing
    End Sub

    ''' <summary>
    ''' Escape closes the form, and that close is also deferred by FormClosing while a search is
    ''' running.
    ''' </summary>
    Private Sub frmreportnewpaymentregister_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
