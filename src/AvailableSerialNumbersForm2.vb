' Shows the serial numbers of one product that are still in stock, lets the user pick one, and
' returns that serial and its prices to the caller through Friend fields. The caller sets
' _productName, _priceTier and _taxType, then shows the form. Load calls LoadSerialNumbers, which
' resolves the product id and starts LoadWorker; LoadWorker_DoWork fills _serialTable in the
' background, and LoadWorker_RunWorkerCompleted binds the table to the grid, or sets Cancel if it
' is empty. A double-click or Enter copies the chosen row into the fields, ResolvePrices adjusts
' them and fills gaps from the price list or ProductMaster, and OK is returned. FormClosing holds
' off a close until the worker finishes, using _closePending.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class AvailableSerialNumbersForm2

    ''' <summary>
    ''' Read once when the form is built. DoWork opens its own connection from it, while _connection
    ''' is used only for the ProductMaster read in ResolvePrices.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    Private _connection As New SqlCeConnection(_connectionString)
    Private _serialTable As DataTable
    ''' <summary>
    ''' Set by FormClosing when a close is asked for during a load, and read by the completion
    ''' handler to finish that close.
    ''' </summary>
    Private _closePending As Boolean = False
    ''' <summary>
    ''' _productName, _priceTier and _taxType are inputs from the caller. _productId is filled by
    ''' LoadSerialNumbers. _selectedBatchNo, _salePrice, _minSalePrice and _mrp are outputs that
    ''' hold the chosen row's SerialNo and prices after ResolvePrices.
    ''' </summary>
    Friend _productName As String = String.Empty
    Friend _priceTier As String = String.Empty
    Friend _productId As String = String.Empty
    Friend _salePrice As String = String.Empty
    Friend _mrp As String = String.Empty
    Friend _minSalePrice As String = String.Empty
    Friend _selectedBatchNo As String = String.Empty
    Friend _taxType As String = String.Empty

    Public Sub New()
        InitializeComponent()
        ' DoWork is wired here rather than with Handles. Without it the worker would run nothing,
        ' and _serialTable would still be Nothing when the completion handler counts its rows.
        AddHandler LoadWorker.DoWork, AddressOf LoadWorker_DoWork
    End Sub

    ''' <summary>
    ''' Shows the no-records image until a load starts. Columns are not generated because the cell
    ''' handlers read columns 0 to 3 as serial, sale price, minimum sale price and MRP.
    ''' </summary>
    Private Sub AvailableSerialNumbersForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.SerialGrid.AutoGenerateColumns = False
        Me.Text = Me._productName + " - " + "Available Serial Numbers"
        Me.LoadingImage.Visible = False
        Me.NoRecordsImage.Visible = True
        Me.SerialGrid.Visible = False


        Me.LoadSerialNumbers()
    End Sub

    ''' <summary>
    ''' Starts a load only when the worker is idle, so a second request cannot overwrite
    ''' _serialTable during a fill. The product id is looked up here on the UI thread, so DoWork
    ''' reads a ready value.
    ''' </summary>
    Public Sub LoadSerialNumbers()
        If Not Me.LoadWorker.IsBusy Then
            Me._productId = BillingData.GetProductIdByName(Me._productName)
            Me.LoadingImage.Visible = True
            Me.NoRecordsImage.Visible = False
            Me.SerialGrid.Visible = False
            Me.LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Fills the serial table with the product's serials taken into stock by a purchase or a stock
    ''' adjustment credit, neither taken out again (purchase return or stock adjustment debit) nor
    ''' sold. Tier 1 and 2 show the second and third sale price.
    ''' </summary>
    Private Sub LoadWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' A tier of "1" uses SalePrice2 and "2" uses SalePrice3. Any other value, including an
        ' empty one, keeps SalePrice. The alias below keeps the result column named SalePrice, so
        ' the grid binding stays the same for every tier.
        Dim priceColumn As String = "SalePrice"
        Select Case Me._priceTier
            Case "1"
                priceColumn = "SalePrice2"
            Case "2"
                priceColumn = "SalePrice3"
        End Select
        ' The subquery drops serials that have a return or debit row. SerialNo IS NOT NULL is
        ' needed there because a NULL in a NOT IN list makes the whole test match no rows. Newest
        ' entries come first.
        Dim query As String = "Select SerialNo, " & priceColumn & " as SalePrice, MinSalePrice, MRP from StockSerials where ProductId = @ProductId and Deleted = 0 and (AccountType = 'PURCHASE' OR AccountType = 'STOCK ADJUSTMENT CREDIT') and SerialNo not in (Select SerialNo from StockSerials where ProductId = @ProductId and Deleted = 0 and SerialNo IS NOT NULL and (AccountType = 'PURCHASE RETURN' OR AccountType = 'STOCK ADJUSTMENT DEBIT')) Order By Id Desc"
        ' The worker uses its own connection rather than the shared _connection field.
        Using conn As New SqlCeConnection(Me._connectionString)
            Using cmd As New SqlCeCommand(query, conn)
                cmd.Parameters.AddWithValue("ProductId", Me._productId)
                Using da As New SqlCeDataAdapter(cmd)
                    ' Each run builds a new table, so an earlier result is replaced rather than
                    ' added to.
                    Me._serialTable = New DataTable
                    da.Fill(Me._serialTable)
                End Using
            End Using
        End Using
        ' The loop runs backwards so RemoveAt does not shift rows still to be checked. With rows 0
        ' to 2, removing 2 and then 1 leaves row 0 where it was. Each row costs one IsSerialSold
        ' call.
        For i As Integer = Me._serialTable.Rows.Count - 1 To 0 Step -1
            If BillingData.IsSerialSold(Me._serialTable.Rows(i)("SerialNo").ToString) Then Me._serialTable.Rows.RemoveAt(i)
        Next
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork. If a close was deferred, the worker is no longer busy by
    ''' now, so this Close gets through FormClosing.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        If Me._closePending Then
            Me.Close()
            Me._closePending = False
            Return
        End If
        Me.LoadingImage.Visible = False
        If _serialTable.Rows.Count <= 0 Then
            Me.NoRecordsImage.Visible = True
            Me.SerialGrid.Visible = False
            ' With no serials, setting Cancel closes a form shown by ShowDialog at once, and the
            ' caller sees no selection.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            Me.NoRecordsImage.Visible = False
            Me.SerialGrid.Visible = True
            Me.Opacity = 100.0
        End If
        ' The three price columns are formatted with Indian grouping, for example 100000 as
        ' 1,00,000.
        Me.SerialGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.SerialGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.SerialGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.SerialGrid.RowTemplate.Height = 35
        ' The table is bound only here, on the UI thread, once the background fill is done.
        Me.SerialGrid.DataSource = _serialTable
        Me.SerialGrid.ClearSelection()
    End Sub
    ''' <summary>
    ''' RowIndex is -1 for the header row, so header double-clicks are ignored. A null cell leaves
    ''' the field with its earlier value, and setting OK closes the dialog.
    ''' </summary>
    Private Sub SerialGrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SerialGrid.CellDoubleClick
        If e.RowIndex >= 0 Then

            If Me.SerialGrid.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
                Me._selectedBatchNo = Me.SerialGrid.Rows(e.RowIndex).Cells(0).Value.ToString
            End If
            If Me.SerialGrid.Rows(e.RowIndex).Cells(1).Value IsNot Nothing Then
                Me._salePrice = Me.SerialGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            End If
            If Me.SerialGrid.Rows(e.RowIndex).Cells(2).Value IsNot Nothing Then
                Me._minSalePrice = Me.SerialGrid.Rows(e.RowIndex).Cells(2).Value.ToString
            End If
            If Me.SerialGrid.Rows(e.RowIndex).Cells(3).Value IsNot Nothing Then
                Me._mrp = Me.SerialGrid.Rows(e.RowIndex).Cells(3).Value.ToString
            End If
            Me.ResolvePrices()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Does the same as a double-click, but for Enter on the row of the current cell.
    ''' </summary>
    Private Sub SerialGrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SerialGrid.KeyDown
        Dim ldr As Integer = Me.SerialGrid.CurrentCell.RowIndex
        If e.KeyCode = Keys.Enter Then
            If Me.SerialGrid.Rows(ldr).Cells(0).Value IsNot Nothing Then
                Me._selectedBatchNo = Me.SerialGrid.Rows(ldr).Cells(0).Value.ToString
            End If
            If Me.SerialGrid.Rows(ldr).Cells(1).Value IsNot Nothing Then
                Me._salePrice = Me.SerialGrid.Rows(ldr).Cells(1).Value.ToString
            End If
            If Me.SerialGrid.Rows(ldr).Cells(2).Value IsNot Nothing Then
                Me._minSalePrice = Me.SerialGrid.Rows(ldr).Cells(2).Value.ToString
            End If
            If Me.SerialGrid.Rows(ldr).Cells(3).Value IsNot Nothing Then
                Me._mrp = Me.SerialGrid.Rows(ldr).Cells(3).Value.ToString
            End If

            Me.ResolvePrices()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' While a load runs, the close is cancelled and the form disabled. _closePending then lets the
    ''' completion handler close the form once the table is filled.
    ''' </summary>
    Private Sub AvailableSerialNumbersForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.LoadWorker.IsBusy Then
            Me._closePending = True
            If Me.LoadWorker.IsBusy Then
                Me.LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns the picked prices into the amounts the bill needs, then fills any empty price from the
    ''' price list and then from ProductMaster. Only fields that are still empty are filled, so
    ''' values from the row win.
    ''' </summary>
    Private Sub ResolvePrices()
        ' An empty price is left alone here, so the fallbacks below can fill it.
        If Me._salePrice <> String.Empty Then
            If Me._taxType = "Non GST" OrElse Me._taxType = "Bill of Supply" Then
                'Not considering Bill tax, compute saleprice
                Me._salePrice = AppUtilities.FormatAmount(Val(Me._salePrice))
            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                'Setup Says, bill already includes tax, so considering saleprice as final amount only
                Me._salePrice = AppUtilities.FormatAmount(Val(Me._salePrice))
            Else
                'Setup says, Bill amounts fixes and doesn not include tax so compute unit price without tax.

                Dim fwi() As String = BillingData.GetProductTaxRatesByName(Me._productName)
                ' The third element of the product's tax rates is used as a percent. At 18 and a
                ' price of 118, the divisor is 0.18 + 1 = 1.18 and the net price is 100.00.
                Dim cva As String = fwi(2)
                If cva <> "" Then
                    Dim cvr As Decimal = Decimal.Divide(CDec(cva), 100D)
                    cvr = Decimal.Add(cvr, 1D)
                    cvr = Decimal.Divide(Val(Me._salePrice), cvr)
                    ' Format rounds to two decimals before FormatAmount. For example, 100 / 1.12 =
                    ' 89.2857 becomes 89.29.
                    Me._salePrice = AppUtilities.FormatAmount(CDec(Format(cvr, "0.00")))
                Else
                    'No Tax data available in product master
                    Me._salePrice = AppUtilities.FormatAmount(Val(Me._salePrice))
                End If
            End If
        End If
        ' The minimum sale price goes through the same three-way tax choice as the sale price.
        If Me._minSalePrice <> String.Empty Then
            If Me._taxType = "Non GST" OrElse Me._taxType = "Bill of Supply" Then
                'Not considering Bill tax, compute saleprice
                Me._minSalePrice = AppUtilities.FormatAmount(Val(Me._minSalePrice))
            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                'Setup Says, bill already includes tax, so considering saleprice as final amount only
                Me._minSalePrice = AppUtilities.FormatAmount(Val(Me._minSalePrice))
            Else
                'Setup says, Bill amounts fixes and doesn not include tax so compute unit price without tax.
                Dim fwi() As String = BillingData.GetProductTaxRatesByName(Me._productName)
                Dim cva As String = fwi(2)
                If cva <> "" Then
                    Dim cvr As Decimal = Decimal.Divide(CDec(cva), 100D)
                    cvr = Decimal.Add(cvr, 1D)
                    cvr = Decimal.Divide(Val(Me._minSalePrice), cvr)
                    Me._minSalePrice = AppUtilities.FormatAmount(CDec(Format(cvr, "0.00")))
                Else
                    'No Tax data available in product master
                    Me._minSalePrice = AppUtilities.FormatAmount(Val(Me._minSalePrice))
                End If
            End If
        End If
        If Me._salePrice = "" Then
            Me._salePrice = String.Empty
        End If
        If Me._minSalePrice = "" Then
            Me._minSalePrice = String.Empty
        End If
        If Me._mrp = "" Then
            Me._mrp = String.Empty
        End If
        ' The fallback lookups run when any one of the three prices is still empty. Each
        ' assignment below fills only an empty field.
        If Me._salePrice = String.Empty OrElse Me._minSalePrice = String.Empty OrElse Me._mrp = String.Empty Then
            ' The price list is used only when the setting is on and its base sale price, element
            ' 2, is present. Elements 0 and 1 are MRP and minimum price, and 3 and 4 are the tier
            ' prices. These values are taken as they are, without the tax step.
            If My.Forms.DashboardForm.UseProductPriceList Then
                Dim igs() As String = BillingData.GetProductPrices(Me._productId)
                If igs(2) <> String.Empty Then
                    If igs(0) <> String.Empty AndAlso Me._mrp = String.Empty Then
                        Me._mrp = igs(0)
                    End If
                    If igs(1) <> String.Empty AndAlso Me._minSalePrice = String.Empty Then
                        Me._minSalePrice = igs(1)
                    End If
                    If Me._salePrice = String.Empty Then
                        ' Val turns "1" into 1, and an empty or non-numeric tier into 0, which
                        ' falls to Case Else and the base price.
                        Select Case Val(Me._priceTier)
                            Case 1
                                Me._salePrice = igs(3)
                            Case 2
                                Me._salePrice = igs(4)
                            Case Else
                                Me._salePrice = igs(2)
                        End Select
                    End If
                End If
            End If
            ' ProductMaster is read through the shared connection, for active, non-deleted,
            ' non-internal products only. Sale and minimum prices found here get the same tax step
            ' as the row values.
            Me._connection.Open()
            Dim rfi As String = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IgstRate from ProductMaster where InternalProduct = 0 and Id = @ProductId and Deleted = 0 and Status = 1"
            Dim rfg As New SqlCeCommand(rfi, Me._connection)
            rfg.Parameters.AddWithValue("ProductId", Me._productId)
            Dim rff As SqlCeDataReader = rfg.ExecuteReader
            ' If no matching product row exists, the empty fields stay empty.
            If rff.Read Then
                If Me._salePrice = String.Empty Then
                    Select Case Val(Me._priceTier)
                        Case 1
                            If rff("SalePrice2") IsNot DBNull.Value Then
                                Me._salePrice = rff("SalePrice2").ToString
                            End If
                        Case 2
                            If rff("SalePrice3") IsNot DBNull.Value Then
                                Me._salePrice = rff("SalePrice3").ToString
                            End If
                        Case Else
                            If rff("SalePrice") IsNot DBNull.Value Then
                                Me._salePrice = rff("SalePrice").ToString
                            End If
                    End Select
                    If Me._salePrice <> String.Empty Then
                        If Me._taxType = "Non GST" OrElse Me._taxType = "Bill of Supply" Then
                            'Not considering Bill tax, compute saleprice
                            Me._salePrice = AppUtilities.FormatAmount(Val(Me._salePrice))
                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                            'Setup Says, bill already includes tax, so considering saleprice as final amount only
                            Me._salePrice = AppUtilities.FormatAmount(Val(Me._salePrice))
                        Else
                            'Setup says, Bill amounts fixes and doesn not include tax so compute unit price without tax.
                            Dim fwi() As String = BillingData.GetProductTaxRatesByName(Me._productName)
                            Dim cva As String = fwi(2)
                            If cva <> "" Then
                                Dim cvr As Decimal = Decimal.Divide(CDec(cva), 100D)
                                cvr = Decimal.Add(cvr, 1D)
                                cvr = Decimal.Divide(Val(Me._salePrice), cvr)
                                Me._salePrice = AppUtilities.FormatAmount(CDec(Format(cvr, "0.00")))
                            Else
                                'No Tax data available in product master
                                Me._salePrice = AppUtilities.FormatAmount(Val(Me._salePrice))
                            End If
                        End If
                    End If
                End If
                If Me._minSalePrice = String.Empty Then
                    If rff("MinSalePrice") IsNot DBNull.Value Then
                        Me._minSalePrice = rff("MinSalePrice").ToString
                    End If
                    If Me._minSalePrice <> String.Empty Then
                        If Me._taxType = "Non GST" OrElse Me._taxType = "Bill of Supply" Then
                            'Not considering Bill tax, compute saleprice
                            Me._minSalePrice = AppUtilities.FormatAmount(Val(Me._minSalePrice))
                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                            'Setup Says, bill already includes tax, so considering saleprice as final amount only
                            Me._minSalePrice = AppUtilities.FormatAmount(Val(Me._minSalePrice))
                        Else
                            'Setup says, Bill amounts fixes and doesn not include tax so compute unit price without tax.
                            Dim fwi() As String = BillingData.GetProductTaxRatesByName(Me._productName)
                            Dim cva As String = fwi(2)
                            If cva <> "" Then
                                Dim cvr As Decimal = Decimal.Divide(CDec(cva), 100D)
                                cvr = Decimal.Add(cvr, 1D)
                                cvr = Decimal.Divide(Val(Me._minSalePrice), cvr)
                                Me._minSalePrice = AppUtilities.FormatAmount(CDec(Format(cvr, "0.00")))
                            Else
                                'No Tax data available in product master
                                Me._minSalePrice = AppUtilities.FormatAmount(Val(Me._minSalePrice))
                            End If
                        End If
                    End If
                End If
                ' MRP from the master is taken as it is, with no tax step.
                If Me._mrp = String.Empty Then
                    If rff("MRP") IsNot DBNull.Value Then
                        Me._mrp = rff("MRP").ToString
                    End If
                End If
            End If
            rff.Close()
            Me._connection.Close()
        End If
    End Sub

End Class
