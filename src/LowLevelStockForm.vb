''' <summary>
''' Lists products whose stock has fallen to or below their reorder level, and lets the user print,
''' email or export that list as a PDF or Excel file. Load checks the view right, builds the two
''' result tables and starts a background worker. The worker reads products and all stock movements,
''' sums each product's movements into a balance, and fills both tables. The completion handler
''' binds the grid, or shows an empty-state image. The export handlers read the serial-numbered
''' table, and a pending close waits for the worker to finish before the form really closes.
''' </summary>
Public Class LowLevelStockForm

    Dim sqlconstring As String = BillingData.GetConnectionString()
    Dim sqlconn As New SqlServerCe.SqlCeConnection(sqlconstring)
    Dim DtReorderList As New DataTable
    ''' <summary>
    ''' Set when the user closes the form while the worker runs, so the completion handler knows to
    ''' finish that close instead of showing results.
    ''' </summary>
    Dim IsFormClosing As Boolean = False
    ''' <summary>
    ''' Grid data source with code, name, limit and balance columns, all as formatted strings. The
    ''' worker appends to it and never clears it.
    ''' </summary>
    Friend DtReorderListReordered As New DataTable
    ''' <summary>
    ''' Print and export copy of the results, with generic columns Col1 to Col5 holding serial
    ''' number, name, code, limit and balance in that order. Its column order differs from the grid
    ''' table, with name before code.
    ''' </summary>
    Dim DtReorderListReorderedHTML As New DataTable
    ''' <summary>
    ''' Set only by the Shown handler, and checked by all four export handlers, which then return
    ''' without any message.
    ''' </summary>
    Dim IsLiteUser As Boolean = False
    Dim DtCompanyDetails As New DataTable
    Dim filePath As String = String.Empty

    ''' <summary>
    ''' Returns before any table is built when the view right is missing, so the worker never starts
    ''' for a denied user.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If UserRights.IsAllowed("low_level_stock_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Close()
            Exit Sub
        End If

        ' The grid's columns are defined on the form, so generated columns must be turned off
        ' before the table is bound.
        Me.ProductGrid.AutoGenerateColumns = False
        InitializeReorderListColumns()
        InitializeReorderedListDataTable()
        LoadStockReport()

    End Sub

    Private Sub InitializeReorderedListDataTable()
        DtReorderListReorderedHTML.Columns.Add("Col1", GetType(System.String))
        DtReorderListReorderedHTML.Columns.Add("Col2", GetType(System.String))
        DtReorderListReorderedHTML.Columns.Add("Col3", GetType(System.String))
        DtReorderListReorderedHTML.Columns.Add("Col4", GetType(System.String))
        DtReorderListReorderedHTML.Columns.Add("Col5", GetType(System.String))
    End Sub

    Private Sub InitializeReorderListColumns()
        DtReorderListReordered.Columns.Add("ProductCode", GetType(System.String))
        DtReorderListReordered.Columns.Add("ProductName", GetType(System.String))
        DtReorderListReordered.Columns.Add("Limit", GetType(System.String))
        DtReorderListReordered.Columns.Add("Balance", GetType(System.String))
    End Sub

    ''' <summary>
    ''' Hides the grid and shows the loading image until the completion handler decides which of the
    ''' two to show.
    ''' </summary>
    Public Sub LoadStockReport()
        ' A second run while the first is active would raise an error from the worker, so the
        ' request is refused with a message instead.
        If LoadWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ProductGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on a background thread and touches no controls. It reads all products and all movements
    ''' into lists first, then matches them in memory.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork

        Dim Dt As New List(Of ReorderProduct)
        Dim tmp As String = String.Empty
        Dim tmpcode As String = String.Empty
        ' Only live, non-internal rows of type Product that have a reorder level are read, so
        ' products without a level never appear in the report.
        Dim Query As String = "Select Id, ProductName, ReorderingLevel, ProductCode from ProductMaster where Type = @Type and Deleted = 0 and InternalProduct = 0 and Not ReorderingLevel is null Order By Id ASC"

        Using L_Conn As New SqlServerCe.SqlCeConnection(sqlconstring)
            L_Conn.Open()
            Using L_Sqlcm As New SqlServerCe.SqlCeCommand(Query, L_Conn)
                L_Sqlcm.Parameters.AddWithValue("Type", "Product")
                Using L_Dr As SqlServerCe.SqlCeDataReader = L_Sqlcm.ExecuteReader
                    While L_Dr.Read
                        If L_Dr("ReorderingLevel") IsNot DBNull.Value Then
                            tmp = L_Dr("ReorderingLevel").ToString
                        Else
                            tmp = ""
                        End If
                        If L_Dr("ProductCode") IsNot DBNull.Value Then
                            tmpcode = L_Dr("ProductCode").ToString
                        Else
                            ' A missing product code falls back to zero, which is stored in the
                            ' string property as the text "0".
                            tmpcode = 0
                        End If

                        Dim Rc As New ReorderProduct
                        Rc.Id = L_Dr("Id").ToString
                        Rc.ProductName = L_Dr("ProductName").ToString
                        Rc.ProductCode = tmpcode
                        Rc.ReorderLimit = tmp
                        Dt.Add(Rc)
                    End While
                End Using
            End Using
        End Using

        ' Every non-deleted movement row is loaded once. The descending order has no effect
        ' because the quantities are only summed.
        Dim BalanceList As New List(Of StockMovement)

        Dim Cr1 As Decimal = Nothing
        Dim Dr1 As Decimal = Nothing
        Query = "Select ItemId, DrQty, CrQty from ItemRegister WHERE Deleted = 0 ORDER BY Id DESC"
        Using L_Conn As New SqlServerCe.SqlCeConnection(sqlconstring)
            L_Conn.Open()
            Using L_Sqlcm As New SqlServerCe.SqlCeCommand(Query, L_Conn)
                Using L_Dr As SqlServerCe.SqlCeDataReader = L_Sqlcm.ExecuteReader
                    While L_Dr.Read
                        If L_Dr("DrQty") IsNot DBNull.Value Then
                            ' Val reads the leading number of the value's text and gives 0 when
                            ' there is none, so malformed quantities count as zero.
                            Dr1 = Val(L_Dr("DrQty"))
                        Else
                            Dr1 = 0
                        End If
                        If L_Dr("CrQty") IsNot DBNull.Value Then
                            Cr1 = Val(L_Dr("CrQty"))
                        Else
                            Cr1 = 0
                        End If
                        Dim Rc As New StockMovement
                        Rc.ItemId = L_Dr("ItemId").ToString
                        Rc.DebitQuantity = Dr1
                        Rc.CreditQuantity = Cr1
                        BalanceList.Add(Rc)
                    End While
                End Using
            End Using
        End Using

        Dim TotalDrQty As Decimal = Nothing
        Dim TotalCrQty As Decimal = Nothing
        Dim TotalBalance As Decimal = Nothing

        ' Each product scans the whole movement list, so the work grows with products times
        ' movements. The totals are reset for each product so sums never carry over.
        For Each Ip In Dt
            TotalDrQty = 0
            TotalCrQty = 0

            For Each I In BalanceList
                If I.ItemId = Ip.Id Then
                    TotalDrQty += I.DebitQuantity
                    TotalCrQty += I.CreditQuantity
                End If
            Next

            ' Credits add stock and debits remove it. For example, credits of 50 and 30 against a
            ' debit of 72 give a balance of 8.
            TotalBalance = TotalCrQty - TotalDrQty

            ' Equality counts as low stock. With a limit of 10 and a balance of 8, the product is
            ' listed, and it would still be listed at a balance of exactly 10. A limit that Val
            ' cannot read becomes 0, so such a product is listed only when its balance is zero or
            ' negative.
            If Val(Ip.ReorderLimit) >= TotalBalance Then
                DtReorderListReordered.Rows.Add(Ip.ProductCode, Ip.ProductName, AppUtilities.FormatAmount(Val(Ip.ReorderLimit)), AppUtilities.FormatAmount(TotalBalance))
            End If

        Next

        Dim SerialNo As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim ItemCode As String = String.Empty
        Dim Balance As String = String.Empty
        Dim Limit As String = String.Empty

        ' Only the print table is cleared here. It is rebuilt from the grid table so its serial
        ' numbers start at 1 and follow the grid's row order.
        DtReorderListReorderedHTML.Clear()

        Dim I1 As Integer = 1

        For Each R As DataRow In DtReorderListReordered.Rows

            SerialNo = I1
            ItemName = R.Item("ProductName").ToString
            ItemCode = R.Item("ProductCode").ToString
            Balance = R.Item("Balance").ToString
            Limit = R.Item("Limit").ToString

            DtReorderListReorderedHTML.Rows.Add(SerialNo, ItemName, ItemCode, Limit, Balance)
            I1 += 1
        Next

    End Sub

    ''' <summary>
    ''' Runs back on the UI thread after DoWork returns or throws.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' Closes the form that FormClosing cancelled earlier. The worker is no longer busy, so
        ' this second close goes through.
        If IsFormClosing = True Then
            Me.Close()
            IsFormClosing = False
            Exit Sub
        End If

        LoadingImage.Visible = False
        ' On failure the grid stays hidden from LoadStockReport and only a generic error is shown.
        If e.Error IsNot Nothing Then
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If DtReorderListReordered.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ProductGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ProductGrid.Visible = True
        End If

        ProductGrid.RowTemplate.Height = 35
        ' The grid is bound only after the worker has finished, so the grid is never bound while
        ' the worker is still adding rows.
        ProductGrid.DataSource = DtReorderListReordered
        ProductGrid.ClearSelection()

    End Sub

    ''' <summary>
    ''' Writes the 1-based display position into the first cell of each row before painting it. The
    ''' value is written only when it differs, because writing the same value again would mark the
    ''' cell for repaint again.
    ''' </summary>
    Private Sub ProductGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ProductGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ProductGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ProductGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub frmreportcriticallevel_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmreportcriticallevel_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        DtReorderList = Nothing
    End Sub

    ''' <summary>
    ''' DoWork never reads CancellationPending, so CancelAsync does not cut the run short. The close
    ''' is held back and the form is disabled until the completion handler closes it.
    ''' </summary>
    Private Sub frmreportcriticallevel_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LoadWorker.IsBusy = True Then
            IsFormClosing = True 'Set the pending dispose flag to TRUE
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync() 'Cancel the asynchronous operation
                e.Cancel = True 'Don't close the form
                Me.Enabled = False 'Disable the form (Ex. a Progress Window may be displayed)
            End If
        End If
    End Sub

    Private Sub ExportPDF() Handles PdfButton.Click

        If IsLiteUser = True Then Exit Sub

        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            PrintData("EXPORT")
        End If
    End Sub

    Private Sub Print() Handles PrintButton.Click

        If IsLiteUser = True Then Exit Sub

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            PrintData("PRINT")
        End If
    End Sub

    Private Sub EmailPDF() Handles EmailButton.Click

        If IsLiteUser = True Then Exit Sub

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            PrintData("EMAIL")
        End If
    End Sub

    ''' <summary>
    ''' Mode is handed unchanged to the shared report handler. This form checks it only to decide
    ''' that a success message belongs to EXPORT.
    ''' </summary>
    Private Sub PrintData(Mode As String)

        ' Checks the print table, which is filled only by a completed worker run, so printing
        ' before loading finishes is refused.
        If DtReorderListReorderedHTML.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Company header rows for the report. The blank argument is passed as given.
        DtCompanyDetails = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor
        Dim lr As Microsoft.Reporting.WinForms.LocalReport = New Microsoft.Reporting.WinForms.LocalReport

        Try

            ' The data source names must match the datasets defined in the embedded report, or the
            ' report cannot bind its data.
            lr.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", DtCompanyDetails))
            lr.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", DtReorderListReorderedHTML))

            lr.ReportEmbeddedResource = "BillSoft.rptstocklowlevelstock.rdlc"

            Dim tmppath As String = String.Empty
            ' The shared temp folder is deleted and recreated on every call, so only the current
            ' PDF ever sits in it.
            tmppath = IO.Path.Combine(IO.Path.GetTempPath(), "BillSoft")
            If Not IO.Directory.Exists(tmppath) Then
                IO.Directory.CreateDirectory(tmppath)
            Else
                IO.Directory.Delete(tmppath, True)
                IO.Directory.CreateDirectory(tmppath)
            End If
            Dim filename As String = "Low_Level_Stocks.pdf"
            filePath = tmppath & "\" & filename
            ' The handler returns a status string. Only SUCCESS and INVALID get a reaction here,
            ' and any other value passes without a message.
            Dim result As String = InvoicePrinter2.HandleReportAction(Mode, tmppath, filename, filePath, lr, "", "")

            lr.Dispose()

            Me.Cursor = Cursors.Default

            If result = "SUCCESS" Then
                If Mode = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            lr.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the workbook in memory from the print table and writes it to disk only after the user
    ''' picks a file name.
    ''' </summary>
    Private Sub ExportToExcel() Handles ExcelButton.Click

        If IsLiteUser = True Then Exit Sub

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim pck As New OfficeOpenXml.ExcelPackage()
                Dim ws As OfficeOpenXml.ExcelWorksheet = Nothing
                ws = pck.Workbook.Worksheets.Add("Low Level Stocks")
                ' Loads the header row and the data from A1. The generic header text is then
                ' overwritten by the captions set below.
                ws.Cells("A1").LoadFromDataTable(DtReorderListReorderedHTML, True)
                ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                ws.Column(1).Width = 15
                ws.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                ws.Column(2).Width = 40
                ws.Column(3).Width = 20
                ws.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                ws.Column(4).Width = 20
                ws.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                ws.Column(5).Width = 20
                ws.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

                ws.Cells("A1").Value = "SNo."
                ws.Cells("B1").Value = "Item Name"
                ws.Cells("C1").Value = "Item Code"
                ws.Cells("D1").Value = "Reorder Limit"
                ws.Cells("E1").Value = "Current Stock"

                ' XFD is the last column Excel allows, so the header style spans the whole first
                ' row.
                With ws.Cells("A1:XFD1")
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With

                Dim FileDialog As SaveFileDialog = New SaveFileDialog
                FileDialog.FileName = "Low_Level_Stocks"
                FileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                FileDialog.FilterIndex = 1
                If FileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file is created and closed before the bytes are written, so an existing
                    ' file is replaced by the new workbook.
                    IO.File.Create(FileDialog.FileName).Close()
                    IO.File.WriteAllBytes(FileDialog.FileName, pck.GetAsByteArray)
                    Me.Cursor = Cursors.Default
                    ' Opens the saved workbook with the program the system associates with the
                    ' file type.
                    Process.Start(FileDialog.FileName)
                End If

                Me.Cursor = Cursors.Default

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Shown runs after Load, so the worker may already be loading when the limits are applied. In
    ''' admin mode without the report.export role, the grid can no longer be copied, and the export
    ''' buttons get tooltips but do nothing.
    ''' </summary>
    Private Sub frmreportcriticallevel_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ProductGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ProductGrid.MultiSelect = False
                ProductGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                IsLiteUser = True
                ToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' One stock movement row, with its item id kept as text so it can be compared with the product
    ''' id string during matching.
    ''' </summary>
    Public Class StockMovement
        Private _ItemId As String
        Private _DebitQuantity As Decimal
        Private _CreditQuantity As Decimal

        Friend Property ItemId() As String
            Get
                Return _ItemId
            End Get
            Set(ByVal Value As String)
                _ItemId = Value
            End Set
        End Property

        Friend Property DebitQuantity() As Decimal
            Get
                Return _DebitQuantity
            End Get
            Set(ByVal Value As Decimal)
                _DebitQuantity = Value
            End Set
        End Property

        Friend Property CreditQuantity() As Decimal
            Get
                Return _CreditQuantity
            End Get
            Set(ByVal Value As Decimal)
                _CreditQuantity = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One candidate product. Its reorder limit stays as text until Val reads it in the low-stock
    ''' comparison.
    ''' </summary>
    Public Class ReorderProduct
        Private _Id As String
        Private _ProductName As String
        Private _ReorderLimit As String
        Private _ProductCode As String

        Friend Property Id() As String
            Get
                Return _Id
            End Get
            Set(ByVal Value As String)
                _Id = Value
            End Set
        End Property

        Friend Property ProductName() As String
            Get
                Return _ProductName
            End Get
            Set(ByVal Value As String)
                _ProductName = Value
            End Set
        End Property

        Friend Property ReorderLimit() As String
            Get
                Return _ReorderLimit
            End Get
            Set(ByVal Value As String)
                _ReorderLimit = Value
            End Set
        End Property

        Friend Property ProductCode() As String
            Get
                Return _ProductCode
            End Get
            Set(ByVal Value As String)
                _ProductCode = Value
            End Set
        End Property

    End Class

End Class
