' Imports products and services from the first sheet of an .xlsx workbook into a SQL Server
' Compact ProductMaster table. Preview runs LoadGridWorker, which reads the sheet into the shared
' DataTable dt and has PostValidate mark failing rows and build the error text. Its completion
' handler binds the grid and offers the import options only when rows exist and none failed.
' Import runs ImportWorker, which walks dt, creates missing groups and brands, then skips, updates
' or inserts each item by name in its own transaction. Two timers show the workers' counters on
' labels, and a close is put off until a running worker ends.
Imports System.IO
Imports OfficeOpenXml
Imports System.Data.SqlServerCe

Public Class ImportProductForm

    ''' <summary>
    ''' Connection string from BillingData. SaveGroupViaImport and SaveBrandViaImport also use it to
    ''' open their own connections, apart from con.
    ''' </summary>
    Private connString As String = BillingData.GetConnectionString()

    ''' <summary>
    ''' Single connection shared by the import loop and the lookup functions ProductNameExists,
    ''' ProductCodeExists, GetBrandId and GetGroupId. Each lookup opens con and closes it again, and
    ''' opening an already open connection throws, so con must be closed whenever one of them is
    ''' called. The import loop opens con for a row only after that row's lookups are done.
    ''' </summary>
    Dim con As New SqlCeConnection(connString)

    ''' <summary>
    ''' Holds every sheet row as text, in the column layout built by SetupTable. The reader fills
    ''' it, PostValidate reads and rewrites it, the grid is bound to it and ImportWorker walks it,
    ''' so every stage sees the same rows in the same order.
    ''' </summary>
    Dim dt As New DataTable

    ''' <summary>
    ''' Set by FormClosing when a close arrives while a worker is busy. Each RunWorkerCompleted
    ''' handler checks it and then performs the close that was put off.
    ''' </summary>
    Dim IsFormClosing As Boolean = False

    ''' <summary>
    ''' Counts from the last validation pass. PostValidate writes them on the worker thread, and
    ''' PreviewTimer and the completion handler read them. PreviewButton resets them before each
    ''' preview.
    ''' </summary>
    Dim InvalidRecords As Integer = 0
    Dim ValidRecords As Integer = 0

    Dim EnableImport As Integer = 0

    ''' <summary>
    ''' Import outcome counters, raised per row by ImportWorker_DoWork and shown by
    ''' ImportTimer_Tick. Added counts inserts, updated counts updates, and skipped counts existing
    ''' items passed over under the IGNORE option.
    ''' </summary>
    Dim intstatusadded As Integer = 0
    Dim intstatusskipped As Integer = 0
    Dim intstatusupdated As Integer = 0

    ''' <summary>
    ''' Accumulated text of the validation messages, one line per broken rule. When a row has
    ''' failed, a dashed separator is written before the next row is checked. ErrorsLabel_Click
    ''' hands this text to ImportErrorSummaryForm.
    ''' </summary>
    Dim lblVerification As String = ""

    ''' <summary>
    ''' Status text. ImportWorker sets it to the item being processed, and ImportTimer copies it
    ''' onto ImportStatusLabel.
    ''' </summary>
    Dim strImportStatus As String = "Analyzing data . . ."

    ''' <summary>
    ''' Path copied from FilePathBox on the UI thread, so that LoadGridWorker_DoWork reads it
    ''' without touching the control.
    ''' </summary>
    Dim strFilePath As String = ""

    ''' <summary>
    ''' Set from the option buttons when Import is clicked. Only the value "IGNORE" makes the worker
    ''' skip items that already exist. Both "UPDATE" and the empty default lead to an update of the
    ''' existing row.
    ''' </summary>
    Dim ImportOption As String = String.Empty

    'When the form loads
    Private Sub ImportProductForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Takes the window icon from the icon associated with the running executable.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Show the nicely styled "no rows in grid" display.
        NoRecordsImage.Visible = True
        PreviewGrid.Visible = False

        ' The columns must exist before the first preview, because the reader writes into dt by
        ' column position.
        SetupTable()

        ' With generation off, binding dt adds no columns. The grid shows only the columns already
        ' defined on it, each matched to a dt column through its DataPropertyName.
        PreviewGrid.AutoGenerateColumns = False
    End Sub

    ''' <summary>
    ''' Builds the schema of dt. The order of the first 29 columns is the sheet layout:
    ''' ReadWorksheetRows stores sheet column n at index n - 1, so column A lands in Type and column
    ''' AC, the 29th, lands in SerialNo. Every column is String, so cells keep their displayed text
    ''' and numeric checks are left to PostValidate. Inserting or reordering a column here shifts
    ''' every later field, unless the template and QUONUMC change with it.
    ''' </summary>
    Private Sub SetupTable()

        dt.Columns.Add("Type", GetType(String))
        dt.Columns.Add("Group", GetType(String))
        dt.Columns.Add("Brand", GetType(String))
        dt.Columns.Add("ItemCode", GetType(String))
        dt.Columns.Add("ProductName", GetType(String))
        dt.Columns.Add("PrintName", GetType(String))
        dt.Columns.Add("UoM", GetType(String))
        dt.Columns.Add("OpeningStock", GetType(String))
        dt.Columns.Add("OpeningStockValue", GetType(String))
        dt.Columns.Add("PurchasePrice", GetType(String))
        dt.Columns.Add("SalePrice", GetType(String))
        dt.Columns.Add("MinSalePrice", GetType(String))
        dt.Columns.Add("MRP", GetType(String))
        dt.Columns.Add("HSN", GetType(String))
        dt.Columns.Add("GSTRate", GetType(String))
        dt.Columns.Add("Discount", GetType(String))
        dt.Columns.Add("ReorderLevel", GetType(String))
        dt.Columns.Add("Description", GetType(String))
        dt.Columns.Add("PrintDescription", GetType(String))
        dt.Columns.Add("OneClickSale", GetType(String))
        dt.Columns.Add("Tracking", GetType(String))
        dt.Columns.Add("PrintSerial", GetType(String))
        dt.Columns.Add("NotForSale", GetType(String))
        dt.Columns.Add("ProductType", GetType(String))
        dt.Columns.Add("CessRate", GetType(String))
        dt.Columns.Add("PrintExpiry", GetType(String))
        dt.Columns.Add("SalePrice2", GetType(String))
        dt.Columns.Add("SalePrice3", GetType(String))
        dt.Columns.Add("SerialNo", GetType(String))

        ' Not filled from the sheet, because index 29 lies past the 29 columns that are read. It
        ' stays DBNull until PostValidate writes "N" into a failing row. Valid rows are never
        ' marked, and the grid treats anything other than "N" as valid.
        dt.Columns.Add("RowValid", GetType(String))

    End Sub

    ''' <summary>
    ''' Opens the workbook file as a read stream, loads it into an EPPlus package and passes the
    ''' first sheet to ReadWorksheetRows, which appends to dt. Any failure is caught here and
    ''' reported in a message box, such as a missing file, a file that cannot be opened or one that
    ''' is not a workbook. The worker then carries on to PostValidate with whatever rows were added
    ''' before the error.
    ''' </summary>
    Private Sub LoadDataFromExcel(ByVal excelPath As String)
        Try
            Using package As New ExcelPackage()
                Dim workSheet As ExcelWorksheet
                Using xssfWorkbook = File.OpenRead(excelPath)
                    ' Load the Workbook into the package.
                    package.Load(xssfWorkbook)
                End Using
                ' Get the first Worksheet.
                workSheet = package.Workbook.Worksheets(1)
                ReadWorksheetRows(workSheet, True)
            End Using
        Catch ex As Exception
            MessageBox.Show("Could not read data. Error : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one DataRow to dt for each sheet row, starting at row 2 when hasHeader is True so
    ''' the template's heading row is skipped. It returns dt itself rather than a new table. Rows
    ''' are not checked here. A blank sheet row between data rows becomes a row of empty values,
    ''' which PostValidate rejects for the mandatory columns.
    ''' </summary>
    Public Function ReadWorksheetRows(ByVal ws As ExcelWorksheet, Optional ByVal hasHeader As Boolean = True) As DataTable
        ' Number of sheet columns read per row. It equals the data columns set up in SetupTable
        ' before RowValid; for example, cells A2 to AC2 fill indices 0 to 28.
        Dim QUONUMC As Integer = 29

        ' Last used row of the sheet. A sheet with one heading row and 10 data rows gives 11, so
        ' rows 2 to 11 become 10 DataRows. On a sheet with no cells, Dimension is Nothing and this
        ' line throws, which LoadDataFromExcel catches.
        Dim iRowEnd As Integer = ws.Dimension.End.Row

        For iRow As Integer = If(hasHeader, 2, 1) To iRowEnd

            Dim objRange As ExcelRange = ws.Cells(iRow, 1, iRow, QUONUMC)
            'Create a New Data ROW
            Dim NewDataRow As DataRow = dt.NewRow()
            'Loop through all the cell values and add the values to our new DataRow
            For Each objCell As Object In objRange
                ' The cell's column number is 1-based and dt is 0-based, hence the minus one. Text
                ' is the value as formatted in the sheet, so a number shown as 1,200.00 arrives
                ' with its separator, which ImportWorker strips before calling Val. Any column not
                ' set here stays DBNull, and ToString reads that as an empty string, the same as a
                ' blank cell.
                NewDataRow.Item(objCell.Start.Column - 1) = objCell.Text
            Next

            ' Rows are added one at a time. If reading stops with an error partway, the rows
            ' already added stay in dt and are still validated and shown.
            dt.Rows.Add(NewDataRow)

        Next

        Return dt
    End Function

    ''' <summary>
    ''' Copies itemtemplate.xlsx from the application folder to a place the user picks, replacing
    ''' any file already there. This gives users the column layout that ReadWorksheetRows expects.
    ''' </summary>
    Private Sub SampleDownloadLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SampleDownloadLink.LinkClicked
        Dim strpath As String
        strpath = My.Application.Info.DirectoryPath & "\itemtemplate.xlsx"

        ' Without the template beside the executable there is nothing to copy, so the user is told
        ' and no dialog opens.
        If System.IO.File.Exists(strpath) = False Then
            MessageBox.Show("Sample Template File Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Overwrite is True because the save dialog has already let the user choose an
            ' existing name.
            System.IO.File.Copy(strpath, saveFileDialog1.FileName, True)
            MessageBox.Show("Item Template File Downloaded Successfully!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Only fills FilePathBox. Nothing is read until Preview is clicked, and the path can also be
    ''' typed into the box directly.
    ''' </summary>
    Private Sub BrowseLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseLabel.Click
        Dim fdlg As New OpenFileDialog
        Dim fpath As String = String.Empty

        fdlg.Title = "Locate Product Template File"
        fdlg.InitialDirectory = "C:\"
        fdlg.Filter = "Excel Files (*.xlsx)|*.xlsx"
        fdlg.FilterIndex = 2
        fdlg.RestoreDirectory = True

        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FilePathBox.Text = fdlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' Starts a preview: it checks the path, resets the counters and the table, shows the loading
    ''' image and runs LoadGridWorker. That worker's DoWork reads and validates, and its completion
    ''' handler binds the grid. A click while the worker runs only shows a message, so two reads
    ''' never append to dt at once.
    ''' </summary>
    Private Sub PreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click

        ' Only a blank box is refused here. A wrong path is reported later by LoadDataFromExcel,
        ' on the worker thread.
        If Trim(FilePathBox.Text) = "" Then
            MessageBox.Show("Please enter or select valid data file!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Trimmed, so spaces at either end of the box do not reach File.OpenRead.
        strFilePath = Trim(FilePathBox.Text)

        If (Not LoadGridWorker.IsBusy = True) Then

            InvalidRecords = 0
            ValidRecords = 0
            ' The reader appends to dt, so it is cleared first. Otherwise the rows of an earlier
            ' preview would be validated and imported again. The grid is unbound while the worker
            ' fills it; RunWorkerCompleted binds it again.
            PreviewGrid.DataSource = Nothing
            dt.Clear()

            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            PreviewGrid.Visible = False

            ' Start the asynchronous operation.
            LoadGridWorker.RunWorkerAsync()
            ' The timer refreshes the counters while validation runs.
            ' LoadGridWorker_RunWorkerCompleted switches it off.
            PreviewTimer.Enabled = True

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Runs on a pool thread. Reading comes before validation because PostValidate works on
    ''' whatever rows dt holds. If the read failed, validation sees fewer rows or none.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork

        LoadDataFromExcel(strFilePath)

        PostValidate()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once reading and validation end. It shows the final counts, offers the
    ''' import options only when rows exist and none failed, and binds the grid to dt.
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted

        ' When a close was put off during the preview, the form is closed now and the grid is not
        ' bound.
        If IsFormClosing = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            IsFormClosing = False
            Exit Sub
        End If

        ' No further refresh is needed, because the labels below take their final values directly.
        PreviewTimer.Enabled = False
        LoadingImage.Visible = False

        InvalidLabel.Text = "Invalid : " & InvalidRecords
        ValidLabel.Text = "Valid : " & ValidRecords
        RecordsFoundLabel.Text = "Record(s) Found: " & dt.Rows.Count

        TotalCountLabel.Text = dt.Rows.Count

        ' Import is offered only when every row passed. Otherwise the errors link appears, so the
        ' user can read the collected messages, fix the sheet and preview again.
        If InvalidRecords = 0 Then
            ImportGroup.Visible = True
            ErrorsLabel.Visible = False
        Else
            ImportGroup.Visible = False
            ErrorsLabel.Visible = True
        End If

        ' This test runs after the validity test so that it wins. With 0 rows, InvalidRecords is
        ' also 0, so the first test shows the import options and this one hides them again.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            PreviewGrid.Visible = False
            ImportGroup.Visible = False
        Else
            NoRecordsImage.Visible = False
            PreviewGrid.Visible = True
        End If

        ' Set before DataSource so that the rows created by binding take the taller height.
        PreviewGrid.RowTemplate.Height = 30
        PreviewGrid.DataSource = dt

        ' Clearing the selection keeps the selection highlight from hiding the row colours set in
        ' CellFormatting.
        PreviewGrid.ClearSelection()

        PreviewGrid.PerformLayout()

    End Sub

    ''' <summary>
    ''' Copies the counters that PostValidate changes on the worker thread onto the labels. Refresh
    ''' repaints the labels at once instead of waiting for the next paint.
    ''' </summary>
    Private Sub PreviewTimer_Tick(sender As Object, e As EventArgs) Handles PreviewTimer.Tick
        InvalidLabel.Text = "Invalid : " & InvalidRecords
        ValidLabel.Text = "Valid : " & ValidRecords
        RecordsFoundLabel.Text = "Record(s) Found: " & dt.Rows.Count

        InvalidLabel.Refresh()
        ValidLabel.Refresh()

    End Sub

    ''' <summary>
    ''' Checks each row of dt against the template rules. It marks failures with "N" in RowValid,
    ''' appends one message per broken rule and counts valid and invalid rows. Every rule runs even
    ''' after one fails, so a row can collect several messages. A message gives the sheet row as
    ''' index plus 2, since the heading is row 1 and the first data row has index 0; this holds
    ''' because dt is cleared before each read. It also rewrites ProductType in place and makes
    ''' database lookups on con, so con must be closed when it runs.
    ''' </summary>
    Private Sub PostValidate()

        ' Index of ROW within dt. For Each visits dt.Rows in order, so dt.Rows(intround) below is
        ' the same row as ROW.
        Dim intround As Integer = 0

        ' Starts True, so no separator is written before the first row.
        Dim RowIsValid As Boolean = True

        For Each ROW As DataRow In dt.Rows

            ' The flag still holds the previous row's result here. A dashed line therefore follows
            ' the messages of a failed row, before the next row is checked.
            If RowIsValid = False Then
                lblVerification += "--------------------------------------------------" & Environment.NewLine
            End If

            RowIsValid = True

            ' Type must be exactly "Product" or "Service". The match is case-sensitive, so
            ' "product" fails.
            If IsDBNull(ROW("Type")) OrElse ROW("Type").ToString() = "" Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : TYPE column is mandatory" & Environment.NewLine
            ElseIf Not (ROW("Type").ToString() = "Service" OrElse ROW("Type").ToString() = "Product") Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : Invalid data in TYPE column. Valid values are Product or Service" & Environment.NewLine
            End If

            If IsDBNull(ROW("Group")) OrElse ROW("Group").ToString() = "" Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : GROUP column is mandatory" & Environment.NewLine
            ElseIf ROW("Group").ToString().Count > 50 Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in GROUP column is 50" & Environment.NewLine
            End If

            ' Brand is required only for products; service rows may leave it blank.
            If ROW("Type").ToString() = "Product" Then
                If IsDBNull(ROW("Brand")) OrElse ROW("Brand").ToString() = "" Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : BRAND column is mandatory in case TYPE is product" & Environment.NewLine
                ElseIf ROW("Brand").ToString().Count > 50 Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in BRAND column is 50" & Environment.NewLine
                End If
            End If

            ' A code longer than 50 characters is rejected outright. Otherwise a code counts as a
            ' duplicate only if it is not yet in ProductMaster and occurs more than once in dt, so
            ' a code already in the database may repeat in the sheet. For example, two rows with a
            ' new code A1 each count 2 and both fail. A blank code counts 0 and never fails this
            ' test.
            If Not ROW("ItemCode").ToString().Count > 50 Then
                If (ProductCodeExists(ROW("ItemCode").ToString()) = False) AndAlso CountItemCodeOccurrences(ROW("ItemCode").ToString()) > 1 Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Value of ITEM CODE column exist more than once in import data" & Environment.NewLine
                End If
            Else
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in ITEM CODE column is 50" & Environment.NewLine
            End If


            ' Same rule for product names. The database check trims the name, while the in-sheet
            ' count compares the untrimmed text, so " Soap" and "Soap" count as different names
            ' here.
            If Not ROW("ProductName").ToString().Count > 50 Then
                If (DatabaseChecks.ProductNameExists(Trim(ROW("ProductName").ToString())) = False) AndAlso CountProductNameOccurrences(ROW("ProductName").ToString()) > 1 Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Value of PRODUCT NAME column exist more than once in import data" & Environment.NewLine
                End If
            Else
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in PRODUCT NAME column is 50" & Environment.NewLine
            End If

            If ROW("PrintName").ToString().Count > 50 Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in PRINT NAME column is 50" & Environment.NewLine
            End If

            ' Serial number is optional; only its length is limited.
            If Not (ROW("SerialNo").ToString() = "") Then
                If ROW("SerialNo").ToString().Count > 20 Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in Serial No column is 20" & Environment.NewLine
                End If
            End If

            If ROW("UoM").ToString().Count > 10 Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in UNIT column is 10" & Environment.NewLine
            End If

            ' Pattern for the optional numeric fields: blank passes, more than 10 characters
            ' fails, and otherwise IsNumeric must accept the text. IsNumeric accepts negative
            ' numbers, so the sign of these fields is not checked.
            If Not ROW("OpeningStock").ToString() = "" Then
                If ROW("OpeningStock").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("OpeningStock").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of OPENING STOCK column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in OPENING STOCK column is 10" & Environment.NewLine
                End If
            End If

            If Not ROW("OpeningStockValue").ToString() = "" Then
                If ROW("OpeningStockValue").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("OpeningStockValue").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of OPENING STOCK VALUE column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in OPENING STOCK VALUE column is 10" & Environment.NewLine
                End If
            End If

            ' Opening stock and its value must be both blank or both filled. Not binds tighter
            ' than And, so this test reads (stock not blank) And (value blank).
            If Not ROW("OpeningStock").ToString() = "" And ROW("OpeningStockValue").ToString() = "" Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : OPENING STOCK VALUE column is mandatory when value is present in OPENING STOCK column" & Environment.NewLine
            End If

            If ROW("OpeningStock").ToString() = "" And Not ROW("OpeningStockValue").ToString() = "" Then
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : OPENING STOCK column is mandatory when value is present in OPENING STOCK VALUE column" & Environment.NewLine
            End If

            ' Purchase price is mandatory, numeric and above zero. Val gives the number, so "0" or
            ' "-3" fail with the mandatory message.
            If Not ROW("PurchasePrice").ToString() = "" Then
                If ROW("PurchasePrice").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("PurchasePrice").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of PURCHASE PRICE column must be numeric" & Environment.NewLine
                    ElseIf Val(ROW("PurchasePrice").ToString()) <= 0 Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : PURCHASE PRICE column is mandatory" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in PURCHASE PRICE column is 10" & Environment.NewLine
                End If
            Else
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : PURCHASE PRICE column is mandatory" & Environment.NewLine
            End If

            ' Sale price follows the same rules as purchase price: mandatory, numeric and above
            ' zero.
            If Not ROW("SalePrice").ToString() = "" Then
                If ROW("SalePrice").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("SalePrice").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of SALE PRICE column must be numeric" & Environment.NewLine
                    ElseIf Val(ROW("SalePrice").ToString()) <= 0 Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : SALE PRICE column is mandatory" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in SALE PRICE column is 10" & Environment.NewLine
                End If
            Else
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : SALE PRICE column is mandatory" & Environment.NewLine
            End If

            ' Minimum sale price is optional, but when filled it must be numeric and above zero.
            If Not ROW("MinSalePrice").ToString() = "" Then
                If ROW("MinSalePrice").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("MinSalePrice").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of MINIMUM SALE PRICE column must be numeric" & Environment.NewLine
                    ElseIf Val(ROW("MinSalePrice").ToString()) <= 0 Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : MINIMUM SALE PRICE column is mandatory" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in MINIMUM SALE PRICE column is 10" & Environment.NewLine
                End If
            End If

            ' MRP, when filled, only needs to be numeric, so zero and negative values pass.
            If Not ROW("MRP").ToString() = "" Then
                If ROW("MRP").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("MRP").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of MRP column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in MRP column is 10" & Environment.NewLine
                End If
            End If

            ' HSN, when filled, must be numeric text of at most 8 characters.
            If Not ROW("HSN").ToString() = "" Then
                If ROW("HSN").ToString().Count <= 8 Then
                    If Not IsNumeric(ROW("HSN").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of HSN column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in HSN column is 8" & Environment.NewLine
                End If
            End If

            ' GST rate is mandatory, at most 5 characters and numeric. Zero is allowed and only
            ' negative values fail. For example, "18" and "0" pass, while "-5" and a blank cell
            ' fail.
            If Not ROW("GSTRate").ToString() = "" Then
                If ROW("GSTRate").ToString().Count <= 5 Then
                    If Not IsNumeric(ROW("GSTRate").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of GST RATE column must be numeric" & Environment.NewLine
                    ElseIf Val(ROW("GSTRate").ToString()) < 0 Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : GST RATE column is mandatory" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in GST RATE column is 5" & Environment.NewLine
                End If
            Else
                RowIsValid = False
                dt.Rows(intround)("RowValid") = "N"
                lblVerification += "Row Number " & intround + 2 & " : GST RATE column is mandatory" & Environment.NewLine
            End If

            ' Discount is optional and, when filled, numeric with at most 5 characters. Reorder
            ' level below follows the same rule.
            If Not ROW("Discount").ToString() = "" Then
                If ROW("Discount").ToString().Count <= 5 Then
                    If Not IsNumeric(ROW("Discount").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of DISCOUNT column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in DISCOUNT column is 5" & Environment.NewLine
                End If
            End If

            If Not ROW("ReorderLevel").ToString() = "" Then
                If ROW("ReorderLevel").ToString().Count <= 5 Then
                    If Not IsNumeric(ROW("ReorderLevel").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of REORDER LEVEL column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in REORDER LEVEL column is 5" & Environment.NewLine
                End If
            End If

            ' ProductType is never an error. A blank value, or anything other than General,
            ' Apparel or Footwear, is replaced by General in dt itself, so the grid and
            ' ImportWorker both see the corrected value.
            If Not ROW("ProductType").ToString() = "" Then
                If ROW("ProductType").ToString() <> "General" And ROW("ProductType").ToString() <> "Apparel" And ROW("ProductType").ToString() <> "Footwear" Then
                    dt.Rows(intround)("ProductType") = "General"
                End If
            Else
                dt.Rows(intround)("ProductType") = "General"
            End If

            ' The description limit is 250 characters, larger than the 50 used for names.
            If Not ROW("Description").ToString() = "" Then
                If ROW("Description").ToString().Count > 250 Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in DESCRIPTION column is 250" & Environment.NewLine
                End If
            End If

            ' Each flag column accepts only an upper-case Y or N, or blank. ImportWorker turns
            ' only Y into True, so blank means False.
            If Not ROW("PrintDescription").ToString() = "" Then
                If Not (ROW("PrintDescription").ToString() = "Y" Or ROW("PrintDescription").ToString() = "N") Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Invalid data in PRINT DESCRIPTION column. Valid values are Y or N" & Environment.NewLine
                End If
            End If

            If Not ROW("OneClickSale").ToString() = "" Then
                If Not (ROW("OneClickSale").ToString() = "Y" Or ROW("OneClickSale").ToString() = "N") Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Invalid data in ONE CLICK SALE column. Valid values are Y or N" & Environment.NewLine
                End If
            End If

            If Not ROW("Tracking").ToString() = "" Then
                If Not (ROW("Tracking").ToString() = "Y" Or ROW("Tracking").ToString() = "N") Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Invalid data in ENABLE TRACKING column. Valid values are Y or N" & Environment.NewLine
                End If
            End If

            If Not ROW("PrintSerial").ToString() = "" Then
                If Not (ROW("PrintSerial").ToString() = "Y" Or ROW("PrintSerial").ToString() = "N") Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Invalid data in PRINT SERIAL column. Valid values are Y or N" & Environment.NewLine
                End If
            End If

            If Not ROW("NotForSale").ToString() = "" Then
                If Not (ROW("NotForSale").ToString() = "Y" Or ROW("NotForSale").ToString() = "N") Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Invalid data in NOT FOR SALE column. Valid values are Y or N" & Environment.NewLine
                End If
            End If

            If Not ROW("PrintExpiry").ToString() = "" Then
                If Not (ROW("PrintExpiry").ToString() = "Y" Or ROW("PrintExpiry").ToString() = "N") Then
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Invalid data in PRINT EXPIRY column. Valid values are Y or N" & Environment.NewLine
                End If
            End If

            ' Cess rate is optional and, when filled, numeric with at most 5 characters.
            If Not ROW("CessRate").ToString() = "" Then
                If ROW("CessRate").ToString().Count <= 5 Then
                    If Not IsNumeric(ROW("CessRate").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of CESS RATE column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in CESS RATE column is 5" & Environment.NewLine
                End If
            End If

            ' Second and third sale prices are optional and, when filled, numeric with at most 10
            ' characters. Unlike the main sale price, zero or below is not rejected.
            If Not ROW("SalePrice2").ToString() = "" Then
                If ROW("SalePrice2").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("SalePrice2").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of SALE PRICE 2 column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in SALE PRICE 2 column is 10" & Environment.NewLine
                End If
            End If

            If Not ROW("SalePrice3").ToString() = "" Then
                If ROW("SalePrice3").ToString().Count <= 10 Then
                    If Not IsNumeric(ROW("SalePrice3").ToString()) Then
                        RowIsValid = False
                        dt.Rows(intround)("RowValid") = "N"
                        lblVerification += "Row Number " & intround + 2 & " : Value of SALE PRICE 3 column must be numeric" & Environment.NewLine
                    End If
                Else
                    RowIsValid = False
                    dt.Rows(intround)("RowValid") = "N"
                    lblVerification += "Row Number " & intround + 2 & " : Maximum allowed characters in SALE PRICE 3 column is 10" & Environment.NewLine
                End If
            End If

            ' Exactly one of the two counters rises per row, so Valid plus Invalid equals the row
            ' count when the pass ends.
            If Not RowIsValid = True Then
                InvalidRecords += 1
            Else
                ValidRecords += 1
            End If

            intround = intround + 1
        Next
        intround = 0

    End Sub

    ''' <summary>
    ''' Colours the whole row red with white text when RowValid is "N", and light green otherwise.
    ''' The row is looked up through dt.DefaultView, which is the view the grid is bound to, so the
    ''' colour follows the displayed order if the grid is sorted. The index test skips the header
    ''' row (index -1) and any position past the table.
    ''' </summary>
    Private Sub PreviewGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles PreviewGrid.CellFormatting

        Dim err As String = String.Empty

        If (e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1) Then

            If dt.DefaultView.Item(e.RowIndex)("RowValid").ToString() = "N" Then
                PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            Else
                PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the error summary once, owned by this form, and passes it the accumulated messages. A
    ''' second click while the summary is visible does nothing.
    ''' </summary>
    Private Sub ErrorsLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorsLabel.Click
        If ImportErrorSummaryForm.Visible = False Then
            ImportErrorSummaryForm.Show(Me)
            ImportErrorSummaryForm.SetErrorText(lblVerification)
        End If
    End Sub

    ''' <summary>
    ''' Counts rows of dt whose ItemCode equals constr exactly, case-sensitive and untrimmed. The
    ''' row being checked counts itself, so a result above 1 means another row shares the code.
    ''' Blank input returns 0.
    ''' </summary>
    Public Function CountItemCodeOccurrences(ByVal constr As String) As Integer

        Dim count As Integer = 0

        If Not constr = "" OrElse Not constr = String.Empty Then

            For Each row As DataRow In dt.Rows

                If row("ItemCode").ToString() = constr Then
                    count += 1
                End If
            Next
        End If

        Return count

    End Function

    ''' <summary>
    ''' Same count for ProductName, but without the blank guard. For blank input it counts every row
    ''' whose name is blank.
    ''' </summary>
    Public Function CountProductNameOccurrences(ByVal constr As String) As Integer

        Dim count As Integer = 0

        For Each row As DataRow In dt.Rows

            If row("ProductName").ToString() = constr Then
                count += 1
            End If
        Next

        Return count

    End Function

    ''' <summary>
    ''' Checks access, records the chosen option and starts ImportWorker behind the progress panel.
    ''' The option is read here on the UI thread so the worker never reads the option buttons.
    ''' </summary>
    Private Sub ImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportButton.Click

        ' When IsAdminMode is True, the form is closed first, the message is shown after, and no
        ' import runs.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Rights are checked under the "item_import" key with the "View" action. Without them
        ' nothing changes.
        If UserRights.IsAllowed("item_import", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If IgnoreExistingRadio.Checked = True Then
            ImportOption = "IGNORE"
        End If

        If UpdateExistingRadio.Checked = True Then
            ImportOption = "UPDATE"
        End If

        If (Not ImportWorker.IsBusy = True) Then

            ' The panel is docked to fill the form and stays shown for the length of the import.
            Me.ProgressPanel.Dock = DockStyle.Fill
            ProgressPanel.Visible = True

            ImportTimer.Enabled = True

            ' Start the asynchronous operation.
            ImportWorker.RunWorkerAsync()

        Else
            MessageBox.Show("Import Server Busy!! Please Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


    End Sub

    ''' <summary>
    ''' Runs on a pool thread and writes each row of dt to the database, in sheet order. For each
    ''' row it makes sure the group and brand exist, converts the text fields into stored values,
    ''' then looks up the item by name. It then takes one of five paths: skip, update product,
    ''' update service, insert product or insert service. Each path uses its own transaction on con
    ''' and commits before the next row. A command failure rolls that row back, shows a message,
    ''' logs the error and ends the whole import, keeping rows already committed.
    ''' </summary>
    Private Sub ImportWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ImportWorker.DoWork

        Dim ProductId As String = String.Empty
        Dim ItemType As String = String.Empty
        Dim ItemGroup As String = String.Empty
        Dim ItemBrand As String = String.Empty
        Dim ItemCode As String = String.Empty
        Dim ProductName As String = String.Empty
        Dim PrintName As String = String.Empty
        Dim UoM As String = String.Empty
        Dim OpeningStock As String = String.Empty
        Dim OpeningStockValue As String = String.Empty
        Dim PurchasePrice As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim MinSalePrice As String = String.Empty
        Dim MRP As String = String.Empty
        Dim HSN As String = String.Empty
        Dim CGST As String = String.Empty
        Dim SGST As String = String.Empty
        Dim IGST As String = String.Empty
        Dim SaleDiscount As String = String.Empty
        Dim ReorderingLevel As String = String.Empty
        Dim ProductType As String = String.Empty
        Dim Description As String = String.Empty
        Dim _barcodeserialno As String = String.Empty
        Dim NotForSale As Boolean = False
        Dim PrintDesc As Boolean = False
        Dim PrintSerial As Boolean = False
        Dim OneClickSale As Boolean = False
        Dim EnableTracking As Boolean = False
        Dim PrintExpiry As Boolean = False
        Dim Cess As String = String.Empty
        Dim SalePrice2 As String = String.Empty
        Dim SalePrice3 As String = String.Empty

        Dim _strProductUpdate As String = String.Empty
        Dim _strProductUpdate2 As String = String.Empty
        Dim _strRegisterUpdate As String = String.Empty
        Dim _strProductAdd As String = String.Empty
        Dim _strProductAdd2 As String = String.Empty
        Dim _strRegister As String = String.Empty

        ' Full update for products, keyed by Id. UpdatedBy and UpdatedOn take the @CreatedBy and
        ' @CreatedOn values, so the same parameter names serve both inserts and updates. Type is
        ' not in the SET list, so an existing row keeps its stored Type.
        _strProductUpdate += "Update ProductMaster set GroupName = @Group, Brand = @Brand, ProductCode = @ProductCode, ProductName = @ProductName, " _
                           & "PrintName = @PrintName, UoM = @UoM, OpeningStock = @OpeningStock, OpStockValue = @OpStockValue, " _
                           & "PurchasePrice = @PurchasePrice, SalePrice = @SalePrice, MinSalePrice = @MinSalePrice, " _
                           & "MRP = @MRP, HSN = @HSN, CGSTRate = @CGSTRate, "
        _strProductUpdate += "SGSTRate = @SGSTRate, IGSTRate = @IGSTRate, SaleDiscount = @SaleDiscount, " _
                           & "ReorderingLevel = @ReorderingLevel, ProductType = @ProductType, Description = @Description, " _
                           & "PrintDesc = @PrintDesc, PrintSerial = @PrintSerial, InternalProduct = @InternalProduct, " _
                           & "SerialTracking = @SerialTracking, QuickSale = @QuickSale, " _
                           & "CessRate = @CessRate, SalePrice2 = @SalePrice2, SalePrice3 = @SalePrice3, " _
                           & "PrintExpiry = @PrintExpiry, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"

        ' Reduced update used for services. It leaves out Brand, UoM, stock, purchase price, MRP,
        ' the second and third sale prices, reorder level, product type and every flag except
        ' PrintDesc.
        _strProductUpdate2 += "Update ProductMaster set GroupName = @Group, ProductCode = @ProductCode, ProductName = @ProductName, " _
                            & "PrintName = @PrintName, SalePrice = @SalePrice, MinSalePrice = @MinSalePrice, " _
                            & "HSN = @HSN, CGSTRate = @CGSTRate, SGSTRate = @SGSTRate, IGSTRate = @IGSTRate, " _
                            & "SaleDiscount = @SaleDiscount, Description = @Description, " _
                            & "PrintDesc = @PrintDesc, CessRate = @CessRate, UpdatedBy = @CreatedBy, " _
                            & "UpdatedOn = @CreatedOn where Id = @Id"

        ' Updates the opening stock entry of the item register for an existing product; the
        ' quantity goes into CrQty.
        _strRegisterUpdate += "UPDATE ItemRegister SET Description = @Description, CrQty = @CrQty, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Type = @Type and ItemId = @ItemId"

        ' Product insert. The column list and the VALUES list match one to one, 32 columns each,
        ' and must be kept in step when a column is added. The NotForSale flag is stored in
        ' InternalProduct, and the one-click flag is stored in QuickSale.
        _strProductAdd += "INSERT INTO ProductMaster (GroupName, Brand, Type, ProductCode, ProductName, PrintName, UoM, OpeningStock, OpStockValue, PurchasePrice, SalePrice, MinSalePrice, MRP, HSN, CGSTRate, SGSTRate, IGSTRate, SaleDiscount, ReorderingLevel, Description, PrintDesc, PrintSerial, InternalProduct, SerialTracking, QuickSale, CessRate, SalePrice2, SalePrice3, PrintExpiry, CreatedBy, CreatedOn, ProductType) "
        _strProductAdd += "VALUES (@Group, @Brand, @Type, @ProductCode, @ProductName, @PrintName, @UoM, @OpeningStock, @OpStockValue, @PurchasePrice, @SalePrice, @MinSalePrice, @MRP, @HSN, @CGSTRate, @SGSTRate, @IGSTRate, @SaleDiscount, @ReorderingLevel, @Description, @PrintDesc, @PrintSerial, @InternalProduct, @SerialTracking, @QuickSale, @CessRate, @SalePrice2, @SalePrice3, @PrintExpiry, @CreatedBy, @CreatedOn, @ProductType)"

        ' Service insert with a smaller column set. Brand, stock, purchase price, MRP, the second
        ' and third sale prices, reorder level, product type and every flag except PrintDesc are
        ' not written.
        _strProductAdd2 += "INSERT INTO ProductMaster (GroupName, Type, ProductCode, ProductName, PrintName, UoM, SalePrice, MinSalePrice, HSN, CGSTRate, SGSTRate, IGSTRate, SaleDiscount, Description, PrintDesc, CreatedBy, CreatedOn, CessRate) "
        _strProductAdd2 += "VALUES (@Group, @Type, @ProductCode, @ProductName, @PrintName, @UoM, @SalePrice, @MinSalePrice, @HSN, @CGSTRate, @SGSTRate, @IGSTRate, @SaleDiscount, @Description, @PrintDesc, @CreatedBy, @CreatedOn, @CessRate)"

        ' Opening stock entry written to ItemRegister for each new product, with the new product's
        ' Id as ItemId.
        _strRegister += "INSERT INTO ItemRegister (Type, TranDate, ItemId, Description, CrQty, CreatedBy, CreatedOn) "
        _strRegister += "VALUES (@Type, @TranDate, @ItemId, @Description, @CrQty, @CreatedBy, @CreatedOn)"

        For Each ROW As DataRow In dt.Rows

            ' Every per-row value is reset, so nothing from the previous row carries over when a
            ' field is blank.
            ProductId = String.Empty
            ItemType = String.Empty
            ItemGroup = String.Empty
            ItemBrand = String.Empty
            ItemCode = String.Empty
            ProductName = String.Empty
            PrintName = String.Empty
            UoM = String.Empty
            OpeningStock = String.Empty
            OpeningStockValue = String.Empty
            PurchasePrice = String.Empty
            SalePrice = String.Empty
            MinSalePrice = String.Empty
            MRP = String.Empty
            HSN = String.Empty
            CGST = String.Empty
            SGST = String.Empty
            IGST = String.Empty
            SaleDiscount = String.Empty
            ReorderingLevel = String.Empty
            ProductType = String.Empty
            Description = String.Empty
            _barcodeserialno = String.Empty
            Cess = String.Empty
            SalePrice2 = String.Empty
            SalePrice3 = String.Empty
            NotForSale = False
            PrintDesc = False
            PrintSerial = False
            OneClickSale = False
            EnableTracking = False
            PrintExpiry = False

            ' Missing groups and brands are created before the item, so their Ids exist when it is
            ' written. This runs for every row, services included. The lookup is repeated below to
            ' read the new Id. If saving failed, the second lookup returns empty and the item is
            ' written with an empty group or brand. These calls run while con is closed, since the
            ' lookups open and close it themselves.
            If GetGroupId(ROW("Group").ToString()) = String.Empty Then
                'create group
                SaveGroupViaImport(ROW("Group").ToString())
            End If

            If GetBrandId(ROW("Brand").ToString()) = String.Empty Then
                'create brand
                SaveBrandViaImport(ROW("Brand").ToString())
            End If

            ItemType = ROW("Type").ToString()

            ' ProductMaster stores the master Ids here, not the names, in its GroupName and Brand
            ' columns.
            ItemGroup = GetGroupId(ROW("Group").ToString())
            ItemBrand = GetBrandId(ROW("Brand").ToString())

            ItemCode = ROW("ItemCode").ToString()
            ProductName = Trim(ROW("ProductName").ToString())
            ProductType = ROW("ProductType").ToString()
            ' Read by ImportTimer on the UI thread to show which item is being processed.
            strImportStatus = "Processing . . . " & ProductName
            PrintName = Trim(ROW("PrintName").ToString())
            ' A blank print name falls back to the trimmed product name.
            If PrintName = "" Then
                PrintName = ProductName
            End If
            UoM = ROW("UoM").ToString()
            ' Opening stock is passed as the sheet's text, without the Val conversion used for the
            ' amounts below.
            OpeningStock = ROW("OpeningStock").ToString()
            ' A blank cell gives Val 0. When the formatted amount is "0", the field is sent as
            ' NULL. Thousands separators are dropped first, as Val stops at a comma.
            OpeningStockValue = AppUtilities.FormatAmount(Val(ROW("OpeningStockValue").ToString().Replace(",", "")))
            If OpeningStockValue = "0" Then
                OpeningStockValue = ""
            End If

            ' Each amount follows the same rule: commas removed, Val, formatted, and blanked when
            ' the result is the text "0". A blank value is sent as NULL.
            PurchasePrice = AppUtilities.FormatAmount(Val(ROW("PurchasePrice").ToString().Replace(",", "")))
            If PurchasePrice = "0" Then
                PurchasePrice = ""
            End If

            SalePrice = AppUtilities.FormatAmount(Val(ROW("SalePrice").ToString().Replace(",", "")))
            If SalePrice = "0" Then
                SalePrice = ""
            End If

            SalePrice2 = AppUtilities.FormatAmount(Val(ROW("SalePrice2").ToString().Replace(",", "")))
            If SalePrice2 = "0" Then
                SalePrice2 = ""
            End If

            SalePrice3 = AppUtilities.FormatAmount(Val(ROW("SalePrice3").ToString().Replace(",", "")))
            If SalePrice3 = "0" Then
                SalePrice3 = ""
            End If

            MinSalePrice = AppUtilities.FormatAmount(Val(ROW("MinSalePrice").ToString().Replace(",", "")))
            If MinSalePrice = "0" Then
                MinSalePrice = ""
            End If

            MRP = AppUtilities.FormatAmount(Val(ROW("MRP").ToString().Replace(",", "")))
            If MRP = "0" Then
                MRP = ""
            End If

            HSN = ROW("HSN").ToString()

            ' IGST gets the whole GST rate and is not blanked when zero.
            IGST = AppUtilities.FormatAmount(Val(ROW("GSTRate").ToString()))

            ' Cess is blanked when its value is zero or less. Unlike the amounts, it is then
            ' passed as an empty string rather than as NULL.
            Cess = AppUtilities.FormatAmount(Val(ROW("CessRate").ToString()))
            If Val(Cess) <= 0 Then
                Cess = ""
            End If

            ' The rate is split evenly between CGST and SGST and rounded to 2 decimals, using the
            ' to-even default of Math.Round. For example, 18 gives 9 and 9, 5 gives 2.5 and 2.5,
            ' and 0.25 gives 0.125, which rounds to 0.12. A rate of zero or a blank cell gives "0"
            ' for both.
            If Val(ROW("GSTRate").ToString()) > 0 Then
                CGST = Math.Round(CDec(Val(ROW("GSTRate").ToString())) / 2, 2)
                SGST = Math.Round(CDec(Val(ROW("GSTRate").ToString())) / 2, 2)
            Else
                CGST = "0"
                SGST = "0"
            End If

            ' Discount and reorder level go through Val without commas being removed. Like the
            ' amounts, they are blanked when the result is the text "0".
            SaleDiscount = AppUtilities.FormatAmount(Val(ROW("Discount").ToString()))
            If SaleDiscount = "0" Then
                SaleDiscount = ""
            End If

            ReorderingLevel = AppUtilities.FormatAmount(Val(ROW("ReorderLevel").ToString()))
            If ReorderingLevel = "0" Then
                ReorderingLevel = ""
            End If

            Description = ROW("Description").ToString()
            _barcodeserialno = ROW("SerialNo").ToString()

            ' Only an exact "Y" sets a flag; blank and "N" leave it False.
            If ROW("PrintDescription").ToString() = "Y" Then
                PrintDesc = True
            End If

            If ROW("OneClickSale").ToString() = "Y" Then
                OneClickSale = True
            End If

            If ROW("Tracking").ToString() = "Y" Then
                EnableTracking = True
            End If

            If ROW("PrintSerial").ToString() = "Y" Then
                PrintSerial = True
            End If

            If ROW("NotForSale").ToString() = "Y" Then
                NotForSale = True
            End If

            If ROW("PrintExpiry").ToString() = "Y" Then
                PrintExpiry = True
            End If

            ' The item is matched by product name only; ItemCode plays no part in choosing between
            ' insert and update.
            ProductId = BillingData.GetProductIdByName(ProductName)

            ' Opened here, after all lookups for the row. Each successful path below closes it
            ' again, so the next row's group and brand lookups find it closed.
            con.Open()

            ' In VB, comparing a String with Nothing treats Nothing as an empty string, so both
            ' tests check the same thing. This branch runs when the lookup returned a non-empty
            ' id.
            If Not ProductId = Nothing OrElse Not ProductId = "" Then

                ' With IGNORE, an existing item is counted as skipped and left untouched, whatever
                ' its type.
                If ImportOption = "IGNORE" Then
                    intstatusskipped += 1
                    If con.State = ConnectionState.Open Then con.Close()

                ElseIf ItemType = "Product" Then


                    ' One transaction covers the product update, the register update and any
                    ' barcode change, so a failure in any of them undoes the whole row.
                    Dim myTrans As SqlCeTransaction
                    myTrans = con.BeginTransaction()

                    Using cmd As New SqlCeCommand

                        With cmd
                            .Transaction = myTrans
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = _strProductUpdate

                            .Parameters.AddWithValue("@Id", ProductId)
                            .Parameters.AddWithValue("@Group", ItemGroup)
                            .Parameters.AddWithValue("@Brand", ItemBrand)
                            .Parameters.AddWithValue("@Type", "Product")
                            .Parameters.AddWithValue("@ProductName", ProductName)
                            .Parameters.AddWithValue("@ProductCode", ItemCode)
                            .Parameters.AddWithValue("@PrintName", PrintName)
                            .Parameters.AddWithValue("@UoM", UoM)

                            If OpeningStock = "" Then
                                .Parameters.AddWithValue("@OpeningStock", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@OpeningStock", OpeningStock)
                            End If

                            If OpeningStockValue = "" Then
                                .Parameters.AddWithValue("@OpStockValue", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@OpStockValue", OpeningStockValue)
                            End If

                            If PurchasePrice = "" Then
                                .Parameters.AddWithValue("@PurchasePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@PurchasePrice", PurchasePrice)
                            End If

                            If SalePrice = "" Then
                                .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice", SalePrice)
                            End If

                            If SalePrice2 = "" Then
                                .Parameters.AddWithValue("@SalePrice2", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice2", SalePrice2)
                            End If

                            If SalePrice3 = "" Then
                                .Parameters.AddWithValue("@SalePrice3", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice3", SalePrice3)
                            End If

                            If MinSalePrice = "" Then
                                .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@MinSalePrice", MinSalePrice)
                            End If

                            If MRP = "" Then
                                .Parameters.AddWithValue("@MRP", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@MRP", MRP)
                            End If

                            .Parameters.AddWithValue("@HSN", HSN)
                            .Parameters.AddWithValue("@CGSTRate", CGST)
                            .Parameters.AddWithValue("@SGSTRate", SGST)
                            .Parameters.AddWithValue("@IGSTRate", IGST)
                            .Parameters.AddWithValue("@CessRate", Cess)

                            If SaleDiscount = "" Then
                                .Parameters.AddWithValue("@SaleDiscount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SaleDiscount", SaleDiscount)
                            End If

                            If ReorderingLevel = "" Then
                                .Parameters.AddWithValue("@ReorderingLevel", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@ReorderingLevel", ReorderingLevel)
                            End If

                            ' A blank ProductType falls back to General, though PostValidate has
                            ' normally filled it already.
                            If ProductType = "" Then
                                .Parameters.AddWithValue("@ProductType", "General")
                            Else
                                .Parameters.AddWithValue("@ProductType", ProductType)
                            End If

                            If Description = "" Then
                                .Parameters.AddWithValue("@Description", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@Description", Description)
                            End If

                            .Parameters.AddWithValue("@PrintDesc", PrintDesc)
                            .Parameters.AddWithValue("@PrintSerial", PrintSerial)
                            ' The NotForSale column maps to InternalProduct, Tracking maps to
                            ' SerialTracking, and OneClickSale maps to QuickSale.
                            .Parameters.AddWithValue("@InternalProduct", NotForSale)
                            .Parameters.AddWithValue("@SerialTracking", EnableTracking)
                            .Parameters.AddWithValue("@QuickSale", OneClickSale)
                            .Parameters.AddWithValue("@PrintExpiry", PrintExpiry)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            ' Typed as DateTime so the timestamp is not sent as text. Through the
                            ' update statement, the same value feeds UpdatedOn.
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                        End With

                        ' On failure, the row's transaction is rolled back, the connection closed,
                        ' the user told and the error logged. Exit Sub then ends the import and
                        ' leaves e.Result unset, so the completion handler shows no success
                        ' message. Rows committed earlier stay in the database.
                        Try

                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                            ' If the rollback itself throws, only that second error is logged
                            ' before the import ends.
                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product")
                            Exit Sub

                        End Try

                    End Using

                    ' Runs after the product update, in the same transaction, so a failed register
                    ' update also rolls back the product change.
                    Using cmd As New SqlCeCommand

                        With cmd
                            .Transaction = myTrans
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = _strRegisterUpdate

                            ' The register row is found by Type "OPENING STOCK" and the item's Id.
                            ' If no such row exists, the update changes nothing and no entry is
                            ' created.
                            .Parameters.AddWithValue("@Type", "OPENING STOCK")
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                            .Parameters.AddWithValue("@ItemId", ProductId)
                            .Parameters.AddWithValue("@Description", "Opening Stock")

                            ' A blank opening stock is written as the quantity "0", not as NULL.
                            If OpeningStock = "" Then
                                .Parameters.AddWithValue("@CrQty", "0")
                            Else
                                .Parameters.AddWithValue("@CrQty", OpeningStock)
                            End If

                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                        End With

                        Try

                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 2")

                            Exit Sub

                        End Try

                    End Using

                    ' The text null, in any letter case, in SerialNo removes the product's saved
                    ' barcode link without adding a new one.
                    If _barcodeserialno.ToLower = "null" Then

                        Using cmd As New SqlCeCommand

                            With cmd
                                .Transaction = myTrans
                                .Connection = con
                                .CommandType = CommandType.Text
                                .CommandText = "DELETE FROM BarcodeAutoSaved WHERE AccountType = 'PRODUCT MASTER' and ProductId = @ProductId"
                                .Parameters.AddWithValue("@ProductId", ProductId)
                            End With

                            Try

                                cmd.ExecuteNonQuery()

                            Catch ex As Exception

                                Try
                                    myTrans.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 3 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If con.State = ConnectionState.Open Then con.Close()
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 3")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                Exit Sub

                            End Try

                        End Using

                    End If

                    ' A serial of two or more characters, other than null, replaces the link: the
                    ' old row is deleted and a new one inserted, both inside the row's
                    ' transaction. A one-character serial or a blank cell leaves any existing link
                    ' as it is.
                    If _barcodeserialno <> "" And Not _barcodeserialno.ToLower = "null" And _barcodeserialno.Length > 1 Then

                        Using cmd As New SqlCeCommand

                            With cmd
                                .Transaction = myTrans
                                .Connection = con
                                .CommandType = CommandType.Text
                                .CommandText = "DELETE FROM BarcodeAutoSaved WHERE AccountType = 'PRODUCT MASTER' and ProductId = @ProductId"
                                .Parameters.AddWithValue("@ProductId", ProductId)
                            End With

                            Try

                                cmd.ExecuteNonQuery()

                            Catch ex As Exception

                                Try
                                    myTrans.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 4 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If con.State = ConnectionState.Open Then con.Close()
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 4")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                Exit Sub

                            End Try

                        End Using


                        Using cmd As New SqlCeCommand
                            With cmd

                                .Transaction = myTrans
                                .Connection = con
                                .CommandType = CommandType.Text
                                ' The literal 'PRODUCT MASTER' in AccountType is also used in the
                                ' delete statements, so the two must change together.
                                .CommandText = "INSERT INTO BarcodeAutoSaved (ProductId, BarcodeId, AccountType) VALUES (@ProductId, @BarcodeId, @AccountType)"

                                With .Parameters
                                    .AddWithValue("@ProductId", ProductId)
                                    .AddWithValue("@BarcodeId", _barcodeserialno)
                                    .AddWithValue("@AccountType", "PRODUCT MASTER")

                                End With

                            End With

                            Try

                                cmd.ExecuteNonQuery()

                            Catch ex As Exception

                                Try
                                    myTrans.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 5 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If con.State = ConnectionState.Open Then con.Close()
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 5")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                Exit Sub
                            End Try
                        End Using

                    End If

                    ' CommitMode.Immediate makes SQL Server Compact flush the commit to the
                    ' database file before returning.
                    myTrans.Commit(CommitMode.Immediate)
                    myTrans.Dispose()

                    If con.State = ConnectionState.Open Then con.Close()
                    ' One log entry is written for each updated product.
                    DatabaseLogging.LogEvent(String.Format("'{0}' product updated successfully", ProductName), "User", "Import Product 3")

                    intstatusupdated += 1

                Else

                    ' Existing items whose Type is not "Product" take the service path; after
                    ' validation, that means "Service".
                    Dim myTrans As SqlCeTransaction
                    myTrans = con.BeginTransaction()

                    Using cmd As New SqlCeCommand

                        With cmd
                            .Transaction = myTrans
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = _strProductUpdate2

                            .Parameters.AddWithValue("@Id", ProductId)
                            .Parameters.AddWithValue("@Group", ItemGroup)
                            .Parameters.AddWithValue("@Type", "Service")
                            .Parameters.AddWithValue("@ProductName", ProductName)
                            .Parameters.AddWithValue("@ProductCode", ItemCode)
                            .Parameters.AddWithValue("@PrintName", PrintName)
                            .Parameters.AddWithValue("@UoM", "NOS")

                            If SalePrice = "" Then
                                .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice", SalePrice)
                            End If

                            If MinSalePrice = "" Then
                                .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@MinSalePrice", MinSalePrice)
                            End If

                            .Parameters.AddWithValue("@HSN", HSN)
                            .Parameters.AddWithValue("@CGSTRate", CGST)
                            .Parameters.AddWithValue("@SGSTRate", SGST)
                            .Parameters.AddWithValue("@IGSTRate", IGST)
                            .Parameters.AddWithValue("@CessRate", Cess)

                            If SaleDiscount = "" Then
                                .Parameters.AddWithValue("@SaleDiscount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SaleDiscount", SaleDiscount)
                            End If


                            If Description = "" Then
                                .Parameters.AddWithValue("@Description", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@Description", Description)
                            End If

                            .Parameters.AddWithValue("@PrintDesc", PrintDesc)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                        End With

                        Try

                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 4 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 4")
                            Exit Sub

                        End Try

                    End Using

                    myTrans.Commit(CommitMode.Immediate)
                    myTrans.Dispose()

                    If con.State = ConnectionState.Open Then con.Close()
                    DatabaseLogging.LogEvent(String.Format("'{0}' service updated successfully", ProductName), "User", "Import Product 3")

                    intstatusupdated += 1

                End If

            Else

                ' New items take one of two paths. Products get the full insert, an opening stock
                ' register entry and an optional barcode link. Services get the reduced insert
                ' only.
                If ItemType = "Product" Then

                    Dim myTrans As SqlCeTransaction
                    myTrans = con.BeginTransaction()

                    Using cmd As New SqlCeCommand

                        With cmd
                            .Transaction = myTrans
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = _strProductAdd

                            .Parameters.AddWithValue("@Id", ProductId)
                            .Parameters.AddWithValue("@Group", ItemGroup)
                            .Parameters.AddWithValue("@Brand", ItemBrand)
                            .Parameters.AddWithValue("@Type", "Product")
                            .Parameters.AddWithValue("@ProductName", ProductName)
                            .Parameters.AddWithValue("@ProductCode", ItemCode)
                            .Parameters.AddWithValue("@PrintName", PrintName)
                            .Parameters.AddWithValue("@UoM", UoM)

                            If OpeningStock = "" Then
                                .Parameters.AddWithValue("@OpeningStock", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@OpeningStock", OpeningStock)
                            End If

                            If OpeningStockValue = "" Then
                                .Parameters.AddWithValue("@OpStockValue", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@OpStockValue", OpeningStockValue)
                            End If

                            If PurchasePrice = "" Then
                                .Parameters.AddWithValue("@PurchasePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@PurchasePrice", PurchasePrice)
                            End If

                            If SalePrice = "" Then
                                .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice", SalePrice)
                            End If

                            If SalePrice2 = "" Then
                                .Parameters.AddWithValue("@SalePrice2", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice2", SalePrice2)
                            End If

                            If SalePrice3 = "" Then
                                .Parameters.AddWithValue("@SalePrice3", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice3", SalePrice3)
                            End If

                            If MinSalePrice = "" Then
                                .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@MinSalePrice", MinSalePrice)
                            End If

                            If MRP = "" Then
                                .Parameters.AddWithValue("@MRP", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@MRP", MRP)
                            End If

                            .Parameters.AddWithValue("@HSN", HSN)
                            .Parameters.AddWithValue("@CGSTRate", CGST)
                            .Parameters.AddWithValue("@SGSTRate", SGST)
                            .Parameters.AddWithValue("@IGSTRate", IGST)
                            .Parameters.AddWithValue("@CessRate", Cess)

                            If SaleDiscount = "" Then
                                .Parameters.AddWithValue("@SaleDiscount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SaleDiscount", SaleDiscount)
                            End If

                            If ReorderingLevel = "" Then
                                .Parameters.AddWithValue("@ReorderingLevel", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@ReorderingLevel", ReorderingLevel)
                            End If

                            If Description = "" Then
                                .Parameters.AddWithValue("@Description", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@Description", Description)
                            End If

                            If ProductType = "" Then
                                .Parameters.AddWithValue("@ProductType", "General")
                            Else
                                .Parameters.AddWithValue("@ProductType", ProductType)
                            End If

                            .Parameters.AddWithValue("@PrintDesc", PrintDesc)
                            .Parameters.AddWithValue("@PrintSerial", PrintSerial)
                            .Parameters.AddWithValue("@InternalProduct", NotForSale)
                            .Parameters.AddWithValue("@SerialTracking", EnableTracking)
                            .Parameters.AddWithValue("@QuickSale", OneClickSale)
                            .Parameters.AddWithValue("@PrintExpiry", PrintExpiry)
                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                        End With

                        Try

                            cmd.ExecuteNonQuery()

                            ' @@IDENTITY is read on the same connection and transaction right
                            ' after the insert, giving the Id of the new ProductMaster row.
                            ' ProductId then carries that Id into the register entry and the
                            ' barcode link below.
                            cmd.CommandText = "Select @@IDENTITY"
                            Dim id As Integer = Convert.ToInt32(cmd.ExecuteScalar)

                            ProductId = id.ToString

                        Catch ex As Exception

                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 4 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 4")

                            Exit Sub

                        End Try

                    End Using

                    Using cmd As New SqlCeCommand

                        With cmd
                            .Transaction = myTrans
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = _strRegister

                            .Parameters.AddWithValue("@Type", "OPENING STOCK")
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                            .Parameters.AddWithValue("@ItemId", ProductId)
                            .Parameters.AddWithValue("@Description", "Opening Stock")

                            ' Every new product gets a register entry, with the quantity "0" when
                            ' no opening stock was given.
                            If OpeningStock = "" Then
                                .Parameters.AddWithValue("@CrQty", "0")
                            Else
                                .Parameters.AddWithValue("@CrQty", OpeningStock)
                            End If

                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                        End With

                        Try

                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 5 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 5")

                            Exit Sub

                        End Try

                    End Using

                    ' Only the replace case applies to a new product. The delete keeps the insert
                    ' from adding a second link if a row for this Id is already there.
                    If Not _barcodeserialno = "" And Not _barcodeserialno.ToLower = "null" And _barcodeserialno.Length > 1 Then

                        Using cmd As New SqlCeCommand

                            With cmd
                                .Transaction = myTrans
                                .Connection = con
                                .CommandType = CommandType.Text
                                .CommandText = "DELETE FROM BarcodeAutoSaved WHERE AccountType = 'PRODUCT MASTER' and ProductId = @ProductId"
                                .Parameters.AddWithValue("@ProductId", ProductId)
                            End With

                            Try

                                cmd.ExecuteNonQuery()

                            Catch ex As Exception

                                Try
                                    myTrans.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 4 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If con.State = ConnectionState.Open Then con.Close()
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 4")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                Exit Sub

                            End Try

                        End Using

                        Using cmd As New SqlCeCommand
                            With cmd

                                .Transaction = myTrans
                                .Connection = con
                                .CommandType = CommandType.Text
                                .CommandText = "INSERT INTO BarcodeAutoSaved (ProductId, BarcodeId, AccountType) VALUES (@ProductId, @BarcodeId, @AccountType)"

                                With .Parameters
                                    .AddWithValue("@ProductId", ProductId)
                                    .AddWithValue("@BarcodeId", _barcodeserialno)
                                    .AddWithValue("@AccountType", "PRODUCT MASTER")

                                End With

                            End With

                            Try

                                cmd.ExecuteNonQuery()

                            Catch ex As Exception

                                Try
                                    myTrans.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 5 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try

                                If con.State = ConnectionState.Open Then con.Close()
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 5")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                Exit Sub
                            End Try
                        End Using

                    End If

                    myTrans.Commit(CommitMode.Immediate)
                    myTrans.Dispose()

                    If con.State = ConnectionState.Open Then con.Close()
                    DatabaseLogging.LogEvent(String.Format("'{0}' product added successfully", ProductName), "User", "Import Product 3")

                    intstatusadded += 1

                Else

                    ' Service insert. No register entry and no barcode link are written for
                    ' services.
                    Dim myTrans As SqlCeTransaction
                    myTrans = con.BeginTransaction()

                    Using cmd As New SqlCeCommand

                        With cmd
                            .Transaction = myTrans
                            .Connection = con
                            .CommandType = CommandType.Text
                            .CommandText = _strProductAdd2

                            .Parameters.AddWithValue("@Group", ItemGroup)
                            .Parameters.AddWithValue("@Type", "Service")
                            .Parameters.AddWithValue("@ProductName", ProductName)
                            .Parameters.AddWithValue("@ProductCode", ItemCode)
                            .Parameters.AddWithValue("@PrintName", PrintName)
                            ' Services are always given the unit NOS, whatever the UoM column
                            ' holds.
                            .Parameters.AddWithValue("@UoM", "NOS")

                            If SalePrice = "" Then
                                .Parameters.AddWithValue("@SalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SalePrice", SalePrice)
                            End If

                            If MinSalePrice = "" Then
                                .Parameters.AddWithValue("@MinSalePrice", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@MinSalePrice", MinSalePrice)
                            End If

                            .Parameters.AddWithValue("@HSN", HSN)
                            .Parameters.AddWithValue("@CGSTRate", CGST)
                            .Parameters.AddWithValue("@SGSTRate", SGST)
                            .Parameters.AddWithValue("@IGSTRate", IGST)
                            .Parameters.AddWithValue("@CessRate", Cess)

                            If SaleDiscount = "" Then
                                .Parameters.AddWithValue("@SaleDiscount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@SaleDiscount", SaleDiscount)
                            End If

                            If Description = "" Then
                                .Parameters.AddWithValue("@Description", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@Description", Description)
                            End If

                            .Parameters.AddWithValue("@PrintDesc", PrintDesc)

                            .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                        End With

                        Try

                            cmd.ExecuteNonQuery()

                        Catch ex As Exception

                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Product 6 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If con.State = ConnectionState.Open Then con.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Import Product 6")
                            Exit Sub

                        End Try

                    End Using

                    myTrans.Commit(CommitMode.Immediate)
                    myTrans.Dispose()

                    If con.State = ConnectionState.Open Then con.Close()
                    DatabaseLogging.LogEvent(String.Format("'{0}' service added successfully", ProductName), "User", "Import Product 3")

                    intstatusadded += 1

                End If

            End If

        Next
        ' Reached only when every row was handled without a command failure. The completion
        ' handler shows the success message only when this is True.
        e.Result = True

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the import. Unless a close was put off, it reports success when
    ''' DoWork neither threw nor left early, stops the status timer and closes the form.
    ''' </summary>
    Private Sub ImportWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ImportWorker.RunWorkerCompleted

        ' Same put-off close as after a preview; the import messages are skipped.
        If IsFormClosing = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            IsFormClosing = False
            Exit Sub
        End If

        ' e.Result is Nothing when DoWork exited early, and CBool(Nothing) is False, so no success
        ' message appears after a failed row.
        If e.Error Is Nothing AndAlso CBool(e.Result) Then
            ImportStatusLabel.Text = "Import process completed!!"

            MessageBox.Show(String.Format("Item(s) Imported Successfully !!", String.Empty), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ImportTimer.Enabled = False

        ' The form closes whether or not the import succeeded, so a new import starts from a fresh
        ' form.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns True when a row with exactly this name exists and is not marked deleted. It opens
    ''' and closes the shared con, so it must only be called while con is closed.
    ''' </summary>
    Public Function ProductNameExists(ByVal constr As String) As Boolean

        con.Open()

        Dim _Query As String = "Select ProductName from ProductMaster where ProductName = @ProductName and Deleted = 0"

        Dim cmd As New SqlCeCommand(_Query, con)

        With cmd.Parameters
            .AddWithValue("ProductName", constr)
        End With

        Dim sdr As SqlCeDataReader = cmd.ExecuteReader

        If sdr.Read() Then
            sdr.Close()
            con.Close()
            Return True
        Else
            sdr.Close()
            con.Close()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same check for ProductCode. PostValidate uses it to decide whether a code repeated in the
    ''' sheet counts as an error.
    ''' </summary>
    Public Function ProductCodeExists(ByVal constr As String) As Boolean

        con.Open()

        Dim _Query As String = "Select ProductCode from ProductMaster where ProductCode = @ProductCode and Deleted = 0"

        Dim cmd As New SqlCeCommand(_Query, con)

        With cmd.Parameters
            .AddWithValue("ProductCode", constr)
        End With

        Dim sdr As SqlCeDataReader = cmd.ExecuteReader

        If sdr.Read() Then
            sdr.Close()
            con.Close()
            Return True
        Else
            sdr.Close()
            con.Close()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the Id of the brand with exactly this name, as text. It returns an empty string when
    ''' no such brand exists or its Id is NULL. The parameter variable is reused to hold the result.
    ''' When several brands share the name, the first row the reader returns is used.
    ''' </summary>
    Public Function GetBrandId(ByVal constr As String) As String

        con.Open()

        Dim _strItemQuery As String = "select Id from BrandMaster where BrandName = @BrandName"

        Dim cmd As New SqlCeCommand(_strItemQuery, con)


        With cmd.Parameters
            .AddWithValue("BrandName", constr)
        End With

        Dim sdr As SqlCeDataReader = cmd.ExecuteReader

        If sdr.Read() Then
            If Not sdr("Id") Is DBNull.Value Then
                constr = sdr("Id").ToString
            Else
                constr = String.Empty
            End If

        Else
            constr = String.Empty
        End If

        sdr.Close()
        con.Close()

        Return constr

    End Function

    ''' <summary>
    ''' Same lookup against GroupMaster. ImportWorker calls it before and after SaveGroupViaImport,
    ''' and an empty result is what triggers creating the group.
    ''' </summary>
    Public Function GetGroupId(ByVal constr As String) As String

        con.Open()

        Dim _strItemQuery As String = "select Id from GroupMaster where GroupName = @GroupName"

        Dim cmd As New SqlCeCommand(_strItemQuery, con)


        With cmd.Parameters
            .AddWithValue("GroupName", constr)
        End With

        Dim sdr As SqlCeDataReader = cmd.ExecuteReader

        If sdr.Read() Then
            If Not sdr("Id") Is DBNull.Value Then
                constr = sdr("Id").ToString
            Else
                constr = String.Empty
            End If

        Else
            constr = String.Empty
        End If

        sdr.Close()
        con.Close()

        Return constr

    End Function

    ''' <summary>
    ''' Inserts a group on its own connection and transaction, separate from con, and commits at
    ''' once so that the next GetGroupId call sees it. Errors are logged and swallowed: the caller
    ''' is not told, and the import goes on.
    ''' </summary>
    Private Sub SaveGroupViaImport(ByVal group As String)

        Dim _strGroupAdd As String = String.Empty

        _strGroupAdd += "INSERT INTO GroupMaster (GroupName, CreatedBy, CreatedOn) "
        _strGroupAdd += "VALUES (@GroupName, @CreatedBy, @CreatedOn)"

        Using _conn As New SqlCeConnection(connString)

            _conn.Open()
            Dim myTrans As SqlCeTransaction
            myTrans = _conn.BeginTransaction()

            Using cmd As New SqlCeCommand

                With cmd
                    .Transaction = myTrans
                    .Connection = _conn
                    .CommandType = CommandType.Text
                    .CommandText = _strGroupAdd

                    With .Parameters

                        .AddWithValue("@GroupName", group)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With

                End With

                Try

                    cmd.ExecuteNonQuery()
                    myTrans.Commit(CommitMode.Immediate)
                    _conn.Close()
                    DatabaseLogging.LogEvent(String.Format("Group '{0}' imported successfully", group), "User", "Product Import Save")

                Catch ex As Exception

                    Try
                        myTrans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Product Imp Save RB")
                        Exit Sub

                    End Try

                    If con.State = ConnectionState.Open Then con.Close()

                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Product Imp Save")
                    Exit Sub

                End Try

            End Using

        End Using


    End Sub


    ''' <summary>
    ''' Same as SaveGroupViaImport, but for BrandMaster; a failure here is likewise only logged.
    ''' </summary>
    Private Sub SaveBrandViaImport(ByVal brand As String)

        Dim _strGroupAdd As String = String.Empty

        _strGroupAdd += "INSERT INTO BrandMaster (BrandName, CreatedBy, CreatedOn) "
        _strGroupAdd += "VALUES (@BrandName, @CreatedBy, @CreatedOn)"

        Using _conn As New SqlCeConnection(connString)

            _conn.Open()
            Dim myTrans As SqlCeTransaction
            myTrans = _conn.BeginTransaction()

            Using cmd As New SqlCeCommand

                With cmd
                    .Transaction = myTrans
                    .Connection = _conn
                    .CommandType = CommandType.Text
                    .CommandText = _strGroupAdd

                    With .Parameters

                        .AddWithValue("@BrandName", brand)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                    End With

                End With

                Try

                    cmd.ExecuteNonQuery()
                    myTrans.Commit(CommitMode.Immediate)
                    _conn.Close()
                    DatabaseLogging.LogEvent(String.Format("Brand '{0}' imported successfully", brand), "User", "Product Import Save")

                Catch ex As Exception

                    Try
                        myTrans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Prd Imp Save RB 1")
                        Exit Sub

                    End Try

                    If con.State = ConnectionState.Open Then con.Close()

                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Prd Imp Save 1")
                    Exit Sub

                End Try

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Runs on the UI thread while ImportWorker runs, copying its status text and counters onto the
    ''' progress panel.
    ''' </summary>
    Private Sub ImportTimer_Tick(sender As Object, e As EventArgs) Handles ImportTimer.Tick
        ImportStatusLabel.Text = strImportStatus
        SkippedCountLabel.Text = intstatusskipped.ToString
        UpdatedCountLabel.Text = intstatusupdated.ToString
        AddedCountLabel.Text = intstatusadded.ToString

    End Sub

    Private Sub ImportProductForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadGridWorker.IsBusy = True Or ImportWorker.IsBusy = True Then Exit Sub
        dt = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' While a worker runs, the close is cancelled and the form disabled. IsFormClosing tells that
    ''' worker's completion handler to close the form once the work ends. Neither DoWork handler
    ''' checks CancellationPending, so the close takes effect only when the current read or import
    ''' has finished.
    ''' </summary>
    Private Sub ImportProductForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LoadGridWorker.IsBusy = True Or ImportWorker.IsBusy = True Then
            IsFormClosing = True


            If LoadGridWorker.IsBusy = True Then

                LoadGridWorker.CancelAsync()

                e.Cancel = True
                Me.Enabled = False
            ElseIf ImportWorker.IsBusy = True Then

                ImportWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False

            End If


        End If
    End Sub

End Class
