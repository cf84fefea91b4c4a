' Builds a report of the products sold most in the last 90 days, shows the top 20 in a grid, and
' exports them as PDF, print, email or Excel. Load checks access, sets the start date, creates the
' columns of the aggregate and print tables, then starts the background worker. DoWork queries
' invoice lines, totals quantities per item, sorts by quantity sold, keeps the first 20 rows for
' the grid and copies them into ListPrint. RunWorkerCompleted binds the grid on the UI thread. The
' export handlers read ListPrint, which has rows only after the worker has finished, and they do
' nothing once Shown has set isLite.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml

Public Class FastMovingItemsReport
    ''' <summary>
    ''' Read once, when the form is constructed; each worker run opens its own connection with it.
    ''' </summary>
    Private strconnection As String = BillingData.GetConnectionString()
    Dim scnreader As SqlCeConnection = New SqlCeConnection(strconnection)
    ''' <summary>
    ''' Replaced on each worker run with the raw invoice lines returned by the query.
    ''' </summary>
    Private dt As New DataTable

    ''' <summary>
    ''' When True at worker completion, the completed handler closes the form instead of showing
    ''' results, then resets the flag.
    ''' </summary>
    Dim isCancelBackground As Boolean = False
    ''' <summary>
    ''' One row per ProductCode with its stock balance and summed quantity; DoWork replaces it with
    ''' a sorted copy.
    ''' </summary>
    Friend colListProfitReportForListView As New DataTable
    ''' <summary>
    ''' The first 20 rows of the sorted aggregate, without ProductCode, bound to the grid and
    ''' checked by CellFormatting.
    ''' </summary>
    Friend ProfitReportListViewForPDF As New DataTable
    ''' <summary>
    ''' Lower bound of the sales window, set once at load; the upper bound is the time the query
    ''' runs.
    ''' </summary>
    Dim datefrom As DateTime
    ''' <summary>
    ''' Eight string columns feeding the report's DataSet2 and the Excel sheet; only the first four
    ''' get values.
    ''' </summary>
    Dim ListPrint As New DataTable
    ''' <summary>
    ''' Set by the Shown handler; when True, all four export buttons are ignored.
    ''' </summary>
    Dim isLite As Boolean = False
    Dim ListReportData As New DataTable
    Dim ReportFileName As String = String.Empty

    Private Sub FastMovingItemsReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Checking for valid edition on application startup
        If AccessControl.IsAdminMode Then
            ' The form is closed before the message, and Exit Sub skips the column setup and
            ' loading.
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Users without View rights for this report get a warning and the form closes before any
        ' query runs.
        If Not UserRights.IsAllowed("fast_moving_items_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Example: opened on 1 April at 10:00, the window starts 90 days earlier and ends at the
        ' moment DoWork runs.
        datefrom = AppUtilities.AddDaysTo(Now, -90)
        ColumnListGrid()
        ColumnListPDF()
        StartLoading()

    End Sub

    ''' <summary>
    ''' Columns are added without a check, so this must run only once per form; adding a duplicate
    ''' column name throws. Load calls it once.
    ''' </summary>
    Private Sub ColumnListPDF()
        ListPrint.Columns.Add("Col1", GetType(String))
        ListPrint.Columns.Add("Col2", GetType(String))
        ListPrint.Columns.Add("Col3", GetType(String))
        ListPrint.Columns.Add("Col4", GetType(String))
        ListPrint.Columns.Add("Col5", GetType(String))
        ListPrint.Columns.Add("Col6", GetType(String))
        ListPrint.Columns.Add("Col7", GetType(String))
        ListPrint.Columns.Add("Col8", GetType(String))

    End Sub

    ''' <summary>
    ''' Rows.Add in DoWork passes values by position, so this column order must match it. Sold is
    ''' Decimal so the later sort is numeric, while Balance stores the stock figure as text.
    ''' </summary>
    Private Sub ColumnListGrid()
        'Creating datatable for listing grid datasource
        colListProfitReportForListView.Columns.Add("ProductCode", GetType(String))
        colListProfitReportForListView.Columns.Add("ProductName", GetType(String))
        colListProfitReportForListView.Columns.Add("Balance", GetType(String))
        colListProfitReportForListView.Columns.Add("Sold", GetType(Decimal))
    End Sub


    ''' <summary>
    ''' RunWorkerAsync throws when the worker is already running, so a busy worker only produces a
    ''' warning.
    ''' </summary>
    Public Sub StartLoading()
        If Not BackgroundLoader.IsBusy = True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ReportGrid.Visible = False

            BackgroundLoader.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and touches only DataTables; every control update waits for
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundLoader_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLoader.DoWork

        Using scShowDetails As SqlCeConnection = New SqlCeConnection(strconnection)
            ' Only lines that are not deleted, belong to a sale inside the window and whose item
            ' is of type Product are returned. Because the WHERE clause tests PM.Type, lines with
            ' no matching ProductMaster row are excluded.
            Using cmdShowDetails As SqlCeCommand = New SqlCeCommand("Select P.ItemId, P.ItemName, P.Qty from SaleInvoices S, SaleInvoiceParticulars P LEFT OUTER JOIN ProductMaster PM ON P.ItemId = PM.Id where PM.Type = @Type and S.Id = P.InvTranId and S.TranDate >= @From and S.TranDate <= @To and P.Deleted = 0 Order By P.Id ASC", scShowDetails)
                With cmdShowDetails
                    .Parameters.AddWithValue("Type", "Product")
                    .Parameters.AddWithValue("From", datefrom)
                    .Parameters.AddWithValue("To", Now)
                    Using da As SqlCeDataAdapter = New SqlCeDataAdapter(cmdShowDetails)
                        dt = New DataTable
                        da.Fill(dt)
                    End Using
                End With
            End Using
        End Using

        Dim SingleItemId As String = String.Empty
        Dim SingleItemName As String = String.Empty
        Dim SingleItemQty As String = String.Empty
        ' Despite its name, this holds the item's stock balance, which goes into the Balance
        ' column.
        Dim SingleItemPrice As Decimal = 0

        'For Single Items
        'Looping the datatable to display the data into the gridview
        For Each drSingle As DataRow In dt.Rows
            SingleItemId = drSingle("ItemId").ToString
            SingleItemName = drSingle("ItemName").ToString
            SingleItemQty = drSingle("Qty").ToString

            'Checking if Item is already exists in the datatable
            'If Item dont exists, datavalue will be set null, and it will add value on the table
            'If Item exists datavalue will set with the index value

            Dim DataIndex As Integer = 0
            ' FirstOrDefault gives Nothing when no row matches, and IndexOf(Nothing) returns -1,
            ' which marks the item as new.
            DataIndex = colListProfitReportForListView.Rows.IndexOf(colListProfitReportForListView.Select(String.Format("ProductCode = '{0}'", SingleItemId)).FirstOrDefault)

            'Checking DataValue variable for actional Item values gets add to table or update the value based on the the DataValue
            If DataIndex < 0 Then
                'Get the stock of the specific item
                SingleItemPrice = BillingData.GetItemStockBalance(drSingle("ItemId").ToString)

                ' The stock balance is fetched once per distinct item, on its first line; that
                ' line's quantity becomes the starting Sold value, converted to Decimal by the
                ' column type.
                colListProfitReportForListView.Rows.Add(SingleItemId, SingleItemName, SingleItemPrice, SingleItemQty)
            Else
                ' Later lines of the same item add to the running total. Example: lines of 2, 3
                ' and 5 for one item give Sold 10.
                colListProfitReportForListView.Rows(DataIndex)("Sold") = CDec(SingleItemQty) + CDec(colListProfitReportForListView.Rows(DataIndex)("Sold"))
            End If

        Next

        colListProfitReportForListView.DefaultView.Sort = "Sold DESC"
        ' ToTable materializes the sorted view, so the physical row order follows Sold DESC, which
        ' Take(20) depends on.
        colListProfitReportForListView = colListProfitReportForListView.DefaultView.ToTable
        ' CopyToDataTable throws on an empty sequence, so with no sales an empty Clone with the
        ' same columns is used. Example: 35 items yield 20 rows.
        ProfitReportListViewForPDF = If(colListProfitReportForListView.Rows.Count > 0, colListProfitReportForListView.AsEnumerable.Take(20).CopyToDataTable, colListProfitReportForListView.Clone)

        Dim SingleSno As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim Balance As String = String.Empty
        Dim Sold As String = String.Empty

        ' Cleared so that a repeat run does not append to the previous rows.
        ListPrint.Clear()
        Dim sno As Integer = 1
        For Each drPdf As DataRow In ProfitReportListViewForPDF.Rows
            ' The Integer counter is converted to text, giving serial numbers 1 to 20 in sorted
            ' order.
            SingleSno = sno
            ItemName = drPdf("ProductName").ToString
            Balance = drPdf("Balance").ToString
            Sold = drPdf("Sold").ToString

            ' The last four columns are left empty.
            ListPrint.Rows.Add(SingleSno, ItemName, Balance, Sold, "", "", "", "")
            sno = sno + 1

        Next

        ' Removed only after ListPrint is filled, so the grid's columns are ProductName, Balance
        ' and Sold.
        ProfitReportListViewForPDF.Columns.Remove("ProductCode")
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, whether it succeeded or threw.
    ''' </summary>
    Private Sub BackgroundLoader_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundLoader.RunWorkerCompleted
        If isCancelBackground = True Then
            Me.Close()
            isCancelBackground = False
        Else
            LoadingImage.Visible = False
            ' A failed run leaves the grid unbound and shows the no-records image with an error
            ' message.
            If e.Error IsNot Nothing Then
                NoRecordsImage.Visible = True
                ReportGrid.Visible = False
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' An empty result still binds the empty table, but only the no-records image is
            ' visible.
            If ProfitReportListViewForPDF.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ReportGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                ReportGrid.Visible = True
            End If

            ReportGrid.RowTemplate.Height = 35
            ReportGrid.DataSource = ProfitReportListViewForPDF
            ReportGrid.ClearSelection()


        End If

    End Sub

    ''' <summary>
    ''' Fires for every painted cell, so the row bound is checked against the bound table before it
    ''' is read.
    ''' </summary>
    Private Sub ReportGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ReportGrid.CellFormatting
        If e.RowIndex >= 0 Then
            If e.RowIndex <= ProfitReportListViewForPDF.Rows.Count - 1 Then
                'Providing text color if the numeric value is minus the text will appears as red or else it will appears as Green
                If CDec(Val(ProfitReportListViewForPDF.DefaultView.Item(e.RowIndex)("Balance").ToString)) < 0 Then
                    ReportGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Red
                Else
                    ReportGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Green
                End If
            End If
        End If

    End Sub

    Private Sub FastMovingItemsReport_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form; Handled stops further processing of the key.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        ' In the lite state the click does nothing; No is the default button, so Enter cancels the
        ' export.
        If isLite = False Then
            If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            Else
                ExportPdfPrint("EXPORT")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same confirmation pattern as the PDF button, passing PRINT to the shared handler.
    ''' </summary>
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If isLite = False Then
            If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            Else
                ExportPdfPrint("PRINT")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends EMAIL through the same report path after confirmation.
    ''' </summary>
    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If isLite = False Then
            If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            ExportPdfPrint("EMAIL")
        End If

    End Sub

    ''' <summary>
    ''' Shared by the PDF, print and email buttons; ActionFor is passed unchanged to
    ''' HandleReportAction.
    ''' </summary>
    Private Sub ExportPdfPrint(ByVal ActionFor As String)
        ' ListPrint is empty until a worker run has produced rows, so early clicks end here.
        If ListPrint.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim CompanyName As String = String.Empty

            ' Header data goes to DataSet1 and the item rows to DataSet2, the names the embedded
            ' report uses.
            ListReportData = BillingData.GetHeaderPrintData("")

            Me.Cursor = Cursors.WaitCursor
            '********************** Below Code provides the output to the rdlc file**********************************
            Dim r As New LocalReport()
            Try
                r.DataSources.Add(New ReportDataSource("DataSet1", ListReportData))
                r.DataSources.Add(New ReportDataSource("DataSet2", ListPrint))
                'Set the report RDLC file location.
                r.ReportEmbeddedResource = "ZalvoVia.rptstockfastmovingitems.rdlc"

                Dim folderPath As String = String.Empty
                ' The temp subfolder is deleted and recreated on each call, so it holds only the
                ' file written by this export.
                folderPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")
                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                Else
                    ' A file in the folder that is open in another program makes Delete throw,
                    ' which lands in the Catch below.
                    Directory.Delete(folderPath, True)
                    Directory.CreateDirectory(folderPath)
                End If
                Dim pdffilename As String = "Fast_Moving_Items.pdf"
                ReportFileName = folderPath + "\" + pdffilename

                ' Returns a status string; only SUCCESS and INVALID produce a message, and SUCCESS
                ' does so only for EXPORT.
                Dim strexportPdf As String = InvoicePrinter2.HandleReportAction(ActionFor, folderPath, pdffilename, ReportFileName, r, "", "")

                Me.Cursor = Cursors.Default

                Select Case strexportPdf
                    Case "SUCCESS"
                        If ActionFor = "EXPORT" Then
                            MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Case "INVALID"
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The LocalReport is disposed whether the action succeeded or threw.
                r.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the workbook in memory from ListPrint and writes it only after the user picks a file
    ''' name.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If isLite = False Then
            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            Try

                Using excelPackage As New ExcelPackage()

                Dim ws = excelPackage.Workbook.Worksheets.Add("Fast Moving Items")

                ' The header row written here uses the column names Col1 to Col8; the lines below
                ' replace them with labels.
                ws.Cells("A1").LoadFromDataTable(ListPrint, True)
                ws.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                ws.Column(1).Width = 15
                ws.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

                ws.Column(2).Width = 75

                ws.Column(3).Width = 20
                ws.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                ws.Column(4).Width = 20
                ws.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

                ws.Cells("A1").Value = "SNo."
                ws.Cells("B1").Value = "Item Name"
                ws.Cells("C1").Value = "Available Stock"
                ws.Cells("D1").Value = "Total Sold"
                ws.Cells("E1").Value = ""
                ws.Cells("F1").Value = ""
                ws.Cells("G1").Value = ""
                ws.Cells("H1").Value = ""

                ' XFD is the last column of an xlsx sheet, so the style applies to the whole first
                ' row.
                Dim allcells = ws.Cells("A1:XFD1")
                With allcells
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With

                'Output save into excel file
                Dim localconSaveFile As New SaveFileDialog
                localconSaveFile.FileName = "Fast_Moving_Items"
                localconSaveFile.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                localconSaveFile.FilterIndex = 1
                If localconSaveFile.ShowDialog() = DialogResult.OK Then
                    ' Creates or empties the file, then WriteAllBytes writes the full workbook
                    ' over it.
                    File.Create(localconSaveFile.FileName).Close()

                    File.WriteAllBytes(localconSaveFile.FileName, excelPackage.GetAsByteArray)
                    Me.Cursor = Cursors.Default
                    ' Opens the saved file with the program registered for its extension.
                    Process.Start(localconSaveFile.FileName)

                End If

                Me.Cursor = Cursors.Default
                End Using


            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Runs after Load; without the report.export role in admin mode, it limits selection, disables
    ''' clipboard copy and sets isLite so all four export handlers do nothing.
    ''' </summary>
    Private Sub FastMovingItemsReport_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ReportGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ReportGrid.MultiSelect = False
                ReportGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                isLite = True
                HoverTips.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                HoverTips.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                HoverTips.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HoverTips.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
