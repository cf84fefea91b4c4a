' Lets the user pick one in-stock, unexpired batch of a product and hands back its serial number
' and prices, with tax taken out where needed. The caller sets ProductName, PriceLevel and GstType
' before the form loads. Loading finds ProductId, then a BackgroundWorker reads the batches into
' the shared table dtb, and the completion handler binds that table to the grid on the UI thread.
' A double-click or Enter on a row copies its cells into the Selected fields, runs ConvertPrices
' and ends the dialog with OK. An empty result ends it with Cancel.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class BatchSelectionForm
    Dim strconn As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Only ConvertPrices uses this connection, opening and closing it around one read; the
    ''' background query builds its own connection from strconn.
    ''' </summary>
    Dim connection As SqlCeConnection = New SqlCeConnection(strconn)
    '-Declaration
    Dim dtb As New DataTable
    ''' <summary>
    ''' Set when the user closes the form while the worker is still running, so the completion
    ''' handler can finish that close.
    ''' </summary>
    Dim forcefullyclose As Boolean = False
    ''' <summary>
    ''' ProductName, PriceLevel and GstType are inputs set by the caller before the form is shown;
    ''' the Selected fields are outputs, kept as text, that the caller reads after an OK result.
    ''' </summary>
    Friend Shadows ProductName As String = String.Empty
    Friend PriceLevel As String = String.Empty
    ''' <summary>
    ''' LoadBatches overwrites this from ProductName, so any value the caller sets here is not used.
    ''' </summary>
    Friend ProductId As String = String.Empty
    Friend SelectedSalePrice As String = String.Empty
    Friend SelectedMrp As String = String.Empty
    Friend SelectedMinSalePrice As String = String.Empty
    Friend SelectedSerialNo As String = String.Empty
    Friend GstType As String = String.Empty

    Private Sub frminvoicebatchnumbers_Load(sender As Object, e As EventArgs) Handles Me.Load
        'LOAD PROPERTIES'
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Columns come from the designer, and the selection handlers depend on that order: serial
        ' number in column 0, sale price in 2, minimum sale price in 3 and MRP in 4.
        BatchGrid.AutoGenerateColumns = False
        Me.Text = ProductName + " - Available Batch Numbers"
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        BatchGrid.Visible = False
        LoadBatches()
    End Sub

    ''' <summary>
    ''' The IsBusy guard matters because RunWorkerAsync throws while the worker is still running.
    ''' The product id is resolved here on the UI thread, so DoWork only reads it.
    ''' </summary>
    Public Sub LoadBatches()
        If BackgroundLoader.IsBusy <> True Then
            ProductId = BillingData.GetProductIdByName(ProductName)
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            BatchGrid.Visible = False
            BackgroundLoader.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BackgroundLoader_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoader.DoWork
        Dim finalquery As String = String.Empty
        ' PriceLevel "1" picks SalePrice2, "2" picks SalePrice3 and any other value picks the base
        ' SalePrice. Each is aliased to SalePrice, so the later code and the grid see one column
        ' name.
        Select Case PriceLevel
            Case "1"
                finalquery = "Select SerialNo, ProductId, ExpiryDate, MRP, SalePrice2 as SalePrice, MinSalePrice from StockSerials where ExpiryDate >= @CurrentDate and Deleted = 0 and (AccountType = 'PURCHASE' OR AccountType = 'STOCK ADJUSTMENT CREDIT') and ProductId = @Product Order By ExpiryDate Desc"
            Case "2"
                finalquery = "Select SerialNo, ProductId, ExpiryDate, MRP, SalePrice3 as SalePrice, MinSalePrice from StockSerials where ExpiryDate >= @CurrentDate and Deleted = 0 and (AccountType = 'PURCHASE' OR AccountType = 'STOCK ADJUSTMENT CREDIT') and ProductId = @Product Order By ExpiryDate Desc"
            Case Else
                finalquery = "Select SerialNo, ProductId, ExpiryDate, MRP, SalePrice, MinSalePrice from StockSerials where ExpiryDate >= @CurrentDate and Deleted = 0 and (AccountType = 'PURCHASE' OR AccountType = 'STOCK ADJUSTMENT CREDIT') and ProductId = @Product Order By ExpiryDate Desc"
        End Select
        Using conn As New SqlCeConnection(strconn)
            Using sc As New SqlCeCommand(finalquery, conn)
                With sc
                    ' Passing only the date, with no time part, keeps batches that expire today,
                    ' because ExpiryDate >= today holds for them.
                    .Parameters.AddWithValue("CurrentDate", Now.Date)
                    .Parameters.AddWithValue("Product", ProductId)
                End With
                Using sda As New SqlCeDataAdapter(sc)
                    dtb = New DataTable
                    sda.Fill(dtb)
                End Using
            End Using
        End Using
        ' Rows that match on all six columns, such as a purchase and an adjustment credit of the
        ' same batch, collapse into one, so the batch is not listed or counted twice.
        dtb = dtb.DefaultView.ToTable(True, "SerialNo", "ProductId", "ExpiryDate", "MRP", "SalePrice", "MinSalePrice")
        dtb.Columns.Add("TimeLeft", GetType(String))
        dtb.Columns.Add("Balance", GetType(Decimal))
        Dim intBalanceStock As Decimal = 0
        Dim i As Integer = 0
        Try
            ' i moves in step with the For Each, so dtb.Rows(i) is always the row held in drow.
            For Each drow As DataRow In dtb.Rows
                intBalanceStock = BillingData.GetSerialStockBalance(drow("ProductId").ToString, CDate(drow("ExpiryDate")), drow("SerialNo").ToString)
                dtb.Rows(i)("Balance") = AppUtilities.FormatAmount(intBalanceStock)
                ' Days from today to expiry, e.g. a batch expiring ten days from now gets 10 and
                ' one expiring today gets 0.
                dtb.Rows(i)("TimeLeft") = DateDiff(DateInterval.Day, Now.Date, CDate(drow("ExpiryDate")))
                i += 1
            Next
        Catch ex As Exception

        End Try
        i = 0
        ' Batches whose stock balance is zero, negative or could not be computed are not offered.
        AppUtilities.DeleteFilteredRows(dtb, "Balance <= 0 OR Balance IS NULL OR TimeLeft IS NULL")
        ' The query returns newest expiry first, but the final table is sorted with the soonest
        ' expiry first, so the batch to sell first sits at the top of the grid.
        dtb.DefaultView.Sort = "ExpiryDate ASC"
        dtb = dtb.DefaultView.ToTable
    End Sub

    Private Sub BackgroundLoader_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoader.RunWorkerCompleted
        ' The close was cancelled in FormClosing while the worker ran; IsBusy is already false
        ' here, so this Close goes through.
        If forcefullyclose = True Then
            Me.Close()
            forcefullyclose = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        If dtb.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            BatchGrid.Visible = False
            ' For a modal dialog, setting DialogResult closes the form at once, so the caller gets
            ' Cancel when no batch is available.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            NoRecordsImage.Visible = False
            BatchGrid.Visible = True
            Me.Opacity = 100
        End If
        ' Columns 2 to 4 hold the prices, and the en-IN culture controls how the grid formats
        ' those numbers.
        BatchGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        BatchGrid.Columns(3).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        BatchGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        BatchGrid.RowTemplate.Height = 35
        BatchGrid.DataSource = dtb
        BatchGrid.ClearSelection()
    End Sub

    Private Sub BatchGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles BatchGrid.CellDoubleClick
        ' A RowIndex of -1 is the header row, so double-clicks on column headers are ignored.
        If e.RowIndex >= 0 Then
            If BatchGrid.Rows(e.RowIndex).Cells(0).Value IsNot Nothing Then
                SelectedSerialNo = BatchGrid.Rows(e.RowIndex).Cells(0).Value.ToString
            End If
            If BatchGrid.Rows(e.RowIndex).Cells(2).Value IsNot Nothing Then
                SelectedSalePrice = BatchGrid.Rows(e.RowIndex).Cells(2).Value.ToString
            End If
            If BatchGrid.Rows(e.RowIndex).Cells(3).Value IsNot Nothing Then
                SelectedMinSalePrice = BatchGrid.Rows(e.RowIndex).Cells(3).Value.ToString
            End If
            If BatchGrid.Rows(e.RowIndex).Cells(4).Value IsNot Nothing Then
                SelectedMrp = BatchGrid.Rows(e.RowIndex).Cells(4).Value.ToString
            End If
            ' Prices are converted before DialogResult is set, because setting it closes the
            ' dialog and the caller reads the Selected fields straight after.
            ConvertPrices()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If
    End Sub

    Private Sub BatchGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles BatchGrid.KeyDown
        ' Enter does the same thing as a double-click, using the row of the current cell.
        Dim rowindex As Integer = BatchGrid.CurrentCell.RowIndex
        If e.KeyCode = Keys.Enter Then
            If BatchGrid.Rows(rowindex).Cells(0).Value IsNot Nothing Then
                SelectedSerialNo = BatchGrid.Rows(rowindex).Cells(0).Value.ToString
            End If
            If BatchGrid.Rows(rowindex).Cells(2).Value IsNot Nothing Then
                SelectedSalePrice = BatchGrid.Rows(rowindex).Cells(2).Value.ToString
            End If
            If BatchGrid.Rows(rowindex).Cells(3).Value IsNot Nothing Then
                SelectedMinSalePrice = BatchGrid.Rows(rowindex).Cells(3).Value.ToString
            End If
            If BatchGrid.Rows(rowindex).Cells(4).Value IsNot Nothing Then
                SelectedMrp = BatchGrid.Rows(rowindex).Cells(4).Value.ToString
            End If
            ConvertPrices()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' While the worker runs, the close is cancelled and the form is disabled. The completion
    ''' handler then closes it once the query ends.
    ''' </summary>
    Private Sub frminvoicebatchnumbers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundLoader.IsBusy Then
            forcefullyclose = True
            If BackgroundLoader.IsBusy = True Then
                ' DoWork never checks CancellationPending, so this does not stop the query early;
                ' the form just waits for it to finish.
                BackgroundLoader.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each price the grid supplied, this takes tax out when prices include tax. It then fills
    ''' any missing price from the product price list and then from ProductMaster.
    ''' </summary>
    Private Sub ConvertPrices()
        If SelectedSalePrice <> String.Empty Then
            ' For these two GST types, and whenever the dashboard says sale prices exclude tax,
            ' the price is only reformatted and its value is kept.
            If GstType = "Non GST" OrElse GstType = "Bill of Supply" Then
                'Take out'
                SelectedSalePrice = AppUtilities.FormatAmount(Val(SelectedSalePrice))
            Else
                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SelectedSalePrice = AppUtilities.FormatAmount(Val(SelectedSalePrice))
                Else
                    ' Element 2 of the product's tax rates is the percentage used here. A blank
                    ' rate leaves the price unchanged apart from formatting.
                    Dim x As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                    'Now finding percentage'
                    If x <> "" Then
                        Dim percent As Decimal = CDec(x) / 100
                        percent = percent + 1
                        ' The price is divided by (1 + rate/100). For example, 118 at 18 percent
                        ' gives 118 / 1.18 = 100.00.
                        percent = CDec(Val(SelectedSalePrice)) / percent
                        SelectedSalePrice = AppUtilities.FormatAmount(Format(percent, "0.00"))
                    Else
                        SelectedSalePrice = AppUtilities.FormatAmount(Val(SelectedSalePrice))
                    End If
                End If
            End If
        End If
        If SelectedMinSalePrice <> String.Empty Then
            If GstType = "Non GST" OrElse GstType = "Bill of Supply" Then
                'Take out'
                SelectedMinSalePrice = AppUtilities.FormatAmount(Val(SelectedMinSalePrice))
            Else
                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SelectedMinSalePrice = AppUtilities.FormatAmount(Val(SelectedMinSalePrice))
                Else
                    Dim x As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                    'Now finding percentage'
                    If x <> "" Then
                        Dim percent As Decimal = CDec(x) / 100
                        percent = percent + 1
                        percent = CDec(Val(SelectedMinSalePrice)) / percent
                        SelectedMinSalePrice = AppUtilities.FormatAmount(Format(percent, "0.00"))
                    Else
                        SelectedMinSalePrice = AppUtilities.FormatAmount(Val(SelectedMinSalePrice))
                    End If
                End If
            End If
        End If
        If SelectedSalePrice = "" Then SelectedSalePrice = String.Empty
        If SelectedMinSalePrice = "" Then SelectedMinSalePrice = String.Empty
        If SelectedMrp = "" Then SelectedMrp = String.Empty
        ' This runs only if at least one of the three values is still empty after the batch row.
        If SelectedSalePrice = String.Empty OrElse SelectedMinSalePrice = String.Empty OrElse SelectedMrp = String.Empty Then
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim GetOneBatch() As String = BillingData.GetProductPrices(ProductId)
                ' The price list is used only when its base sale price (index 2) is present. Index
                ' 0 is MRP, 1 is the minimum sale price, and 3 and 4 are the level 1 and level 2
                ' sale prices. These values are not tax-adjusted.
                If GetOneBatch(2) <> String.Empty Then
                    If GetOneBatch(0) <> String.Empty Then
                        If SelectedMrp = String.Empty Then SelectedMrp = GetOneBatch(0)
                    End If
                    If GetOneBatch(1) <> String.Empty Then
                        If SelectedMinSalePrice = String.Empty Then SelectedMinSalePrice = GetOneBatch(1)
                    End If
                    If SelectedSalePrice = String.Empty Then
                        Select Case PriceLevel
                            ' The string PriceLevel is compared with the numbers 1 and 2, so "1"
                            ' and "2" pick the level prices, as in DoWork.
                            Case 1
                                SelectedSalePrice = GetOneBatch(3)
                            Case 2
                                SelectedSalePrice = GetOneBatch(4)
                            Case Else
                                SelectedSalePrice = GetOneBatch(2)
                        End Select
                    End If
                End If
            End If
            ' ProductMaster is queried even when the price list has filled every value; the checks
            ' below then leave those values alone.
            connection.Open()
            Dim str As String = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IgstRate from ProductMaster where InternalProduct = 0 and Id = @ProductId and Deleted = 0 and Status = 1"
            Dim sc As New SqlCeCommand(str, connection)
            sc.Parameters.AddWithValue("ProductId", ProductId)
            Dim dr As SqlCeDataReader = sc.ExecuteReader
            ' If no active, non-internal product row matches, the empty values stay empty.
            If dr.Read = True Then
                If SelectedSalePrice = String.Empty Then
                    Select Case PriceLevel
                        Case 1
                            If dr("SalePrice2") IsNot DBNull.Value Then SelectedSalePrice = dr("SalePrice2").ToString
                        Case 2
                            If dr("SalePrice3") IsNot DBNull.Value Then SelectedSalePrice = dr("SalePrice3").ToString
                        Case Else
                            If dr("SalePrice") IsNot DBNull.Value Then SelectedSalePrice = dr("SalePrice").ToString
                    End Select
                    ' A sale price taken from ProductMaster goes through the same tax removal as
                    ' one taken from a batch.
                    If SelectedSalePrice <> String.Empty Then
                        If GstType = "Non GST" OrElse GstType = "Bill of Supply" Then
                            'Take out'
                            SelectedSalePrice = AppUtilities.FormatAmount(Val(SelectedSalePrice))
                        Else
                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                SelectedSalePrice = AppUtilities.FormatAmount(Val(SelectedSalePrice))
                            Else
                                Dim x As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                                'Now finding percentage'
                                If x <> "" Then
                                    Dim percent As Decimal = CDec(x) / 100
                                    percent = percent + 1
                                    percent = CDec(Val(SelectedSalePrice)) / percent
                                    SelectedSalePrice = AppUtilities.FormatAmount(Format(percent, "0.00"))
                                Else
                                    SelectedSalePrice = AppUtilities.FormatAmount(Val(SelectedSalePrice))
                                End If
                            End If
                        End If
                    End If
                End If
                If SelectedMinSalePrice = String.Empty Then
                    If dr("MinSalePrice") IsNot DBNull.Value Then SelectedMinSalePrice = dr("MinSalePrice").ToString
                    If SelectedMinSalePrice <> String.Empty Then
                        If GstType = "Non GST" OrElse GstType = "Bill of Supply" Then
                            'Take out'
                            SelectedMinSalePrice = AppUtilities.FormatAmount(Val(SelectedMinSalePrice))
                        Else
                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                SelectedMinSalePrice = AppUtilities.FormatAmount(Val(SelectedMinSalePrice))
                            Else
                                Dim x As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                                'Now finding percentage'
                                If x <> "" Then
                                    Dim percent As Decimal = CDec(x) / 100
                                    percent = percent + 1
                                    percent = CDec(Val(SelectedMinSalePrice)) / percent
                                    SelectedMinSalePrice = AppUtilities.FormatAmount(Format(percent, "0.00"))
                                Else
                                    SelectedMinSalePrice = AppUtilities.FormatAmount(Val(SelectedMinSalePrice))
                                End If
                            End If
                        End If
                    End If
                End If
                If SelectedMrp = String.Empty Then
                    ' MRP is copied as stored and is never tax-adjusted or reformatted, whichever
                    ' source it comes from.
                    If dr("MRP") IsNot DBNull.Value Then SelectedMrp = dr("MRP").ToString
                End If
            End If
            dr.Close()
            connection.Close()
        End If
    End Sub

End Class
