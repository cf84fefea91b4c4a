' Provides a staff salary report window that lists salary records filtered by employee, month and
' year, and sends them to the screen, Excel, or a report for PDF, print or email. A search copies
' the filter controls into the CommandSearch fields on the UI thread, then SearchWorker runs the
' matching query into dtSearch and rebuilds dtPrint. The IsFromSearchGrid flag marks dtPrint as
' stale after a search or a grid sort, so the exports rebuild it before use. CreateSearchTable
' must run before the first search because every print row is added by position into its eighteen
' columns.
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Data.SqlServerCe

Public Class StaffSalaryReportForm

    ''' <summary>
    ''' Shared connection string; DoWork opens its own connection from it instead of reusing the
    ''' field below.
    ''' </summary>
    Private WorkingConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by fillstaff, which opens and closes it on the UI thread.
    ''' </summary>
    Private WorkingSqlServerCeConnection As New SqlCeConnection(WorkingConnectionString)
    ''' <summary>
    ''' Replaced by a new table on each search and bound to ResultsGrid, so its DefaultView carries
    ''' any sort the user applies in the grid.
    ''' </summary>
    Private dtSearch As DataTable
    ''' <summary>
    ''' Eighteen string columns, Col1 to Col18, holding the formatted rows that the Excel sheet and
    ''' the report data source read.
    ''' </summary>
    Private dtPrint As New DataTable
    ''' <summary>
    ''' Set when the user closes the form during a search, so RunWorkerCompleted closes the form
    ''' instead of showing results.
    ''' </summary>
    Private KillBackgroundSearch As Boolean = False
    ''' <summary>
    ''' Employee ID filter; empty means all employees. The three CommandSearch fields are written
    ''' before the worker starts and read inside DoWork.
    ''' </summary>
    Private CommandSearchProduct As String = String.Empty
    Private CommandSearchMonth As String = String.Empty
    Private CommandSearchYear As String = String.Empty
    ''' <summary>
    ''' Dirty flag for dtPrint: True after a search or a grid sort, cleared once FillPrintTable has
    ''' rebuilt the print rows.
    ''' </summary>
    Private IsFromSearchGrid As Boolean = False
    ''' <summary>
    ''' Also serves as a block on export: while True, the Excel, PDF, print and email handlers
    ''' return at once without any message.
    ''' </summary>
    Private IsExcelPrintBusy As Boolean = False
    Private dtStoreSetting As DataTable = New DataTable
    Private FilePath As String = String.Empty

    ''' <summary>
    ''' Closes the form immediately when the user lacks View rights; otherwise it prepares the
    ''' filters and runs a first search. That search uses the current month, no staff and no year,
    ''' because fillstaff leaves the staff text empty.
    ''' </summary>
    Private Sub frmSearchInvoice_Reports_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'user access check
        If UserRights.IsAllowed("staff_salary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        fillstaff()

        ' FindStringExact returns -1 when the month name is not in the list, which RunSearch
        ' treats the same as index 0, meaning no month filter.
        MonthComboBox.SelectedIndex = MonthComboBox.FindStringExact(Date.Now.ToString("MMMM"))

        ' Must come before the search below, since DoWork calls FillPrintTable, which adds
        ' eighteen values per row into these columns.
        CreateSearchTable()

        btnSearch_Click(SearchButton, EventArgs.Empty)

    End Sub
    ''' <summary>
    ''' Builds the positional print columns once. A second call on the same table would fail because
    ''' the column names would already exist.
    ''' </summary>
    Private Sub CreateSearchTable()

        dtPrint.Columns.Add("Col1", GetType(String))
        dtPrint.Columns.Add("Col2", GetType(String))
        dtPrint.Columns.Add("Col3", GetType(String))
        dtPrint.Columns.Add("Col4", GetType(String))
        dtPrint.Columns.Add("Col5", GetType(String))
        dtPrint.Columns.Add("Col6", GetType(String))
        dtPrint.Columns.Add("Col7", GetType(String))
        dtPrint.Columns.Add("Col8", GetType(String))
        dtPrint.Columns.Add("Col9", GetType(String))
        dtPrint.Columns.Add("Col10", GetType(String))
        dtPrint.Columns.Add("Col11", GetType(String))
        dtPrint.Columns.Add("Col12", GetType(String))
        dtPrint.Columns.Add("Col13", GetType(String))
        dtPrint.Columns.Add("Col14", GetType(String))
        dtPrint.Columns.Add("Col15", GetType(String))
        dtPrint.Columns.Add("Col16", GetType(String))
        dtPrint.Columns.Add("Col17", GetType(String))
        dtPrint.Columns.Add("Col18", GetType(String))

    End Sub

    ''' <summary>
    ''' Loads active employees into the staff combo. Each item shows "name (id)" and carries the ID
    ''' as its value, newest registrations first.
    ''' </summary>
    Private Sub fillstaff()

        Dim SqlAdapter As New SqlCeDataAdapter
        Dim MyCommand As SqlCeCommand
        Dim SearchItemDataSet As New DataSet
        Dim SearchItemQuery As String = Nothing

        SearchItemQuery = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where Deleted = 0 order by Id desc"

        ' The connection is opened only for this fill. It is the form's shared field, so it is
        ' closed again before the combo is bound.
        WorkingSqlServerCeConnection.Open()
        MyCommand = New SqlCeCommand(SearchItemQuery, WorkingSqlServerCeConnection)
        SqlAdapter.SelectCommand = MyCommand

        SqlAdapter.Fill(SearchItemDataSet)
        SqlAdapter.Dispose()
        MyCommand.Dispose()
        WorkingSqlServerCeConnection.Close()

        StaffComboBox.DataSource = SearchItemDataSet.Tables(0)
        StaffComboBox.ValueMember = "EmpId"
        StaffComboBox.DisplayMember = "EmpName"

        ' Clears the displayed text so that no employee is preselected and the first search covers
        ' all staff.
        StaffComboBox.Text = ""

    End Sub

    ''' <summary>
    ''' Checks the typed staff text before searching. Empty text means no staff filter. Any other
    ''' text must contain both parentheses and yield a non-empty ID, or the search is abandoned with
    ''' a warning.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        CommandSearchProduct = String.Empty

        If Trim(StaffComboBox.Text) <> "" Then

            'code to check if code available in combobox
            If StaffComboBox.Text.Contains("(") = False Or StaffComboBox.Text.Contains(")") = False Then
                MessageBox.Show("Invalid Staff!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StaffComboBox.Focus()
                Exit Sub
            End If

            ' The ID is taken from the text rather than from SelectedValue, so a typed entry that
            ' matches the display format also works.
            CommandSearchProduct = AppUtilities.GetEmployeeIdFromText(Trim(StaffComboBox.Text))

            If CommandSearchProduct = String.Empty Then
                MessageBox.Show("Invalid Staff!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StaffComboBox.Focus()
                Exit Sub
            End If

        End If

        RunSearch()

    End Sub

    ''' <summary>
    ''' Copies the month and year controls into the worker's filter fields and starts the background
    ''' query. It refuses to start while a previous search is still running, because
    ''' BackgroundWorker allows only one run at a time.
    ''' </summary>
    Public Sub RunSearch()

        If SearchWorker.IsBusy <> True Then

            ' Index 0 and no selection (-1) both mean no month filter; any later item is used as
            ' the month text the query compares against.
            If MonthComboBox.SelectedIndex > 0 Then
                CommandSearchMonth = MonthComboBox.SelectedItem
            Else
                CommandSearchMonth = String.Empty
            End If

            If Trim(YearTextBox.Text) = "" Then
                CommandSearchYear = String.Empty
            Else
                CommandSearchYear = Trim(YearTextBox.Text)
            End If

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False

            ' Start the asynchronous operation.
            SearchWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It picks one of eight query texts, one for each combination of
    ''' staff, month and year being empty or set, so exactly one If matches. It then fills a fresh
    ''' dtSearch and rebuilds the print table.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        Dim SqlCeCommandString As String = String.Empty

        ' Each query returns the same seventeen columns in the same order and skips deleted salary
        ' rows. Only the WHERE clause differs; for example, staff and year set with month empty
        ' selects the EmpId-and-Year variant.
        If CommandSearchProduct = String.Empty And CommandSearchMonth = String.Empty And CommandSearchYear = String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If
        If CommandSearchProduct <> String.Empty And CommandSearchMonth = String.Empty And CommandSearchYear = String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.EmpId = @EmpId and S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If
        If CommandSearchProduct <> String.Empty And CommandSearchMonth = String.Empty And CommandSearchYear <> String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.EmpId = @EmpId and S.Year = @SearchYear and S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If
        If CommandSearchProduct <> String.Empty And CommandSearchMonth <> String.Empty And CommandSearchYear = String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.EmpId = @EmpId and S.Month = @SearchMonth and S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If
        If CommandSearchProduct <> String.Empty And CommandSearchMonth <> String.Empty And CommandSearchYear <> String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.EmpId = @EmpId and S.Month = @SearchMonth and S.Year = @SearchYear and S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If


        If CommandSearchProduct = String.Empty And CommandSearchMonth <> String.Empty And CommandSearchYear = String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.Month = @SearchMonth and S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If
        If CommandSearchProduct = String.Empty And CommandSearchMonth = String.Empty And CommandSearchYear <> String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.Year = @SearchYear and S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If

        If CommandSearchProduct = String.Empty And CommandSearchMonth <> String.Empty And CommandSearchYear <> String.Empty Then
            SqlCeCommandString = "SELECT E.EmpId, E.EmpName, S.Month, S.Year, S.WorkingDays, S.LeaveAllowed, S.Attendance, S.MonthlySalary, S.PoSSalesComm, S.SalaryAdvances, S.AbsentDeductions, S.LateComingDeductions, S.PFDeductions, S.SalaryPayable, S.NetSalary, S.AllowanceIncome, S.ESIDeductions from StaffSalaryRegister S, EmployeeRegister E where S.Month = @SearchMonth and S.Year = @SearchYear and S.Deleted = 0 and S.EmpId = E.EmpId Order By S.Id Desc"
        End If


        ' This local connection hides the field of the same name, so the worker never touches the
        ' UI thread's connection.
        Using WorkingSqlServerCeConnection As New SqlCeConnection(WorkingConnectionString)
            Using SqlCeCommand As New SqlCeCommand(SqlCeCommandString, WorkingSqlServerCeConnection)
                With SqlCeCommand
                    ' All three parameters are added on every run, whatever the chosen query; the
                    ' text decides which of them it references.
                    .Parameters.AddWithValue("@EmpId", CommandSearchProduct)
                    .Parameters.AddWithValue("@SearchMonth", CommandSearchMonth)
                    .Parameters.AddWithValue("@SearchYear", CommandSearchYear)
                End With
                Using SqlDataAdapter As New SqlCeDataAdapter(SqlCeCommand)
                    dtSearch = New DataTable
                    SqlDataAdapter.Fill(dtSearch)
                End Using
            End Using
        End Using

        ' Forces FillPrintTable to rebuild dtPrint from the new results. Any exception here,
        ' including a NULL amount in the conversions there, reaches RunWorkerCompleted as e.Error.
        IsFromSearchGrid = True

        FillPrintTable()

    End Sub

    ''' <summary>
    ''' Runs back on the UI thread. When a close was requested mid-search, it finishes that close;
    ''' otherwise it shows an error, the empty image, or the bound grid with a Net Salary total.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        If KillBackgroundSearch Then
            ' IsBusy is already False when this event is raised, so Form_Closing lets this second
            ' close through.
            Me.Close()
            KillBackgroundSearch = False
        Else
            LoadingImage.Visible = False
            If e.Error IsNot Nothing Then
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If dtSearch.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = True
            End If

            ' Grid columns at indices 8 to 17 format their values with Indian number grouping.
            ResultsGrid.Columns(8).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(9).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(10).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(12).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(13).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(14).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(15).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(16).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(17).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

            ResultsGrid.RowTemplate.Height = 35
            ResultsGrid.DataSource = dtSearch
            ResultsGrid.ClearSelection()
            ' Compute returns DBNull when there are no rows, and IIf then falls back to "0", which
            ' converts to 0. For example, two rows with NetSalary 15000 and 250000.5 give
            ' 265000.5, shown as "2,65,000.50" with en-IN grouping.
            Dim grandt As Decimal = IIf(IsDBNull(Me.dtSearch.Compute("SUM(NetSalary)", "")) = True, "0", Me.dtSearch.Compute("SUM(NetSalary)", ""))
            TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & grandt.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        End If
    End Sub

    ''' <summary>
    ''' Writes a 1-based serial number into the first cell of each row as it is painted, so
    ''' numbering follows the displayed order after a sort. The value is written only when it
    ''' differs, which avoids setting it again on every repaint.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint

        ' Ensure that the row index is valid
        If e.RowIndex >= 0 AndAlso Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            ' Set the SNo value automatically
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If

    End Sub

    ''' <summary>
    ''' Closing during a search is put off, not refused. The form is disabled and the close is
    ''' cancelled, and RunWorkerCompleted closes it when the query ends. CancelAsync only sets
    ''' CancellationPending, which DoWork never reads, so the query still runs to the end.
    ''' </summary>
    Private Sub Form_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If SearchWorker.IsBusy = True Then
            ' Keep running, but flag as DontExcute
            KillBackgroundSearch = True
            If SearchWorker.IsBusy = True Then
                ' Cancel the asynchronous operation.
                SearchWorker.CancelAsync()

                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets the Escape key close the window; closing during a search follows the deferral in
    ''' Form_Closing.
    ''' </summary>
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Close Window On Pressing "Escape" Key
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dtPrint only while IsFromSearchGrid is True. It reads dtSearch through
    ''' DefaultView.ToTable(), so rows follow the grid's current sort, and it turns each row into
    ''' eighteen display strings with a running serial number. It is called both from the worker
    ''' after a search and from the UI thread before each export.
    ''' </summary>
    Private Sub FillPrintTable()

        If IsFromSearchGrid Then

            Dim SNo As String = String.Empty
            Dim EmpId As String = String.Empty
            Dim EmpName As String = String.Empty
            Dim Month As String = String.Empty
            Dim Year As String = String.Empty
            Dim WorkingDays As String = String.Empty
            Dim LeaveAllowed As String = String.Empty
            Dim Attendance As String = String.Empty
            Dim MonthlySalary As String = String.Empty
            Dim PoSSalesComm As String = String.Empty
            Dim AllowanceIncome As String = String.Empty
            Dim SalaryAdvances As String = String.Empty
            Dim AbsentDeductions As String = String.Empty
            Dim LateComingDeductions As String = String.Empty
            Dim PFDeductions As String = String.Empty
            Dim ESIDeductions As String = String.Empty
            Dim SalaryPayable As String = String.Empty
            Dim NetSalary As String = String.Empty

            ' Clear keeps the eighteen columns built by CreateSearchTable and removes only the
            ' rows from the previous build.
            dtPrint.Clear()

            Dim count As Integer = 1

            ' After a grid sort on Net Salary, for example, ToTable returns rows in that order,
            ' and they are numbered 1, 2, 3 and so on as they are copied.
            For Each row As DataRow In dtSearch.DefaultView.ToTable().Rows
                SNo = count
                EmpId = row.Item("EmpID").ToString
                EmpName = row.Item("EmpName").ToString
                Month = row.Item("Month").ToString
                Year = row.Item("Year").ToString
                WorkingDays = row.Item("WorkingDays").ToString
                LeaveAllowed = row.Item("LeaveAllowed").ToString
                Attendance = row.Item("Attendance").ToString
                ' Each amount is converted to a number and formatted with two decimals and Indian
                ' grouping. For example, 123456.5 becomes "1,23,456.50". A NULL amount makes CDec
                ' throw, which stops the whole rebuild.
                MonthlySalary = Val(CDec(row.Item("MonthlySalary"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                PoSSalesComm = Val(CDec(row.Item("PoSSalesComm"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                AllowanceIncome = Val(CDec(row.Item("AllowanceIncome"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                SalaryAdvances = Val(CDec(row.Item("SalaryAdvances"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                AbsentDeductions = Val(CDec(row.Item("AbsentDeductions"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                LateComingDeductions = Val(CDec(row.Item("LateComingDeductions"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                PFDeductions = Val(CDec(row.Item("PFDeductions"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                ESIDeductions = Val(CDec(row.Item("ESIDeductions"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                SalaryPayable = Val(CDec(row.Item("SalaryPayable"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                NetSalary = Val(CDec(row.Item("NetSalary"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

                ' The order of values here must match Col1 to Col18 and the header texts written
                ' in the Excel export.
                dtPrint.Rows.Add(SNo, EmpId, EmpName, Month, Year, WorkingDays, LeaveAllowed, Attendance, MonthlySalary, PoSSalesComm, AllowanceIncome, _
                                 SalaryAdvances, AbsentDeductions, LateComingDeductions, PFDeductions, ESIDeductions, SalaryPayable, NetSalary)

                count = count + 1
            Next

            'to fill print data later
            IsFromSearchGrid = False

        End If

    End Sub

    ''' <summary>
    ''' Sorting changes the DefaultView order, so the next export must rebuild dtPrint to match what
    ''' the grid shows.
    ''' </summary>
    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        IsFromSearchGrid = True
    End Sub

    ''' <summary>
    ''' Shared path for PDF export, print and email, chosen by FormName. It fills the report with
    ''' the store header data (DataSet1) and the print rows (DataSet2), sets the time-period title,
    ''' prepares a temp folder and file name, and passes the action to
    ''' InvoicePrinter2.HandleReportAction.
    ''' </summary>
    Private Sub searchstaffsalaryexport(FormName As String)

        ' dtPrint is rewritten by the worker during a search, so report actions are refused until
        ' the search finishes.
        If SearchWorker.IsBusy = True Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        FillPrintTable()

        If dtPrint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Header data for the report's DataSet1 is fetched again on every action, not cached on
        ' the form.
        dtStoreSetting = BillingData.GetHeaderPrintData("")

        Cursor = Cursors.WaitCursor

        Dim MyLocalReport As New LocalReport

        Try

            MyLocalReport.DataSources.Add(New ReportDataSource("DataSet1", dtStoreSetting))
            MyLocalReport.DataSources.Add(New ReportDataSource("DataSet2", dtPrint))

            MyLocalReport.ReportEmbeddedResource = "ZalvoVia.rptstaffsalary.rdlc"

            ' The title always shows the month item and adds the year only when one is typed; for
            ' example, "Month : June Year : " followed by the typed year.
            Dim timeperiod As String = "Month : " & MonthComboBox.SelectedItem

            If Trim(YearTextBox.Text) <> "" Then
                timeperiod = timeperiod & " Year : " & Trim(YearTextBox.Text)
            End If

            ' Add the parameters used for the master/summary title
            Dim dtheader As New ReportParameter("timePeriod", timeperiod)

            Dim ReportParam() As ReportParameter = {dtheader}

            MyLocalReport.SetParameters(ReportParam)

            Dim FolderPath As String = String.Empty

            FolderPath = Path.Combine(Path.GetTempPath, "ZalvoVia")

            ' The temp folder is deleted with its contents and recreated on every print, PDF or
            ' email. A file still open elsewhere is left in place.
            If Directory.Exists(FolderPath) = False Then
                Directory.CreateDirectory(FolderPath)
            Else
                Try
                    Directory.Delete(FolderPath, True)
                Catch ex As IOException
                End Try
                Directory.CreateDirectory(FolderPath)
            End If

            Dim excelfilename As String = String.Empty

            ' The file name reflects the filters as they stand in the controls now; staff comes
            ' from the last search. For example, staff EMP7, month June and an empty year give
            ' "EMP7_Staff_Salary_June".
            If CommandSearchProduct <> String.Empty Then
                excelfilename = CommandSearchProduct & "_Staff_Salary"
            Else
                excelfilename = "Staff_Salary"
            End If

            If MonthComboBox.SelectedIndex <> 0 Then
                excelfilename = excelfilename & "_" & MonthComboBox.SelectedItem
            End If
            If Trim(YearTextBox.Text) <> String.Empty Then
                excelfilename = excelfilename & "_" & Trim(YearTextBox.Text)
            End If

            FilePath = FolderPath & "\" & excelfilename & ".pdf"

            ' Only "SUCCESS" and "INVALID" results are acted on here; any other result is passed
            ' over without a message.
            Dim PrintResult As String = InvoicePrinter2.HandleReportAction(FormName, FolderPath, excelfilename, FilePath, MyLocalReport, "", "")

            MyLocalReport.Dispose()

            Cursor = Cursors.Default

            Select Case PrintResult
                Case "SUCCESS"
                    ' Print and email succeed without a message; only the PDF export confirms
                    ' success.
                    If FormName = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case Else
            End Select

        Catch ex As Exception
            MyLocalReport.Dispose()
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Writes dtPrint to an .xlsx file chosen by the user and then opens it. It uses the same busy
    ''' checks and stale-table rebuild as the report path, and it asks for confirmation first, with
    ''' No as the default button.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExportExcelButton.Click

        If IsExcelPrintBusy = True Then
            Exit Sub
        End If

        If SearchWorker.IsBusy = True Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        FillPrintTable()

        If dtPrint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim selection = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If selection = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else

            Dim exl As ExcelPackage = Nothing
            Try
                exl = New ExcelPackage
                Dim hoja As ExcelWorksheet = exl.Workbook.Worksheets.Add("Staff Salary")

                ' With the header flag set, row 1 first gets the Col1 to Col18 names; the
                ' assignments below replace them with readable titles, and the data starts in row
                ' 2.
                hoja.Cells("A1").LoadFromDataTable(dtPrint, True)

                'to set font size of whole sheet
                hoja.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                hoja.Column(1).Width = 15
                hoja.Column(2).Width = 15
                hoja.Column(3).Width = 40
                hoja.Column(4).Width = 15
                hoja.Column(5).Width = 15

                hoja.Column(6).Width = 20
                ' Columns 6 to 18 hold the counts and the preformatted amount strings, so they are
                ' right-aligned like numbers even though the cells contain text.
                hoja.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(7).Width = 20
                hoja.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(8).Width = 20
                hoja.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(9).Width = 20
                hoja.Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(10).Width = 20
                hoja.Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(11).Width = 20
                hoja.Column(11).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(12).Width = 20
                hoja.Column(12).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(13).Width = 20
                hoja.Column(13).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(14).Width = 20
                hoja.Column(14).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(15).Width = 20
                hoja.Column(15).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(16).Width = 20
                hoja.Column(16).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(17).Width = 20
                hoja.Column(17).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                hoja.Column(18).Width = 20
                hoja.Column(18).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                hoja.Cells.Item("A1").Value = "SNo."
                hoja.Cells.Item("B1").Value = "Emp ID"
                hoja.Cells.Item("C1").Value = "Employee Name"
                hoja.Cells.Item("D1").Value = "Month"
                hoja.Cells.Item("E1").Value = "Year"
                hoja.Cells.Item("F1").Value = "Working Days"
                hoja.Cells.Item("G1").Value = "Leave Allowed"
                hoja.Cells.Item("H1").Value = "Attendance"
                hoja.Cells.Item("I1").Value = "Monthly Salary"
                hoja.Cells.Item("J1").Value = "Sales Commission"
                hoja.Cells.Item("K1").Value = "Allowances"
                hoja.Cells.Item("L1").Value = "Advances"
                hoja.Cells.Item("M1").Value = "Absent Deductions"
                hoja.Cells.Item("N1").Value = "Late Coming Deductions"
                hoja.Cells.Item("O1").Value = "PF Deductions"
                hoja.Cells.Item("P1").Value = "ESI Deductions"
                hoja.Cells.Item("Q1").Value = "Salary Payable"
                hoja.Cells.Item("R1").Value = "Net Salary"

                ' Styles the whole first row, A to XFD (the last Excel column), rather than just
                ' the eighteen used headers.
                Dim HeaderRange As ExcelRange = hoja.Cells("A1:XFD1")
                With HeaderRange
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
                End With

                Dim save As New SaveFileDialog

                Dim filename As String = String.Empty

                If CommandSearchProduct <> String.Empty Then
                    filename = CommandSearchProduct & "_Staff_Salary"
                Else
                    filename = "Staff_Salary"
                End If

                If MonthComboBox.SelectedIndex <> 0 Then
                    filename = filename & "_" & MonthComboBox.SelectedItem
                End If
                If Trim(YearTextBox.Text) <> String.Empty Then
                    filename = filename & "_" & Trim(YearTextBox.Text)
                End If

                save.FileName = filename
                save.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                save.FilterIndex = 1
                'Returns DialogResult.OK if the user clicks OK
                If save.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file is created and closed before being overwritten with the package
                    ' bytes, so a locked or unwritable path fails here and goes to the catch.
                    Dim stream As FileStream = File.Create(save.FileName)
                    stream.Close()
                    File.WriteAllBytes(save.FileName, exl.GetAsByteArray())
                    stream.Dispose()

                    Cursor = Cursors.Default

                    'open file 
                    Process.Start(save.FileName)
                End If
                Cursor = Cursors.Default

                HeaderRange.Dispose()
                hoja.Dispose()
                exl.Dispose()

            Catch ex As Exception
                ' Disposes the package if it was created, however far the export got before the
                ' error.
                If exl IsNot Nothing Then
                    exl.Dispose()
                End If
                Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Lets only digits and control keys such as Backspace reach the year box, so a typed year
    ''' stays numeric.
    ''' </summary>
    Private Sub YearTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles YearTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Restores the same defaults as on load (no staff, current month, empty year), then runs
    ''' btnSearch_Click through PerformClick.
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        StaffComboBox.Text = ""
        MonthComboBox.SelectedIndex = MonthComboBox.FindStringExact(Date.Now.ToString("MMMM"))
        YearTextBox.Text = ""
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid is limited to single-cell selection
    ''' with clipboard copy turned off. IsExcelPrintBusy is set permanently, so the Excel, PDF,
    ''' print and email buttons do nothing but show the tooltip.
    ''' </summary>
    Private Sub frmSearchInvoice_Reports_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsRoleValid("report.export") = False Then

            'enable it only if user has full version
            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

            IsExcelPrintBusy = True

            HelpToolTip.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")

        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation before running the shared report path in EXPORT mode, which is the
    ''' only mode that shows a success message.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click
        If IsExcelPrintBusy = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        searchstaffsalaryexport("EXPORT")
    End Sub

    ''' <summary>
    ''' Sends the report to the PRINT path after confirmation, with No as the default button.
    ''' </summary>
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If IsExcelPrintBusy = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        searchstaffsalaryexport("PRINT")
    End Sub

    ''' <summary>
    ''' Sends the report to the EMAIL path after confirmation, with No as the default button.
    ''' </summary>
    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If IsExcelPrintBusy = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        searchstaffsalaryexport("EMAIL")
    End Sub
End Class
