' Shows the purchase bills that include one chosen product within a date range, and exports them
' to Excel. The search button and reset button set the product and dates, then StartSearch runs
' the query on a BackgroundWorker. DoWork fills the shared data table, RunWorkerCompleted shows it
' in the grid, and the export link writes that same table to a file. If the form is closed
' mid-search, the close is held back until the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class ProductwisePurchasesReport

    Private connectionstringCompact As String = BillingData.GetConnectionString()

    Private connectionCompact As SqlCeConnection = New SqlCeConnection(connectionstringCompact)

    ''' <summary>
    ''' Replaced on each search by DoWork on the worker thread, then read on the UI thread by
    ''' RunWorkerCompleted and by the export.
    ''' </summary>
    Private data As DataTable = New DataTable()
    ''' <summary>
    ''' Set when a close arrives during a search, so that RunWorkerCompleted closes the form instead
    ''' of showing results.
    ''' </summary>
    Dim disposeform As Boolean = False

    ''' <summary>
    ''' Resolved on the UI thread in StartSearch so that DoWork never reads the combo box.
    ''' </summary>
    Dim ProductId As String = String.Empty


    ''' <summary>
    ''' Stored with the time stripped by .Date, so a picker value at 15:40 becomes 00:00 of that
    ''' day.
    ''' </summary>
    Dim FromDate As DateTime
    Dim ToDate As DateTime


    Public Sub New()
        InitializeComponent()
        ' The export handler is wired here by AddHandler, not by a Handles clause.
        AddHandler ExportLink.LinkClicked, AddressOf ExportLink_LinkClicked
    End Sub


    Private Sub ProductwisePurchasesReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now

        FromDate = FromDatePicker.Value.Date
        ToDate = UptoDatePicker.Value.Date


        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        ' The product list is bound only after the empty-results view is set, so the form opens
        ' without running a search.
        Formload()
    End Sub


    Private Sub Formload()

        ProductComboBox.DataSource = BillingData.LoadLookupTable("product")
        ProductComboBox.ValueMember = "Id"
        ProductComboBox.DisplayMember = "ProductName"
        ' Clearing the text leaves no product chosen after binding.
        ProductComboBox.Text = ""

    End Sub


    Public Sub StartSearch()
        ' Only one search may run at a time, and a click during a search gets a message instead of
        ' a second query.
        If BackgroundSearch.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False

            ProductId = BillingData.GetProductIdByName(Trim(ProductComboBox.Text))

            ' Start the asynchronous operation.
            BackgroundSearch.RunWorkerAsync()

        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Runs off the UI thread, so it touches only fields and never controls. An exception thrown
    ''' here reaches RunWorkerCompleted as e.Error.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundSearch.DoWork

        Using connectionCompact As SqlCeConnection = New SqlCeConnection(connectionstringCompact)
            ' Returns one row for each purchase line of the product that is not deleted, joined to
            ' its supplier, with the newest purchase Id first.
            Using sqlCeCommand = New SqlCeCommand("SELECT P.PurchaseType, P.PBillNo, S.CompanyName, P.PurchaseDate, P.Remarks, P.SubTotal, P.CGST, P.SGST, P.IGST, P.DiscountAmt, P.ShippingAmt, P.RoundOff, P.TotalAmount from SupplierRegister S, ProductPurchases P LEFT OUTER JOIN PurchaseParticulars PP ON PP.PurchaseId = P.PurchaseId WHERE PP.ProductId = @ProductId and S.Id = P.SupplierId and P.Deleted = 0 and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and PP.Deleted = 0 Order By P.Id Desc", connectionCompact)

                sqlCeCommand.Parameters.AddWithValue("@ProductId", ProductId)
                sqlCeCommand.Parameters.AddWithValue("FromDate", FromDate)
                sqlCeCommand.Parameters.AddWithValue("ToDate", ToDate)

                Using sqlCeDataAdapter = New SqlCeDataAdapter(sqlCeCommand)
                    ' A new table is made on each run so the grid never shows rows from an earlier
                    ' search.
                    data = New DataTable()
                    sqlCeDataAdapter.Fill(data)
                End Using
            End Using
        End Using

    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' The close requested in FormClosing is repeated here. By now the worker is idle, so
        ' FormClosing lets it through.
        If disposeform = True Then
            Me.Close()
            disposeform = False
        Else
            LoadingImage.Visible = False

            If e.Error IsNot Nothing Then
                ResultsGrid.Visible = False
                ExportLink.Visible = False
                MessageBox.Show(e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If data.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
                ExportLink.Visible = False
            Else
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = True
                ExportLink.Visible = True
            End If


            ' These columns are indexed before DataSource is set, so the grid must already hold at
            ' least 13 columns. Amounts in them are formatted with Indian culture grouping.
            ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(8).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(9).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(10).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(12).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

            ResultsGrid.RowTemplate.Height = 35
            ResultsGrid.DataSource = data
            ResultsGrid.ClearSelection()
        End If
    End Sub

    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Writes the 1-based serial number into the first cell, so row index 0 shows 1. The
            ' Equals check skips the write when the value already matches, which avoids setting
            ' the cell on every repaint.
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        ' A name that does not match an existing product stops the search before any dates are
        ' read.
        If Not DatabaseChecks.ProductNameExists(Trim(ProductComboBox.Text)) Then
            MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ProductComboBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        ' The dates are read again at each search so that picker changes take effect.
        FromDate = FromDatePicker.Value.Date
        ToDate = UptoDatePicker.Value.Date

        StartSearch()
    End Sub

    Private Sub ProductwisePurchasesReport_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        ' Reset restores the form's opening defaults and then searches at once with an empty
        ' product name.
        ProductComboBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now

        FromDate = FromDatePicker.Value.Date
        ToDate = UptoDatePicker.Value.Date

        StartSearch()
    End Sub

    Private Sub ProductwisePurchasesReport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' While the worker is busy, the close is cancelled and the form is disabled to block
        ' further input until RunWorkerCompleted closes it.
        If BackgroundSearch.IsBusy = True Then
            disposeform = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the search results to the Excel file that the user names, the column names on the first row.
    ''' </summary>
    Private Sub ExportLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' The default file name joins the two search dates in dd_MM_yyyy form.
        Dim saveDialog As New SaveFileDialog With {.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*",
            .FileName = "Productwise_Purchases_" & Format(FromDate, "dd_MM_yyyy") & "_to_" & Format(ToDate, "dd_MM_yyyy")}
        If saveDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Using package As New OfficeOpenXml.ExcelPackage()
                Dim worksheet = package.Workbook.Worksheets.Add("Productwise Purchases")
                ' Writes the table as it stands after the last completed search, with the header
                ' row starting at A1.
                worksheet.Cells("A1").LoadFromDataTable(data, True)
                worksheet.Row(1).Style.Font.Bold = True
                package.SaveAs(New IO.FileInfo(saveDialog.FileName))
            End Using
        Catch ex As Exception
            ' Any failure while building or saving the file shows only a generic message.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
