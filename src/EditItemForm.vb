''' <summary>
''' Edits the quantity, rate and MRP of the row at BillingForm2.SelectedRowIndex in BillingForm2's
''' ParticularsTable, then writes the recalculated values back into that row. On load, PCB copies
''' the row into the three text boxes and keeps the starting quantity. The user types or uses the
''' on-screen keypad, which appends to whichever box last had focus. On update, the entries are
''' validated, checked against stock, tax rates are chosen and a tax-inclusive rate may be reduced
''' to its pre-tax value, and the row's price, tax and total columns are overwritten before the form
''' closes.
''' </summary>
Public Class EditItemForm
    ''' <summary>
    ''' Holds "Qty", "Rate" or "MRP" and is set by each box's GotFocus handler; the keypad, dot,
    ''' backspace and clear buttons act only on the box it names.
    ''' </summary>
    Dim _selectedtextbox As String = String.Empty
    ''' <summary>
    ''' The item id and name are read once in PCB and used in the update handler for the
    ''' product-type, stock and tax lookups.
    ''' </summary>
    Dim strdtlitemid As String = String.Empty
    Dim strdtlitemname As String = String.Empty
    ''' <summary>
    ''' Quantity the row had when the form opened; the stock check in the update handler runs only
    ''' when the new quantity is larger than this.
    ''' </summary>
    Dim RetailerQty As Decimal = 0

    Private Sub frmeditpositem_Load(sender As Object, e As EventArgs) Handles Me.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        RupeeLabel.Text = Defaults.CurrencySymbol
        MrpRupeeLabel.Text = Defaults.CurrencySymbol
        ' Matches the focus that the Shown handler gives to the quantity box, so keypad input goes
        ' there before any GotFocus event has fired.
        _selectedtextbox = "Qty"
        PCB()
    End Sub
    Private Sub frmeditpositem_shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus is set in Shown rather than Load because the controls cannot take focus until the
        ' form is visible.
        QtyTextBox.Focus()
    End Sub
    Private Sub PCB()
        ' Every read here indexes the same SelectedRowIndex, so that row must exist when the form
        ' loads.
        strdtlitemid = My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("ItemId").ToString()
        strdtlitemname = My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("ItemName").ToString()
        Text = My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("ItemName").ToString()
        QtyTextBox.Text = My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("Qty").ToString()
        ' OrgSalePrice is the rate as the user last entered it, which may include tax, not the
        ' stored SalePrice, so the box shows what was originally typed.
        RateTextBox.Text = AppUtilities.FormatAmount(Val(My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("OrgSalePrice").ToString()))
        MrpTextBox.Text = My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("MRP").ToString()
        RetailerQty = Val(QtyTextBox.Text)

        ' A stored MRP of "0" is shown as an empty box; if the user leaves it empty, an empty
        ' string is written back.
        If MrpTextBox.Text = "0" Then MrpTextBox.Text = ""
    End Sub
    Private Sub txtmrp_GotFocus(sender As Object, e As EventArgs) Handles MrpTextBox.GotFocus
        _selectedtextbox = "MRP"
    End Sub

    Private Sub txtsqty_GotFocus(sender As Object, e As EventArgs) Handles QtyTextBox.GotFocus
        _selectedtextbox = "Qty"
    End Sub

    Private Sub txtrate_GotFocus(sender As Object, e As EventArgs) Handles RateTextBox.GotFocus
        _selectedtextbox = "Rate"
    End Sub

    Private Sub NumAdd(strNum As String)
        Select Case _selectedtextbox
            Case "Qty"
                ' The trimmed-length check lets one more character through when the text is
                ' exactly 10 long, so a box grows to at most 11 characters through the keypad.
                If Trim(QtyTextBox.Text).Count > 10 Then Exit Sub
                QtyTextBox.Text = QtyTextBox.Text + strNum
                QtyTextBox.Focus()
            Case "Rate"
                If Trim(RateTextBox.Text).Count > 10 Then Exit Sub
                RateTextBox.Text = RateTextBox.Text + strNum
                RateTextBox.Focus()
            Case "MRP"
                If Trim(MrpTextBox.Text).Count > 10 Then Exit Sub
                MrpTextBox.Text = MrpTextBox.Text + strNum
                MrpTextBox.Focus()
        End Select
    End Sub

    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles Digit1Button.Click
        NumAdd("1")
    End Sub
    Private Sub btn2_Click(sender As Object, e As EventArgs) Handles Digit2Button.Click
        NumAdd("2")
    End Sub
    Private Sub btn3_Click(sender As Object, e As EventArgs) Handles Digit3Button.Click
        NumAdd("3")
    End Sub
    Private Sub btn4_Click(sender As Object, e As EventArgs) Handles Digit4Button.Click
        NumAdd("4")
    End Sub
    Private Sub btn5_Click(sender As Object, e As EventArgs) Handles Digit5Button.Click
        NumAdd("5")
    End Sub
    Private Sub btn6_Click(sender As Object, e As EventArgs) Handles Digit6Button.Click
        NumAdd("6")
    End Sub
    Private Sub btn7_Click(sender As Object, e As EventArgs) Handles Digit7Button.Click
        NumAdd("7")
    End Sub
    Private Sub btn8_Click(sender As Object, e As EventArgs) Handles Digit8Button.Click
        NumAdd("8")
    End Sub
    Private Sub btn9_Click(sender As Object, e As EventArgs) Handles NineButton.Click
        NumAdd("9")
    End Sub
    Private Sub btn0_Click(sender As Object, e As EventArgs) Handles Digit0Button.Click
        NumAdd("0")
    End Sub

    Private Sub btndot_Click(sender As Object, e As EventArgs) Handles DotButton.Click
        Select Case _selectedtextbox
            Case "Rate"
                If Trim(RateTextBox.Text).Count > 10 Then Exit Sub
                RateTextBox.Text = RateTextBox.Text + "."
                RateTextBox.Focus()
            Case "Qty"
                If Trim(QtyTextBox.Text).Count > 10 Then Exit Sub
                QtyTextBox.Text = QtyTextBox.Text + "."
                QtyTextBox.Focus()
            Case "MRP"
                If Trim(MrpTextBox.Text).Count > 10 Then Exit Sub
                MrpTextBox.Text = MrpTextBox.Text + "."
                MrpTextBox.Focus()
        End Select
    End Sub

    Private Sub btnclear_Click(sender As Object, e As EventArgs) Handles BackspaceButton.Click
        Select Case _selectedtextbox
            Case "Qty"
                ' The emptiness test uses the trimmed text, but the character removed is the last
                ' one of the untrimmed text.
                If Trim(QtyTextBox.Text).Count > 0 Then
                    QtyTextBox.Text = QtyTextBox.Text.Remove(QtyTextBox.Text.Length - 1, 1)
                    QtyTextBox.Focus()
                End If
            Case "Rate"
                If Trim(RateTextBox.Text).Count > 0 Then
                    RateTextBox.Text = RateTextBox.Text.Remove(RateTextBox.Text.Length - 1, 1)
                    RateTextBox.Focus()
                End If
            Case "MRP"
                If Trim(MrpTextBox.Text).Count > 0 Then
                    MrpTextBox.Text = MrpTextBox.Text.Remove(MrpTextBox.Text.Length - 1, 1)
                    MrpTextBox.Focus()
                End If
        End Select
    End Sub

    Private Sub btnempty_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
        Select Case _selectedtextbox
            Case "Qty" : QtyTextBox.Text = "" : QtyTextBox.Focus()
            Case "Rate" : RateTextBox.Text = "" : RateTextBox.Focus()
            Case "MRP" : MrpTextBox.Text = "" : MrpTextBox.Focus()
        End Select
    End Sub

    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles CancelActionButton.Click
        Me.Close()
    End Sub

    Private Sub btnupdate_Click(sender As Object, e As EventArgs) Handles UpdateButton.Click
        Dim strqty As String = Trim(QtyTextBox.Text)
        Dim strrate As String = Trim(RateTextBox.Text)
        Dim strMRP As String = Trim(MrpTextBox.Text)
        Dim strtotal As String
        Dim strigstrate As String = String.Empty
        Dim strsgstrate As String = String.Empty
        Dim strsaleprice As String = String.Empty
        Dim decrate As Decimal = 0
        ' Quantity is parsed with Val, so leading digits count (e.g. "3x" gives 3), while the rate
        ' must parse fully as a Decimal and be above zero.
        If strqty = "" OrElse CDec(Val(strqty)) <= 0 OrElse strrate = "" OrElse Not Decimal.TryParse(strrate, decrate) OrElse decrate <= 0 Then
            ' Each error icon is set independently, so both can show at once. Neither value is
            ' saved.
            If strqty = "" OrElse CDec(Val(strqty)) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            If strrate = "" OrElse Not Decimal.TryParse(strrate, decrate) OrElse decrate <= 0 Then
                RateErrorIcon.Visible = True
            Else
                RateErrorIcon.Visible = False
            End If
        Else
            QtyErrorIcon.Visible = False : RateErrorIcon.Visible = False

            Dim itemcategory1 As String = BillingData.GetProductTypeByName(strdtlitemname)
            Dim FinanceCategoryName = BillingData.GetProductType(strdtlitemid)

            ' Only an increase over the opening quantity triggers the stock check, and the check
            ' subtracts the whole new quantity, not just the increase, from the current balance.
            ' Items whose type is "Service" skip it.
            If Convert.ToDouble(RetailerQty) < Val(QtyTextBox.Text) Then
                If My.Forms.DashboardForm.NegativeStockSaleAllowed = False Then
                    If itemcategory1 <> "Service" Then
                        If Convert.ToDouble(BillingData.GetItemStockBalance(strdtlitemid)) - Val(strqty) < 0 Then
                            MessageBox.Show("Negative stock sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            QtyTextBox.Focus() : Exit Sub
                        End If
                    End If
                End If
            End If

            ' The array's element 2 supplies the IGST rate and element 1 the SGST rate, which is
            ' also used as the CGST rate below.
            Dim strItemTax() As String = BillingData.GetProductTaxRatesByName(strdtlitemname)
            strigstrate = strItemTax(2)
            strsgstrate = strItemTax(1)

            ' The rate as typed is kept here and saved to OrgSalePrice, even when strrate is later
            ' reduced to a pre-tax value.
            strsaleprice = strrate
            If strrate <> String.Empty Then
                If My.Forms.BillingForm2.InvoiceKind = "Non GST" OrElse My.Forms.BillingForm2.InvoiceKind = "Bill of Supply" Then
                    ' Apparel or footwear products priced at or under the configured limit use the
                    ' configured tax rate instead, with SGST set to half of it. For example, a
                    ' rate of "5" gives 2.5. An empty limit disables the override.
                    If itemcategory1 = "Product" AndAlso FinanceCategoryName = "Apparel" AndAlso My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(Val(strrate))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        strigstrate = My.Forms.DashboardForm.ApparelTaxRate
                        strsgstrate = Math.Round(Val(strigstrate) / 2, 2)
                    ElseIf itemcategory1 = "Product" AndAlso FinanceCategoryName = "Footwear" AndAlso My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(Val(strrate))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                        strigstrate = My.Forms.DashboardForm.FootwearTaxRate
                        strsgstrate = Math.Round(Val(strigstrate) / 2, 2)
                    End If
                Else
                    ' When sale prices exclude tax, the entered rate is already the pre-tax price
                    ' and only gets formatted.
                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                        strrate = AppUtilities.FormatAmount(Val(strrate))
                    Else
                        If itemcategory1 = "Product" AndAlso FinanceCategoryName = "Apparel" AndAlso My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(Val(strrate))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            strigstrate = My.Forms.DashboardForm.ApparelTaxRate
                            strsgstrate = Math.Round(Val(strigstrate) / 2, 2)
                        ElseIf itemcategory1 = "Product" AndAlso FinanceCategoryName = "Footwear" AndAlso My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(Val(strrate))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            strigstrate = My.Forms.DashboardForm.FootwearTaxRate
                            strsgstrate = Math.Round(Val(strigstrate) / 2, 2)
                        End If
                        ' A tax-inclusive rate is divided by (1 + IGST/100) and rounded to two
                        ' places. For example, 118 at 18% becomes 118 / 1.18 = 100.00.
                        If strigstrate <> "" Then
                            Dim itemrate As Decimal = Decimal.Divide(CDec(strigstrate), 100)
                            itemrate = Decimal.Add(itemrate, Decimal.One)
                            itemrate = Decimal.Divide(CDec(Val(strrate)), itemrate)
                            strrate = AppUtilities.FormatAmount(CDec(Format(itemrate, "0.00")))
                        Else
                            strrate = AppUtilities.FormatAmount(Val(strrate))
                        End If
                    End If
                End If
            End If

            ' The total uses the possibly reduced pre-tax rate. For example, rate 100.5 and
            ' quantity 2 give "201", which the padding below turns into "201.00".
            strtotal = CStr(CDec(Val(strrate) * Val(strqty)))
            ' A single digit after the point is padded to two, so "12.5" becomes "12.50". Text
            ' with no point gets ".00" in the next check.
            If strtotal.Contains(".") = True AndAlso strtotal.Length = strtotal.IndexOf(".") + 2 Then
                strtotal = strtotal + "0"
            End If
            If strtotal.Contains(".") = False Then
                strtotal = strtotal + ".00"
            End If

            ' The rate is padded the same way, so it is stored with at least two decimals whatever
            ' FormatAmount returned.
            If strrate.Contains(".") = True AndAlso strrate.Length = strrate.IndexOf(".") + 2 Then
                strrate = strrate + "0"
            End If
            If strrate.Contains(".") = False Then
                strrate = strrate + ".00"
            End If

            ' Update the DTL
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("Qty") = strqty
            ' SalePrice receives the rate after any tax back-out, while OrgSalePrice keeps the
            ' rate as entered. The form reopens from OrgSalePrice.
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("SalePrice") = strrate
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("OrgSalePrice") = strsaleprice
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("MRP") = strMRP
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("IgstRate") = strigstrate
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("SgstRate") = strsgstrate
            ' CGST is given the same value as SGST, which is half the IGST whenever an apparel or
            ' footwear override applied.
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("CgstRate") = strsgstrate
            My.Forms.BillingForm2.ParticularsTable.Rows(My.Forms.BillingForm2.SelectedRowIndex).Item("TotalPrice") = strtotal
            Me.Close()
        End If
    End Sub

    Private Sub txtsqty_KeyDown(sender As Object, e As KeyEventArgs) Handles QtyTextBox.KeyDown
        ' Enter moves from quantity to rate to MRP, and Enter in MRP submits through the Update
        ' button, so the whole edit can be done from the keyboard.
        If e.KeyCode = Keys.Enter Then RateTextBox.Focus()
    End Sub

    Private Sub txtrate_KeyDown(sender As Object, e As KeyEventArgs) Handles RateTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then MrpTextBox.Focus()
    End Sub

    Private Sub txtmrp_KeyDown(sender As Object, e As KeyEventArgs) Handles MrpTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            UpdateButton.PerformClick()
        End If
    End Sub

    Private Sub txtsqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            ' With decimal quantities on, only digits, control keys and a single point are
            ' accepted.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
                e.Handled = True : Exit Sub
            End If
            If QtyTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then e.Handled = True
            ' Once three digits follow the point, the length minus the point's index is 4 and
            ' further digits are refused. The check uses the end of the text, not the caret
            ' position.
            If QtyTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".") = 4 Then
                e.Handled = True : Exit Sub
            End If
        Else
            ' With decimal quantities off, only digits and control keys such as Backspace get
            ' through.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End If
    End Sub

    Private Sub frmeditpositem_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close() : e.Handled = True
        End If
    End Sub
End Class
