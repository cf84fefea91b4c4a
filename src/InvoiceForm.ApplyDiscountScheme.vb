' Looks up the discount schemes that are active today for one product and the customer type, and
' picks the one that the given quantity qualifies for. The method then fills the form's discount
' percent, discount amount and total price boxes from that scheme. The line total is worked out
' from the quantity and sale price text boxes, not from the qty argument. If no scheme qualifies,
' the percent box gets the product's sale discount and False is returned. The scheme lookup opens
' its own connection from _connectionString, while the final fallback uses the shared _connection.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits Form

    Private Function ApplyDiscountScheme(ByVal productName As String, ByVal qty As Decimal, ByVal isMember As Boolean) As Boolean
        Dim itemId As String = BillingData.GetProductIdByName(productName)
        Dim query As String = String.Empty
        Dim schemes As New DataTable

        ' Members and walk-in customers see different scheme sets: each query accepts schemes for
        ' 'All' plus its own ApplyTo value.
        If isMember = True Then
            query = "SELECT S.Id, S.SchemeName, S.SchemeType, S.QtySymbol, CAST(S.Qty AS DECIMAL(10, 3)) As Qty, S.FreeQty, S.DiscountValue from DiscountSchemes S, SchemeMappedItems M WHERE (S.ApplyTo = 'All' OR S.ApplyTo = 'Member Customers') and S.Deleted = 0 and S.Id = M.SchemeId and M.ItemId = @ItemId and S.EndDate >= @EndDate and S.StartDate <= @StartDate Order By Qty ASC"
        Else
            query = "SELECT S.Id, S.SchemeName, S.SchemeType, S.QtySymbol, CAST(S.Qty AS DECIMAL(10, 3)) As Qty, S.FreeQty, S.DiscountValue from DiscountSchemes S, SchemeMappedItems M WHERE (S.ApplyTo = 'All' OR S.ApplyTo = 'Walk-in Customers') and S.Deleted = 0 and S.Id = M.SchemeId and M.ItemId = @ItemId and S.EndDate >= @EndDate and S.StartDate <= @StartDate Order By Qty ASC"
        End If

        Using con As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, con)
                ' Both bounds take today's date without the time, so a scheme qualifies only when
                ' StartDate <= today <= EndDate, including its first and last day.
                cmd.Parameters.AddWithValue("EndDate", Now.Date)
                cmd.Parameters.AddWithValue("StartDate", Now.Date)
                cmd.Parameters.AddWithValue("ItemId", itemId)
                Using adapter As New SqlCeDataAdapter(cmd)
                    schemes = New DataTable
                    adapter.Fill(schemes)
                End Using
            End Using
        End Using

        Dim schemeName As String = String.Empty
        ' Rows come sorted by Qty ascending and every qualifying row overwrites schemeName, so the
        ' last match wins. For example, with two ">" schemes at Qty 5 and Qty 10, a qty of 12
        ' picks the Qty 10 scheme.
        For Each row As DataRow In schemes.Rows
            If row("SchemeType").ToString = "Buy X Get X Free" Then
                ' A free-item scheme qualifies only for a full set: with Qty 2 and FreeQty 1 the
                ' qty must be at least 3.
                If qty >= Val(row("Qty")) + Val(row("FreeQty")) Then
                    schemeName = row("SchemeName").ToString
                End If
            Else
                ' Any QtySymbol other than "=" or ">" never qualifies a row.
                If row("QtySymbol").ToString = "=" Then
                    If qty = Val(row("Qty")) Then
                        schemeName = row("SchemeName").ToString
                    End If
                End If
                If row("QtySymbol").ToString = ">" Then
                    If qty > Val(row("Qty")) Then
                        schemeName = row("SchemeName").ToString
                    End If
                End If
            End If
        Next

        ' With no match, only the percent box is set; the amount and total boxes keep their
        ' earlier values.
        If schemeName = String.Empty Then
            ProductDiscountBox.Text = BillingData.GetSaleDiscount(itemId)
            Return False
        Else
            ' Both boxes are cleared so values from an earlier product or scheme don't survive
            ' when the branch below leaves one unset.
            ProductDiscountAmountBox.Text = ""
            ProductDiscountBox.Text = ""
        End If

        Dim total As Decimal = 0
        ' Every row carrying the chosen name is applied in turn, so if names repeat, the last row
        ' handled decides the boxes.
        For Each row As DataRow In schemes.Rows
            If row("SchemeName").ToString <> schemeName Then
                Continue For
            End If

            ' DiscountValue here is a fixed amount taken off the line total, and the percent is
            ' derived for display. For example, qty 4 at 25 gives 100; a discount of 10 leaves 90
            ' and shows 10.00%.
            If row("SchemeType").ToString = "Amount" Then
                ProductDiscountAmountBox.Text = row("DiscountValue").ToString
                total = 0
                If Val(QtyTextBox.Text) <= 0 Then
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                Else
                    total = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                    Dim discountPercent As Decimal = 0
                    If Val(ProductDiscountAmountBox.Text) > 0 AndAlso total <> 0 Then
                        discountPercent = (Val(ProductDiscountAmountBox.Text) / (total) * 100)
                    End If

                    total = total - Val(ProductDiscountAmountBox.Text)
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                    If discountPercent > 0 Then
                        ProductDiscountBox.Text = AppUtilities.FormatAmount(Math.Round(discountPercent, 2))
                    Else
                        ProductDiscountBox.Text = ""
                    End If
                End If
            End If

            ' DiscountValue is a percent of the line total: 200 at 15% gives a discount of 30 and
            ' a total of 170.
            If row("SchemeType").ToString = "Percent" Then
                ProductDiscountBox.Text = row("DiscountValue").ToString
                total = 0
                If Val(QtyTextBox.Text) <= 0 Then
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                Else
                    total = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                    Dim discountAmount As Decimal = 0
                    If Val(ProductDiscountBox.Text) > 0 Then
                        discountAmount = (total) * Val(ProductDiscountBox.Text) / 100
                    End If
                    total = total - (discountAmount)
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                    If discountAmount > 0 Then
                        ProductDiscountAmountBox.Text = AppUtilities.FormatAmount(Math.Round(discountAmount, 2))
                    Else
                        ProductDiscountAmountBox.Text = ""
                    End If
                End If
            End If

            If row("SchemeType").ToString = "Buy X Get X Free" Then
                total = Val(row("FreeQty").ToString) + Val(row("Qty").ToString)
                ' For example, with Qty 2 and FreeQty 1 a set is 3. For qty 7, Math.Floor(7/3) gives 2
                ' sets, so 2 items are free and the discount is 2/7*100 = 28.57%.
                If qty > total Then
                    total = Math.Floor(qty / total)
                    total = Val(row("FreeQty").ToString) * total
                    total = total / qty
                    total = total * 100
                ElseIf qty = total Then
                    ' Exactly one set with equal paid and free counts is half free. Otherwise
                    ' FreeQty/qty applies, e.g. Qty 2, FreeQty 1 and qty 3 give 33.33%.
                    If Val(row("FreeQty").ToString) = Val(row("Qty").ToString) Then
                        total = 50
                    Else
                        total = Val(row("FreeQty").ToString) / qty
                        total = total * 100
                    End If
                Else
                    ' Below one full set nothing is free.
                    total = 0
                End If

                ' The percent is stored at two decimals, and the amount below is computed from
                ' that rounded text.
                ProductDiscountBox.Text = Format(total, "0.00")
                total = 0
                If Val(QtyTextBox.Text) <= 0 Then
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                Else
                    total = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                    Dim freeDiscountAmount As Decimal = 0
                    If Val(ProductDiscountBox.Text) > 0 Then
                        freeDiscountAmount = (total) * Val(ProductDiscountBox.Text) / 100
                    End If
                    total = total - (freeDiscountAmount)
                    TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                    If freeDiscountAmount > 0 Then
                        ProductDiscountAmountBox.Text = AppUtilities.FormatAmount(Math.Round(freeDiscountAmount, 2))
                    Else
                        ProductDiscountAmountBox.Text = ""
                    End If
                End If
            End If
        Next

        ' An Amount scheme larger than the line total can push the percent above 100. It is capped
        ' here, and the caret is moved to the end of the text.
        If Val(ProductDiscountBox.Text) > 100 Then
            ProductDiscountBox.Text = "100"
            ProductDiscountBox.Select(ProductDiscountBox.Text.Length, 0)
        End If
        ' The percent box can still be empty, for example after an Amount scheme with zero
        ' quantity. In that case the product's own SaleDiscount is loaded, and a null value leaves
        ' the box empty.
        If ProductDiscountBox.Text = "" Then
            Dim closeConnection As Boolean = False
            ' The shared connection is opened only if needed and closed only if it was opened
            ' here, so a caller's open connection stays open.
            If _connection.State <> ConnectionState.Open Then
                _connection.Open()
                closeConnection = True
            End If
            Dim discountQuery As String = String.Empty
            discountQuery = "Select SaleDiscount from ProductMaster where Id = @Id and Deleted = 0"
            Dim discountCmd As New SqlCeCommand(discountQuery, _connection)
            discountCmd.Parameters.AddWithValue("Id", itemId)
            Dim reader As SqlCeDataReader = discountCmd.ExecuteReader
            If reader.Read Then
                If reader("SaleDiscount") IsNot DBNull.Value Then
                    ProductDiscountBox.Text = reader("SaleDiscount").ToString
                End If
            End If
            reader.Close()
            If closeConnection = True Then
                _connection.Close()
            End If
        End If
        ' True means a scheme matched, even if the percent box was then filled from the product
        ' default.
        Return True
    End Function
End Class
