' Builds the tax summary grid of a sale invoice and filters what the user may type into its entry
' boxes. When TotalPriceBox changes, ApplyDiscountAndRates works out the discounted price and tax
' rates, writes them onto every item row and calls ApplyTaxMode. RebuildTaxSummary sums the item
' rows into per-rate CGST, SGST or IGST rows plus cess, round-off, subtotal and total rows and
' binds that table to ItemsGrid; RecalculateTotals does the same without tax rows. Both share the
' running totals kept in the fields below and leave _totalbillamount and _roundoffamount set.
' Key-press handlers restrict the numeric boxes, a label works as a placeholder for
' DescriptionBox, and the save and print buttons hand off to SaveInvoice.
Imports System.Globalization

Partial Public Class SaleInvoiceForm
    Inherits Form

    'declare for GST calc
    ''' <summary>
    ''' One row per line item, read by the columns TotalPrice, CGSTRate, SGSTRate, IGSTRate and
    ''' CessRate.
    ''' </summary>
    Friend dtGSTDetails As DataTable
    Dim dtAmtGrid As DataTable
    ''' <summary>
    ''' Decimal sum of TotalPrice over all item rows, reset to zero and rebuilt by each summary pass
    ''' and shown in the Sub Total row.
    ''' </summary>
    Dim dtNetAmount As Decimal
    ''' <summary>
    ''' Subtracted from the bill amount before rounding in both summary passes; nothing in these
    ''' methods assigns it.
    ''' </summary>
    Dim calcoff As Decimal
    ''' <summary>
    ''' Amount shown in the TOTAL row: the whole-number value when round-off is on, otherwise the
    ''' amount rounded to two places.
    ''' </summary>
    Dim _totalbillamount As Decimal
    ''' <summary>
    ''' Signed round-off: negative when the amount was rounded down, positive when rounded up, zero
    ''' when it was already whole or round-off is off.
    ''' </summary>
    Dim _roundoffamount As Decimal
    ''' <summary>
    ''' Unrounded running totals of CGST, SGST and cess; they are rounded to two places only when
    ''' added into the bill amount.
    ''' </summary>
    Dim _totalcgstvalue As Decimal
    Dim _totalsgstvalue As Decimal
    Dim _totalcessvalue As Decimal
    Dim isGSTCalc As Boolean

#Region "GST CHANGES"
#Region "BILL CALCULATION"

    ''' <summary>
    ''' Rebuilds _detailsTable as one row per tax type and rate, then cess, optional round-off, Sub
    ''' Total at the top and TOTAL at the bottom, and binds it to ItemsGrid.
    ''' </summary>
    Private Sub RebuildTaxSummary()

        ' Assigning Nothing sets these Decimals to zero; in this method _quantity carries the IGST
        ' running total.
        _totalcgstvalue = Nothing
        _quantity = Nothing
        _totalsgstvalue = Nothing
        _totalcessvalue = Nothing
        _roundoffamount = Nothing

        'restructure gst gridview for calc
        _detailsTable.Clear()

        Dim strCGSTper As String = String.Empty
        Dim strSGSTper As String = String.Empty
        Dim strIGSTper As String = String.Empty
        Dim strCessPer As String = String.Empty
        Dim iIndex As Integer = 0
        ' True means no detail row yet matches the current item's rate; it is set back to True
        ' after each item so the next item is tested afresh.
        Dim IsFirstRow As Boolean = True

        dtNetAmount = 0

        For Each dr As DataRow In ItemsTable.Rows

            ' CDec parses the text with the current culture and throws on a blank or non-numeric
            ' TotalPrice.
            dtNetAmount += CDec(dr("TotalPrice").ToString)

            ' When _isFirstLoad is True the item is split into CGST and SGST rows; when False it
            ' goes into IGST rows.
            If (_isFirstLoad = True) Then

                strCGSTper = dr("CGSTRate").ToString
                strSGSTper = dr("SGSTRate").ToString
                strCessPer = dr("CessRate").ToString

                ' Cess gets no per-rate rows; it is summed over all items and added later as a
                ' single CESS row. Val gives 0 for blank text, so a missing rate skips this step.
                If Val(strCessPer) > 0 Then
                    Dim cessgridpercent As Decimal
                    ' For TotalPrice 1000 and cess 12: 1000 * 12 / 100 = 120.
                    cessgridpercent = (CDec(dr("TotalPrice").ToString) * CDec(strCessPer)) / 100
                    _totalcessvalue += cessgridpercent

                End If

                ' Rates are compared as text, so 9 and 9.00 end up in separate rows.
                If _detailsTable.Rows.Count > 0 Then

                    ' Search Added GST Row IF two items selected with same gst % but different type, add further
                    For Each gstrow As DataRow In _detailsTable.Rows

                        If strCGSTper = gstrow("GSTPercent").ToString And gstrow("Type").ToString = "CGST" Then
                            IsFirstRow = False
                        End If
                        If strSGSTper = gstrow("GSTPercent").ToString And gstrow("Type").ToString = "SGST" Then
                            IsFirstRow = False
                        End If
                    Next

                    If IsFirstRow = False Then

                        For Each gstrow As DataRow In _detailsTable.Rows
                            If strCGSTper = gstrow("GSTPercent").ToString And gstrow("Type").ToString = "CGST" Then

                                iIndex = _detailsTable.Rows.IndexOf(gstrow)
                                ' Amount holds text already formatted to two places, so the grid
                                ' figure is rounded at every step while _totalcgstvalue keeps full
                                ' precision. Example: 1000 at 9% adds 90 to an existing 45.00,
                                ' giving 135.00.
                                Dim gridvalue As Decimal = CType(_detailsTable.Rows(iIndex)("Amount"), Decimal)

                                Dim cgstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strCGSTper)) / 100
                                _totalcgstvalue += cgstgridpercent
                                cgstgridpercent += gridvalue
                                _detailsTable.Rows(iIndex)("Amount") = Format(cgstgridpercent, "0.00")

                            End If

                            If strSGSTper = gstrow("GSTPercent").ToString And gstrow("Type").ToString = "SGST" Then

                                iIndex = _detailsTable.Rows.IndexOf(gstrow)
                                Dim gridvalue As Decimal = CType(_detailsTable.Rows(iIndex)("Amount"), Decimal)

                                Dim sgstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strSGSTper)) / 100
                                _totalsgstvalue += sgstgridpercent
                                sgstgridpercent += gridvalue
                                _detailsTable.Rows(iIndex)("Amount") = Format(sgstgridpercent, "0.00")

                            End If

                        Next

                    Else

                        ' A rate not yet in the table opens one CGST and one SGST row, with
                        ' columns in the order Type, GSTPercent, label, Amount.
                        Dim cgstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strCGSTper)) / 100
                        _detailsTable.Rows.Add("CGST", strCGSTper, "Add CGST (" & strCGSTper & "%)", Format(cgstgridpercent, "0.00"))
                        _totalcgstvalue += cgstgridpercent

                        Dim sgstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strSGSTper)) / 100
                        _detailsTable.Rows.Add("SGST", strSGSTper, "Add SGST (" & strSGSTper & "%)", Format(sgstgridpercent, "0.00"))
                        _totalsgstvalue += sgstgridpercent

                    End If
                    IsFirstRow = True

                Else

                    ' With an empty table the first item always opens a CGST and an SGST row.
                    Dim cgstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strCGSTper)) / 100
                    _detailsTable.Rows.Add("CGST", strCGSTper, "Add CGST (" & strCGSTper & "%)", Format(cgstgridpercent, "0.00"))
                    _totalcgstvalue += cgstgridpercent

                    Dim sgstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strSGSTper)) / 100
                    _detailsTable.Rows.Add("SGST", strSGSTper, "Add SGST (" & strSGSTper & "%)", Format(sgstgridpercent, "0.00"))
                    _totalsgstvalue += sgstgridpercent

                End If

            Else

                ' Grouping by IGST rate follows the same find-then-add pattern, accumulating into
                ' _quantity.
                strIGSTper = dr("IGSTRate").ToString
                strCessPer = dr("CessRate").ToString

                If Val(strCessPer) > 0 Then
                    Dim cessgridpercent As Decimal
                    cessgridpercent = (CDec(dr("TotalPrice").ToString) * CDec(strCessPer)) / 100
                    _totalcessvalue += cessgridpercent

                End If

                If _detailsTable.Rows.Count > 0 Then

                    For Each gstrow As DataRow In _detailsTable.Rows

                        If strIGSTper = gstrow("GSTPercent").ToString And gstrow("Type").ToString = "IGST" Then
                            IsFirstRow = False
                        End If

                    Next
                    If IsFirstRow = False Then

                        For Each gstrow As DataRow In _detailsTable.Rows

                            If strIGSTper = gstrow("GSTPercent").ToString And gstrow("Type").ToString = "IGST" Then

                                iIndex = _detailsTable.Rows.IndexOf(gstrow)
                                Dim gridvalue As Decimal = CType(_detailsTable.Rows(iIndex)("Amount"), Decimal)

                                Dim igstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strIGSTper)) / 100
                                _quantity += igstgridpercent
                                igstgridpercent += gridvalue
                                _detailsTable.Rows(iIndex)("Amount") = Format(igstgridpercent, "0.00")

                            End If
                        Next

                    Else

                        Dim igstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strIGSTper)) / 100
                        _detailsTable.Rows.Add("IGST", strIGSTper, "Add IGST (" & strIGSTper & "%)", Format(igstgridpercent, "0.00"))
                        _quantity += igstgridpercent

                    End If
                    IsFirstRow = True

                Else

                    Dim igstgridpercent As Decimal = (CDec(dr("TotalPrice").ToString) * CDec(strIGSTper)) / 100
                    _detailsTable.Rows.Add("IGST", strIGSTper, "Add IGST (" & strIGSTper & "%)", Format(igstgridpercent, "0.00"))
                    _quantity += igstgridpercent

                End If
            End If

        Next


        ' Sorting the view and copying it with ToTable gives a new table in percent order. This
        ' happens before the cess, round-off, subtotal and total rows are added, so those keep
        ' fixed places at the ends. Later Rows.Add calls go to this new table, which is the one
        ' ItemsGrid binds.
        _detailsTable.DefaultView.Sort = "GSTPercent ASC"
        _detailsTable = _detailsTable.DefaultView.ToTable()

        If _totalcessvalue > 0 Then
            _detailsTable.Rows.Add("CESS", "", "Add Cess", Format(_totalcessvalue, "0.00"))
        End If

        'additional tax calculation
        Dim extcalcamount As Decimal
        ' Each tax total is rounded to two places before it is added, then calcoff is taken off
        ' and _adjustmentAmount added. Example: net 1000 with CGST 90 and SGST 90 gives 1180.00
        ' before those two adjustments.
        extcalcamount = dtNetAmount + Decimal.Round(_totalcgstvalue, 2) + Decimal.Round(_totalsgstvalue, 2) + Decimal.Round(_quantity, 2) + Decimal.Round(_totalcessvalue, 2)
        extcalcamount -= calcoff
        extcalcamount += _adjustmentAmount
        extcalcamount = Decimal.Round(extcalcamount, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then

            Dim longVal As Long
            ' Decimal.Round with no mode rounds halves to even: 1180.50 gives 1180 and 1181.50
            ' gives 1182.
            longVal = Convert.ToInt64(Decimal.Round(extcalcamount, 0))

            If longVal = extcalcamount Then
                _totalbillamount = extcalcamount
            Else
                ' Rounded down: 1180.40 becomes 1180, the row shows 0.40 and _roundoffamount is
                ' -0.40.
                If longVal < extcalcamount Then
                    _detailsTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(extcalcamount - longVal, "0.00"))

                    _roundoffamount = (extcalcamount - longVal) * -1
                End If

                ' Rounded up: 1180.60 becomes 1181, the row shows 0.40 and _roundoffamount is
                ' 0.40.
                If longVal > extcalcamount Then
                    _detailsTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format((longVal - extcalcamount), "0.00"))

                    _roundoffamount = (longVal - extcalcamount)
                End If
                _totalbillamount = longVal
            End If

        Else
            _totalbillamount = extcalcamount
        End If

        'insert into top
        Dim dr1 As DataRow
        ' The Sub Total row is filled by column position, so it depends on the order Type,
        ' GSTPercent, label, Amount; InsertAt 0 places it above the sorted tax rows.
        dr1 = _detailsTable.NewRow
        dr1(0) = "SUBTOTAL"
        dr1(1) = ""
        dr1(2) = "Sub Total"
        dr1(3) = Format(dtNetAmount, "0.00")
        _detailsTable.Rows.InsertAt(dr1, 0)

        ' TOTAL is always the last row.
        _detailsTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_totalbillamount, "0.00"))

        ItemsGrid.AutoGenerateColumns = False
        ' AutoGenerateColumns is False, so the table's columns are not added as extra grid
        ' columns; column 1 formats its values with the en-IN culture.
        ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' The height grows with the row count at 22 pixels per row, so seven rows give 154.
        ItemsGrid.Height = _detailsTable.Rows.Count * 22
        ItemsGrid.DataSource = _detailsTable
        ItemsGrid.ClearSelection()
        ' Disabled so the summary cannot be edited or selected.
        ItemsGrid.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the summary from item prices alone. The reset tax totals stay zero, so the bill is
    ''' net minus calcoff plus _adjustmentAmount, rounded as in RebuildTaxSummary. The grid holds
    ''' Sub Total, an optional Round Off row and TOTAL.
    ''' </summary>
    Private Sub RecalculateTotals()

        _totalcgstvalue = Nothing
        _quantity = Nothing
        _totalsgstvalue = Nothing
        _totalcessvalue = Nothing
        _roundoffamount = Nothing

        _detailsTable.Clear()

        dtNetAmount = 0

        For Each dr As DataRow In ItemsTable.Rows

            dtNetAmount += CDec(dr("TotalPrice").ToString)

        Next

        Dim extcalcamount As Decimal
        ' The tax fields are still zero from the reset above, and cess is left out entirely.
        extcalcamount = dtNetAmount + _totalcgstvalue + _totalsgstvalue + _quantity
        extcalcamount -= calcoff
        extcalcamount += _adjustmentAmount
        extcalcamount = Decimal.Round(extcalcamount, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then

            Dim longVal As Long = Convert.ToInt64(Decimal.Round(extcalcamount, 0))

            If longVal = extcalcamount Then
                _totalbillamount = extcalcamount
            Else
                If longVal < extcalcamount Then
                    _detailsTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(extcalcamount - longVal, "0.00"))

                    _roundoffamount = (extcalcamount - longVal) * -1
                End If

                If longVal > extcalcamount Then
                    _detailsTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format((longVal - extcalcamount), "0.00"))

                    _roundoffamount = (longVal - extcalcamount)
                End If
                _totalbillamount = longVal
            End If

        Else
            _totalbillamount = extcalcamount
        End If

        'insert into top
        Dim dr1 As DataRow
        dr1 = _detailsTable.NewRow
        dr1(0) = "SUBTOTAL"
        dr1(1) = ""
        dr1(2) = "Sub Total"
        dr1(3) = Format(dtNetAmount, "0.00")
        _detailsTable.Rows.InsertAt(dr1, 0)

        _detailsTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_totalbillamount, "0.00"))

        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.Height = _detailsTable.Rows.Count * 22
        ItemsGrid.DataSource = _detailsTable
        ItemsGrid.ClearSelection()
        ItemsGrid.Enabled = False
    End Sub

    ''' <summary>
    ''' Bolds the first two cells of the SUBTOTAL and TOTAL rows.
    ''' </summary>
    Private Sub FormatTotalRows(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ItemsGrid.CellFormatting
        ' Skips the header row, index -1, and any index past the end of the table.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _detailsTable.Rows.Count - 1 Then
            ' Reads the type through DefaultView; the table made by ToTable has an unsorted view,
            ' so the view index matches the grid row index.
            Dim rowType As String = _detailsTable.DefaultView(e.RowIndex)("Type").ToString()
            If rowType = "SUBTOTAL" Then
                ItemsGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 10, FontStyle.Bold)
                ItemsGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 10, FontStyle.Bold)
            End If
            If rowType = "TOTAL" Then
                ItemsGrid.Rows(e.RowIndex).Cells(0).Style.Font = New Font("Segoe UI", 10, FontStyle.Bold)
                ItemsGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 10, FontStyle.Bold)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any edit of TotalPriceBox recomputes the rates and writes them to the item rows.
    ''' </summary>
    Private Sub OnInputChanged(sender As Object, e As EventArgs) Handles TotalPriceBox.TextChanged
        ApplyDiscountAndRates()
    End Sub

    ''' <summary>
    ''' Works out the discounted price, picks the tax rates for the item named in ItemLabel, writes
    ''' rates, cess and price onto every item row, then calls ApplyTaxMode.
    ''' </summary>
    Private Sub ApplyDiscountAndRates()

        ' With no item rows nothing happens, and ApplyTaxMode is not called.
        If ItemsTable.Rows.Count > 0 Then

            'based on product
            '1. apparel
            '2. footwear
            Dim strFindProduct As String = BillingData.GetProductType(_pendingCode)
            Dim STRFINDPRODUCTTYPE As String = BillingData.GetProductTypeByName(ItemLabel.Text)

            Dim totalDiscount As String = String.Empty
            Dim searchText As String = Trim(DiscountBox.Text)
            Dim searchTextType As String = Trim(SalePriceBox.Text)
            Dim cess As String = Trim(CessCombo.Text)

            ' Val reads the leading number of the text and gives 0 for blank or non-numeric text,
            ' so both count as no discount.
            If searchText = String.Empty OrElse Val(searchText) = 0 Then
                totalDiscount = searchTextType
            Else
                ' Price 1200 with discount 10: 1200 * 10 / 100 = 120, leaving 1080.00 as the price
                ' that is tested against the limits below.
                Dim valueSumWithoutGST As Decimal = (Val(searchTextType) * Val(searchText)) / 100
                valueSumWithoutGST = Val(searchTextType) - valueSumWithoutGST
                totalDiscount = Decimal.Round(valueSumWithoutGST, 2)
            End If

            ' Index 0 holds CGST, 1 holds SGST and 2 holds IGST.
            Dim gstrate() As String = BillingData.GetProductTaxRatesByName(ItemLabel.Text)
            Dim CgstRate As String = gstrate(0)
            Dim SgstRate As String = gstrate(1)
            Dim IgstRate As String = gstrate(2)

            ' Only items of type Product in Apparel or Footwear can have their rates replaced.
            If STRFINDPRODUCTTYPE = "Product" Then

                If strFindProduct = "Apparel" Then

                    ' When the limit is set and the discounted price is at or below it, the
                    ' configured rate becomes IGST and half of it, rounded to two places, becomes
                    ' both CGST and SGST; a rate of 5 gives 2.5 each. Above the limit the
                    ' product's own rates stay.
                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(totalDiscount) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        IgstRate = My.Forms.DashboardForm.ApparelTaxRate
                        CgstRate = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                        SgstRate = CgstRate
                    End If

                ElseIf strFindProduct = "Footwear" Then

                    ' Same rule for footwear, using its own limit and rate.
                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(totalDiscount) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                        IgstRate = My.Forms.DashboardForm.FootwearTaxRate
                        CgstRate = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                        SgstRate = CgstRate
                    End If

                End If

            End If

            Dim itemindex = 0

            ' Every item row gets the same rates, cess text and TotalPriceBox text, whatever its
            ' own product.
            For Each dr As DataRow In ItemsTable.Rows

                ItemsTable.Rows(itemindex)("Igstrate") = IgstRate
                ItemsTable.Rows(itemindex)("Cgstrate") = CgstRate
                ItemsTable.Rows(itemindex)("Sgstrate") = SgstRate
                ItemsTable.Rows(itemindex)("CessRate") = cess
                ' TotalPrice is stored as text; the summary passes read it back with CDec, which
                ' fails on blank text.
                ItemsTable.Rows(itemindex)("TotalPrice") = Trim(TotalPriceBox.Text)

                itemindex += 1

            Next
            itemindex = 0

            ' Called only after the rows hold the new rates.
            ApplyTaxMode()

        End If

    End Sub
#End Region
#End Region

#Region "KeyPressEvents"
    ''' <summary>
    ''' Allows digits, control keys such as Backspace, and one decimal point followed by at most two
    ''' digits.
    ''' </summary>
    Private Sub FilterDiscountKeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountBox.KeyPress
        ' Char.IsNumber also accepts non-ASCII numeric characters, not only 0 to 9.
        If Not [Char].IsNumber(e.KeyChar) AndAlso Not [Char].IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If

        ' A second decimal point is refused.
        If DiscountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Length minus the point's index is 3 when two digits follow it, for 12.34 that is 5 - 2.
        ' The check reads the whole text, not the caret, so once two decimals exist no further
        ' digit is accepted anywhere in the box.
        If DiscountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso
           (DiscountBox.Text.Length - DiscountBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub FilterQuantityKeyPress(sender As Object, e As KeyPressEventArgs) Handles QtyBox.KeyPress
        ' The dashboard setting chooses between decimal quantities, with the same two-place rule
        ' as the discount box, and whole numbers only.
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then

            If Not [Char].IsNumber(e.KeyChar) AndAlso Not [Char].IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Return
            End If

            If QtyBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If QtyBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso
           (QtyBox.Text.Length - QtyBox.Text.IndexOf(".")) = 3 Then
                e.Handled = True
                Return
            End If

        Else
            If Not [Char].IsNumber(e.KeyChar) AndAlso Not [Char].IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mobile number box takes digits and control keys only.
    ''' </summary>
    Private Sub FilterDigitsKeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileBox.KeyPress
        If Not [Char].IsNumber(e.KeyChar) AndAlso Not [Char].IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The sale price box keeps the same one-point, two-decimal rule as the discount box.
    ''' </summary>
    Private Sub FilterAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceBox.KeyPress
        If Not [Char].IsNumber(e.KeyChar) AndAlso Not [Char].IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If

        If SalePriceBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If SalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso
           (SalePriceBox.Text.Length - SalePriceBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' DescriptionLabel serves as a placeholder over DescriptionBox, and focusing the box hides it.
    ''' </summary>
    Private Sub HidePrompt(sender As Object, e As EventArgs) Handles DescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub UpdatePromptVisibility(sender As Object, e As EventArgs) Handles DescriptionBox.LostFocus
        ' On losing focus the label shows again only if the text is blank after trimming.
        If Trim(DescriptionBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub HidePromptAndFocus(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        DescriptionBox.Focus()
    End Sub

    Private Sub UpdatePromptOnTextChanged(sender As Object, e As EventArgs) Handles DescriptionBox.TextChanged
        ' This check does not trim, so text of only spaces keeps the label hidden while typing,
        ' until focus leaves.
        If DescriptionBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Save and Print both go through SaveInvoice and differ only in the mode text passed.
    ''' </summary>
    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles SaveButton2.Click
        SaveInvoice("Save")
    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles PrintButton2.Click
        SaveInvoice("Print")
    End Sub
End Class
