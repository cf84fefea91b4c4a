' Computes the cost of a quantity of a product by drawing it from stock lots in StockTrackerId
' order. CalculateStockCost first totals the quantity taken by issues in PrintTable that come
' before the given trackerId. It then removes that amount from the earliest lots in TaxTable. The
' requested quantity is priced against the lots that remain. Any quantity beyond those lots, or
' the whole quantity when the product has no lots, is priced from ExportTable.
Partial Public Class ItemwiseProfitForm
    Inherits Form

#Region "Subs"

#Region "Loading Combos"
#End Region

#Region "Functions"
    Public Function CalculateStockCost(ByVal productId As String, ByVal qty As Decimal, ByVal trackerId As Integer) As Decimal
        Dim price, consumedQty As Decimal
        Dim previousQty, remainingQty, lineCost As Decimal
        Dim issueRows As DataRow()
        Dim DT03 As DataTable = Nothing

        Dim bal As Decimal = 0
        Dim purchasedate As String

        price = 0
        remainingQty = qty
        previousQty = qty

        ' Lots are sorted by ascending StockTrackerId, so the earliest lots are used first.
        Dim stockRows = TaxTable.Select("ProductId='" & productId & "'", "StockTrackerId ASC")
        Dim itm = PrintTable.Select("ItemId='" & productId & "'", "")

        issueRows = itm
        consumedQty = 0

        ' Only issues before trackerId count, because those have already drawn from the earliest
        ' lots.
        If issueRows.Length > 0 Then

            For Each DR As DataRow In issueRows.CopyToDataTable.Rows
                If Val(DR("StockTrackerId")) < trackerId Then
                    consumedQty += Val(DR("DrQty"))
                End If
            Next
        End If

        If stockRows.Length > 0 Then
            DT03 = stockRows.CopyToDataTable
            Dim i As Integer = 0
            ' Lots fully covered by earlier issues are deleted. The first lot not fully covered
            ' keeps only its unconsumed quantity, and the loop stops there. Deleted rows stay in
            ' Rows until AcceptChanges runs, so index i stays aligned with DR.
            For Each DR As DataRow In DT03.Rows
                If consumedQty >= Val(DR("Qty")) Then
                    consumedQty = consumedQty - Val(DR("Qty"))
                    DR.Delete()
                Else
                    DT03.Rows(i)("Qty") = Val(DR("Qty")) - consumedQty
                    Exit For
                End If

                i += 1
            Next

            ' This drops the deleted rows, so the next loop sees only open lots.
            DT03.AcceptChanges()
            ' For example, with qty 10 and remaining lots of 2@2 and 8@3, the cost is 2×2 + 8×3 =
            ' 28.
            For Each DR1 As DataRow In DT03.Rows

                previousQty = remainingQty
                remainingQty = remainingQty - Val(DR1("Qty"))

                ' A lot that covers the rest is charged only for previousQty, which is what was
                ' still needed before this lot.
                If remainingQty <= 0 Then
                    price = Val(DR1("PurchasePrice").ToString)
                    bal = bal + price * previousQty
                    Exit For
                End If

                price = CDec(DR1("PurchasePrice"))
                bal = bal + price * Val(DR1("Qty"))

            Next

            ' Leftover quantity is priced at the last open lot's price. If no lots remain, it uses
            ' the ExportTable price, preferring a Deleted = 0 row.
            If remainingQty > 0 Then

                purchasedate = String.Empty

                If DT03.Rows.Count > 0 Then
                    purchasedate = CStr(Convert.ToDecimal(DT03.Rows(DT03.Rows.Count - 1).Item("PurchasePrice")))
                End If

                Dim DtX As DataRow() = ExportTable.Select("Deleted = 0 and Id=" & productId, "ID DESC")

                If DtX.Length > 0 Then
                    If purchasedate = String.Empty Then
                        price = Val(DtX(0).Item("PurchasePrice").ToString)
                    Else
                        price = Val(purchasedate)
                    End If

                    lineCost = price * remainingQty

                    bal = bal + lineCost
                Else
                    Dim DT01 As DataRow() = ExportTable.Select("Deleted = 1 and Id=" & productId, "ID Desc")
                    If purchasedate = String.Empty Then
                        price = Val(DT01(0).Item("PurchasePrice").ToString)
                    Else
                        price = Val(purchasedate)
                    End If

                    lineCost = price * remainingQty

                    bal = bal + lineCost
                End If

            End If

        Else

            ' With no stock lots at all, the whole qty is priced from ExportTable.
            Dim DtX As DataRow() = ExportTable.Select("Deleted = 0 and Id=" & productId, "ID Desc")

            If DtX.Length > 0 Then
                price = Val(DtX(0).Item("PurchasePrice").ToString)
                bal = price * qty
            Else
                Dim DT01 As DataRow() = ExportTable.Select("Deleted = 1 and Id=" & productId, "ID Desc")
                price = Val(DT01(0).Item("PurchasePrice").ToString)
                bal = price * qty
            End If

        End If

        Return bal
    End Function

#End Region

#End Region
End Class
