' Reprices invoice lines when a discount is chosen, switches prices when the unit of measure
' changes, limits what can be typed into the MRP box and opens the product search. ApplyDiscount
' writes FinalSalePrice, DiscountPercent and TotalPrice into each ItemsTable row, then refreshes
' ItemsGrid and calls ApplyTaxLayout, so the tax layout works from the new line values. The
' item-wise discount menu reads a type and a value from DiscountDialog and sends them to one of
' ApplyDiscount's two branches. When the unit changes, the first-unit prices are saved before
' switching, and _sqlConnection is opened and closed around each ShowProductInfo call. Product
' search detaches the item box's event handlers while it fills the box, then attaches them again.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies one discount to every row of ItemsTable. A percent applies to each line. An amount
    ''' is turned into a share of CurrentTotal for the unit prices and line totals.
    ''' </summary>
    Private Sub ApplyDiscount(ByVal by As String, ByVal amt As String)
        ' Each row's total is quantity times sale price, less the percent, and FinalSalePrice is
        ' the sale price less the same percent; for example, quantity 2, price 50 and amt "10"
        ' give a total of 100 − 10 = 90 and a final price of 45.
        If by = "PERCENT" Then
            ' If CurrentTotal is zero or negative, the method returns and leaves every row
            ' unchanged.
            If CurrentTotal <= 0 Then
                Exit Sub
            End If

            Dim vartr As String = Trim(amt)
            ' Val already reads ".5" as 0.5; adding the zero only changes the text that is later
            ' stored in DiscountPercent, which becomes "0.5".
            If vartr.StartsWith(".") Then
                vartr = "0" + Trim(amt)
            End If

            Dim i As Integer = 0

            Dim uiqty As String = String.Empty
            Dim saleprice As String = String.Empty
            Dim finalsaleprice As String = String.Empty
            Dim ttotal As String = String.Empty

            ' The counter i follows the For Each loop, so the writes through ItemsTable.Rows(i)
            ' reach the same row as rowb, as long as no rows are added or removed during the loop.
            For Each rowb As DataRow In ItemsTable.Rows
                uiqty = Val(rowb("UIQty").ToString())
                saleprice = Val(rowb("SalePrice").ToString())
                finalsaleprice = Val(rowb("FinalSalePrice"))

                Dim txQty As Decimal = New Decimal()
                ' A row with zero or negative quantity gets a zero total and skips the discount,
                ' but its FinalSalePrice is still worked out below.
                If Val(uiqty) <= 0 Then
                    ttotal = AppUtilities.FormatAmount(txQty)
                    GoTo PercentRowTotalDone
                End If

                txQty = Val(uiqty) * Val(saleprice)

                Dim discount As Decimal = New Decimal()
                If Val(vartr) > 0 Then
                    discount = (txQty * Val(vartr) / 100)
                End If

                txQty = txQty - discount
                ttotal = AppUtilities.FormatAmount(Decimal.Round(txQty, 2))
PercentRowTotalDone:
                ' If amt is empty or zero, the final price stays equal to the sale price.
                If amt = String.Empty OrElse Val(amt) = 0 Then
                    finalsaleprice = saleprice
                Else
                    Dim amount As Decimal = ((Val(saleprice) * Val(amt)) / 100)
                    amount = (Val(saleprice) - amount)
                    finalsaleprice = Decimal.Round(amount, 2)
                End If

                ItemsTable.Rows(i)("FinalSalePrice") = finalsaleprice
                ItemsTable.Rows(i)("DiscountPercent") = vartr
                ItemsTable.Rows(i)("TotalPrice") = ttotal
                i = i + 1
            Next

            i = 0

            ItemsGrid.Refresh()
            Call ApplyTaxLayout()
            Exit Sub
        End If

        ' The amount branch first resets every row to its undiscounted total, then turns amt into
        ' a percent of CurrentTotal and applies that percent to every row.
        If by = "AMOUNT" Then
            ' Only a zero total stops here, because it would be the divisor below; a negative
            ' CurrentTotal passes this check.
            If CurrentTotal = 0 Then
                Exit Sub
            End If

            Dim i As Integer = 0

            Dim uiqty As String = String.Empty
            Dim saleprice As String = String.Empty
            Dim finalsaleprice As String = String.Empty
            Dim ttotal As String = String.Empty

            For Each rowb As DataRow In ItemsTable.Rows
                uiqty = Val(rowb("UIQty").ToString())
                saleprice = Val(rowb("SalePrice").ToString())

                Dim txQty As Decimal = New Decimal()
                If Val(uiqty) <= 0 Then
                    ttotal = AppUtilities.FormatAmount(txQty)
                    GoTo AmountRowTotalDone
                End If

                txQty = Val(uiqty) * Val(saleprice)

                Dim discount As Decimal = New Decimal()

                txQty = txQty - discount
                ttotal = AppUtilities.FormatAmount(Decimal.Round(txQty, 2))
AmountRowTotalDone:
                ' The reset pass sets DiscountPercent to 0 and FinalSalePrice back to the sale
                ' price.
                finalsaleprice = saleprice

                ItemsTable.Rows(i)("DiscountPercent") = 0
                ItemsTable.Rows(i)("TotalPrice") = ttotal
                ItemsTable.Rows(i)("FinalSalePrice") = finalsaleprice
                i = i + 1
            Next

            i = 0

            ItemsGrid.Refresh()
            ' The reset state is refreshed and laid out before the percent is checked, so a
            ' rejected amount still leaves the lines undiscounted.
            Call ApplyTaxLayout()


            Dim percvar As Decimal = New Decimal()
            ' Worked example: amt "50" with CurrentTotal 400 gives 50 / 400 × 100 = 12.5; unlike
            ' Val, CDbl raises an exception for text it cannot convert.
            percvar = Math.Round((CDbl(amt) / Convert.ToDouble(CurrentTotal)) * 100, 2)

            ' A percent below 0 or above 100 ends the method, and the rows keep the undiscounted
            ' values from the reset pass.
            If percvar < 0 OrElse percvar > 100 Then
                Exit Sub
            End If

            i = 0

            ' This pass rewrites FinalSalePrice, DiscountPercent and TotalPrice with the share.
            For Each rowb As DataRow In ItemsTable.Rows
                uiqty = Val(rowb("UIQty").ToString())
                saleprice = Val(rowb("SalePrice").ToString())

                Dim txQty As Decimal = New Decimal()
                If Val(uiqty) <= 0 Then
                    ttotal = AppUtilities.FormatAmount(txQty)
                    GoTo RatioRowTotalDone
                End If

                txQty = Val(uiqty) * Val(saleprice)

                Dim discount As Decimal = New Decimal()
                If Val(percvar) > 0 Then
                    discount = (txQty * Val(percvar) / 100)
                End If

                txQty = txQty - discount
                ttotal = AppUtilities.FormatAmount(Decimal.Round(txQty, 2))
RatioRowTotalDone:
                ' With a sale price of 80 and a percent of 12.5, the final price is 80 − 10 = 70,
                ' rounded to two places.
                ItemsTable.Rows(i)("FinalSalePrice") = Decimal.Round(CDec(Val(saleprice) - Val(saleprice) * Val(percvar) / 100), 2)
                ItemsTable.Rows(i)("DiscountPercent") = percvar
                ItemsTable.Rows(i)("TotalPrice") = ttotal
                i = i + 1
            Next

            i = 0

            ItemsGrid.Refresh()
            Call ApplyTaxLayout()
            Exit Sub

        End If
    End Sub

    Private Sub ItemwiseDiscountMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemwiseDiscountMenuItem.Click
        If ItemsTable.Rows.Count <= 0 Then
            Exit Sub
        End If

        ' The dialog receives _basePrice through mamt before it is shown.
        Dim lo As New DiscountDialog
        lo.mamt = _basePrice
        Dim dig As DialogResult = lo.ShowDialog(Me)
        If dig = Windows.Forms.DialogResult.OK Then

            ' The dialog's "Percent" and "Amount" types map to the PERCENT and AMOUNT keys; any
            ' other type, or an empty value, does nothing.
            If lo._selectedValue <> String.Empty And lo._selectedType = "Percent" Then
                Call ApplyDiscount("PERCENT", lo._selectedValue)
            End If

            If lo._selectedValue <> String.Empty And lo._selectedType = "Amount" Then
                Call ApplyDiscount("AMOUNT", lo._selectedValue)
            End If

        End If
    End Sub

    Private Sub UomComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UomComboBox.SelectedIndexChanged

        ' Unit switching runs only when Defaults.ShowLogo is True; otherwise a change of selection
        ' leaves the prices as they are.
        If Defaults.ShowLogo = False Then
            Exit Sub
        End If

        Select Case UomComboBox.SelectedIndex

            ' Going back to the first unit restores the saved prices, but only after an earlier
            ' switch; the ratio passed is 1.
            Case 0
                If IsUnitChanging = True Then
                    SalePriceTextBox.Text = _firstUnitSalePrice
                    MrpTextBox.Text = _firstUnitMrp

                    _sqlConnection.Open()
                    Call ShowProductInfo(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, _minSalePriceText, Trim(UomComboBox.Text), Val("1"))
                    _sqlConnection.Close()

                End If

            Case 1

                ' The first-unit prices are saved only on the first switch, so choosing the second
                ' unit again does not overwrite them with second-unit prices.
                If IsUnitChanging = False Then
                    _firstUnitSalePrice = Val(Trim(SalePriceTextBox.Text))
                    _firstUnitMrp = Trim(MrpTextBox.Text)
                    IsUnitChanging = True
                End If


                Dim splstr As String()
                ' From the result array, element 0 is the sale price, element 1 the MRP, element 2
                ' is passed to ShowProductInfo, and element 3 is the ratio.
                splstr = AppUtilities.CalculateSecondUnitPrice(GstMode, Trim(ItemTextBox.Text), 1, Trim(SalePriceTextBox.Text))
                SalePriceTextBox.Text = splstr(0)
                MrpTextBox.Text = splstr(1)

                If MrpTextBox.Text <> String.Empty Then
                    ' A whole-number MRP loses its decimals, so "120.00" shows as "120", while
                    ' "120.50" stays as it is.
                    If Val(MrpTextBox.Text) = CInt(Val(MrpTextBox.Text)) Then
                        MrpTextBox.Text = CInt(Val(MrpTextBox.Text))
                    End If
                End If

                Dim rotas As String = splstr(3)
                ' An empty or non-positive ratio falls back to 1.
                If rotas = String.Empty OrElse Val(rotas) <= 0 Then
                    rotas = "1"
                End If

                Dim ariid As String = splstr(2)

                _sqlConnection.Open()
                Call ShowProductInfo(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, ariid, Trim(UomComboBox.Text), Val(rotas))
                _sqlConnection.Close()

        End Select

    End Sub

    Private Sub MrpTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MrpTextBox.KeyPress
        ' Only digits, control keys and the dot get past this filter.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            If Not e.KeyChar = "." Then
                e.Handled = True
                Exit Sub
            End If
        End If

        ' A second dot is refused.
        If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MrpTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") Then
                    ' For example, with "12.34" the dot is at index 2 and the length is 5, and 5 −
                    ' 2 = 3, so a digit typed after the dot is refused; digits before the dot are
                    ' still allowed.
                    If (MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".")) = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ProductSearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemSearchButton.Click
        ' The item box gets focus before the dialog opens, so focus goes back to it afterwards.
        ItemTextBox.Focus()
        Call ShowProductSearch()
    End Sub

    Private Sub ShowProductSearch()
        Dim var As New ProductSearchForm

        Dim msgs As DialogResult = var.ShowDialog(Me)

        If msgs = Windows.Forms.DialogResult.OK Then

            If var._selectedItemId <> String.Empty Then
                ' The handlers are detached so that setting Text and loading the product do not
                ' fire the suggestion and search handlers; they are attached again once the load
                ' is done.
                RemoveHandler ItemTextBox.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf OnItemSearchKeyDown)
                RemoveHandler ItemTextBox.Leave, New System.EventHandler(AddressOf OnSuggestionListLeave)
                RemoveHandler ItemTextBox.TextChanged, New System.EventHandler(AddressOf OnItemSearchTextChanged)

                ItemTextBox.Text = var._selectedItemId
                Call LoadProductByName(var._selectedItemId)
                ItemTextBox.Focus()

                AddHandler ItemTextBox.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf OnItemSearchKeyDown)
                AddHandler ItemTextBox.Leave, New System.EventHandler(AddressOf OnSuggestionListLeave)
                AddHandler ItemTextBox.TextChanged, New System.EventHandler(AddressOf OnItemSearchTextChanged)
                Exit Sub
            End If

        Else
            ' If the dialog is cancelled, focus simply returns to the item box.
            ItemTextBox.Focus()
        End If
    End Sub

    Private Sub InputTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

End Class
