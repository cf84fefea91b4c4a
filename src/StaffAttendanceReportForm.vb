' Lists attendance records for a date range, for one employee or for all of them, in a grid. The
' same rows can be printed, exported to PDF, emailed or saved as an Excel file. The search click
' validates the staff text and stores the employee id and both dates in fields. The background
' worker reads those fields, queries on its own connection and stores the result in
' dtSearchResult, and the completion handler binds that table to the grid. A dirty flag,
' RowChangedInGrid, is set after each new result and after each grid sort; it makes
' PrepareSearchResult rebuild the flat string table dtOnlyPrint, which every output reads. A close
' requested during a search is held back through RefreshData and done once the worker completes.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.IO

Public Class StaffAttendanceReportForm
#Region "VARIABLES DECLARATION"
    'Database declaration
    Dim connString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by GetStaffAtt; the worker opens its own connection from the
    ''' same string so the two never share one object across threads.
    ''' </summary>
    Dim sqlcon As SqlCeConnection = New SqlCeConnection(connString)
    ''' <summary>
    ''' Written on the worker thread and read on the UI thread only after completion; each search
    ''' replaces it with a fresh table rather than refilling it.
    ''' </summary>
    Dim dtSearchResult As DataTable
    ''' <summary>
    ''' Flat, all-string copy of the result rows in the grid's current order, numbered from 1; its
    ''' ten columns are added once at load and feed both the report and the Excel sheet.
    ''' </summary>
    Dim dtOnlyPrint As DataTable = New DataTable
    ''' <summary>
    ''' Set when the form is closed while a search runs; the completion handler then closes the form
    ''' instead of showing results.
    ''' </summary>
    Dim RefreshData As Boolean = False
    ''' <summary>
    ''' Empty means all employees; set by the search click, read by the worker, cleared again after
    ''' each completed search.
    ''' </summary>
    Dim EmpIDGlobal As String = String.Empty
    ''' <summary>
    ''' Date-only snapshots of the pickers taken at the search click, so the worker never touches
    ''' controls; they also feed the report title and the file names.
    ''' </summary>
    Dim FromDate As Date
    Dim ToDate As Date
    ''' <summary>
    ''' Dirty flag for dtOnlyPrint: true after a new result or a grid sort, false once
    ''' PrepareSearchResult has rebuilt the table.
    ''' </summary>
    Dim RowChangedInGrid As Boolean = False
    ''' <summary>
    ''' Set in the Shown handler; when true the print, PDF, email and Excel handlers return without
    ''' doing anything.
    ''' </summary>
    Dim liteRestriction As Boolean = False

    'for pdf import show
    Dim dtCompanyInfo As DataTable = New DataTable
    ''' <summary>
    ''' Full path of the latest report file, built from the temp folder and the date-range file
    ''' name.
    ''' </summary>
    Dim PdfExportFilePath As String = String.Empty
#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The rights check comes first; a denied user gets a message and the form closes before any
    ''' query runs.
    ''' </summary>
    Private Sub frmLoan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If Not UserRights.IsAllowed("staff_attendance_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Return
        End If

        ' The default range is the current month, as given by the AppUtilities helpers; reset
        ' restores the same range.
        FromDatePicker.Value = AppUtilities.GetFirstDayOfMonth(Now)
        ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now)
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False
        ' Fills the staff list and leaves its text empty, so the first search below covers all
        ' employees.
        GetStaffAtt()
        ' The print table's columns must exist before the search starts the worker, because the
        ' worker adds ten-value rows to it.
        PrepareSearchResultsDataTableStructure()
        ' Calls the handler directly rather than clicking, so the same validation and worker start
        ' are used for the opening search.
        btnsearch_Click(SearchButton, EventArgs.Empty)

    End Sub
    Private Sub PrepareSearchResultsDataTableStructure()
        dtOnlyPrint.Columns.Add("Col1", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col2", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col3", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col4", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col5", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col6", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col7", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col8", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col9", GetType(System.String))
        dtOnlyPrint.Columns.Add("Col10", GetType(System.String))
    End Sub

    ''' <summary>
    ''' Loads all non-deleted employees, newest id first, displayed as "Name (Id)" with the id as
    ''' value; that parenthesised form is what the search click checks for.
    ''' </summary>
    Private Sub GetStaffAtt()
        Dim DA As New SqlCeDataAdapter
        Dim SQL, I_Result As String
        Dim CMD As SqlCeCommand
        Dim DS As New DataSet
        SQL = Nothing
        SQL = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where Deleted = 0 order by id desc"
        ' Opened before the Try so a failed open never reaches the Finally; once open, the Finally
        ' closes it even if the fill throws.
        sqlcon.Open()
        Try
            CMD = New SqlCeCommand(SQL, sqlcon)
            DA.SelectCommand = CMD
            DA.Fill(DS)
            DA.Dispose()
            CMD.Dispose()
        Finally
            sqlcon.Close()
        End Try
        StaffComboBox.DataSource = DS.Tables(0)
        StaffComboBox.ValueMember = "EmpId"
        StaffComboBox.DisplayMember = "EmpName"
        ' Clearing the text leaves no employee selected, which the search click treats as all
        ' staff.
        StaffComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only staff text means all staff; any other text must contain both "("
    ''' and ")" and yield a non-empty id from AppUtilities.GetEmployeeIdFromText, otherwise the
    ''' search stops with a warning. Text such as "Staff (E12)" passes the bracket check.
    ''' </summary>
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        EmpIDGlobal = String.Empty

        'user id validation
        If Trim(StaffComboBox.Text) <> "" Then
            If (Not StaffComboBox.Text.Contains("(") Or Not StaffComboBox.Text.Contains(")")) Then
                MessageBox.Show("Invalid Staff!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                StaffComboBox.Focus()
                Return
            Else
                EmpIDGlobal = AppUtilities.GetEmployeeIdFromText(Trim(StaffComboBox.Text))
                If EmpIDGlobal = String.Empty Then
                    MessageBox.Show("Invalid Staff!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    StaffComboBox.Focus()
                    Return
                End If
            End If
        End If

        ' Dropping the time of day makes both bounds midnight values before they are handed to the
        ' worker.
        FromDate = FromDatePicker.Value.Date
        ToDate = ToDatePicker.Value.Date

        StartSearchWorker()
    End Sub
    ''' <summary>
    ''' Only one search runs at a time; a click while the worker is busy just shows a message and
    ''' the running search carries on.
    ''' </summary>
    Public Sub StartSearchWorker()
        If Not BackgroundSearch.IsBusy Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            'set the controls
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Runs on the worker thread and reads only the fields set before the worker started. The two
    ''' queries differ only in the employee filter; both keep rows with Reference 'EMPLOYEE', treat
    ''' both date bounds as inclusive and order by attendance Id ascending.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Dim Sql As String = String.Empty
        If EmpIDGlobal <> String.Empty Then
            Sql = "SELECT E.EmpId, E.EmpName, A.AttDate, A.EntryTime, A.ExitTime, A.EntryType, A.ExitType, A.EntryMachineId, A.ExitMachineId " +
                    "from AttendanceRegister A, EmployeeRegister E " +
                    "where A.ReferenceId = E.EmpId and A.ReferenceId = @EmpId and A.Reference = @Reference and A.AttDate >= @From and A.AttDate <= @To " +
                    "Order By A.Id ASC"
        Else
            Sql = "SELECT E.EmpId, E.EmpName, A.AttDate, A.EntryTime, A.ExitTime, A.EntryType, A.ExitType, A.EntryMachineId, A.ExitMachineId " +
                    "from AttendanceRegister A, EmployeeRegister E " +
                    "where A.ReferenceId = E.EmpId and A.Reference = @Reference and A.AttDate >= @From and A.AttDate <= @To " +
                    "Order By A.Id ASC"
        End If
        Using con1 As New SqlCeConnection(connString)
            Using cmd1 As New SqlCeCommand(Sql, con1)
                With cmd1
                    ' The @EmpId parameter is added in both branches; only the single-employee
                    ' query refers to it.
                    .Parameters.AddWithValue("@EmpId", EmpIDGlobal)
                    .Parameters.AddWithValue("@Reference", "EMPLOYEE")
                    .Parameters.AddWithValue("@From", FromDate)
                    .Parameters.AddWithValue("@To", ToDate)
                End With
                Using sda As New SqlCeDataAdapter(cmd1)
                    Dim dtNewResult As New DataTable
                    sda.Fill(dtNewResult)
                    ' The field is replaced only after the fill succeeds; on an exception the
                    ' completion handler supplies an empty table instead.
                    dtSearchResult = dtNewResult
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after the worker finishes, whether it succeeded or failed.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' A close was requested mid-search; the worker is no longer busy, so this Close gets past
        ' the FormClosing check and the form actually closes.
        If RefreshData Then
            'check close flag and exit
            Me.Close()
            RefreshData = False
            Return
        End If
        ' A failed search shows an empty result.
        If e.Error IsNot Nothing Then dtSearchResult = New DataTable
        ' Forces PrepareSearchResult to rebuild the print table from the new result straight away.
        RowChangedInGrid = True
        PrepareSearchResult()
        'set the controls
        LoadingImage.Visible = False
        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = dtSearchResult
        ResultsGrid.ClearSelection()
        ' An empty or failed result shows the no-records image instead of the grid.
        If dtSearchResult.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If
        ' The employee filter is dropped after each search; the next click takes it again from the
        ' combo text.
        EmpIDGlobal = String.Empty
    End Sub
    ''' <summary>
    ''' Writes each row's 1-based display position into its first cell, so the numbering follows the
    ''' on-screen order after a sort. For example, the row at index 0 shows 1. The comparison skips
    ''' the write when the value already matches, so a repaint does not rewrite it.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        'datasourceview
        If e.RowIndex >= 0 AndAlso Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' While the worker runs, the close is cancelled and the form disabled; CancelAsync only
    ''' requests a stop and DoWork never checks for it, so the close waits for the query to end and
    ''' then happens in the completion handler.
    ''' </summary>
    Private Sub frmsearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'if the search is still running when the form is closed
        'cancel it and close once the thread finishes
        If BackgroundSearch.IsBusy Then
            RefreshData = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
            'after thread finishes it then will close
        End If
    End Sub
    ''' <summary>
    ''' Escape goes through the normal Close, so a running search still delays the close as above.
    ''' </summary>
    Private Sub frmsearch_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Both pickers get the current moment; the search click trims them to today's date.
    ''' PerformClick runs the usual staff validation, so invalid staff text stops these shortcut
    ''' searches too.
    ''' </summary>
    Private Sub getDate_DateTimePicker_Today_Clicked(sender As Object, e As EventArgs) Handles TodayLabel.Click
        'when user selects perticular period of search daily ....
        FromDatePicker.Value = Now
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    Private Sub getDate_DateTimePicker_Yesterday_Clicked(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        'when user selects perticular period of search daily ....
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' The range runs from the date AppUtilities.AddDaysTo gives for seven days back, through
    ''' today.
    ''' </summary>
    Private Sub getDate_DateTimePicker_7Days_Clicked(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        'when user selects perticular period of search daily ....
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Same pattern as the seven-day shortcut, with thirty days back as the start.
    ''' </summary>
    Private Sub getDate_DateTimePicker_30Days_Clicked(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        'when user selects perticular period of search daily ....
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Restores the month range, empties the print rows and the staff text, then searches all
    ''' staff; the new result sets the dirty flag again.
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        FromDatePicker.Value = AppUtilities.GetFirstDayOfMonth(Now)
        ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now)
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False
        dtOnlyPrint.Rows.Clear()
        StaffComboBox.Text = ""
        StaffComboBox.Focus()
        SearchButton.PerformClick()
    End Sub

#Region "PRINT & EXPORT & MAIL"
    ''' <summary>
    ''' Each output button first honours liteRestriction, then asks for confirmation with No as the
    ''' default button, and passes its action keyword to the shared report routine.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click
        If liteRestriction Then
            Return
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If
        PrepareAssetReportPrintExport("EXPORT")
    End Sub
    ''' <summary>
    ''' Same checks as the PDF button, using the PRINT keyword.
    ''' </summary>
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If liteRestriction Then
            Return
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If
        PrepareAssetReportPrintExport("PRINT")
    End Sub
    ''' <summary>
    ''' Same checks as the PDF button, using the EMAIL keyword.
    ''' </summary>
    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If liteRestriction Then
            Return
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If
        PrepareAssetReportPrintExport("EMAIL")
    End Sub
    ''' <summary>
    ''' Rebuilds the print rows if they are out of date and refuses an empty result. It then builds
    ''' a local report from the embedded report definition and hands the actual print, export or
    ''' mail to InvoicePrinter2.HandleReportAction.
    ''' </summary>
    Private Sub PrepareAssetReportPrintExport(ByVal ActionType As String)
        PrepareSearchResult()
        'checks
        If dtOnlyPrint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim CopyTypeStaff As String = String.Empty

        'get company information for pdf header
        dtCompanyInfo = BillingData.GetHeaderPrintData("")
        'prepare report
        Me.Cursor = Cursors.WaitCursor
        Dim LocalReportX As New LocalReport
        Try
            ' The names DataSet1 (company header) and DataSet2 (attendance rows) must match the
            ' dataset names inside the embedded report.
            LocalReportX.DataSources.Add(New ReportDataSource("DataSet1", dtCompanyInfo))
            LocalReportX.DataSources.Add(New ReportDataSource("DataSet2", dtOnlyPrint))
            LocalReportX.ReportEmbeddedResource = "ZalvoVia.rptstaffattendance.rdlc"
            ' The title reads "From dd-MM-yyyy to dd-MM-yyyy", using the dates stored at the last
            ' search click.
            Dim ReportParameter1X As New ReportParameter("timePeriod", "From " + Format(FromDate, "dd-MM-yyyy") + " to " + Format(ToDate, "dd-MM-yyyy"))
            Dim ReportParameters As ReportParameter() = {ReportParameter1X}
            LocalReportX.SetParameters(ReportParameters)

            'set a variable with temp path
            Dim PdfExportTempPath As String = String.Empty
            ' The temp folder is deleted recursively and recreated on every run, so normally only
            ' the latest report file remains there; files still open elsewhere are kept.
            PdfExportTempPath = Path.Combine(Path.GetTempPath, "ZalvoVia")
            If Not IO.Directory.Exists(PdfExportTempPath) Then
                IO.Directory.CreateDirectory(PdfExportTempPath)
            Else
                Try
                    ' A file still in use raises an IOException, which is ignored; CreateDirectory
                    ' on a folder that still exists does nothing. Other failures fall through to
                    ' the outer Catch.
                    IO.Directory.Delete(PdfExportTempPath, True) 'delete in case there is any other file.
                Catch ioEx As IOException
                    'a file still in use is left in place
                End Try
                IO.Directory.CreateDirectory(PdfExportTempPath)
            End If
            'set export file name
            Dim strFromDate As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim strToDate As String = Format(ToDate, "dd-MM-yyyy").Replace("-", "_")
            Dim ExportFileName As String = "Staff_Attendance_" + strFromDate + "_to_" + strToDate + ".pdf"
            PdfExportFilePath = PdfExportTempPath + "\" + ExportFileName
            Dim ActionResult As String = InvoicePrinter2.HandleReportAction(ActionType, PdfExportTempPath, ExportFileName, PdfExportFilePath, LocalReportX, "", "")
            LocalReportX.Dispose()
            'perform action according to result
            Me.Cursor = Cursors.Default
            ' Only SUCCESS and INVALID are acted on; a success message appears only for EXPORT,
            ' and any other result shows nothing.
            If ActionResult = "SUCCESS" Then
                If ActionType = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf ActionResult = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Any exception while building or handing off the report resets the cursor and shows a
            ' generic error.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other outputs, this checks for data before asking for confirmation; the sheet is
    ''' built with the OfficeOpenXml library and saved where the user chooses.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExportExcelButton.Click
        If liteRestriction Then
            Return
        End If
        PrepareSearchResult()
        'checks
        If dtOnlyPrint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        'User Alert
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If
        'actual coding
        Try
            Dim excelPkg As New OfficeOpenXml.ExcelPackage
            Dim excelworksheet As OfficeOpenXml.ExcelWorksheet
            excelworksheet = excelPkg.Workbook.Worksheets.Add("Staff Attendance")
            'load dt into sheet
            excelworksheet.Cells("A1").LoadFromDataTable(dtOnlyPrint, True)
            excelworksheet.Cells.Style.Font.SetFromFont(New Drawing.Font("Calibri", 11))
            'set column widths and alignment
            excelworksheet.Column(1).Width = 15
            excelworksheet.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            excelworksheet.Column(2).Width = 20
            excelworksheet.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            excelworksheet.Column(3).Width = 40
            excelworksheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            excelworksheet.Column(4).Width = 20
            excelworksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            excelworksheet.Column(5).Width = 15
            excelworksheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            excelworksheet.Column(6).Width = 20
            excelworksheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            excelworksheet.Column(7).Width = 20
            excelworksheet.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            excelworksheet.Column(8).Width = 20
            excelworksheet.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            excelworksheet.Column(9).Width = 20
            excelworksheet.Column(9).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            excelworksheet.Column(10).Width = 20
            excelworksheet.Column(10).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

            excelworksheet.Cells("A1").Value = "SNo."
            excelworksheet.Cells("B1").Value = "Emp ID"
            excelworksheet.Cells("C1").Value = "Employee Name"
            excelworksheet.Cells("D1").Value = "Date"
            excelworksheet.Cells("E1").Value = "Entry Time"
            excelworksheet.Cells("F1").Value = "Exit Time"
            excelworksheet.Cells("G1").Value = "Entry Type"
            excelworksheet.Cells("H1").Value = "Exit Type"
            excelworksheet.Cells("I1").Value = "Entry Device"
            excelworksheet.Cells("J1").Value = "Exit Device"

            'set cell css
            Dim modelTable = excelworksheet.Cells("A1:XFD1")
            modelTable.Style.Font.Bold = True
            modelTable.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
            modelTable.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
            modelTable.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
            modelTable.Style.Fill.BackgroundColor.SetColor(Drawing.Color.WhiteSmoke)

            Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()
            Dim strFromDate As String = Format(FromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim strToDate As String = Format(ToDate, "dd-MM-yyyy").Replace("-", "_")
            saveFileDialog.FileName = "Staff_Attendance_" + strFromDate + "_to_" + strToDate
            saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveFileDialog.FilterIndex = 1
            ' Cancelling the dialog skips writing and opening; the package is still disposed
            ' below.
            If saveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The file is created and closed first, then WriteAllBytes overwrites it with the
                ' package bytes.
                Dim outFile As FileStream = System.IO.File.Create(saveFileDialog.FileName)
                outFile.Close()
                File.WriteAllBytes(saveFileDialog.FileName, excelPkg.GetAsByteArray)
                outFile.Dispose()
                Me.Cursor = Cursors.Default
                'open file in excel here.
                Process.Start(saveFileDialog.FileName)
            End If
            Me.Cursor = Cursors.Default
            modelTable.Dispose()
            excelworksheet.Dispose()
            excelPkg.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds dtOnlyPrint only when the dirty flag is set, so repeated outputs reuse the rows.
    ''' </summary>
    Private Sub PrepareSearchResult()
        'this function will check and change considering the datagridview
        If RowChangedInGrid Then
            Dim vitalsign As String = String.Empty
            Dim Date_AttendanceSheet As String = String.Empty
            Dim entrytime As String = String.Empty
            Dim exittime As String = String.Empty
            Dim entrytype As String = String.Empty
            Dim exittype As String = String.Empty
            Dim entrydevice As String = String.Empty
            Dim exitdevice As String = String.Empty
            Dim StaffID As String = String.Empty
            Dim StaffName As String = String.Empty
            dtOnlyPrint.Clear()
            Dim copyTypeIndex As Integer = 1
            ' Iterating a copy of the default view gives the rows in the grid's current sort
            ' order, and the running counter numbers them 1, 2, 3 in that order.
            For Each row1 As DataRow In dtSearchResult.DefaultView.ToTable().Rows
                vitalsign = CStr(copyTypeIndex)
                StaffID = row1.Item("EmpID").ToString()
                StaffName = row1.Item("EmpName").ToString()
                ' The attendance date is turned into text, parsed back and reformatted as
                ' dd-MM-yyyy, so the time part is dropped from the output.
                Date_AttendanceSheet = Date.Parse(CStr(row1.Item("AttDate"))).ToString("dd-MM-yyyy")
                entrytime = row1.Item("EntryTime").ToString()
                exittime = row1.Item("ExitTime").ToString()
                entrytype = row1.Item("EntryType").ToString()
                exittype = row1.Item("ExitType").ToString()
                entrydevice = row1.Item("EntryMachineId").ToString()
                exitdevice = row1.Item("ExitMachineId").ToString()
                dtOnlyPrint.Rows.Add(vitalsign, StaffID, StaffName, Date_AttendanceSheet, entrytime, exittime, entrytype, exittype, entrydevice, exitdevice)
                copyTypeIndex += 1
            Next
            ' Cleared only after every row is added; if a row throws, the flag stays set and the
            ' next call rebuilds again.
            RowChangedInGrid = False
        End If
    End Sub
    ''' <summary>
    ''' A sort changes the display order, so the next print or export renumbers its rows to match.
    ''' </summary>
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        RowChangedInGrid = True
    End Sub
#End Region

    ''' <summary>
    ''' Runs after Load, so the opening search may already be running. Only in admin mode without
    ''' the report.export role is the grid limited to single-cell selection with clipboard copy off,
    ''' and the output buttons made inert through liteRestriction with explanatory tooltips.
    ''' </summary>
    Private Sub frmAssetReport_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'check access.
        If AccessControl.IsAdminMode Then
            If Not AccessControl.IsRoleValid("report.export") Then
                'access is not there.
                Me.ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                liteRestriction = True
                'now change the tooltip
                HintToolTip.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub

End Class
