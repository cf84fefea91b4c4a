Partial Public Class ProfitLossSummaryForm
    Inherits System.Windows.Forms.Form

    Private _stockTrackerTable As DataTable

#Region " Function To Get Cost Price For Items"

    ''' <summary>
    ''' Values the quantity first-in first-out against the item's stock batches, after skipping
    ''' stock already issued before the given stock tracker. Returns 0 if no price is found.
    ''' </summary>
    Public Function CalculateCostOfSale(ByVal itemId As String, ByVal quantity As Decimal, ByVal stockTrackerId As Integer) As Decimal
        Dim costOfSale As Decimal = 0
        Dim x As Decimal = 0
        Dim y As Decimal
        Dim remainingQty, cdQty As Decimal
        remainingQty = quantity 'This qty will save and consume available in the stock traker table
        cdQty = quantity
        'Using Stock Tracker Table 

        Dim strArTemp As DataRow() '''' This is Array to get the data from the Select Query 
        Dim strArpath As DataRow() '''' This is Array to get the data from the Select Dependent Query 
        Dim strArSelectQry2() As DataRow  ''Array Component !

        Dim diloopRw, remRw As DataRow
        Dim tempRows As DataRowCollection

#Region "Prepare Select Query"

        strArTemp = _stockTrackerTable.Select("ProductId='" & itemId & "'", "StockTrackerId ASC")

#End Region

#Region "Getting process Quantity by StockTracker"

        Dim dtST, dtTemp As DataTable
        Dim dtSTRow As DataRowCollection

        ' Adds up DrQty from rows whose StockTrackerId is below stockTrackerId. That is the stock
        ' already used up, to be taken off the oldest batches first.
        strArpath = _itemTable.Select("ItemId='" & itemId & "'", "") ''This Array is To get the Query Data 

#Region "Access STTable To avoid mismatch between rowcount and Specified collection"
        Dim arrtemp As DataRow()

        arrtemp = strArpath

#End Region
        Dim retQty As Decimal = 0

        If arrtemp.Length > 0 Then
            dtST = arrtemp.CopyToDataTable
            dtSTRow = dtST.Rows
            Dim drETurn As DataRow

            For Each drETurn In dtSTRow

                ''This condition to check if the quantity was taken from an earlier stock tracker
                If Val(drETurn("StockTrackerId")) < stockTrackerId Then
                    retQty = retQty + Val(drETurn("DrQty"))
                End If

            Next

        End If
#End Region

        If strArTemp.Length > 0 Then

#Region "Get Remaining Quantity process"
            dtTemp = strArTemp.CopyToDataTable  'Convert Array To Data Table to bind 

            dtSTRow = dtTemp.Rows
            ''This fun will loop through the collection to get the rows
            Dim rCount As Integer
            rCount = 0

            For Each diloopRw In dtSTRow  '''' This For Each to get the remaning after dr process 

                ' Example: retQty 7 and batches of 5 then 10. The first batch is deleted and
                ' retQty becomes 2. The second batch is cut to 8 and the loop stops. A batch equal
                ' to retQty is also deleted.
                If retQty >= Val(diloopRw("Qty")) Then

                    retQty = CDbl(retQty) - Val(diloopRw("Qty"))

                    ''Delete row if the stock row is consumed
                    diloopRw.Delete()
                Else
                    'Else part to replace the remaning qty
                    tempRows = dtTemp.Rows
                    remRw = tempRows(rCount)
                    remRw("Qty") = Val(diloopRw("Qty")) - retQty
                    Exit For
                End If

                rCount = rCount + 1
            Next

            ' Drops the deleted batches, so the costing loop below sees only what is left.
            dtTemp.AcceptChanges()
#End Region

#Region "Get Tx amount from StockTracker"

            ' cdQty keeps the amount still needed before this batch. Example: quantity 12, batches
            ' 8 at 3 and 10 at 4. The first adds 24, leaving 4. The second adds 4 x 4 = 16, for
            ' 40.
            For Each diloopRw In dtTemp.Rows
                cdQty = remainingQty
                remainingQty = CDbl(remainingQty) - Val(diloopRw("Qty"))

                If remainingQty <= 0 Then
                    x = Val(diloopRw("PurchasePrice"))
                    costOfSale = costOfSale + x * cdQty
                    Exit For
                End If

                x = Val(diloopRw("PurchasePrice"))
                costOfSale = CDbl(costOfSale) + CDbl(x) * Val(diloopRw("Qty"))
            Next
#End Region

#Region "Get the last puchase price if the quantity in stock not available"

            ' The shortfall is priced at the newest remaining batch. With no batch left, the
            ' newest ItemTable row is used, preferring rows that are not deleted. If none is
            ' found, x stays 0.
            If remainingQty > 0 Then
                Dim lastPrice As String = String.Empty

                If dtTemp.Rows.Count > 0 Then lastPrice = CStr(Convert.ToDecimal(dtTemp.Rows(dtTemp.Rows.Count - 1)("PurchasePrice")))

                ' itemId is left unquoted here, so it must be numeric for this filter.
                strArSelectQry2 = _customerTable.Select("Deleted = 0 and Id=" & itemId, "ID DESC") ''Select the ID and PurchasePrice from Item Table Only DESC

                If strArSelectQry2.Length > 0 Then ''This condition to  check if the row count 0 of item
                    If lastPrice = String.Empty Then
                        x = Val(strArSelectQry2(0)("PurchasePrice").ToString)
                    Else
                        x = Val(lastPrice)
                    End If

                    y = x * remainingQty
                    costOfSale = costOfSale + y
                Else
                    Dim deletedRows() As DataRow = _customerTable.Select("Deleted = 1 and Id=" & itemId, "ID Desc")

                    If lastPrice = String.Empty Then
                        If deletedRows.Length > 0 Then x = Val(deletedRows(0)("PurchasePrice").ToString)
                    Else
                        x = Val(lastPrice)
                    End If

                    y = x * remainingQty
                    costOfSale = costOfSale + y
                End If

            End If
#End Region

        Else
            ' With no batches, the whole quantity takes the catalogue price. If there is no row, 0
            ' is returned.
            strArSelectQry2 = _customerTable.Select("Deleted = 0 and Id=" & itemId, "ID Desc")

            If strArSelectQry2.Length > 0 Then
                x = Val(strArSelectQry2(0)("PurchasePrice").ToString)
                costOfSale = x * quantity
            Else
                Dim deletedRows() As DataRow = _customerTable.Select("Deleted = 1 and Id=" & itemId, "ID Desc")

                If deletedRows.Length > 0 Then
                    x = Val(deletedRows(0)("PurchasePrice").ToString)
                    costOfSale = x * quantity
                End If
            End If
        End If

        ''It must retern the total value
        Return costOfSale

    End Function

#End Region

End Class
