' Lets the user pick one in-stock serial number of a product and passes its serial, IMEI values
' and prices back through the form's Friend fields. On load, the product id is looked up and a
' BackgroundWorker fills the shared table dt off the UI thread. The completion handler then binds
' dt to the grid, or cancels the dialog when dt is empty. A double-click or Enter copies the
' chosen row into the fields and calls GetDefaultRates, which fills any blank price from the
' product price list or ProductMaster before the dialog returns OK.
Imports System.Data.SqlServerCe
Imports System.Globalization


Public Class AvailableSerialNumbersForm

    Dim ConString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Only GetDefaultRates uses this shared connection, on the UI thread; the background load
    ''' opens a connection of its own for each run.
    ''' </summary>
    Dim con As New SqlCeConnection(ConString)
    ''' <summary>
    ''' Written by the worker and read by the completion handler, so it is only safe to bind once
    ''' RunWorkerCompleted has fired.
    ''' </summary>
    Dim dt As New DataTable

    ''' <summary>
    ''' Set when the user closes the form while a load is running, so that the completion handler
    ''' can finish the close.
    ''' </summary>
    Dim ClosingForm As Boolean = False

    ''' <summary>
    ''' _productCode, _priceLevel and _gstType are read here but never assigned, so the caller sets
    ''' them before showing the form; the other fields carry the chosen row back out.
    ''' </summary>
    Friend _productCode As String = String.Empty
    Friend _priceLevel As String = String.Empty
    Friend _productId As String = String.Empty
    Friend _salePrice As String = String.Empty
    Friend _mrp As String = String.Empty
    Friend _minSalePrice As String = String.Empty
    Friend _selectedSerialNo As String = String.Empty
    Friend _gstType As String = String.Empty
    Friend _selectedImei1 As String = String.Empty
    Friend _selectedImei2 As String = String.Empty

    Public Sub New()
        InitializeComponent()
        ' Each RunWorkerAsync call runs LoadWorker_DoWork through this handler.
        AddHandler LoadWorker.DoWork, AddressOf LoadWorker_DoWork
    End Sub

    Private Sub AvailableSerialNumbersForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        SerialGrid.AutoGenerateColumns = False
        Me.Text = _productCode & " - " & "Available Serial Numbers"
        ' The no-records image starts out showing, and LoadSerialNumbers swaps it for the loading
        ' image at once.
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        SerialGrid.Visible = False
        LoadSerialNumbers()

    End Sub

    Public Sub LoadSerialNumbers()

        If Not LoadWorker.IsBusy Then
            ' The id is resolved on the UI thread before the worker starts, because DoWork reads
            ' _productId when building its query.
            _productId = BillingData.GetProductIdByName(_productCode)
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            SerialGrid.Visible = False
            LoadWorker.RunWorkerAsync()
        Else
            ' A second request while a load is running is refused instead of queued.
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub


    ''' <summary>
    ''' Fills dt with the product's serials taken into stock by a purchase or a stock adjustment
    ''' credit, neither taken out again (purchase return or stock adjustment debit) nor sold.
    ''' Price level 1 and 2 show the second and third sale price.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Any other level, including an empty one, keeps the first sale price.
        Dim priceColumn As String = "SalePrice"
        Select Case _priceLevel
            Case "1"
                priceColumn = "SalePrice2"
            Case "2"
                priceColumn = "SalePrice3"
        End Select
        ' Whichever price column is chosen, it is aliased to SalePrice, so the grid binding stays
        ' the same. The inner query's IS NOT NULL filter matters: one NULL in a NOT IN list would
        ' make the outer query return no rows. Order By Id Desc lists the newest entries first.
        Dim sel As String = "Select SerialNo, IMEI1, IMEI2, " & priceColumn & " as SalePrice, MinSalePrice, MRP from StockSerials where ProductId = @ProductId and Deleted = 0 and (AccountType = 'PURCHASE' OR AccountType = 'STOCK ADJUSTMENT CREDIT') and SerialNo not in (Select SerialNo from StockSerials where ProductId = @ProductId and Deleted = 0 and SerialNo IS NOT NULL and (AccountType = 'PURCHASE RETURN' OR AccountType = 'STOCK ADJUSTMENT DEBIT')) Order By Id Desc"
        Using conn As New SqlCeConnection(ConString)
            Using cmd As New SqlCeCommand(sel, conn)
                cmd.Parameters.AddWithValue("ProductId", _productId)
                Using da As New SqlCeDataAdapter(cmd)
                    ' A fresh table for each run keeps rows from an earlier load from being merged
                    ' in.
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using
        ' The loop runs backwards because RemoveAt shifts the later rows down. With three rows,
        ' removing index 1 leaves index 0 still to be checked and still correct.
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            If BillingData.IsSerialSold(dt.Rows(i)("SerialNo").ToString) Then dt.Rows.RemoveAt(i)
        Next
    End Sub

    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' BackgroundWorker clears IsBusy before raising this event, so FormClosing lets this
        ' second Close through. Binding the grid is skipped.
        If ClosingForm = True Then
            Me.Close()
            ClosingForm = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            SerialGrid.Visible = False
            ' With no rows, the Cancel result tells the caller that nothing was chosen, and it
            ' closes the form when it is shown as a dialog.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Else
            NoRecordsImage.Visible = False
            SerialGrid.Visible = True
            Me.Opacity = 100
        End If

        ' Columns 3 to 5 hold the sale price, minimum sale price and MRP, which are formatted with
        ' Indian number grouping.
        SerialGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        SerialGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        SerialGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        SerialGrid.RowTemplate.Height = 35
        ' The row height is set before binding so that the new rows take it.
        SerialGrid.DataSource = dt
        ' Without this call the first row would look selected, as if already chosen.
        SerialGrid.ClearSelection()

    End Sub

    Private Sub SerialGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles SerialGrid.CellDoubleClick

        ' A double-click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then


            ' Cells 0 to 5 are read as serial, IMEI1, IMEI2, sale price, minimum sale price and
            ' MRP. A DBNull cell gives an empty string, which leaves the field at its earlier
            ' value.
            If SerialGrid.Rows(e.RowIndex).Cells(0).Value.ToString <> "" Then
                _selectedSerialNo = SerialGrid.Rows(e.RowIndex).Cells(0).Value.ToString
            End If
            If SerialGrid.Rows(e.RowIndex).Cells(1).Value.ToString <> "" Then
                _selectedImei1 = SerialGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            End If
            If SerialGrid.Rows(e.RowIndex).Cells(2).Value.ToString <> "" Then
                _selectedImei2 = SerialGrid.Rows(e.RowIndex).Cells(2).Value.ToString
            End If
            If SerialGrid.Rows(e.RowIndex).Cells(3).Value.ToString <> "" Then
                _salePrice = SerialGrid.Rows(e.RowIndex).Cells(3).Value.ToString
            End If
            If SerialGrid.Rows(e.RowIndex).Cells(4).Value.ToString <> "" Then
                _minSalePrice = SerialGrid.Rows(e.RowIndex).Cells(4).Value.ToString
            End If
            If SerialGrid.Rows(e.RowIndex).Cells(5).Value.ToString <> "" Then
                _mrp = SerialGrid.Rows(e.RowIndex).Cells(5).Value.ToString
            End If

            ' The prices must be converted and completed before the result is set, because the
            ' caller reads them once the dialog closes.
            GetDefaultRates()

            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If
    End Sub


    ''' <summary>
    ''' Enter does the same as a double-click, for the row of the current cell.
    ''' </summary>
    Private Sub SerialGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles SerialGrid.KeyDown

        Dim RowIndex As Integer = SerialGrid.CurrentCell.RowIndex

        If e.KeyCode = Keys.Enter Then
            If SerialGrid.Rows(RowIndex).Cells(0).Value.ToString <> "" Then
                _selectedSerialNo = SerialGrid.Rows(RowIndex).Cells(0).Value.ToString
            End If
            If SerialGrid.Rows(RowIndex).Cells(1).Value.ToString <> "" Then
                _selectedImei1 = SerialGrid.Rows(RowIndex).Cells(1).Value.ToString
            End If
            If SerialGrid.Rows(RowIndex).Cells(2).Value.ToString <> "" Then
                _selectedImei2 = SerialGrid.Rows(RowIndex).Cells(2).Value.ToString
            End If
            If SerialGrid.Rows(RowIndex).Cells(3).Value.ToString <> "" Then
                _salePrice = SerialGrid.Rows(RowIndex).Cells(3).Value.ToString
            End If
            If SerialGrid.Rows(RowIndex).Cells(4).Value.ToString <> "" Then
                _minSalePrice = SerialGrid.Rows(RowIndex).Cells(4).Value.ToString
            End If
            If SerialGrid.Rows(RowIndex).Cells(5).Value.ToString <> "" Then
                _mrp = SerialGrid.Rows(RowIndex).Cells(5).Value.ToString
            End If

            GetDefaultRates()

            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub AvailableSerialNumbersForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' A close during a load is put off: it is cancelled now and repeated by the completion
        ' handler. Disabling the form blocks further input while the load finishes.
        If LoadWorker.IsBusy Then
            ClosingForm = True
            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the chosen prices into the amounts used for the sale and fills any that are blank.
    ''' When GST applies and sale prices include tax, the sale and minimum prices have the tax taken
    ''' out. Blanks are filled first from the product price list, then from ProductMaster. MRP is
    ''' never tax-adjusted.
    ''' </summary>
    Private Sub GetDefaultRates()

        If _salePrice <> String.Empty Then
            ' Non GST and Bill of Supply carry no tax, and a tax-exclusive setting means the
            ' stored price has no tax in it, so both are only formatted.
            If _gstType = "Non GST" OrElse _gstType = "Bill of Supply" Then
                _salePrice = AppUtilities.FormatAmount(Val(_salePrice))
            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                _salePrice = AppUtilities.FormatAmount(Val(_salePrice))
            Else
                ' The third element is read as a tax percentage. When it is blank, the price is
                ' only formatted.
                Dim str() As String = BillingData.GetProductTaxRatesByName(_productCode)
                Dim Tax As String = str(2)
                If Tax <> "" Then
                    ' With a tax of 18, TaxRate becomes 1.18, so a price of 1180 becomes 1000.00
                    ' before tax.
                    Dim TaxRate As Decimal = CDec(Tax) / 100
                    TaxRate = TaxRate + 1
                    Dim CalRate As Decimal = CDec(Val(_salePrice)) / TaxRate
                    _salePrice = AppUtilities.FormatAmount(Format(CalRate, "0.00"))
                Else
                    _salePrice = AppUtilities.FormatAmount(Val(_salePrice))
                End If
            End If
        End If

        If _minSalePrice <> String.Empty Then
            If _gstType = "Non GST" OrElse _gstType = "Bill of Supply" Then
                _minSalePrice = AppUtilities.FormatAmount(Val(_minSalePrice))
            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                _minSalePrice = AppUtilities.FormatAmount(Val(_minSalePrice))
            Else
                Dim str() As String = BillingData.GetProductTaxRatesByName(_productCode)
                Dim Tax As String = str(2)
                If Tax <> "" Then
                    Dim TaxRate As Decimal = CDec(Tax) / 100
                    TaxRate = TaxRate + 1
                    Dim CalRate As Decimal = CDec(Val(_minSalePrice)) / TaxRate
                    _minSalePrice = AppUtilities.FormatAmount(Format(CalRate, "0.00"))
                Else
                    _minSalePrice = AppUtilities.FormatAmount(Val(_minSalePrice))
                End If
            End If
        End If

        If _salePrice = "" Then
            _salePrice = String.Empty
        End If

        If _minSalePrice = "" Then
            _minSalePrice = String.Empty
        End If

        If _mrp = "" Then
            _mrp = String.Empty
        End If

        ' The fallback lookups run only when at least one of the three values is still blank, and
        ' they never overwrite a value already set.
        If _salePrice = String.Empty OrElse _minSalePrice = String.Empty OrElse _mrp = String.Empty Then
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim units As String() = BillingData.GetProductPrices(_productId)
                ' The price list is used only when it has a base sale price (element 2). Elements
                ' 0 and 1 give the MRP and the minimum price. Elements 3 and 4 are the sale prices
                ' for levels 1 and 2.
                If units(2) <> String.Empty Then
                    If units(0) <> String.Empty AndAlso _mrp = String.Empty Then
                        _mrp = units(0)
                    End If
                    If units(1) <> String.Empty AndAlso _minSalePrice = String.Empty Then
                        _minSalePrice = units(1)
                    End If
                    If _salePrice = String.Empty Then
                        Select Case _priceLevel
                            Case 1
                                ' Price list values are taken as they are, with no tax step,
                                ' unlike the ProductMaster values below.
                                _salePrice = units(3)
                            Case 2
                                _salePrice = units(4)
                            Case Else
                                _salePrice = units(2)
                        End Select
                    End If
                End If
            End If
            ' The ProductMaster lookup runs even if the price list filled every blank, but then it
            ' changes nothing.
            con.Open()
            ' Only an active, non-deleted, non-internal product matches. With no match, the blanks
            ' stay blank.
            Dim sel As String = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IgstRate from ProductMaster where InternalProduct = 0 and Id = @ProductId and Deleted = 0 and Status = 1"
            Dim cmd As New SqlCeCommand(sel, con)
            cmd.Parameters.AddWithValue("ProductId", _productId)
            Dim dr As SqlCeDataReader = cmd.ExecuteReader
            If dr.Read = True Then
                If _salePrice = String.Empty Then
                    Select Case _priceLevel
                        Case 1
                            If dr("SalePrice2") IsNot DBNull.Value Then _salePrice = dr("SalePrice2").ToString
                        Case 2
                            If dr("SalePrice3") IsNot DBNull.Value Then _salePrice = dr("SalePrice3").ToString
                        Case Else
                            If dr("SalePrice") IsNot DBNull.Value Then _salePrice = dr("SalePrice").ToString
                    End Select
                    ' Master prices go through the same tax step as the grid prices above.
                    If _salePrice <> String.Empty Then
                        If _gstType = "Non GST" OrElse _gstType = "Bill of Supply" Then
                            _salePrice = AppUtilities.FormatAmount(Val(_salePrice))
                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                            _salePrice = AppUtilities.FormatAmount(Val(_salePrice))
                        Else
                            Dim str() As String = BillingData.GetProductTaxRatesByName(_productCode)
                            Dim Tax As String = str(2)
                            If Tax <> "" Then
                                Dim TaxRate As Decimal = CDec(Tax) / 100
                                TaxRate = TaxRate + 1
                                Dim CalRate As Decimal = CDec(Val(_salePrice)) / TaxRate
                                _salePrice = AppUtilities.FormatAmount(Format(CalRate, "0.00"))
                            Else
                                _salePrice = AppUtilities.FormatAmount(Val(_salePrice))
                            End If
                        End If
                    End If
                End If
                If _minSalePrice = String.Empty Then
                    If dr("MinSalePrice") IsNot DBNull.Value Then _minSalePrice = dr("MinSalePrice").ToString
                    If _minSalePrice <> String.Empty Then
                        If _gstType = "Non GST" OrElse _gstType = "Bill of Supply" Then
                            _minSalePrice = AppUtilities.FormatAmount(Val(_minSalePrice))
                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                            _minSalePrice = AppUtilities.FormatAmount(Val(_minSalePrice))
                        Else
                            Dim str() As String = BillingData.GetProductTaxRatesByName(_productCode)
                            Dim Tax As String = str(2)
                            If Tax <> "" Then
                                Dim TaxRate As Decimal = CDec(Tax) / 100
                                TaxRate = TaxRate + 1
                                Dim CalRate As Decimal = CDec(Val(_minSalePrice)) / TaxRate
                                _minSalePrice = AppUtilities.FormatAmount(Format(CalRate, "0.00"))
                            Else
                                _minSalePrice = AppUtilities.FormatAmount(Val(_minSalePrice))
                            End If
                        End If
                    End If
                End If
                ' MRP is copied without conversion, matching how the grid MRP is handled.
                If _mrp = String.Empty AndAlso dr("MRP") IsNot DBNull.Value Then
                    _mrp = dr("MRP").ToString
                End If
            End If
            ' The reader is closed before the shared connection, leaving con closed for the next
            ' call.
            dr.Close()
            con.Close()
        End If

    End Sub

End Class
