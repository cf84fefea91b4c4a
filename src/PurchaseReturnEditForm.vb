' Lets the user edit one line item of a purchase return, reading and writing the row at
' PurchaseReturnForm.SelectedRowIndex in PurchaseReturnForm.GridItemsTable. Load fills the unit,
' cess and tax lists and enables the tax and cess pickers by return type and dashboard settings,
' then copies the row into the controls. While editing, text-changed handlers recompute the total
' as quantity times price less a percentage discount, and key-press handlers limit which
' characters each numeric box accepts. Save validates, works out CGST, SGST and IGST rates, writes
' the same row back and refreshes the parent grid before closing, so the selected index must stay
' valid while this form is open.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class PurchaseReturnEditForm
    ''' <summary>
    ''' Read once when the form instance is created.
    ''' </summary>
    Dim cons As String = BillingData.GetConnectionString()
    Dim Conn_Client As New SqlCeConnection(cons)
    ''' <summary>
    ''' Set to True in the Closing handler.
    ''' </summary>
    Dim frmclosed As Boolean = False
    ''' <summary>
    ''' Set to True in the Shown handler, which runs after Load has finished.
    ''' </summary>
    Dim frmloaded As Boolean = False
    Friend pars As Integer = 0

    Private Sub PurchaseReturnEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        PurchaseCurrencyLabel.Text = Defaults.CurrencySymbol
        TotalCurrencyLabel.Text = Defaults.CurrencySymbol
        ' The lists are bound before showteminfo runs because each show routine blanks its combo's
        ' text after binding; done the other way round, the row's values would be wiped.
        showunits()
        showcess()
        showtax()
        ' For these two types the cess text is also cleared, so a leftover value cannot reach the
        ' row on save.
        If PurchaseReturnForm.ReturnTypeName = "Non GST" OrElse PurchaseReturnForm.ReturnTypeName = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            TaxComboBox.Enabled = False
            TaxComboBox.TabStop = False

        End If

        ' The Else branch disables both pickers for every type other than "GST", including the two
        ' handled above. Only the earlier block clears the cess text.
        If PurchaseReturnForm.ReturnTypeName = "GST" Then
            If DashboardForm.ItemTaxEditable Then
                TaxComboBox.Enabled = True
                TaxComboBox.TabStop = True
            Else
                TaxComboBox.Enabled = False
                TaxComboBox.TabStop = False
            End If

            If DashboardForm.GstCessEnabled Then
                ' TabStop is not changed here, so the cess box keeps its designer tab setting.
                CessComboBox.Enabled() = True
            Else
                CessComboBox.Enabled = False
                CessComboBox.TabStop = False
            End If
        Else
            CessComboBox.Enabled() = False
            CessComboBox.TabStop = False
            TaxComboBox.Enabled = False
            TaxComboBox.TabStop = False

        End If

        ' Runs after binding and enabling so that the row's values are what the user finally sees.
        showteminfo() 'show item details
        ' If the quantity is still blank, QuantityBox_GotFocus fills in "1".
        QuantityBox.Focus()

    End Sub

    ''' <summary>
    ''' Binds the unit list to the "unit" lookup table, using UnitName as both shown and stored
    ''' value, and clears the selection so that showteminfo decides the starting unit.
    ''' </summary>
    Private Sub showunits()
        Me.UnitComboBox.ValueMember = "UnitName"
        Me.UnitComboBox.DisplayMember = "UnitName"
        Me.UnitComboBox.DataSource = BillingData.LoadLookupTable("unit")
        Me.UnitComboBox.Text = ""
    End Sub


    ''' <summary>
    ''' Binds the cess list to the "cessrates" table with CessRate as shown and stored value, then
    ''' starts it empty.
    ''' </summary>
    Private Sub showcess()
        Me.CessComboBox.ValueMember = "CessRate"
        Me.CessComboBox.DisplayMember = "CessRate"
        Me.CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        Me.CessComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Binds the tax list to IGST rates only. On save, a chosen IGST rate is halved to give CGST
    ''' and SGST.
    ''' </summary>
    Private Sub showtax()
        Me.TaxComboBox.ValueMember = "IGSTRate"
        Me.TaxComboBox.DisplayMember = "IGSTRate"
        Me.TaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        Me.TaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the controls. Only the price goes through Val and
    ''' FormatAmount; the other fields show the stored text as it is. For non-GST returns the cess
    ''' and tax boxes keep the blank text set by showcess and showtax.
    ''' </summary>
    Private Sub showteminfo()

        ProductNameLabel.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("ItemName").ToString()
        UnitComboBox.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("UoM").ToString()
        QuantityBox.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("Qty").ToString()
        ' Setting the price fires PurchasePriceBox_TextChanged, which recomputes the total. The
        ' next line then puts the row's stored total back, so the loaded total is kept.
        PurchasePriceBox.Text = AppUtilities.FormatAmount(Val(PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("PurchasePrice").ToString()))
        TotalPriceBox.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("Totalprice").ToString()
        DiscountBox.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("DiscountPercent").ToString()
        DescriptionBox.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("Description").ToString()
        If PurchaseReturnForm.ReturnTypeName = "GST" Then
            CessComboBox.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("CessRate").ToString()
            TaxComboBox.Text = PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("IgstRate").ToString() 'for gst,IGST shows state rate

        End If

    End Sub


    ''' <summary>
    ''' Reads every field before asking for confirmation, validates, derives tax rates and print
    ''' text, then overwrites the selected row. When validation fails it returns without changing
    ''' the row.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim pname = ProductNameLabel.Text
        Dim uom = Trim(UnitComboBox.Text)
        Dim qty = Trim(QuantityBox.Text)
        ' Val turns blank or non-numeric text into 0, so "" is stored as "0" and "12.50" as
        ' "12.5". The zero check below is what catches a missing total.
        Dim purchaseprice = Val(Trim(PurchasePriceBox.Text)).ToString()
        Dim totalprice = Val(Trim(TotalPriceBox.Text)).ToString()
        ' The product id found by name is used both for the category lookup and for the
        ' per-product print-description setting.
        Dim hsn = BillingData.GetProductIdByName(ProductNameLabel.Text)
        Dim category = BillingData.GetProductType(hsn)
        Dim model = BillingData.GetProductTypeByName(ProductNameLabel.Text)
        Dim prodescount = Trim(DiscountBox.Text)
        ' A blank cess becomes "0" in the same way.
        Dim cess = CStr(Val(Trim(CessComboBox.Text)))
        Dim desc = Trim(DescriptionBox.Text)
        Dim itemDescription As String = String.Empty

        ' Any answer other than No goes ahead.
        If MessageBox.Show(String.Format("Are you sure to update particular?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
            ' Each error icon is set on or off separately, so an icon left from an earlier failed
            ' attempt clears once its field is filled.
            If qty = "" OrElse uom = "" OrElse purchaseprice = "" OrElse totalprice = "" OrElse Val(totalprice) = 0 OrElse Val(qty) = 0 Then
                If uom = "" Then
                    UnitErrorIcon.Visible = True
                Else
                    UnitErrorIcon.Visible = False
                End If

                If qty = "" OrElse Val(qty) = 0 Then
                    QuantityErrorIcon.Visible = True
                Else
                    QuantityErrorIcon.Visible = False
                End If

                If purchaseprice = "" Then
                    PurchasePriceErrorIcon.Visible = True
                Else
                    PurchasePriceErrorIcon.Visible = False
                End If


                If totalprice = "" OrElse Val(totalprice) = 0 Then
                    TotalErrorIcon.Visible = True
                Else
                    TotalErrorIcon.Visible = False
                End If

                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else

                UnitErrorIcon.Visible = False
                QuantityErrorIcon.Visible = False
                PurchasePriceErrorIcon.Visible = False
                TotalErrorIcon.Visible = False

                ' Starts from the rates returned for the product name: index 0 is CGST, 1 is SGST
                ' and 2 is IGST. These are kept unless one of the overrides below applies.
                Dim cgst, sgst, igst As String
                Dim itemtaxrate() As String = BillingData.GetProductTaxRatesByName(ProductNameLabel.Text)
                cgst = itemtaxrate(0)
                sgst = itemtaxrate(1)
                igst = itemtaxrate(2)

                ' When item tax is editable and a rate is chosen, IGST takes that rate and CGST
                ' and SGST each get half of it, rounded to two decimals. For example, 18 gives 9
                ' and 9, and 5 gives 2.5 and 2.5.
                If DashboardForm.ItemTaxEditable Then
                    If Not TaxComboBox.Text = "" Then
                        igst = Trim(TaxComboBox.Text)
                        cgst = CStr(Math.Round(Val(igst) / 2, 2))
                        sgst = cgst
                    End If
                End If


                ' A blank description prints only the name. With ShowBarcode on, the description
                ' is always added on a new line. Otherwise the product's print-description setting
                ' decides.
                If (Trim(DescriptionBox.Text)) = "" Then ' If description is empty Then
                    itemDescription = pname
                Else
                    If Defaults.ShowBarcode = True Then
                        itemDescription = pname + Environment.NewLine + desc
                    Else
                        If AppUtilities.IsPrintDescEnabled(hsn) = False Then
                            itemDescription = pname
                        Else
                            itemDescription = pname + Environment.NewLine + desc
                        End If
                    End If
                End If

                ' Apparel and footwear products whose unit purchase price is at or below the
                ' configured limit take the category's rate. This replaces even a rate picked by
                ' the user above. For example, with a limit of 1000 and a price of 999, IGST
                ' becomes the apparel rate and CGST and SGST get half each. When the limit is
                ' blank, nothing is overridden.
                If model = "Product" Then
                    If category = "Apparel" Then
                        If DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceBox.Text)) <= Val(DashboardForm.ApparelPriceLimit) Then
                            igst = DashboardForm.ApparelTaxRate
                            cgst = CStr(Math.Round(Val(DashboardForm.ApparelTaxRate) / 2, 2))
                            sgst = cgst
                        End If
                    ElseIf category = "Footwear" Then
                        If DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceBox.Text)) <= Val(DashboardForm.FootwearPriceLimit) Then
                            igst = DashboardForm.FootwearTaxRate
                            cgst = CStr(Math.Round(Val(DashboardForm.FootwearTaxRate) / 2, 2))
                            sgst = cgst
                        End If
                    End If
                End If

                ' Writes back to the same row index read at load. Qty and discount are stored as
                ' typed, while the prices are the Val-normalised strings.
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("UoM") = uom
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("Qty") = qty
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("PurchasePrice") = purchaseprice
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("TotalPrice") = totalprice
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("CgstRate") = cgst
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("sgstRate") = sgst
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("IgstRate") = igst
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("DiscountPercent") = prodescount
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("CessRate") = cess
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("Description") = desc
                PurchaseReturnForm.GridItemsTable.Rows((PurchaseReturnForm.SelectedRowIndex))("ItemNameDescription") = itemDescription

                ' The grid is refreshed so that it shows the updated row. Closing then fires the
                ' Closing handler, which focuses the parent form again.
                PurchaseReturnForm.RefreshGrid()
                PurchaseReturnForm.Focus()
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and a single dot, with at most two decimals. pos counts
    ''' characters from the dot to the end: for "12.34" it is 5 - 2 = 3, so a digit typed after the
    ''' dot is refused. A digit typed before the dot is still allowed because of the SelectionStart
    ''' check.
    ''' </summary>
    Private Sub PurchasePriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchasePriceBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        Else
            'allows only one decimal and 2 decimal places
            If PurchasePriceBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If PurchasePriceBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
                Dim pos As Integer
                pos = PurchasePriceBox.Text.Length - PurchasePriceBox.Text.IndexOf(".")
                If PurchasePriceBox.SelectionStart > PurchasePriceBox.Text.IndexOf(".") And pos = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub TotalPriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TotalPriceBox.KeyPress
        'doesn't allow textbox to accept characters and symbols other than numbers,dot(decimal point),backspace,ctrl+c/x/v 
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        Else
            'allows only one decimal and 2 decimal places
            If TotalPriceBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            ' Same rule as the purchase price box: when two decimals already follow the dot,
            ' "12.34" gives pos 3, and new digits are refused only if the caret is after the dot.
            If TotalPriceBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
                Dim pos As Integer
                pos = TotalPriceBox.Text.Length - TotalPriceBox.Text.IndexOf(".")
                If TotalPriceBox.SelectionStart > TotalPriceBox.Text.IndexOf(".") And pos = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes only while the quantity box has focus, so text set by code at load leaves the
    ''' stored total alone. For example, quantity 3, price 50 and discount 10 give 150 - 15 = 135.
    ''' </summary>
    Private Sub QuantityBox_TextChanged(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged
        If QuantityBox.Focused = True Then
            Dim amount As Decimal
            amount = 0
            ' A zero, negative or non-numeric quantity sets the total to a formatted 0.
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
            Else
                amount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

                Dim discount As Decimal
                discount = 0
                If Val(DiscountBox.Text) > 0 Then 'calculate only if discount is more than zero
                    discount = amount * Val(DiscountBox.Text) / 100
                End If

                amount = amount - discount

                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
                TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the quantity handler, this one has no focus check, so it also runs when showteminfo
    ''' sets the price. The discount box is still empty at that point, so the discount counts as 0.
    ''' </summary>
    Private Sub PurchasePriceBox_TextChanged(sender As Object, e As EventArgs) Handles PurchasePriceBox.TextChanged
        Dim amount As Decimal
        amount = 0
        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
        Else
            amount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

            Dim discount As Decimal
            discount = 0
            If Val(DiscountBox.Text) > 0 Then 'calculate only if discount is more than zero
                discount = amount * Val(DiscountBox.Text) / 100
            End If

            amount = amount - discount

            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
        End If


    End Sub

    ''' <summary>
    ''' Escape closes the form without saving, and Ctrl+S runs the same path as the Save button,
    ''' confirmation included.
    ''' </summary>
    Private Sub PurchaseReturnEditForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True

        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns focus to the purchase return form whether or not the edit was saved.
    ''' </summary>
    Private Sub PurchaseReturnEditForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        frmclosed = True
        PurchaseReturnForm.Focus()
    End Sub

    Private Sub PurchaseReturnEditForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        frmloaded = True

    End Sub

    ''' <summary>
    ''' In decimal-quantity mode up to three decimals are accepted. Here the caret position is not
    ''' checked: with "2.125", pos is 5 - 1 = 4, so every further digit is refused wherever the
    ''' caret is. Otherwise only whole numbers can be typed.
    ''' </summary>
    Private Sub QuantityBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        If (DashboardForm.DecimalQuantityEnabled = True) Then 'If company is dealing with fraction qty like kg,ltr etc
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
                e.Handled = True
            Else
                'allows only one decimal and 3 decimal places
                If QuantityBox.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If
                If QuantityBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
                    Dim pos As Integer
                    pos = QuantityBox.Text.Length - QuantityBox.Text.IndexOf(".")
                    If pos = 4 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The default of 1 is set while the box has focus, so QuantityBox_TextChanged recomputes the
    ''' total for it.
    ''' </summary>
    Private Sub QuantityBox_GotFocus(sender As Object, e As EventArgs) Handles QuantityBox.GotFocus
        If Trim(QuantityBox.Text) = "" Then
            QuantityBox.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' Allows one dot and two decimals, using the same pos and caret rule as the price box.
    ''' </summary>
    Private Sub DiscountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        Else
            'allows only one decimal and 2 decimal places
            If DiscountBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If DiscountBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
                Dim pos As Integer
                pos = DiscountBox.Text.Length - DiscountBox.Text.IndexOf(".")
                If DiscountBox.SelectionStart > DiscountBox.Text.IndexOf(".") And pos = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The cess box follows the same two-decimal rule. Values above 999 are then reset by
    ''' CessComboBox_TextChanged.
    ''' </summary>
    Private Sub CessComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        Else
            'allows only one decimal and 2 decimal places
            If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If CessComboBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
                Dim pos As Integer
                pos = CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".")
                If CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") And pos = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub CessComboBox_Leave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        ' Only positive values get the zero added: ".5" becomes "0.5", while a lone "." (Val 0) is
        ' left as it is.
        If Not Val(CessComboBox.Text) <= 0 Then
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" + Trim(CessComboBox.Text) 'prefix zero to dot,no value can begin with dot
            End If
        End If
    End Sub

    Private Sub DiscountBox_Leave(sender As Object, e As EventArgs) Handles DiscountBox.Leave
        ' Same as the cess box: ".25" becomes "0.25", and values that evaluate to zero or less are
        ' left untouched.
        If Not Val(DiscountBox.Text) <= 0 Then
            If Trim(DiscountBox.Text).StartsWith(".") Then
                DiscountBox.Text = "0" + Trim(DiscountBox.Text) 'prefix zero to dot,no value can begin with dot
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while the user is typing in the discount box, and recomputes the total with the
    ''' new percentage.
    ''' </summary>
    Private Sub DiscountBox_TextChanged(sender As Object, e As EventArgs) Handles DiscountBox.TextChanged
        If Not DiscountBox.Focused = True Then
            Exit Sub
        End If

        Dim amount As Decimal
        amount = 0
        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
        Else
            amount = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)

            Dim discount As Decimal
            discount = 0
            If Val(DiscountBox.Text) > 0 Then 'calculate only if discount is more than zero
                discount = amount * Val(DiscountBox.Text) / 100
            End If

            amount = amount - discount
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
        End If
        ' A discount above 100 is clamped to "100". Setting the text runs this handler again while
        ' focus is still here, so the total becomes 0. For example, typing 150 gives "100" and a
        ' total of 0.00. The caret moves to the end so that typing continues naturally.
        If Val(DiscountBox.Text) > 100 Then
            DiscountBox.Text = "100"
            DiscountBox.Select(DiscountBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Any cess above 999 is reset to "0", and the caret moves to the end.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' The tax picker uses the same rule: digits, control keys, one dot and two decimals after it.
    ''' </summary>
    Private Sub TaxComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        Else
            'allows only one decimal and 2 decimal places
            If TaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If TaxComboBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
                Dim pos As Integer
                pos = TaxComboBox.Text.Length - TaxComboBox.Text.IndexOf(".")
                If TaxComboBox.SelectionStart > TaxComboBox.Text.IndexOf(".") And pos = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The description box and its placeholder label work as a pair: the label is hidden whenever
    ''' the box has focus or holds text.
    ''' </summary>
    Private Sub DescriptionBox_GotFocus(sender As Object, e As EventArgs) Handles DescriptionBox.GotFocus
        DescriptionPlaceholderLabel.Visible = False

    End Sub

    ''' <summary>
    ''' The placeholder comes back only when focus leaves a box that is blank or holds only spaces.
    ''' </summary>
    Private Sub DescriptionBox_LostFocus(sender As Object, e As EventArgs) Handles DescriptionBox.LostFocus
        If Trim(DescriptionBox.Text).Length > 0 Then
            DescriptionPlaceholderLabel.Visible = False
        Else
            DescriptionPlaceholderLabel.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Clicking the placeholder label passes focus to the description box beneath it.
    ''' </summary>
    Private Sub DescriptionPlaceholderLabel_Click(sender As Object, e As EventArgs) Handles DescriptionPlaceholderLabel.Click
        DescriptionPlaceholderLabel.Visible = False
        DescriptionBox.Focus()
    End Sub

    ''' <summary>
    ''' Typing hides the placeholder. Clearing the text does not show it again; only LostFocus does.
    ''' </summary>
    Private Sub DescriptionBox_TextChanged(sender As Object, e As EventArgs) Handles DescriptionBox.TextChanged
        If DescriptionBox.Text.Length > 0 Then
            DescriptionPlaceholderLabel.Visible = False
        End If
    End Sub
End Class
