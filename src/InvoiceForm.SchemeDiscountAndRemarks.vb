' Works out the scheme discount for an invoice item and shows the item's schemes while a quantity
' is being typed. CalculateItemDiscount reads the schemes running today for the item and customer
' type and picks one by quantity. It leaves a percentage in _chequeAmount and sets
' _hasSchemeDiscount; for flat-amount schemes it also reads the item's line values from
' _itemsTable. Entering QtyTextBox fills SchemesGrid with one text line per scheme, and leaving
' the box hides the grid again. Leaving the PO box upper-cases its text.
#Region "Libraries"
Imports System.Data.SqlServerCe
#End Region

Partial Public Class InvoiceForm
    Inherits Form

#Region "Attributes"
#End Region

#Region "Functions"
    Private Sub CalculateItemDiscount(ByVal itemName As String, ByVal quantity As Decimal, ByVal isMemberCustomer As Boolean)
        ' Both outputs are reset first, so a call that finds no scheme leaves no flag or
        ' percentage from an earlier item.
        _hasSchemeDiscount = False
        _chequeAmount = 0
        Dim itemId As String = BillingData.GetProductIdByName(itemName)
        Dim query As String = String.Empty
        Dim connection As SqlCeConnection
        Dim adapter As SqlCeDataAdapter
        Dim schemes As DataTable = New DataTable

        ' Members get schemes for 'All' or 'Member Customers', others get 'All' or 'Walk-in
        ' Customers'. Either way the scheme must be undeleted, mapped to the item and running
        ' today, counting both start and end dates. Ordering by Qty puts larger thresholds later.
        If isMemberCustomer = True Then
            query = "SELECT S.Id, S.SchemeName, S.SchemeType, S.QtySymbol, CAST(S.Qty AS DECIMAL(10, 3)) As Qty, S.FreeQty, S.DiscountValue from DiscountSchemes S, SchemeMappedItems M WHERE (S.ApplyTo = 'All' OR S.ApplyTo = 'Member Customers') and S.Deleted = 0 and S.Id = M.SchemeId and M.ItemId = @ItemId and S.EndDate >= @EndDate and S.StartDate <= @StartDate Order By Qty ASC"
        Else
            query = "SELECT S.Id, S.SchemeName, S.SchemeType, S.QtySymbol, CAST(S.Qty AS DECIMAL(10, 3)) As Qty, S.FreeQty, S.DiscountValue from DiscountSchemes S, SchemeMappedItems M WHERE (S.ApplyTo = 'All' OR S.ApplyTo = 'Walk-in Customers') and S.Deleted = 0 and S.Id = M.SchemeId and M.ItemId = @ItemId and S.EndDate >= @EndDate and S.StartDate <= @StartDate Order By Qty ASC"
        End If

        connection = New SqlCeConnection(_connectionString)
        Using connection
            Using command As New SqlCeCommand(query, connection)
                With command
                    ' Both dates are today with no time part, so a scheme that starts or ends
                    ' today still matches.
                    .Parameters.AddWithValue("EndDate", Now.Date)
                    .Parameters.AddWithValue("StartDate", Now.Date)
                    .Parameters.AddWithValue("ItemId", itemId)
                End With
                adapter = New SqlCeDataAdapter(command)
                Using adapter
                    schemes = New DataTable
                    adapter.Fill(schemes)
                End Using
            End Using
        End Using

        Dim schemeName As String = String.Empty
        Dim amount As Decimal

        Dim schemeRow As DataRow
        ' Each qualifying row overwrites schemeName, so with the ascending Qty order the last one
        ' wins: the highest threshold the quantity meets. With "> 5" and "> 10" schemes and
        ' quantity 12, the "> 10" scheme is chosen.
        For Each schemeRow In schemes.Rows
            If schemeRow("SchemeType").ToString() = "Buy X Get X Free" Then
                ' A free-goods scheme needs a full set of paid plus free units: with Qty 2 and
                ' FreeQty 1, a quantity of 3 or more qualifies.
                If Convert.ToDouble(quantity) >= Val(schemeRow("Qty")) + Val(schemeRow("FreeQty")) Then
                    schemeName = schemeRow("SchemeName").ToString()
                End If
            Else
                ' Only "=" and ">" are handled, so a row with any other symbol never qualifies.
                If schemeRow("QtySymbol").ToString() = "=" Then
                    '' exact match
                    If Convert.ToDouble(quantity) = Val(schemeRow("Qty")) Then
                        schemeName = schemeRow("SchemeName").ToString()
                    End If
                ElseIf schemeRow("QtySymbol").ToString() = ">" Then
                    If Convert.ToDouble(quantity) > Val(schemeRow("Qty")) Then
                        schemeName = schemeRow("SchemeName").ToString()
                    End If
                End If
            End If
        Next

        ' The chosen scheme is found again by name, so every row with that name is processed and
        ' the last one sets _chequeAmount.
        If schemeName <> String.Empty Then
            _hasSchemeDiscount = True
            Dim matchedRow As DataRow
            amount = 0
            For Each matchedRow In schemes.Rows
                If matchedRow("SchemeName").ToString() = schemeName Then
                    If matchedRow("SchemeType").ToString() = "Amount" Then
                        ' A flat amount is turned into a percentage of the item's value, summing
                        ' UIQty times SalePrice over each _itemsTable row with this item name.
                        For Each itemRow As DataRow In _itemsTable.Rows
                            If itemRow("ItemName") = itemName Then
                                amount += Val(itemRow("UIQty")) * Val(itemRow("SalePrice"))
                            End If
                        Next
                        ' A discount of 50 on lines worth 400 gives 50 / 400 * 100 = 12.5. A
                        ' discount at least as large as the line value gives 0.
                        If Val(matchedRow("DiscountValue")) < amount Then
                            amount = Val(matchedRow("DiscountValue")) / amount
                            amount = amount * 100
                            _chequeAmount = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
                        Else
                            _chequeAmount = 0
                        End If
                    End If

                    If matchedRow("SchemeType").ToString() = "Percent" Then
                        ' A percent scheme's value is used as stored.
                        _chequeAmount = matchedRow("DiscountValue").ToString()
                    End If

                    If matchedRow("SchemeType").ToString() = "Buy X Get X Free" Then
                        ' amount now holds the set size, Qty plus FreeQty.
                        amount = Val(matchedRow("FreeQty").ToString()) + Val(matchedRow("Qty").ToString())
                        If quantity > amount Then
                            ' Math.Floor drops any fraction, so only complete sets
                            ' count. With Qty 2, FreeQty 1 and 7 bought, 7/3 gives 2
                            ' sets, so 2 free units give 2/7, or 28.57%.
                            amount = Math.Floor(quantity / amount)
                            amount = Val(matchedRow("FreeQty").ToString()) * Convert.ToDouble(amount)
                            amount = amount / quantity
                            amount = amount * 100
                        ElseIf quantity = amount Then
                            ' When exactly one set is bought and the paid and free counts are
                            ' equal, 50 is used directly. Otherwise it is free units over
                            ' quantity: Qty 2, FreeQty 1 and quantity 3 give 1 / 3, or 33.33.
                            If Val(matchedRow("FreeQty").ToString()) = Val(matchedRow("Qty").ToString()) Then
                                amount = 50
                            Else
                                amount = Val(matchedRow("FreeQty").ToString()) / Convert.ToDouble(quantity)
                                amount = amount * 100
                            End If
                        Else
                            amount = 0
                        End If
                        ' The percentage is stored with two decimals.
                        _chequeAmount = Format(amount, "0.00")
                    End If
                End If
            Next
            ' The cap keeps the result at most 100, for instance when a percent scheme stores a
            ' larger value.
            If _chequeAmount > 100 Then _chequeAmount = 100
        End If
    End Sub
    Private Sub QtyTextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles QtyTextBox.Enter
        ' Remarks appear only when Defaults.PrintHeader is on and the trimmed item name exists. A
        ' blank or unknown name leaves the grid as it is.
        If Defaults.PrintHeader AndAlso Trim(ItemTextBox.Text) <> "" AndAlso DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
            ShowItemSchemeRemarks(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
        End If
    End Sub
    Private Sub QtyTextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles QtyTextBox.Leave
        ' The grid is hidden on every exit from the quantity box, whether or not it was shown.
        SchemesGrid.Visible = False
    End Sub
    Private Sub ShowItemSchemeRemarks(ByVal itemId As String)
        Dim query As String = String.Empty
        Dim schemes As DataTable = New DataTable
        ' Unlike the discount query, this has no customer-type or start-date filter. It therefore
        ' also lists schemes that start later or that apply only to the other customer type.
        query = "SELECT S.Id, S.SchemeName, S.SchemeType, S.QtySymbol, S.Qty, S.FreeQty, S.DiscountValue, S.EndDate from DiscountSchemes S, SchemeMappedItems M WHERE S.Deleted = 0 and S.Id = M.SchemeId and M.ItemId = @ItemId and S.EndDate >= @EndDate Order By Qty ASC"
        Dim remarksTable As DataTable
        Using connection As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using command As SqlCeCommand = New SqlCeCommand(query, connection)
                With command
                    .Parameters.AddWithValue("EndDate", Now.Date)
                    .Parameters.AddWithValue("ItemId", itemId)
                End With
                Using adapter As SqlCeDataAdapter = New SqlCeDataAdapter(command)
                    schemes = New DataTable
                    adapter.Fill(schemes)
                End Using
            End Using
        End Using
        ' With no schemes the grid is left untouched, so it stays hidden from the last Leave.
        If schemes.Rows.Count > 0 Then
            remarksTable = New DataTable
            remarksTable.Columns.Add("Scheme", GetType(String))
            remarksTable.Columns.Add("Remarks", GetType(String))
            remarksTable.Columns.Add("EndDate", GetType(DateTime))
            Dim remarks As String = String.Empty
            For Each schemeRow As DataRow In schemes.Rows
                remarks = String.Empty
                ' An unknown type, or an amount or percent scheme with another symbol, gets empty
                ' remarks. Its row is still added with the name and end date.
                Select Case schemeRow("SchemeType").ToString()
                    Case "Buy X Get X Free"
                        remarks = "Buy " + schemeRow("Qty").ToString + " Get " + schemeRow("FreeQty").ToString + " Free"
                    Case "Amount"
                        If schemeRow("QtySymbol").ToString() = "=" Then
                            remarks = "Rs." + schemeRow("DiscountValue").ToString() + " off on buying " + schemeRow("Qty").ToString() + " qty."
                        End If
                        If schemeRow("QtySymbol").ToString() = ">" Then
                            remarks = "Rs." + schemeRow("DiscountValue").ToString() + " off on buying more than " + schemeRow("Qty").ToString() + " qty."
                        End If
                    Case "Percent"
                        If schemeRow("QtySymbol").ToString() = "=" Then
                            remarks = schemeRow("DiscountValue").ToString() + "% off on buying " + schemeRow("Qty").ToString() + " qty."
                        End If
                        If schemeRow("QtySymbol").ToString() = ">" Then
                            remarks = schemeRow("DiscountValue").ToString() + "% off on buying more than " + schemeRow("Qty").ToString() + " qty."
                        End If
                End Select
                remarksTable.Rows.Add(schemeRow("SchemeName").ToString(), remarks, schemeRow("EndDate"))
            Next
            If remarksTable.Rows.Count > 0 Then
                SchemesGrid.RowTemplate.Height = 19
                SchemesGrid.DataSource = remarksTable
                ' The height is 19 px per row plus 21 for the header, so three schemes give 78 px.
                ' The grid is placed 26 px below the quantity box.
                SchemesGrid.Height = (19 * remarksTable.Rows.Count) + 21
                SchemesGrid.Location = New Point(QtyTextBox.Location.X, QtyTextBox.Location.Y + 26)
                SchemesGrid.Visible = True
                ' Clearing the selection keeps any row from showing as selected when the grid
                ' appears.
                SchemesGrid.ClearSelection()
            Else
                SchemesGrid.Visible = False
            End If
        End If
    End Sub
    Private Sub PoOrderTextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles PoOrderTextBox.Leave
        ' Blank or whitespace-only text is left as typed; anything else is upper-cased in place.
        If Trim(PoOrderTextBox.Text) <> "" Then
            PoOrderTextBox.Text = PoOrderTextBox.Text.ToUpper()
        End If
    End Sub
#End Region
End Class
