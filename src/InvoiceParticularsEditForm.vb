' Edits one line of the invoice held in InvoiceForm2.ItemsTable, at the row given by
' InvoiceForm2._selectedRowIndex. On load it copies that row into the controls. On save it checks
' the input, works out the stored quantity, unit, discounted price, tax rates and printable
' description, then writes them back to the same row, calls InvoiceForm2.ReloadItemGrid and
' closes. While editing, the text-change handlers keep the total in step with quantity, price and
' discount, and the key-press handlers limit what can be typed into the numeric fields. Calculator
' dialogs open modally with this form as owner and pass their results back through the Friend
' Supply... methods. A saved price and the blnHasUoMChanged flag let a switch back to the first
' unit restore the price from before the unit change.
Imports System.Data.SqlServerCe

Public Class InvoiceParticularsEditForm

    ''' <summary>
    ''' The connection is built when the form is created. In the code shown, only the product-type
    ''' query in PopulateMinPriceLabel uses SqlConnectionObj.
    ''' </summary>
    Dim ConStr As String = BillingData.GetConnectionString()
    Dim SqlConnectionObj As New SqlCeConnection(ConStr)
    Friend strSenderFormName As String = String.Empty
    Friend _isInitialized As Boolean = False

#Region "declrations"
    ''' <summary>
    ''' Prefix written before the serial value in the printed item description. It is chosen on load
    ''' from Defaults.SerialLabel, e.g. "Batch No. :".
    ''' </summary>
    Dim strProductAddedWithBarcode As String = String.Empty
    Dim blnIsFormLoading As Boolean = False
    Dim blnIsCheckeBoxChecked As Boolean = False
    Dim issaleprice_dirtyedit_uom_select As Boolean = False
    ''' <summary>
    ''' Set by PopulateMinPriceLabel to the MRP text it displays, and cleared at the start of each
    ''' call.
    ''' </summary>
    Dim strprodmrps As String = String.Empty
    ''' <summary>
    ''' ItemId of the row being edited, loaded by PArticularExistsPopulator and used for every
    ''' product lookup on save.
    ''' </summary>
    Dim strProductId As String = String.Empty
    ''' <summary>
    ''' Quantity shown when the form opened. SaveButton_Click checks stock only when the new
    ''' quantity is larger than this value.
    ''' </summary>
    Dim decEditedItemCurrentquantity As Decimal = 0
    ''' <summary>
    ''' Expiry date found for the entered serial by SerialNoTextBox_TextChanged, or empty when none
    ''' was found. On save it drives both the expiry block and the expiry text in the description.
    ''' </summary>
    Dim strProductExpDate As String = String.Empty
    ''' <summary>
    ''' Becomes True the first time index 1 of the UoM list is chosen. It is reset to False whenever
    ''' code sets the combo text with the change handler detached.
    ''' </summary>
    Dim blnHasUoMChanged As Boolean = False
    ''' <summary>
    ''' Sale price captured at the first switch to UoM index 1, and put back when index 0 is chosen
    ''' again.
    ''' </summary>
    Dim decDirtyEdit_uom_saleprice_restorer As Decimal = 0
#End Region

#Region "designing"
    ''' <summary>
    ''' Runs in this order: labels and prefix, control locks, currency symbols, combo data sources,
    ''' GST enabling, and finally the existing row values.
    ''' </summary>
    Private Sub InvoiceParticularsEditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Populate data in controls
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Layout is suspended so the many size and visibility changes below are applied in one
        ' pass at ResumeLayout.
        Me.SuspendLayout()

        ' Any other value of Defaults.SerialLabel, including empty, falls to "Serial No." with the
        ' "S/N :" prefix.
        Select Case (Defaults.SerialLabel)
            Case "Part No"
                SerialNoLabel.Text = "Part No."
                strProductAddedWithBarcode = "Part No. :"
            Case "Barcode"
                SerialNoLabel.Text = "Barcode"
                strProductAddedWithBarcode = "Barcode :"
            Case "Batch No"
                SerialNoLabel.Text = "Batch No."
                strProductAddedWithBarcode = "Batch No. :"
            Case Else
                SerialNoLabel.Text = "Serial No."
                strProductAddedWithBarcode = "S/N :"
        End Select

        'Lock / Disable / Hide some controls
        If Defaults.ShowLogo = True Then
            ' When Defaults.ShowLogo is set, the unit cannot be picked here. The Simple style
            ' shows the text without a drop-down.
            UomComboBox.Enabled = False
            UomComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If
        ' Defaults.ShowRate decides whether the price can be typed and whether the sale price
        ' calculator button is offered.
        If Defaults.ShowRate = True Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If
        ' With the serial field hidden, the description box is widened to fill the freed space.
        If Defaults.ShowSerialColumn = False Then
            SerialNoTextBox.Visible = False
            SerialNoLabel.Visible = False
            ProductDescriptionTextBox.Width = 878
        End If

        SalePriceCurrencyLabel.Text = Defaults.CurrencySymbol
        AmountCurrencyLabel.Text = Defaults.CurrencySymbol
        MrpCurrencyLabel.Text = Defaults.CurrencySymbol

        'Populate UOM, taxes and cess for the product

        PopulateUoMInCombobox()
        PopulateTaxRatesInCombobox()
        PopulateCessRatesInCombobox()

        'As gst is not applicable so taxes and cess are disabled
        If InvoiceForm2.GstMode = "Non GST" OrElse InvoiceForm2.GstMode = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        ' In GST mode each combo is enabled only by its own dashboard switch: ItemTaxEditable for
        ' the tax rate and GstCessEnabled for the cess.
        If InvoiceForm2.GstMode = "GST" Then
            If DashboardForm.ItemTaxEditable = True Then
                ItemTaxComboBox.Enabled = True
                ItemTaxComboBox.TabStop = True
            Else
                ItemTaxComboBox.Enabled = False
                ItemTaxComboBox.TabStop = False
            End If
            If DashboardForm.GstCessEnabled = True Then
                CessComboBox.Enabled = True
            Else
                CessComboBox.Enabled = False
                CessComboBox.TabStop = False
            End If
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        ' Must come after the Populate... calls, because each of them sets its combo's Text to ""
        ' and would wipe the values loaded here.
        PArticularExistsPopulator()

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' The handler is detached while the text is cleared, so that clearing does not count as a user
    ''' unit change and does not capture a price.
    ''' </summary>
    Private Sub PopulateUoMInCombobox()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        blnHasUoMChanged = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The cess list comes from the "cessrates" lookup table. Text is cleared so nothing is
    ''' preselected before the row value is loaded.
    ''' </summary>
    Private Sub PopulateCessRatesInCombobox()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' The tax list shows the IGST rates from the "taxrates" lookup table. On save, an entered rate
    ''' is split into halves for CGST and SGST.
    ''' </summary>
    Private Sub PopulateTaxRatesInCombobox()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Requires InvoiceForm2._selectedRowIndex to point at an existing row. The UIQty and UIUoM
    ''' columns are read rather than Qty and UoM, so the user sees what was typed before any unit
    ''' conversion on save.
    ''' </summary>
    Private Sub PArticularExistsPopulator()
        strProductId = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("ItemId").ToString
        ProductNameLabel.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("ItemName").ToString
        QtyTextBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("UIQty").ToString
        SalePriceTextBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("SalePrice").ToString
        TotalPriceTextBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("Totalprice").ToString
        DiscountTextBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("DiscountPercent").ToString
        ProductDescriptionTextBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("Description").ToString
        SerialNoTextBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("SerialNo").ToString
        MrpTextBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("MRP").ToString
        ' An MRP of zero or non-numeric text is shown blank. On save a blank MRP is stored as "0".
        If Val(MrpTextBox.Text) = 0 Then
            MrpTextBox.Text = ""
        End If

        decEditedItemCurrentquantity = CDec(Val(QtyTextBox.Text))

        ' The handler is detached so that loading the saved unit is not treated as a user switch
        ' of unit.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("UIUoM").ToString
        blnHasUoMChanged = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged

        ' Tax and cess are loaded only in GST mode. Otherwise they stay blank, and a blank cess is
        ' saved back.
        If InvoiceForm2.GstMode = "GST" Then
            CessComboBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("CessRate").ToString

            ItemTaxComboBox.Text = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("IgstRate").ToString
        End If

        ' The area calculator link is shown only for square-area units. UomComboBox_Leave repeats
        ' the same test after the user edits the unit.
        If UomComboBox.Text = "SQM" OrElse UomComboBox.Text = "SQF" OrElse UomComboBox.Text = "SQFT" OrElse UomComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The row is changed only after every check has passed. Any early Exit Sub leaves the invoice
    ''' row exactly as it was.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        'Get Input and Input Validation

        Dim strProductName As String = ProductNameLabel.Text
        Dim strmsrUoM As String = Trim(UomComboBox.Text)
        Dim strmsrQty As String = Trim(QtyTextBox.Text)
        Dim strmsrBaseUnitPrice As String = Trim(SalePriceTextBox.Text)
        Dim strmsrFinalUnitPrice As String = String.Empty
        Dim strmsrdiscPercentage As String = Trim(DiscountTextBox.Text)
        Dim strmsrTotalPrice As String = Trim(TotalPriceTextBox.Text)
        Dim strmsrDescription As String = Trim(ProductDescriptionTextBox.Text)
        Dim strmsrItemNameDescription As String = String.Empty
        Dim strmsrSerialNo As String = Trim(SerialNoTextBox.Text)
        Dim strmsrMRP As String = Trim(MrpTextBox.Text)
        Dim strCessRate As String = Trim(CessComboBox.Text)
        ' These keep the values as typed even after strmsrUoM and strmsrQty are converted below.
        ' They are stored in UIUoM and UIQty so that reopening the form shows the user's own unit.
        Dim strMsrCurrUoM As String = Trim(UomComboBox.Text)
        Dim strMsrCurrQty As String = Trim(QtyTextBox.Text)

        ' Val returns 0 for non-numeric text, so such a price or quantity fails the same way as
        ' zero. The warning box appears only when ConfirmActions is on, but the error icons are
        ' always updated.
        If strProductName = "" OrElse strmsrQty = "" OrElse strmsrUoM = "" OrElse strmsrBaseUnitPrice = "" _
           OrElse strmsrTotalPrice = "" OrElse CDec(Val(strmsrBaseUnitPrice)) <= 0 OrElse Val(strmsrQty) <= 0 Then

            If strmsrUoM = "" Then
                UomErrorIcon.Visible = True
            Else
                UomErrorIcon.Visible = False
            End If
            If strmsrQty = "" OrElse Val(strmsrQty) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            If strmsrBaseUnitPrice = "" OrElse CDec(Val(strmsrBaseUnitPrice)) <= 0 Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        Else
            UomErrorIcon.Visible = False
            QtyErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False
        End If

        ' A batch whose expiry date is before today blocks the save. The check applies only when
        ' ShowUnitColumn is on and an expiry was found for the serial.
        If Defaults.ShowUnitColumn = True AndAlso strProductExpDate <> String.Empty Then
            If CDate(strProductExpDate) < Now.Date Then
                MessageBox.Show("Batch Already Expired. Please Check!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        'check if uom is changed and is selected from the list in combobox
        Dim strProductIdVar As String = strProductId
        BillingData.IsSerialTracked(strProductIdVar)
        Dim prodType As String = BillingData.GetProductType(strProductIdVar)
        ' When the chosen unit is the product's second unit, the line is stored in the item's
        ' first unit that it holds. The quantity is divided by the conversion factor and rounded to 3 places,
        ' e.g. 25 at a factor of 12 gives 2.083. A factor of zero or a non-numeric factor still
        ' switches the unit but leaves the quantity unchanged.
        If Defaults.ShowLogo And UomComboBox.Text = BillingData.GetSecondUnit(strProductIdVar) Then
            strmsrUoM = InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("UoM").ToString
            Dim MoCValueString As String = BillingData.GetConversionFactor(strProductIdVar)
            If Val(MoCValueString) > 0 Then
                strmsrQty = CStr(Math.Round(Val(strmsrQty) / Val(MoCValueString), 3))
            End If
        End If
        ' A type of "Service" skips the stock check. A type of "Product" enables the apparel and
        ' footwear tax rules further down.
        Dim stockByProduct As String = BillingData.GetProductTypeById(strProductIdVar)

        'CHECK IF REQUIRED QTY OR SERVICE FOR ORDER IS IN STOCK, IF PRODUCT IS OF TYPE SERVICE IT IS NOT CONSIDERED

        If decEditedItemCurrentquantity < Val(QtyTextBox.Text) Then
            If DashboardForm.NegativeStockSaleAllowed = False AndAlso stockByProduct <> "Service" Then
                If (CDbl(BillingData.GetItemStockBalance(strProductIdVar)) - Val(strmsrQty)) < 0 Then
                    MessageBox.Show("Negative stock sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    QtyTextBox.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' The name stands alone when the description is empty. Otherwise the description goes on a
        ' new line, either always when ShowBarcode is on, or only when the product allows its
        ' description to print.
        If Trim(ProductDescriptionTextBox.Text) = "" Then
            strmsrItemNameDescription = strProductName
        Else
            If Defaults.ShowBarcode = True Then
                strmsrItemNameDescription = strProductName & Environment.NewLine & strmsrDescription
            Else
                If Not AppUtilities.IsPrintDescEnabled(strProductIdVar) Then
                    strmsrItemNameDescription = strProductName
                Else
                    strmsrItemNameDescription = strProductName & Environment.NewLine & strmsrDescription
                End If
            End If
        End If

        Dim productserialnodesphrase_ispresent As Boolean = False

        ' The serial is added on its own line with the chosen prefix. The flag records this so the
        ' expiry text is added to that same line.
        If Trim(SerialNoTextBox.Text) <> "" Then
            If AppUtilities.IsPrintSerialEnabled(strProductIdVar) = True Then
                productserialnodesphrase_ispresent = True
                strmsrItemNameDescription = strmsrItemNameDescription & Environment.NewLine & strProductAddedWithBarcode & strmsrSerialNo
            End If
        End If

        ' The expiry text follows the serial on the same line when a serial was printed, and
        ' otherwise starts a new line. It is written as dd/MMM/yyyy.
        If Defaults.ShowUnitColumn = True AndAlso strProductExpDate <> String.Empty Then
            If AppUtilities.IsPrintExpiryEnabled(strProductIdVar) = True Then
                If productserialnodesphrase_ispresent = True Then
                    strmsrItemNameDescription = strmsrItemNameDescription & " Expiry Date : " & Format(CDate(strProductExpDate), "dd/MMM/yyyy")
                Else
                    strmsrItemNameDescription = strmsrItemNameDescription & Environment.NewLine & "Expiry Date : " & Format(CDate(strProductExpDate), "dd/MMM/yyyy")
                End If

            End If
        End If

        ' The final unit price is the base price less the discount percent, rounded to 2 places.
        ' Example: 200 at 10% gives 200 - 20 = 180. An empty or zero discount keeps the base price
        ' text unchanged.
        If strmsrdiscPercentage = String.Empty OrElse Val(strmsrdiscPercentage) = 0 Then
            strmsrFinalUnitPrice = strmsrBaseUnitPrice
        Else
            Dim alldiscountValue As Decimal = Val(strmsrBaseUnitPrice) * Val(strmsrdiscPercentage) / 100
            alldiscountValue = Val(strmsrBaseUnitPrice) - alldiscountValue
            strmsrFinalUnitPrice = Math.Round(alldiscountValue, 2)
        End If
        Dim strEditItemTaxRate As String
        Dim strEditItemSGSTTaxRate As String
        Dim strEditItemIGSTTaxRate As String

        ' The product's stored rates fill index 0 (saved as CgstRate), 1 (sgstRate) and 2
        ' (IgstRate). The array must hold at least three entries.
        Dim configarray() As String = BillingData.GetProductTaxRatesById(strProductId)

        strEditItemTaxRate = configarray(0)
        strEditItemSGSTTaxRate = configarray(1)
        strEditItemIGSTTaxRate = configarray(2)

        ' An entered rate replaces all three values: the IGST rate is taken as typed, and CGST and
        ' SGST are each half of it. Example: 18 gives 9 and 9, and 5 gives 2.5 and 2.5.
        If DashboardForm.ItemTaxEditable = True AndAlso ItemTaxComboBox.Text <> "" Then
            strEditItemIGSTTaxRate = Trim(ItemTaxComboBox.Text)
            strEditItemTaxRate = Math.Round(Val(strEditItemIGSTTaxRate) / 2, 2)
            strEditItemSGSTTaxRate = strEditItemTaxRate
        End If

        ' These rules run after the entered rate, so they override it. When the discounted unit
        ' price is at or below the configured limit, the configured rate is used. Example: a limit
        ' of 1000 and a final price of 999 apply the apparel rate. An empty limit turns the rule
        ' off.
        If stockByProduct = "Product" Then
            If prodType = "Apparel" Then
                If DashboardForm.ApparelPriceLimit <> String.Empty AndAlso _
                   Val(strmsrFinalUnitPrice) <= Val(DashboardForm.ApparelPriceLimit) Then
                    strEditItemIGSTTaxRate = DashboardForm.ApparelTaxRate
                    strEditItemTaxRate = Math.Round(Val(DashboardForm.ApparelTaxRate) / 2, 2)
                    strEditItemSGSTTaxRate = strEditItemTaxRate
                End If
            ElseIf prodType = "Footwear" Then
                If DashboardForm.FootwearPriceLimit <> String.Empty AndAlso _
                   Val(strmsrFinalUnitPrice) <= Val(DashboardForm.FootwearPriceLimit) Then
                    strEditItemIGSTTaxRate = DashboardForm.FootwearTaxRate
                    strEditItemTaxRate = Math.Round(Val(DashboardForm.FootwearTaxRate) / 2, 2)
                    strEditItemSGSTTaxRate = strEditItemTaxRate
                End If
            End If
        End If

        ' Qty and UoM receive the converted values, while UIQty and UIUoM keep what was typed. MRP
        ' is stored as a number, or "0" when it is blank or not positive.
        With InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)
            .Item("UoM") = strmsrUoM
            .Item("Qty") = strmsrQty
            .Item("SalePrice") = strmsrBaseUnitPrice
            .Item("TotalPrice") = strmsrTotalPrice
            .Item("CgstRate") = strEditItemTaxRate
            .Item("sgstRate") = strEditItemSGSTTaxRate
            .Item("IgstRate") = strEditItemIGSTTaxRate
            .Item("DiscountPercent") = strmsrdiscPercentage
            .Item("Description") = strmsrDescription
            .Item("ItemNameDescription") = strmsrItemNameDescription
            .Item("SerialNo") = strmsrSerialNo
            .Item("FinalSalePrice") = strmsrFinalUnitPrice
            .Item("ExpiryDate") = strProductExpDate
            .Item("CessRate") = strCessRate
            If Val(strmsrMRP) > 0 Then
                .Item("MRP") = Val(strmsrMRP)
            Else
                .Item("MRP") = "0"
            End If
            .Item("UIUoM") = strMsrCurrUoM
            .Item("UIQty") = strMsrCurrQty
        End With

        ' The grid is reloaded so the edited row is shown, and focus is returned before this form
        ' closes.
        InvoiceForm2.ReloadItemGrid()

        InvoiceForm2.Focus()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Total = quantity × price, less the discount percent, rounded to 2 places. Example: 3 × 50 =
    ''' 150, and 10% off gives 135.00. The same formula appears in the price, discount and
    ''' discount-calculator handlers, so all four must change together.
    ''' </summary>
    Private Sub QtyTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtyTextBox.TextChanged
        Dim decUITotalPrice As Decimal = 0
        ' A quantity of zero, negative or non-numeric shows a total of 0 without looking at price
        ' or discount.
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
            Exit Sub
        End If
        decUITotalPrice = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim dblalldiscountValue As Decimal = 0
        If Val(DiscountTextBox.Text) > 0 Then
            dblalldiscountValue = decUITotalPrice * Val(DiscountTextBox.Text) / 100
        End If
        decUITotalPrice = decUITotalPrice - dblalldiscountValue
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
    End Sub

    Private Sub SalePriceTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalePriceTextBox.TextChanged
        Dim decUITotalPrice As Decimal = 0
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
            Exit Sub
        End If
        decUITotalPrice = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim dblalldiscountValue As Decimal = 0
        If Val(DiscountTextBox.Text) > 0 Then
            dblalldiscountValue = decUITotalPrice * Val(DiscountTextBox.Text) / 100
        End If
        decUITotalPrice = decUITotalPrice - dblalldiscountValue
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
    End Sub

    Private Sub DiscountTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountTextBox.TextChanged
        ' Reacts only while the box has focus, so discount text set by code elsewhere does not
        ' clamp or recompute here. SupplyDiscountFromCalc does its own recomputation for that
        ' reason.
        If DiscountTextBox.Focused = True Then
            ' The value is capped at 100%. The caret is moved to the end because replacing Text
            ' resets it.
            If Val(DiscountTextBox.Text) > 100 Then
                DiscountTextBox.Text = "100"
                DiscountTextBox.Select(DiscountTextBox.Text.Length, 0)
            End If
            Dim decUITotalPrice As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
                Exit Sub
            End If
            decUITotalPrice = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim dblalldiscountValue As Decimal = 0
            If Val(DiscountTextBox.Text) > 0 Then
                dblalldiscountValue = decUITotalPrice * Val(DiscountTextBox.Text) / 100
            End If
            decUITotalPrice = decUITotalPrice - dblalldiscountValue
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
        End If
    End Sub

    ''' <summary>
    ''' DescriptionLabel acts as a placeholder over an empty description. It is hidden on focus, on
    ''' click or when text appears, and shown again on leaving an empty box.
    ''' </summary>
    Private Sub ProductDescriptionTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub ProductDescriptionTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionTextBox.LostFocus
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub DescriptionLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionTextBox.Focus()
    End Sub

    Private Sub ProductDescriptionTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionTextBox.TextChanged
        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and a single point, with at most two digits after the point.
    ''' Example: in "12.34", length 5 minus point index 2 is 3, so a further digit typed after the
    ''' point is refused, while digits before the point are still accepted.
    ''' </summary>
    Private Sub DiscountTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> CChar(".") Then
            e.Handled = True
            Exit Sub
        End If

        If DiscountTextBox.Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
        End If

        If DiscountTextBox.Text.Contains(".") AndAlso _
           Char.IsNumber(e.KeyChar) AndAlso _
           DiscountTextBox.SelectionStart > DiscountTextBox.Text.IndexOf(".") AndAlso _
           (DiscountTextBox.Text.Length - DiscountTextBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' With decimal quantities on, up to three decimals are allowed, and this test ignores the
    ''' caret position. Example: in "1.250", 5 - 1 = 4, so any further digit is refused. With
    ''' decimal quantities off, only digits and control keys are accepted.
    ''' </summary>
    Private Sub QtyTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> CChar(".") Then
                e.Handled = True
                Exit Sub
            End If

            If QtyTextBox.Text.Contains(".") And e.KeyChar = CChar(".") Then
                e.Handled = True
            End If

            If QtyTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso (QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".") = 4) Then
                e.Handled = True
                Exit Sub
            End If

        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the discount box.
    ''' </summary>
    Private Sub SalePriceTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> CChar(".") Then
            e.Handled = True
            Exit Sub
        End If

        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
        End If

        If SalePriceTextBox.Text.Contains(".") AndAlso _
           Char.IsNumber(e.KeyChar) AndAlso _
           SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso _
           (SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form without writing anything to the invoice row.
    ''' </summary>
    Private Sub InvoiceParticularsEditForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            InvoiceForm2.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The passed id is used for the type query and the stock balance, and the parameter is then
    ''' reused as the buffer for the info text. The label is hidden first and shown only when some
    ''' text was built.
    ''' </summary>
    Private Sub PopulateMinPriceLabel(ByVal strproductid As String, ByVal strForProduct As String, ByVal strUoM As String,
                                      ByVal Mrp As String, ByVal SalePrice As String)
        PriceInfoLabel.Visible = False

        strprodmrps = String.Empty

        Dim strHasProdAnyBillingEntity As String
        Dim dbreader As SqlCeDataReader
        Dim strInStockQty As String = String.Empty
        Dim strMrp As String = String.Empty
        Dim strSalePrice As String = String.Empty
        Dim strProductType As String = String.Empty

        strHasProdAnyBillingEntity = "Select Type from ProductMaster where Id = @Id"

        Dim selectcmd As New SqlCeCommand(strHasProdAnyBillingEntity, SqlConnectionObj)
        selectcmd.Parameters.AddWithValue("Id", strproductid)
        dbreader = selectcmd.ExecuteReader

        ' A missing product or a null Type leaves strProductType empty, so the label stays hidden.
        If dbreader.Read AndAlso dbreader("Type") IsNot DBNull.Value Then
            strProductType = dbreader("Type").ToString
        End If

        If strProductType <> String.Empty Then
            If strProductType = "Product" Then
                strInStockQty = CStr(BillingData.GetItemStockBalance(strproductid))
                strproductid = String.Empty

                If InvoiceForm2.ClientRadioButton.Checked Then
                    Dim strLastSalePrice As String = DashboardQueries2.FindLastSalePrice(Trim(InvoiceForm2.ClientComboBox.Text), Trim(InvoiceForm2.MobileTextBox.Text), strproductid)
                    strproductid = String.Empty
                    If strLastSalePrice <> "" Then
                        ' Amounts are formatted with en-IN grouping at 2 decimals, e.g. 123456.5
                        ' becomes 1,23,456.50.
                        strproductid = "Last Sale Price : " & Defaults.CurrencySymbol & " " & CDec(Val(strLastSalePrice)).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If
                Else
                    strproductid = String.Empty
                End If

                If strInStockQty <> String.Empty Then
                    If strproductid = String.Empty Then
                        strproductid = "In Stock : " & Val(strInStockQty)
                    Else
                        strproductid = strproductid & "      In Stock : " & Val(strInStockQty)
                    End If
                End If

                If strSalePrice <> String.Empty Then
                    If strproductid = String.Empty Then
                        strproductid = "Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(strSalePrice).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        strproductid = strproductid & "     Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(strSalePrice).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If

                If strMrp <> String.Empty Then
                    strprodmrps = strMrp

                    If strproductid = String.Empty Then
                        strproductid = "M.R.P. : " & Defaults.CurrencySymbol & " " & CDec(strMrp).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        strproductid = strproductid & "     M.R.P. : " & Defaults.CurrencySymbol & " " & CDec(strMrp).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
            Else
                strproductid = String.Empty
                If strSalePrice <> String.Empty Then
                    strproductid = "Min. Service Charge : " & Defaults.CurrencySymbol & " " & CDec(strSalePrice).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If

            If strproductid <> String.Empty Then
                PriceInfoLabel.Text = strproductid
                PriceInfoLabel.Visible = True
            End If
        End If
    End Sub

    Private Sub SalePriceCalcButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalePriceCalcButton.Click
        ' The calculator opens only when the invoice form's price entry mode is at index 1. The
        ' two DashboardForm fields are set before the dialog is shown.
        If ProductNameLabel.Text <> "" And InvoiceForm2.TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            If Val(SalePriceTextBox.Text) >= 0 Then
                DashboardForm.DocumentType = ProductNameLabel.Text
                DashboardForm.DocumentNumber = "Invoice Particular Edit"
                Dim salepricecalc As New SalePriceForm
                salepricecalc.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a tax-inclusive price the tax is removed. Example: 118 at 18% gives 118 / 1.18 = 100.00.
    ''' A non-empty strTaxRate must be numeric, because CDec is applied to it. Setting the text
    ''' fires SalePriceTextBox_TextChanged, which updates the total.
    ''' </summary>
    Friend Sub SupplySalePriceFromCalc(ByVal strSalePrice As String, ByVal strTaxRate As String, ByVal blnIsPriceInclusiveOfTax As Boolean)
        If ProductNameLabel.Text <> "" AndAlso Trim(strSalePrice) <> "" Then
            If blnIsPriceInclusiveOfTax Then
                If strTaxRate <> "" Then
                    Dim decTaxFactor As Decimal = CDec(strTaxRate) / 100
                    decTaxFactor = decTaxFactor + 1
                    decTaxFactor = CDec(Val(strSalePrice)) / decTaxFactor
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(decTaxFactor, "0.00")))
                    Exit Sub
                End If
                SalePriceTextBox.Text = CStr(CDec(Val(strSalePrice)))
                Exit Sub
            End If
            SalePriceTextBox.Text = CStr(CDec(Val(strSalePrice)))
        End If
    End Sub

    ''' <summary>
    ''' The calculator opens only when a product is shown and the price is above zero. It returns
    ''' its result through SupplyDiscountFromCalc.
    ''' </summary>
    Private Sub DiscountCalcButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountCalcButton.Click
        If ProductNameLabel.Text <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            DiscountTextBox.Focus()
            If Val(SalePriceTextBox.Text) > 0 Then
                DashboardForm.DocumentNumber = "Invoice Particular Edit"
                Dim discountcalc As New DiscountCalculatorForm
                discountcalc.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns a discount amount into a percent of the unit price. Example: 25 off 200 gives 12.50.
    ''' The amount must be less than the price, and empty or invalid input changes nothing.
    ''' </summary>
    Friend Sub SupplyDiscountFromCalc(ByVal strDiscountAmount As String)
        If Trim(strDiscountAmount) <> "" And Trim(SalePriceTextBox.Text) <> "" AndAlso Val(SalePriceTextBox.Text) > 0 AndAlso Val(strDiscountAmount) < Val(SalePriceTextBox.Text) Then
            Dim decUITotalPrice As Decimal = 0
            decUITotalPrice = CDec(Val(strDiscountAmount) / Val(SalePriceTextBox.Text) * 100)
            DiscountTextBox.Text = Format(decUITotalPrice, "0.00")
            If Val(DiscountTextBox.Text) > 100 Then
                DiscountTextBox.Text = "100"
                DiscountTextBox.Select(DiscountTextBox.Text.Length, 0)
            End If
            decUITotalPrice = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
                Exit Sub
            End If
            ' The total is recomputed here because DiscountTextBox_TextChanged acts only when the
            ' box has focus.
            decUITotalPrice = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim dblalldiscountValue As Decimal = 0
            If Val(DiscountTextBox.Text) > 0 Then
                dblalldiscountValue = decUITotalPrice * Val(DiscountTextBox.Text) / 100
            End If
            decUITotalPrice = decUITotalPrice - dblalldiscountValue
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(decUITotalPrice, 2))
        End If
    End Sub

    ''' <summary>
    ''' The stored expiry is cleared on every change and looked up again for this item and serial
    ''' only when ShowUnitColumn is on and a serial is entered.
    ''' </summary>
    Private Sub SerialNoTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialNoTextBox.TextChanged
        strProductExpDate = String.Empty
        If Defaults.ShowUnitColumn AndAlso Trim(SerialNoTextBox.Text) <> "" Then
            strProductExpDate = BillingData.GetSerialExpiryDate(InvoiceForm2.ItemsTable.Rows(InvoiceForm2._selectedRowIndex)("ItemId").ToString, Trim(SerialNoTextBox.Text))
            If strProductExpDate <> String.Empty Then
                ExpiryDateLabel.Visible = True
                ExpiryDateLabel.Text = "Expiry : " & Format(CDate(strProductExpDate), "dd-MMM-yy")
            Else
                ExpiryDateLabel.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The cess box uses the same two-decimal key rule as the other numeric fields.
    ''' </summary>
    Private Sub CessComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> CChar(".") Then
            e.Handled = True
            Exit Sub
        End If

        If CessComboBox.Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
        End If

        If CessComboBox.Text.Contains(".") AndAlso _
           Char.IsNumber(e.KeyChar) AndAlso _
           CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso _
           (CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A leading point gets a zero on leaving the box, e.g. ".5" becomes "0.5".
    ''' </summary>
    Private Sub CessComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 AndAlso Trim(CessComboBox.Text).StartsWith(".") Then
            CessComboBox.Text = "0" & Trim(CessComboBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' A cess above 999 is reset to "0" rather than capped.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    Private Sub ItemTaxComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> CChar(".") Then
            e.Handled = True
            Exit Sub
        End If

        If ItemTaxComboBox.Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
        End If

        If ItemTaxComboBox.Text.Contains(".") AndAlso _
           Char.IsNumber(e.KeyChar) AndAlso _
           ItemTaxComboBox.SelectionStart > ItemTaxComboBox.Text.IndexOf(".") AndAlso _
           (ItemTaxComboBox.Text.Length - ItemTaxComboBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The two DashboardForm fields are set before the modal area calculator opens. It returns its
    ''' result through SupplyQtyFromAreaCalc.
    ''' </summary>
    Private Sub AreaCalculatorLink_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        DashboardForm.DocumentType = ProductNameLabel.Text
        DashboardForm.DocumentNumber = "Invoice Particular Edit"

        Dim unitselector As New AreaCalculatorForm
        unitselector.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Quantity = first dimension × second dimension × count, rounded to 2 places. Example: 4 × 3 ×
    ''' 2 = 24.00. Setting the quantity also updates the total through QtyTextBox_TextChanged.
    ''' </summary>
    Friend Sub SupplyQtyFromAreaCalc(ByVal outSingleUnitAreaValue As String, ByVal outSingleUnitlength As String, ByVal outSingleUnitQty As String, ByVal paramBlnisuserclickedcalculatoradd As Boolean)

        If Trim(outSingleUnitAreaValue) <> "" And Trim(outSingleUnitlength) <> "" Then

            QtyTextBox.Text = AppUtilities.FormatAmount(CDec(Math.Round(Val(outSingleUnitAreaValue) * Val(outSingleUnitlength) * Val(outSingleUnitQty), 2)))

            If paramBlnisuserclickedcalculatoradd Then
                ' SQF, SQY and SQM get unit words in the description. SQFT, SQ FT and any other
                ' unit fall to Case Else and show the bare numbers.
                Select Case UomComboBox.Text
                    Case "SQF"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " & outSingleUnitAreaValue & " FT x " & outSingleUnitlength & " FT" & "   " & "Quantity : " & outSingleUnitQty
                    Case "SQY"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " & outSingleUnitAreaValue & " YARD x " & outSingleUnitlength & " YARD" & "   " & "Quantity : " & outSingleUnitQty
                    Case "SQM"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " & outSingleUnitAreaValue & " METRE x " & outSingleUnitlength & " METRE" & "   " & "Quantity : " & outSingleUnitQty
                    Case Else
                        ProductDescriptionTextBox.Text = "Dimension/Size : " & outSingleUnitAreaValue & " x " & outSingleUnitlength & "   " & "Quantity : " & outSingleUnitQty
                End Select
            Else
                ' Without the add flag the description is cleared, so no old dimension text is
                ' left behind.
                ProductDescriptionTextBox.Text = ""
            End If

            QtyTextBox.Focus()

        End If

    End Sub

    ''' <summary>
    ''' MRP keys follow the same two-decimal rule.
    ''' </summary>
    Private Sub MrpTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> CChar(".") Then
            e.Handled = True
            Exit Sub
        End If

        If MrpTextBox.Text.Contains(".") And e.KeyChar = CChar(".") Then
            e.Handled = True
        End If

        If MrpTextBox.Text.Contains(".") AndAlso _
           Char.IsNumber(e.KeyChar) AndAlso _
           MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") AndAlso _
           (MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

#Region "Dirty Edit Function Code"

    Private Sub UomComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UomComboBox.Leave
        If UomComboBox.Text = "SQM" OrElse UomComboBox.Text = "SQF" OrElse UomComboBox.Text = "SQFT" OrElse UomComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Acts only when Defaults.ShowLogo is on. The first move to index 1 saves the current price,
    ''' and index 0 restores it. Example: price 120, pick index 1 (120 is saved), type 1440, then
    ''' pick index 0 and the price returns to 120. The flag stays True afterwards, so the first
    ''' saved price is the one kept.
    ''' </summary>
    Private Sub UomComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UomComboBox.SelectedIndexChanged
        If Defaults.ShowLogo = True Then
            Select Case UomComboBox.SelectedIndex
                Case 0 'Base unit selected
                    If blnHasUoMChanged = True Then
                        SalePriceTextBox.Text = CStr(decDirtyEdit_uom_saleprice_restorer)
                    End If
                Case 1
                    If blnHasUoMChanged = False Then
                        decDirtyEdit_uom_saleprice_restorer = CDec(Val(Trim(SalePriceTextBox.Text)))
                        blnHasUoMChanged = True
                    End If
            End Select
        End If
    End Sub
#End Region

End Class
