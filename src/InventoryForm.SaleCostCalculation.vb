' Works out the cost of selling a quantity of one item, taking stock lots first in, first out.
' Quantity drawn by batches before do_BatchNo is used up against the stock tracker lots in
' ascending order. The sale quantity is then priced across the lots that remain. Any quantity
' beyond them, or all of it when no lots exist, is priced at a single fallback rate.
Partial Public Class InventoryForm
    Inherits Form

    Public Function CalculateSaleCost(as_stkid As String, by_qty As Decimal, do_BatchNo As Integer) As Decimal
        Dim oldRow As DataRow
        Dim rwActive() As DataRow
        Dim rwDeleted() As DataRow
        Dim rwPurchase() As DataRow
        Dim rwDeletedPurchase() As DataRow
        Dim rwItemDetails() As DataRow
        Dim name_list As DataTable

        Dim ll_counter As Integer
        Dim checkProductId() As DataRow
        Dim ld_qty1 As Decimal, ld_price As Decimal = 0, ld_rate As Decimal = 0, ld_price1 As Decimal, ld_amount As Decimal
        Dim ld_qty As Decimal = by_qty, ld_prevQty As Decimal = by_qty
        Dim value As DataRow
        Dim acd As String

        rwItemDetails = _itemTable2.Select("ItemId='" & as_stkid & "'", "")
        checkProductId = _stockTrackerTable.Select("ProductId='" & as_stkid & "'", "StockTrackerId ASC")
        ld_qty1 = 0

        ' Only detail rows from batches before do_BatchNo count, so ld_qty1 ends up as the
        ' quantity already consumed ahead of this sale.
        If rwItemDetails.Length > 0 Then
            Dim table As DataTable = rwItemDetails.CopyToDataTable()

            For Each dr As DataRow In table.Rows

                If Val(dr("StockTrackerId")) < do_BatchNo Then
                    ld_qty1 = CDbl(ld_qty1) + Val(dr("DrQty"))
                End If
            Next
        End If

        If checkProductId.Length > 0 Then
            ' Working on a copy leaves _stockTrackerTable unchanged while lots are deleted or
            ' shrunk below.
            name_list = checkProductId.CopyToDataTable()
            ll_counter = 0

            ' Example: lots of 5 and 10 with 7 already consumed; the 5-lot is deleted, 2 remain,
            ' and the 10-lot drops to 8.
            For Each value In name_list.Rows
                If CDbl(ld_qty1) >= Val(value("Qty")) Then
                    ld_qty1 = CDbl(ld_qty1) - Val(value("Qty"))
                    value.Delete()
                Else

                    name_list.Rows(ll_counter)("Qty") = Val(value("Qty")) - CDbl(ld_qty1)
                    Exit For
                End If
                ll_counter = ll_counter + 1
            Next
            ' Commits the deletes so only unconsumed lots are left in the rows.
            name_list.AcceptChanges()

            For Each acd1 As DataRow In name_list.Rows
                ld_prevQty = ld_qty
                ld_qty = CDbl(ld_qty) - Val(acd1("Qty"))

                ' When this lot covers the rest, only the quantity still owed (ld_prevQty) is
                ' charged; selling 4 from the 8-lot at a price of 12 adds 48.
                If ld_qty <= 0 Then
                    ld_rate = Val(acd1("PurchasePrice"))
                    ld_price = ld_price + ld_rate * ld_prevQty
                    Exit For
                End If

                ld_rate = CDec(acd1("PurchasePrice"))
                ld_price = CDbl(ld_price) + CDbl(ld_rate) * Val(acd1("Qty"))
            Next
            ' The sale exceeds the remaining lots. The remainder takes the last lot's price, or,
            ' if no lots are left, the price of the newest cost row, preferring rows not marked
            ' deleted.
            If ld_qty > 0 Then
                acd = String.Empty
                If name_list.Rows.Count >= 1 Then
                    oldRow = name_list.Rows(name_list.Rows.Count - 1)

                    acd = Convert.ToDecimal(oldRow("PurchasePrice"))
                End If

                rwActive = _cogsTable.Select("Deleted = 0 and Id=" & as_stkid, "ID DESC")
                If rwActive.Length > 0 Then
                    If acd = String.Empty Then
                        ld_rate = Val(rwActive(0)("PurchasePrice").ToString())
                    Else
                        ld_rate = Val(acd)

                    End If
                    ld_price1 = ld_rate * ld_qty

                    ld_price = ld_price + ld_price1
                Else
                    rwDeleted = _cogsTable.Select("Deleted = 1 and Id=" & as_stkid, "ID Desc")
                    If acd = String.Empty Then
                        ld_rate = Val(rwDeleted(0)("PurchasePrice").ToString())
                    Else
                        ld_rate = Val(acd)
                    End If
                    ld_amount = ld_rate * ld_qty
                    ld_price = ld_price + ld_amount
                End If
            End If

        Else
            ' With no lots for the item, the whole quantity is priced at the newest cost row's
            ' price, using non-deleted rows first.
            rwPurchase = _cogsTable.Select("Deleted = 0 and Id=" & as_stkid, "ID Desc")
            If rwPurchase.Length > 0 Then
                ld_rate = Val(rwPurchase(0)("PurchasePrice").ToString())
                ld_price = ld_rate * by_qty
            Else
                rwDeletedPurchase = _cogsTable.Select("Deleted = 1 and Id=" & as_stkid, "ID Desc")
                ld_rate = Val(rwDeletedPurchase(0)("PurchasePrice").ToString())
                ld_price = ld_rate * by_qty
            End If
        End If
        Return ld_price
    End Function

End Class
