' Shows the loyalty points that clients redeemed against invoices in a date range, filtered by
' client name, contact number and invoice number. Load checks the user's rights, sets a seven-day
' range and loads the client names for the suggestion popup. It then prepares the export table,
' reads the redeem point value and calls LoadReport. LoadReport copies the inputs into fields and
' starts SearchWorker, which queries SpentPoints joined to ClientRegister into dttransdetail; the
' completion handler binds the grid and computes totals. Print, PDF and email render
' dtreportexport through an embedded RDLC report, Excel export writes it to a workbook, and
' frmReportOpen blocks all four.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Globalization

Public Class UsedPointsReportForm

    ''' <summary>
    ''' Connection string shared by checkappsettings, which uses frmcon, and by the background
    ''' search, which builds its own connection from it.
    ''' </summary>
    Dim frmdb As String = BillingData.GetConnectionString()
    Dim frmcon As New SqlCeConnection(frmdb)
    ''' <summary>
    ''' Rupee symbol from the en-IN culture, prefixed to the points-value total.
    ''' </summary>
    Dim frmcurrencysymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Date-only search bounds, captured in LoadReport so the worker thread and the report titles
    ''' never read the pickers directly.
    ''' </summary>
    Dim frmsearchdatefrom As DateTime
    Dim frmsearchdateto As DateTime

    ''' <summary>
    ''' Raw query result bound to the grid; the search replaces it with a new table on every run.
    ''' </summary>
    Private dttransdetail As New DataTable
    Private dtlogo As New DataTable

    Dim frmcancelbackgroundworker As Boolean = False

    Dim frmsearchfullname As String = String.Empty
    Dim frmsearchinvoiceno As String = String.Empty
    Dim frmsearchcontactno As String = String.Empty

    ''' <summary>
    ''' Stays empty; none of the handlers read or write it.
    ''' </summary>
    Dim frmdttotalamount As String = String.Empty

    ''' <summary>
    ''' Rows from the uniqueclientnames lookup; only FullName is copied out of it.
    ''' </summary>
    Dim frmsystemclients As New DataTable()  'for storing clients from local table
    ''' <summary>
    ''' Maps each display name to its lowercase form so the suggestion match is case-insensitive
    ''' without lowering every name on each keystroke.
    ''' </summary>
    Dim frmsplitClient As New Dictionary(Of String, String)  'for storing clients from local table
    ''' <summary>
    ''' Set just before focus moves from the client box into the suggestion list, so the box's
    ''' LostFocus handler skips hiding the popup once.
    ''' </summary>
    Dim frmFromAutoComplete As Boolean = False 'for handling move on textbox even when customer popup is open for autocomplete
    ''' <summary>
    ''' Dirty flag for dtreportexport: set after a search or a grid sort, cleared once
    ''' fillreportdatatable has rebuilt the export rows.
    ''' </summary>
    Dim frmdatafromlocaltable As Boolean = False
    ''' <summary>
    ''' Flattened, preformatted copy of the results with nine string columns, used as DataSet2 for
    ''' the RDLC report and as the Excel source.
    ''' </summary>
    Dim dtreportexport As New DataTable()
    Dim frmreportfilename As String = String.Empty

    ''' <summary>
    ''' Currency value of one redeemed point, read from AppSettings as text; it stays empty when no
    ''' setting exists.
    ''' </summary>
    Dim frmpointvalue As String = String.Empty

    ''' <summary>
    ''' True only in the restricted mode set in Shown; every print, export and email handler does
    ''' nothing while it is set.
    ''' </summary>
    Dim frmReportOpen As Boolean = False

    Private Sub frmreportusedpoints_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Without the View right the form closes during Load, and Exit Sub stops the search from
        ' starting on a closing form.
        If UserRights.IsAllowed("used_point_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Default range covers the last seven days up to today; the fields take only the date
        ' part, so each bound is midnight of its day.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        frmsearchdatefrom = FromPicker.Value.Date
        frmsearchdateto = UpToPicker.Value.Date

        LoadingPictureBox.Visible = False
        NoRecordsPictureBox.Visible = True
        DataGrid.Visible = False

        ' Order matters: the export columns must exist before the search fills rows, and
        ' frmpointvalue should be read before the totals are computed.
        fillclientinlistbox()
        fillcolumnintable()
        checkappsettings()

        LoadReport()

    End Sub

    ''' <summary>
    ''' Creates the nine generic columns that fillreportdatatable fills by position: serial, date,
    ''' type, name, mobile, invoice, amount, points used and points value.
    ''' </summary>
    Private Sub fillcolumnintable()


        dtreportexport.Columns.Add("Col1", GetType(String))
        dtreportexport.Columns.Add("Col2", GetType(String))
        dtreportexport.Columns.Add("Col3", GetType(String))
        dtreportexport.Columns.Add("Col4", GetType(String))
        dtreportexport.Columns.Add("Col5", GetType(String))
        dtreportexport.Columns.Add("Col6", GetType(String))
        dtreportexport.Columns.Add("Col7", GetType(String))
        dtreportexport.Columns.Add("Col8", GetType(String))
        dtreportexport.Columns.Add("Col9", GetType(String))

    End Sub


    ''' <summary>
    ''' Dictionary.Add throws ArgumentException on a repeated key, so this depends on the lookup
    ''' returning each FullName once.
    ''' </summary>
    Private Sub fillclientinlistbox()

        frmsystemclients = BillingData.LoadLookupTable("uniqueclientnames")

        For Each row As DataRow In frmsystemclients.Rows
            frmsplitClient.Add(row("FullName").ToString, row("FullName").ToString.ToLower)
        Next

    End Sub

    Private Sub txtclient_TextChanged(sender As Object, e As EventArgs) Handles ClientTextBox.TextChanged

        Dim clientmatch As String

        ' Enumerable.Count over a string counts its characters, so this branch runs only when the
        ' trimmed text is non-blank.
        If System.Linq.Enumerable.Count(Trim(ClientTextBox.Text)) > 0 Then

            ClientSuggestionList.Items.Clear()
            clientmatch = Trim(ClientTextBox.Text).ToLower()

            ' Substring match on lowercase names: typing "an" lists both "Anita" and "Mohan".
            For Each item In frmsplitClient
                If item.Value.Contains(clientmatch) Then
                    ClientSuggestionList.Items.Add(item.Key)
                End If
            Next

            ' Popup height is 20 pixels per item below ten items and 145 from ten upward; for
            ' example 4 matches give 80 pixels.
            If ClientSuggestionList.Items.Count > 0 Then
                If ClientSuggestionList.Items.Count < 10 Then
                    ClientSuggestionList.Height = 20 * ClientSuggestionList.Items.Count

                Else
                    ClientSuggestionList.Height = 145
                End If

                ' Showing the popup means focus may soon move into it, so the flag keeps
                ' txtclient_LostFocus from closing it.
                frmFromAutoComplete = True
                ClientSuggestionList.Visible = True
            Else
                ClientSuggestionList.Visible = False
            End If
        Else
            ' Blank input closes the popup and clears its items.
            hidepopup()
        End If

    End Sub

    Private Sub txtclient_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientTextBox.KeyDown

        ' Tab skips the popup and jumps to the contact box, and e.Handled stops the default Tab
        ' handling.
        If e.KeyCode = Keys.Tab Then

            Me.ContactTextBox.Focus()
            hidepopup()

            e.Handled = True
            Exit Sub
        End If

        ' Down or PageDown enters the popup at its first item; a hidden popup is first filled with
        ' every client, not only the matches.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Next Then

            If ClientSuggestionList.Visible Then
                ClientSuggestionList.SelectedIndex = 0
                frmFromAutoComplete = True
                ClientSuggestionList.Focus()
            Else

                For Each item In frmsplitClient
                    ClientSuggestionList.Items.Add(item.Key)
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
                    frmFromAutoComplete = True
                    ClientSuggestionList.Focus()
                End If

            End If
            e.Handled = True

        End If

        ' Up or PageUp mirrors the Down branch but selects the last item.
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Prior Then

            If ClientSuggestionList.Visible Then

                ' With zero items this sets SelectedIndex to -1, which leaves the list with no
                ' selection.
                ClientSuggestionList.SelectedIndex = ClientSuggestionList.Items.Count - 1
                frmFromAutoComplete = True
                ClientSuggestionList.Focus()

            Else

                For Each item In frmsplitClient
                    ClientSuggestionList.Items.Add(item.Key)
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
                    frmFromAutoComplete = True
                    ClientSuggestionList.Focus()
                End If

            End If

            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Enter copies the highlighted name into the client box and moves on to the contact box;
    ''' Escape just closes the popup.
    ''' </summary>
    Private Sub listclientinco_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientSuggestionList.KeyDown

        If e.KeyCode = Keys.Return Then
            Me.ClientTextBox.Text = ClientSuggestionList.SelectedItem
            Me.ContactTextBox.Focus()
            hidepopup()

            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            hidepopup()
            e.Handled = True
            Exit Sub
        End If

    End Sub

    Private Sub listclientinco_MouseClick(sender As Object, e As MouseEventArgs) Handles ClientSuggestionList.MouseClick
        ' Accepts a click only when an item is actually selected, so clicking empty space in the
        ' list changes nothing.
        If ClientSuggestionList.Items.Count > 0 And ClientSuggestionList.SelectedIndex > -1 Then
            Me.ClientTextBox.Text = CType(ClientSuggestionList.SelectedItem, String)
            Me.ContactTextBox.Focus()
            hidepopup()
        End If


    End Sub


    Private Sub txtclient_LostFocus(sender As Object, e As EventArgs) Handles ClientTextBox.LostFocus

        ' A pending autocomplete move consumes the flag instead of hiding the popup; any other
        ' focus loss closes it.
        If frmFromAutoComplete Then
            frmFromAutoComplete = False
        Else
            hidepopup()
        End If

    End Sub


    Private Sub listclientinco_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ClientSuggestionList.PreviewKeyDown

        ' Tab is caught here because a ListBox would otherwise pass Tab to normal focus navigation
        ' before KeyDown sees it.
        If e.KeyData = Keys.Tab Then
            Me.ClientTextBox.Text = CType(ClientSuggestionList.SelectedItem, String)
            Me.ContactTextBox.Focus()
            hidepopup()

            ' Marking Tab as an input key stops the form from also moving focus after the handler
            ' has set it.
            e.IsInputKey = True
            Exit Sub
        End If

    End Sub

    Private Sub listclientinco_LostFocus(sender As Object, e As EventArgs) Handles ClientSuggestionList.LostFocus
        hidepopup()

    End Sub

    Private Sub frmreportusedpoints_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        hidepopup()
    End Sub

    ''' <summary>
    ''' Clearing the items matters because the KeyDown handlers append every client to the list
    ''' whenever it is hidden.
    ''' </summary>
    Private Sub hidepopup()
        ClientSuggestionList.Visible = False
        ClientSuggestionList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Public entry point used by Load, Search, Reset and the date shortcuts; a second call while
    ''' the worker runs only shows a warning.
    ''' </summary>
    Public Sub LoadReport()

        If SearchWorker.IsBusy <> True Then

            TotalPointsLabel.Text = "Total Points Used : 0"
            PointsValueLabel.Text = "Used Points Value : " & frmcurrencysymbol & " 0.00"

            LoadingPictureBox.Visible = True
            NoRecordsPictureBox.Visible = False
            DataGrid.Visible = False

            ' Inputs are copied to fields on the UI thread because DoWork runs on a worker thread
            ' and does not touch the controls.
            frmsearchfullname = Trim(ClientTextBox.Text)
            frmsearchinvoiceno = Trim(InvoiceTextBox.Text)
            frmsearchcontactno = Trim(ContactTextBox.Text)

            frmsearchdatefrom = FromPicker.Value.Date
            frmsearchdateto = UpToPicker.Value.Date

            DataGroupBox.Text = "Points used from " & Format(frmsearchdatefrom, "dd-MMM-yyyy") & " to " & Format(frmsearchdateto, "dd-MMM-yyyy")

            SearchWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread: it builds the query from whichever filters are non-empty and
    ''' fills dttransdetail. It then rebuilds the export table at once, so it is ready for the
    ''' export actions.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork

        'fullname, invoiceNo, contactno

        Dim strSearchQuery As String = "Select P.TranDate, C.FullName, C.MobileNo, P.InvoiceNo, P.InvoiceAmt, P.PointsUsed, " &
            "P.PointsValue from SpentPoints P, ClientRegister C WHERE C.ClientId = P.ClientId and TranDate >= @FromDate and TranDate <= @ToDate "

        Dim strFilter As String = String.Empty
        Dim strSortBy As String = String.Empty

        ' Filters are joined with "and"; for example a name and an invoice number give "C.FullName
        ' like @FullName and P.InvoiceNo like @InvoiceNo".
        If frmsearchfullname <> String.Empty Then
            strFilter = "C.FullName like @FullName"
        End If

        If frmsearchcontactno <> String.Empty Then

            If strFilter = String.Empty Then
                strFilter = "C.MobileNo like @ContactNo"
            Else
                strFilter = strFilter & " and C.MobileNo like @ContactNo"
            End If

        End If


        If frmsearchinvoiceno <> String.Empty Then
            If strFilter = String.Empty Then
                strFilter = "P.InvoiceNo like @InvoiceNo"
            Else
                strFilter = strFilter & " and P.InvoiceNo like @InvoiceNo"
            End If

        End If

        ' Sorting by P.Id lists the rows in the order they were stored in SpentPoints.
        strSortBy = " Order By P.Id ASC"

        ' With no filters the WHERE clause keeps only the join and the two date bounds.
        If strFilter = String.Empty Then
            strSearchQuery = strSearchQuery & strFilter & strSortBy
        Else
            strSearchQuery = strSearchQuery & " and " & strFilter & strSortBy
        End If

        ' This connection is created and disposed within the search; the adapter's Fill opens a
        ' closed connection itself and closes it again.
        Using frmcon = New SqlCeConnection(frmdb)

            Using cmd = New SqlCeCommand(strSearchQuery, frmcon)

                With cmd
                    ' Each value is wrapped in % wildcards for a contains match: contact "98"
                    ' matches any mobile number that contains 98.
                    .Parameters.AddWithValue("FullName", "%" + frmsearchfullname + "%")
                    .Parameters.AddWithValue("ContactNo", "%" + frmsearchcontactno + "%")
                    .Parameters.AddWithValue("InvoiceNo", "%" + frmsearchinvoiceno + "%")
                    .Parameters.AddWithValue("FromDate", frmsearchdatefrom)
                    .Parameters.AddWithValue("ToDate", frmsearchdateto)

                End With

                Using adapter As New SqlCeDataAdapter(cmd)
                    ' A new table rather than a cleared one, so the grid keeps its old source
                    ' until the completion handler rebinds it.
                    dttransdetail = New DataTable
                    adapter.Fill(dttransdetail)

                End Using

            End Using

        End Using

        ' Forces fillreportdatatable to rebuild, since the export rows now describe the previous
        ' search.
        frmdatafromlocaltable = True
        fillreportdatatable()

    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' Set when the user tried to close during a search; the close that was cancelled is
        ' repeated now that the worker is idle.
        If frmcancelbackgroundworker Then
            Me.Close()
            frmcancelbackgroundworker = False
        Else

            LoadingPictureBox.Visible = False

            ' The en-IN format provider gives these two grid columns Indian digit grouping, so
            ' 100000 shows as 1,00,000.
            DataGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            DataGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

            DataGrid.RowTemplate.Height = 35
            DataGrid.DataSource = dttransdetail

            DataGrid.ClearSelection()

            If dttransdetail.Rows.Count <= 0 Then
                NoRecordsPictureBox.Visible = True
                DataGrid.Visible = False
            Else
                NoRecordsPictureBox.Visible = False
                DataGrid.Visible = True

            End If

            Dim pointsused As Decimal = 0

            ' SUM over zero rows yields DBNull, which is turned into 0 so the label reads "Total
            ' Points Used : 0".
            pointsused = IIf(IsDBNull(dttransdetail.Compute("SUM(PointsUsed)", "")), "0", dttransdetail.Compute("SUM(PointsUsed)", ""))

            TotalPointsLabel.Text = "Total Points Used : " & pointsused.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))

            ' Value equals points times the configured rate: 250 points at a rate of 0.5 show
            ' 125.00, and an empty rate makes Val return 0.
            PointsValueLabel.Text = "Used Points Value : " & frmcurrencysymbol & " " & Val(Convert.ToDouble(pointsused) * Val(frmpointvalue)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        End If

    End Sub

    ''' <summary>
    ''' Reads only the first AppSettings row; when there is no row or the value is null,
    ''' frmpointvalue keeps its previous value.
    ''' </summary>
    Private Sub checkappsettings()
        Dim sqlCmd As SqlCeCommand
        Dim sqldr As SqlCeDataReader
        Dim strSelect As String

        frmcon.Open()

        strSelect = "Select RedeemPointValue from AppSettings"
        sqlCmd = New SqlCeCommand(strSelect, frmcon)

        sqldr = sqlCmd.ExecuteReader

        If sqldr.Read Then

            If sqldr("RedeemPointValue") IsNot DBNull.Value Then
                frmpointvalue = sqldr("RedeemPointValue").ToString()
            End If

        End If

        sqldr.Close()

        frmcon.Close()

    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into the first cell of each painted row, so numbering
    ''' follows the on-screen order after a sort. The Equals check skips the write when the value is
    ''' already correct.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(DataGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DataGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' A user sort changes DefaultView order, which fillreportdatatable copies, so the export rows
    ''' must be rebuilt to match the grid.
    ''' </summary>
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles DataGrid.Sorted

        frmdatafromlocaltable = True

    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        LoadReport()
    End Sub

    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        '*****   reset search criteria    ******

        ClientTextBox.Text = ""
        InvoiceTextBox.Text = ""
        ContactTextBox.Text = ""

        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now

        Call LoadReport()

    End Sub

    ''' <summary>
    ''' Closing during a search is postponed: the form is disabled and RunWorkerCompleted calls
    ''' Close again. DoWork never checks CancellationPending, so the query runs to completion first.
    ''' </summary>
    Private Sub frmreportused_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If SearchWorker.IsBusy Then
            frmcancelbackgroundworker = True
            ' Notify the worker to cancel.
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If

        End If

    End Sub

    Private Sub frmreportused_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Releases both tables when the form closes; nothing reads them after this.
    ''' </summary>
    Private Sub frmreportused_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        dttransdetail = Nothing
        dtreportexport = Nothing

    End Sub

    ''' <summary>
    ''' The shortcuts set the pickers and search at once; Today passes Now for both bounds, and
    ''' LoadReport reduces them to today's date.
    ''' </summary>
    Private Sub btntoday_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click

        hidepopup()
        FromPicker.Value = Now
        UpToPicker.Value = Now

        Call LoadReport()

    End Sub

    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        hidepopup()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToPicker.Value = AppUtilities.AddDaysTo(Now, -1)

        Call LoadReport()


    End Sub

    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles SevenDaysLabel.Click
        hidepopup()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now

        Call LoadReport()


    End Sub

    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles ThirtyDaysLabel.Click
        hidepopup()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        Call LoadReport()


    End Sub

    ''' <summary>
    ''' Rebuilds dtreportexport only when the dirty flag is set, iterating DefaultView.ToTable so
    ''' the export keeps the grid's current sort. Each row gets a running serial, a dd-MMM-yy date,
    ''' the fixed type "SALE" and amounts formatted with two decimals and en-IN grouping.
    ''' </summary>
    Private Sub fillreportdatatable()

        If frmdatafromlocaltable Then

            Dim count As Integer = 1

            Dim transdate As String = String.Empty
            Dim transtype As String = String.Empty
            Dim fullname As String = String.Empty
            Dim mobileno As String = String.Empty

            Dim invoiceno As String = String.Empty
            Dim invoiceamt As String = String.Empty
            Dim pointsused As String = String.Empty
            Dim pointsvalue As String = String.Empty

            dtreportexport.Clear()

            For Each row As DataRow In dttransdetail.DefaultView.ToTable.Rows
                transdate = Format(CDate(row("TranDate")), "dd-MMM-yy")
                transtype = "SALE"
                fullname = row("FullName").ToString
                mobileno = row("MobileNo").ToString

                invoiceno = row("InvoiceNo").ToString()
                ' Val reads the invariant text of the stored number; for example 123456.5 becomes
                ' "1,23,456.50".
                invoiceamt = CDec(Val(row("InvoiceAmt").ToString())).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                pointsused = CDec(Val(row("PointsUsed").ToString())).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                pointsvalue = CDec(Val(row("PointsValue").ToString())).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                ' The Integer serial is stored as text because every export column is typed
                ' String.
                dtreportexport.Rows.Add(New Object() {count, transdate, transtype, fullname, mobileno, invoiceno, invoiceamt, pointsused, pointsvalue})
                count = count + 1
            Next

            frmdatafromlocaltable = False

        End If

    End Sub

    ''' <summary>
    ''' Nothing happens while frmReportOpen is set; the confirmation defaults to No, and only Yes
    ''' starts the PDF export.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles ExportPdfPictureBox.Click
        If Not frmReportOpen Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then

            Else
                generatereport("EXPORT")

            End If

        End If

    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintPictureBox.Click

        If Not frmReportOpen Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Else
                generatereport("PRINT")
            End If

        End If

    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailPictureBox.Click

        If Not frmReportOpen Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
            Else
                generatereport("EMAIL")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shared by PDF export, print and email: opertype is passed through unchanged to
    ''' InvoicePrinter2.HandleReportAction, which decides what happens to the rendered report.
    ''' </summary>
    Private Sub generatereport(ByVal opertype As String)

        ' Ensures the report reflects the latest search and sort before the empty check.
        fillreportdatatable()

        If dtreportexport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If

        ' DataSet1 carries the header and logo data; DataSet2 carries the formatted rows from
        ' dtreportexport.
        dtlogo = BillingData.GetHeaderPrintData("")

        Dim localrpt As New LocalReport

        Try

            localrpt.DataSources.Add(New ReportDataSource("DataSet1", dtlogo))
            localrpt.DataSources.Add(New ReportDataSource("DataSet2", dtreportexport))
            localrpt.ReportEmbeddedResource = "ZalvoVia.rptearnedpointreport.rdlc"

            Dim rptdocumenttitle As ReportParameter = New ReportParameter("documentTitle", "POINTS USED REPORT")
            Dim rptparameter As ReportParameter = New ReportParameter("timePeriod", "From " & Format(frmsearchdatefrom, "dd-MM-yyyy") & " to " & Format(frmsearchdateto, "dd-MM-yyyy"))
            Dim reportparameters() As ReportParameter = {rptparameter, rptdocumenttitle}

            localrpt.SetParameters(reportparameters)

            Dim temppath As String = String.Empty

            temppath = Path.Combine(Path.GetTempPath, "ZalvoVia")

            ' The temp folder is deleted and recreated on every call, so it only ever holds the
            ' file from the latest action.
            If Not Directory.Exists(temppath) Then
                Directory.CreateDirectory(temppath)
            Else
                Directory.Delete(temppath, True)
                Directory.CreateDirectory(temppath)
            End If

            ' File names use underscores instead of dashes, giving
            ' Points_Used_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim strFromDate As String = Format(frmsearchdatefrom, "dd-MM-yyyy").Replace("-", "_")
            Dim strToDate As String = Format(frmsearchdateto, "dd-MM-yyyy").Replace("-", "_")

            Dim fileName As String = "Points_Used_" & strFromDate & "_to_" & strToDate & ".pdf"

            frmreportfilename = temppath & "\" & fileName

            Dim strResult As String = InvoicePrinter2.HandleReportAction(opertype, temppath, fileName, frmreportfilename, localrpt, "", "")
            localrpt.Dispose()

            Me.Cursor = Cursors.Default

            ' On success a confirmation appears only for EXPORT; print and email finish silently,
            ' and results other than the three listed show no message.
            If strResult = "SUCCESS" Then

                If opertype = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            ElseIf strResult = "INVALID" Then

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ElseIf strResult = "FILE IN USE" Then

                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Excel export writes dtreportexport to a workbook and opens the saved file; it is blocked by
    ''' frmReportOpen like the other exports.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExportExcelPictureBox.Click

        If Not frmReportOpen Then

            fillreportdatatable()

            If dtreportexport.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If


            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                Exit Sub
            End If

            Try

                Dim package As ExcelPackage = New ExcelPackage
                Dim ws As ExcelWorksheet = package.Workbook.Worksheets.Add("Points Used")

                ' LoadFromDataTable with headers writes the Col1 to Col9 names into row 1; those
                ' cells are overwritten below with readable titles.
                ws.Cells("A1").LoadFromDataTable(dtreportexport, True)

                ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                ws.Column(1).Width = 10
                ws.Column(2).Width = 20
                ws.Column(3).Width = 20
                ws.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Column(4).Width = 40
                ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Column(5).Width = 20
                ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Column(6).Width = 20
                ws.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                ws.Column(7).Width = 20
                ws.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                ws.Column(8).Width = 20
                ws.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                ws.Column(9).Width = 20
                ws.Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left

                ws.Cells("A1").Value = "S.No."
                ws.Cells("B1").Value = "Date"
                ws.Cells("C1").Value = "Type"
                ws.Cells("D1").Value = "Customer"
                ws.Cells("E1").Value = "Contact No."
                ws.Cells("F1").Value = "Invoice No."
                ws.Cells("G1").Value = "Amount"
                ws.Cells("H1").Value = "Points Used"
                ws.Cells("I1").Value = "Points Value"

                ' The range runs to column XFD, the last column of a worksheet, so the header
                ' styling covers the whole first row.
                Dim HeaderRow = ws.Cells("A1:XFD1")

                HeaderRow.Style.Font.Bold = True
                HeaderRow.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                HeaderRow.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                HeaderRow.Style.Fill.PatternType = ExcelFillStyle.Solid
                HeaderRow.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim savefile As New SaveFileDialog

                Dim strFromDate As String = Format(frmsearchdatefrom, "dd-MM-yyyy").Replace("-", "_")
                Dim strToDate As String = Format(frmsearchdateto, "dd-MM-yyyy").Replace("-", "_")

                savefile.FileName = "Points_Used_" & strFromDate & "_to_" & strToDate
                savefile.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                savefile.FilterIndex = 1

                If (savefile.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                    ' Creating and closing the file first leaves an empty file that WriteAllBytes
                    ' then overwrites with the workbook bytes.
                    Dim fi As System.IO.FileStream = IO.File.Create(savefile.FileName)
                    fi.Close()
                    System.IO.File.WriteAllBytes(savefile.FileName, package.GetAsByteArray())
                    fi.Dispose()

                    Me.Cursor = Cursors.Default
                    ' Opens the saved workbook with the application associated with its file type.
                    Process.Start(savefile.FileName)

                End If

                Me.Cursor = Cursors.Default

                HeaderRow.Dispose()
                ws.Dispose()
                package.Dispose()

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Me.Cursor = Cursors.Default
        End If


    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid allows only single-cell selection
    ''' with clipboard copy disabled, and frmReportOpen turns off every export handler. The tooltips
    ''' explain why the icons do nothing.
    ''' </summary>
    Private Sub frmreportusedpoints_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'This means app will be lite version i.e. evaluation version
        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then

            DataGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            DataGrid.MultiSelect = False
            DataGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            frmReportOpen = True

            PointsToolTip.SetToolTip(ExportExcelPictureBox, "This feature is not available in the Lite Edition.")
            PointsToolTip.SetToolTip(ExportPdfPictureBox, "This feature is not available in the Lite Edition.")

            PointsToolTip.SetToolTip(EmailPictureBox, "This feature is not available in the Lite Edition.")
            PointsToolTip.SetToolTip(PrintPictureBox, "This feature is not available in the Lite Edition.")

        End If

    End Sub

End Class
