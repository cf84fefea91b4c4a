' A product list report: it loads non-deleted rows from ProductMaster into a grid, filtered by
' group, brand or neither, and exports the list as a PDF, a print job, an email attachment or an
' Excel workbook. A BackgroundWorker runs the query. The UI thread sets Searchtype, SELECTEDGROUP
' and SELECTEDBRAND before starting it. The worker fills dtsearch with the raw rows and returns a
' formatted copy, which becomes DtReport. The grid binds to dtsearch, while every export reads
' DtReport, so a report only holds data after one load has finished.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO
Imports Microsoft.Reporting.WinForms

Public Class ItemListReportForm
    ''' <summary>
    ''' Each worker run opens its own connection from this string rather than using
    ''' BackupSqlConnection.
    ''' </summary>
    Dim BackupConnectionString As String = BillingData.GetConnectionString()
    Dim BackupSqlConnection As New SqlCeConnection(BackupConnectionString)
    ''' <summary>
    ''' Raw query rows, replaced on each load and bound to the grid once the load completes.
    ''' </summary>
    Dim dtsearch As New DataTable
    ''' <summary>
    ''' Report-shaped rows (serial, name, code, unit, formatted price) that feed the PDF and Excel
    ''' exports. The columns added at load define the schema each worker run clones.
    ''' </summary>
    Dim DtReport As New DataTable
    ''' <summary>
    ''' Set when the form is closed during a load, so the completion handler closes the form instead
    ''' of refreshing it.
    ''' </summary>
    Dim ThreadCancel As Boolean = False
    Dim Searchtype As String = String.Empty

    Dim SELECTEDGROUP As String = String.Empty
    Dim SELECTEDBRAND As String = String.Empty

    ''' <summary>
    ''' When True, the PDF, print, email and Excel handlers return at once. Only the Shown handler
    ''' sets it.
    ''' </summary>
    Dim DoubleClick As Boolean = False

    Dim DS_REPORT_SALE As New DataTable
    Dim PdfPath As String = String.Empty

    Private Sub frmreportitemlist_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The rights check runs before any data is loaded, so a denied user never starts a query.
        If Not UserRights.IsAllowed("item_list_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ItemsGrid.AutoGenerateColumns = False

        ' Must run before the first load, because the worker clones DtReport's columns for its
        ' result.
        DataTable()

        selectBrand()
        selectGroup()

        searchitem()

    End Sub
    Private Sub DataTable()
        DtReport.Columns.Add("Serial", GetType(String))
        DtReport.Columns.Add("ItemName", GetType(String))
        DtReport.Columns.Add("ItemCode", GetType(String))
        DtReport.Columns.Add("Unit", GetType(String))
        DtReport.Columns.Add("SalePrice", GetType(String))

    End Sub
    Private Sub selectGroup()

        GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        GroupComboBox.ValueMember = "Id"
        GroupComboBox.DisplayMember = "GroupName"
        GroupComboBox.Text = ""

    End Sub
    Private Sub selectBrand()

        BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandComboBox.ValueMember = "Id"
        BrandComboBox.DisplayMember = "BrandName"
        BrandComboBox.Text = ""

    End Sub
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        ' With both boxes blank the search falls back to the unfiltered list, and the ID lookups
        ' are skipped.
        If Trim(GroupComboBox.Text) = "" And Trim(BrandComboBox.Text) = "" Then

            If LoadWorker.IsBusy = False Then

                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ' Binding the grid to a copy detaches it from the table the worker is about to
                ' replace, and hiding it leaves only the loading image on screen.
                ItemsGrid.DataSource = dtsearch.Copy
                ItemsGrid.Visible = False
                Searchtype = "ALL"
                LoadWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Exit Sub
        End If

        SELECTEDGROUP = String.Empty
        If Trim(GroupComboBox.Text) <> "" Then
            ' The typed text must match an existing group name. A lookup that yields no ID stops
            ' the search before the worker starts.
            SELECTEDGROUP = BillingData.GetGroupIdByName(Trim(GroupComboBox.Text))

            ' In VB, = Nothing on a String is also true for an empty string.
            If SELECTEDGROUP = Nothing Then
                MessageBox.Show("Select or enter valid group name")
                Exit Sub
            End If
        End If

        SELECTEDBRAND = String.Empty
        If Trim(BrandComboBox.Text) <> "" Then
            SELECTEDBRAND = BillingData.GetBrandIdByName(Trim(BrandComboBox.Text))

            If SELECTEDBRAND = Nothing Then
                MessageBox.Show("Select or enter valid brand name")
                Exit Sub
            End If
        End If


        If LoadWorker.IsBusy = False Then

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ItemsGrid.DataSource = dtsearch.Copy
            ItemsGrid.Visible = False
            Searchtype = "GENERAL"
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        BrandComboBox.Text = ""
        GroupComboBox.Text = ""

        If LoadWorker.IsBusy = False Then

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ItemsGrid.DataSource = dtsearch.Copy
            ItemsGrid.Visible = False
            SELECTEDGROUP = String.Empty
            SELECTEDBRAND = String.Empty
            Searchtype = "ALL"
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


    End Sub

    ''' <summary>
    ''' Runs off the UI thread, so it only reads the fields set before RunWorkerAsync and returns
    ''' its table through e.Result rather than touching controls. Nothing here checks
    ''' CancellationPending, so a running query always runs to the end.
    ''' </summary>
    Private Sub LoadGrid_Worker1(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork

        Dim Query As String = String.Empty

        ' A GENERAL search only starts when at least one ID was resolved, so one of the three
        ' filtered queries applies. Newest rows come first because of the Id descending order.
        If Searchtype = "GENERAL" Then

            If SELECTEDGROUP <> String.Empty And SELECTEDBRAND = String.Empty Then
                Query = "Select Id, ProductName, ProductCode, UoM, SalePrice from ProductMaster where GroupName = @GroupId and Deleted = 0 Order By Id Desc"
            End If
            If SELECTEDGROUP = String.Empty And SELECTEDBRAND <> String.Empty Then
                Query = "Select Id, ProductName, ProductCode, UoM, SalePrice from ProductMaster where Brand = @BrandId and Deleted = 0 Order By Id Desc"
            End If
            If SELECTEDGROUP <> String.Empty And SELECTEDBRAND <> String.Empty Then
                Query = "Select Id, ProductName, ProductCode, UoM, SalePrice from ProductMaster where GroupName = @GroupId and Brand = @BrandId and Deleted = 0 Order By Id Desc"

            End If

        Else
            Query = "SELECT Id, ProductName, ProductCode, UoM, SalePrice from ProductMaster WHERE Deleted = 0 Order By Id Desc"

        End If

        Using sqlConnection As New SqlCeConnection(BackupConnectionString)
            Using SqlCommand As New SqlCeCommand(Query, sqlConnection)
                With SqlCommand
                    ' Both parameters are added whatever query was chosen; an unused filter gets
                    ' an empty string.
                    .Parameters.AddWithValue("GroupId", SELECTEDGROUP)
                    .Parameters.AddWithValue("BrandId", SELECTEDBRAND)
                End With
                Using SDA As New SqlCeDataAdapter(SqlCommand)
                    ' Replacing dtsearch with a new table, rather than clearing it, leaves the
                    ' copy the grid is bound to untouched during the load.
                    dtsearch = New DataTable
                    SDA.Fill(dtsearch)
                End Using
            End Using
        End Using

        Dim pSno, pItemName, pItemCode, pUnit, pSalePrice As String
        pSno = ""
        pItemName = ""
        pItemCode = ""
        pUnit = ""
        pSalePrice = ""

        ' Clone copies only the columns, so each load builds a fresh report table with no rows.
        Dim NewReport As DataTable = DtReport.Clone()
        Dim sno As Integer = 1

        For Each row As DataRow In dtsearch.Rows
            ' The serial counts rows in query order from 1, independent of the product Id.
            pSno = sno
            pItemName = row("ProductName").ToString()
            pItemCode = row("ProductCode").ToString()
            pUnit = row("UoM").ToString()
            ' Val reads the leading number and gives 0 for text or an empty value. The price is
            ' then formatted with two decimals using Indian digit grouping, e.g. 1234567.5 becomes
            ' "12,34,567.50" and a blank price becomes "0.00". The report therefore stores prices
            ' as text.
            pSalePrice = Val(row("SalePrice").ToString()).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

            NewReport.Rows.Add(pSno, pItemName, pItemCode, pUnit, pSalePrice)
            sno = sno + 1
        Next

        e.Result = NewReport

    End Sub

    Private Sub LoadGrid_Worker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' During a close that was held back, this closes the form again. IsBusy is already False
        ' here, so the FormClosing handler lets it through.
        If ThreadCancel = True Then
            Me.Close()
            ThreadCancel = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' On a failed query both tables are emptied, so the grid shows the no-records image and
        ' exports are refused.
        If e.Error IsNot Nothing Then
            DtReport.Clear()
            dtsearch = New DataTable
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            DtReport = CType(e.Result, DataTable)
        End If

        ' Visibility follows the raw query rows. DtReport always has the same row count when the
        ' load succeeds.
        If dtsearch.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ItemsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ItemsGrid.Visible = True

        End If

        ItemsGrid.RowTemplate.Height = 35
        ItemsGrid.DataSource = dtsearch

        ItemsGrid.ClearSelection()

    End Sub

    ''' <summary>
    ''' Initial unfiltered load used at form load; it repeats the ALL branch of the search button.
    ''' </summary>
    Private Sub searchitem()

        If LoadWorker.IsBusy = False Then

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ItemsGrid.DataSource = dtsearch.Copy
            ItemsGrid.Visible = False
            Searchtype = "ALL"
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub frmreportitem_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmreportitem_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        dtsearch = Nothing

    End Sub

    Private Sub frmreportitem_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Closing while a load runs is cancelled and the form disabled. The completion handler
        ' then closes the form once the worker ends, so the worker never reports back to a
        ' disposed form.
        If LoadWorker.IsBusy = True Then

            ThreadCancel = True

            If LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If

        End If

    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfButton.Click

        ' Blocked in the limited mode set up in the Shown handler. The confirmation defaults to
        ' No.
        If DoubleClick = True Then
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = DialogResult.No Then
            Exit Sub
        End If

        PDF_EXPORT_PRINT("EXPORT")

    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click

        If DoubleClick = True Then
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = DialogResult.No Then
            Exit Sub
        End If

        PDF_EXPORT_PRINT("PRINT")

    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click

        If DoubleClick = True Then
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = DialogResult.No Then
            Exit Sub
        End If

        PDF_EXPORT_PRINT("EMAIL")

    End Sub

    ''' <summary>
    ''' SendTo is passed unchanged to InvoicePrinter2.HandleReportAction, which receives "EXPORT",
    ''' "PRINT" or "EMAIL" from the three buttons.
    ''' </summary>
    Private Sub PDF_EXPORT_PRINT(ByVal SendTo As String)

        ' DtReport is empty until a load succeeds, so exporting before the first search completes
        ' only shows this warning.
        If DtReport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        DS_REPORT_SALE = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim rptlocalreport As New LocalReport()

        Try
            ' The report's data sets are matched by name: DataSet1 carries the header data and
            ' DataSet2 the item rows.
            rptlocalreport.DataSources.Add(New ReportDataSource("DataSet1", DS_REPORT_SALE))
            rptlocalreport.DataSources.Add(New ReportDataSource("DataSet2", DtReport))

            rptlocalreport.ReportEmbeddedResource = "ZalvoVia.rptstockitemlist.rdlc"

            Dim Datapath As String = String.Empty
            Datapath = Path.Combine(System.IO.Path.GetTempPath(), "ZalvoVia")

            ' The folder is wiped and recreated each time, so it only ever holds the file for the
            ' current action.
            If Not Directory.Exists(Datapath) Then
                Directory.CreateDirectory(Datapath)
            Else
                Directory.Delete(Datapath, True)
                Directory.CreateDirectory(Datapath)
            End If

            Dim pdfFileName As String = "Items_List.pdf"

            PdfPath = Datapath + "\" + pdfFileName

            Dim pdfSave As String = InvoicePrinter2.HandleReportAction(SendTo, Datapath, pdfFileName, PdfPath, rptlocalreport, "", "")

            rptlocalreport.Dispose()

            Me.Cursor = Cursors.Default

            ' A message appears only for a successful export or an "INVALID" result. Print and
            ' email success, and any other result, show nothing here.
            If pdfSave = "SUCCESS" Then
                If SendTo = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf pdfSave = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception

            ' The report is disposed and the cursor restored on both paths, since the catch exits
            ' early.
            rptlocalreport.Dispose()

            Me.Cursor = Cursors.Default

            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try


    End Sub

    ''' <summary>
    ''' Excel export writes DtReport directly, so prices arrive as the formatted text strings, not
    ''' numbers.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click

        If DoubleClick = True Then
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

        If result = DialogResult.No Then
            Exit Sub
        End If

        Try

            Using ItemsList As New ExcelPackage

            Dim newItemsList As ExcelWorksheet = ItemsList.Workbook.Worksheets.Add("Items List")

            Dim Items_report As ExcelRange

            Items_report = newItemsList.Cells("A1")
            ' The True argument writes DtReport's column names into row 1; the display titles
            ' below then overwrite them.
            Items_report.LoadFromDataTable(DtReport, True)

            newItemsList.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))


            newItemsList.Column(1).Width = 15
            newItemsList.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            newItemsList.Column(2).Width = 75
            newItemsList.Column(3).Width = 20
            newItemsList.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            newItemsList.Column(4).Width = 15
            newItemsList.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            newItemsList.Column(5).Width = 15
            newItemsList.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            newItemsList.Cells("A1").Value = "SNo."
            newItemsList.Cells("B1").Value = "Item Name"
            newItemsList.Cells("C1").Value = "Item Code"
            newItemsList.Cells("D1").Value = "Unit"
            newItemsList.Cells("E1").Value = "Sale Price"

            ' A1:XFD1 spans the whole first row up to the last worksheet column, so header styling
            ' covers all columns.
            With newItemsList.Cells("A1:XFD1")
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            End With

            Dim SaveFiledDialog As New SaveFileDialog
            SaveFiledDialog.FileName = "Items_List"
            SaveFiledDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SaveFiledDialog.FilterIndex = 1

            If SaveFiledDialog.ShowDialog() = DialogResult.OK Then
                ' The workbook bytes are built only after the user picks a file. Cancelling the
                ' dialog writes nothing.
                File.Create(SaveFiledDialog.FileName).Close()
                File.WriteAllBytes(SaveFiledDialog.FileName, ItemsList.GetAsByteArray())
                Me.Cursor = Cursors.Default

                ' Opens the saved workbook with the application associated with its extension.
                Process.Start(SaveFiledDialog.FileName)
            End If
            End Using

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Only in admin mode without the "report.export" role are grid selection and copying
        ' limited and all four export buttons blocked through the DoubleClick flag.
        If AccessControl.IsAdminMode = True Then

            If AccessControl.IsRoleValid("report.export") = False Then

                ItemsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ItemsGrid.MultiSelect = False
                ItemsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                DoubleClick = True

                Tips.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                Tips.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                Tips.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                Tips.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")

            End If

        End If

    End Sub


End Class
