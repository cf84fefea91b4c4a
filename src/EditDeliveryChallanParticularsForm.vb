' Edits one line of the delivery note held in DeliveryNoteForm._itemsTable, at the row index
' DeliveryNoteForm._rowCount. On load it sets up the unit, rate, tax and cess controls from the
' Defaults and DashboardForm settings and the note's GST mode, fills the lookup lists, then copies
' the row into the controls. While the user edits, the quantity, rate and discount handlers keep
' the total in step. Saving checks the required fields, derives the stored quantity and tax rates,
' writes them back into the same row, refreshes the note's grid and closes. The helper dialogs are
' opened modally, and the Friend Apply methods write a rate, discount or area quantity into the
' controls.
Imports System.Data.SqlServerCe

Public Class EditDeliveryChallanParticularsForm

  Dim sqlconn As String = BillingData.GetConnectionString()
  Dim connection As New SqlCeConnection(sqlconn)
  Friend purchaseqty As String = String.Empty
  Friend _hasChanges As Boolean = False
  Dim rateedited As Boolean = False
  Dim qtyedited As Boolean = False
  Dim saleedited As Boolean = False
  Dim selitem As String = String.Empty
  Dim olditemid As String = String.Empty
  ''' <summary>
  ''' Set once the second entry of the unit list is picked, so the rate shown before that pick is
  ''' captured only once; reset whenever the unit text is set by code.
  ''' </summary>
  Dim unitedited As Boolean = False
  ''' <summary>
  ''' Rate captured on the first switch to the second unit, put back when the first unit is picked
  ''' again.
  ''' </summary>
  Dim selectedvalue As Decimal = 0
  Friend SERIAL_SEARCH_ACTIVE As Boolean = False
  Friend SEARCH_SERIAL_KEY As String = String.Empty

  Private Sub EditDeliveryChallanParticularsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
    Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

    ' With Defaults.ShowLogo on, the unit can't be typed or dropped down here; its text still
    ' comes from the row.
    If Defaults.ShowLogo = True Then
      UomComboBox.Enabled = False
      UomComboBox.DropDownStyle = ComboBoxStyle.Simple
    End If

    If Defaults.ShowRate = True Then
      SalePriceTextBox.ReadOnly = False
      SalePriceCalcButton.Visible = True
    Else
      SalePriceCalcButton.Visible = False
      SalePriceTextBox.ReadOnly = True
    End If

    SalePriceUnitLabel.Text = Defaults.CurrencySymbol
    AmountCurrencyLabel.Text = Defaults.CurrencySymbol
    MrpCurrencyLabel.Text = Defaults.CurrencySymbol

    loadunits()
    loadtax()
    loadcess()

    ' Any mode other than "GST" is also covered by the Else branch below, which disables the same
    ' boxes.
    If DeliveryNoteForm._gstMode = "Non GST" OrElse DeliveryNoteForm._gstMode = "Bill of Supply" Then
      CessComboBox.Enabled = False
      CessComboBox.TabStop = False
      CessComboBox.Text = ""
      TaxComboBox.Enabled = False
      TaxComboBox.TabStop = False
    End If

    If DeliveryNoteForm._gstMode = "GST" Then
      If DashboardForm.ItemTaxEditable = True Then
        TaxComboBox.Enabled = True
        TaxComboBox.TabStop = True
      Else
        TaxComboBox.Enabled = False
        TaxComboBox.TabStop = False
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
      TaxComboBox.Enabled = False
      TaxComboBox.TabStop = False
    End If

    ' Must run after the three loaders, because each loader blanks its combo box text and would
    ' wipe the values copied from the row.
    populateitemdetail()

  End Sub

  Private Sub loadunits()
    UomComboBox.ValueMember = "UnitName"
    UomComboBox.DisplayMember = "UnitName"
    UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
    ' Detached so that blanking the text doesn't run the rate swap; the flag is cleared for the
    ' same reason.
    RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    UomComboBox.Text = ""
    unitedited = False
    AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
  End Sub

  Private Sub loadcess()
    CessComboBox.ValueMember = "CessRate"
    CessComboBox.DisplayMember = "CessRate"
    CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
    CessComboBox.Text = ""
  End Sub
  Private Sub loadtax()
    TaxComboBox.ValueMember = "IGSTRate"
    TaxComboBox.DisplayMember = "IGSTRate"
    TaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
    TaxComboBox.Text = ""
  End Sub

  Private Sub populateitemdetail()
    ' The item id is kept so Save can look up the product's units, conversion factor, type and tax
    ' rates for this row.
    olditemid = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("ItemId").ToString()
    ProductNameLabel.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("ItemName").ToString()
    ' UIQty and UIUoM hold what the user last typed, not the converted Qty and UoM, so the form
    ' shows the quantity in the unit it was entered in.
    QtyTextBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("UIQty").ToString()
    SalePriceTextBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("SalePrice").ToString()
    TotalPriceTextBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("Totalprice").ToString()
    ' When this text changes, DiscountTextBox_TextChanged recomputes the total from quantity, rate
    ' and discount, replacing the stored total set just above.
    DiscountTextBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("DiscountPercent").ToString()
    DescriptionTextBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("Description").ToString()
    RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    UomComboBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("UIUoM").ToString()
    unitedited = False
    AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
    MrpTextBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("MRP").ToString()
    ' A zero or blank MRP is shown as an empty box; Save turns an empty box back into "0".
    If Val(MrpTextBox.Text) = 0 Then
      MrpTextBox.Text = ""
    End If

    ' Tax and cess are copied only in GST mode; otherwise the boxes stay blank and disabled.
    If DeliveryNoteForm._gstMode = "GST" Then
      CessComboBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("CessRate").ToString()
      TaxComboBox.Text = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("IgstRate").ToString()
    End If

  End Sub

  Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
    Dim _newprodname As String = ProductNameLabel.Text
    Dim _newprodunit As String = Trim(UomComboBox.Text)
    Dim _newprodqty As String = Trim(QtyTextBox.Text)
    Dim _newprodrate As String = Trim(SalePriceTextBox.Text)
    Dim _newproddisc As String = Trim(DiscountTextBox.Text)
    Dim _newamount As String = Trim(TotalPriceTextBox.Text)
    Dim _newprodupdatedescription As String = Trim(DescriptionTextBox.Text)
    Dim _newproddescription = String.Empty
    Dim _actualproddesc = String.Empty
    Dim _newmrp As String = Trim(MrpTextBox.Text)
    Dim _newcess As String = Trim(CessComboBox.Text)
    ' Captured before any unit conversion, so the UIUoM and UIQty columns keep exactly what was
    ' typed even when UoM and Qty are rewritten below.
    Dim _uiunit As String = Trim(UomComboBox.Text)
    Dim _uiqty As String = Trim(QtyTextBox.Text)
    Dim _discamt As Decimal
    Dim _cgstrate As String
    Dim _sgstrate As String
    Dim _igstrate As String

    ' Name, unit, quantity, rate and total must be non-blank and the quantity above zero; a
    ' failing row is never written and the form stays open.
    If _newprodname = "" OrElse _newprodqty = "" OrElse _newprodunit = "" OrElse _newprodrate = "" OrElse _newamount = "" OrElse CDec(Val(_newprodqty)) <= 0 Then
      If _newprodunit = "" Then
        UomErrorIcon.Visible = True
      Else
        UomErrorIcon.Visible = False
      End If
      If _newprodqty = "" OrElse CDec(Val(_newprodqty)) <= 0 Then
        QtyErrorIcon.Visible = True
      Else
        QtyErrorIcon.Visible = False
      End If
      If _newprodrate = "" Then
        SalePriceErrorIcon.Visible = True
      Else
        SalePriceErrorIcon.Visible = False
      End If
      ' The message appears only when confirmations are turned on; with them off the icons are the
      ' only sign, and nothing is saved either way.
      If DashboardForm.ConfirmActions = True Then
        MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return
      End If

    Else
      UomErrorIcon.Visible = False
      QtyErrorIcon.Visible = False
      SalePriceErrorIcon.Visible = False


      Dim _itm As String = olditemid
      BillingData.IsSerialTracked(_itm)
      ' Product group and product type drive the Apparel and Footwear tax rules further down.
      Dim prodgrp As String = BillingData.GetProductType(_itm)
      Dim prodtype As String = BillingData.GetProductTypeById(_itm)

      ' When Defaults.ShowLogo is set and the chosen unit is the item's second unit, the row
      ' keeps the item's first unit that it holds and the quantity divided by the conversion factor,
      ' rounded to 3 places. For example, 24 with a factor of 12 is stored as 2. A factor of zero
      ' or less leaves the quantity unchanged.
      If Defaults.ShowLogo = True And UomComboBox.Text = BillingData.GetSecondUnit(_itm) Then
        _newprodunit = DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("UoM").ToString()
        Dim _qtyper As String = BillingData.GetConversionFactor(_itm)
        If Val(_qtyper) > 0 Then
          _newprodqty = Math.Round(Val(_newprodqty) / Val(_qtyper), 3)
        End If
      End If

      ' ItemNameDescription is the name alone when the description is blank or printing it is off
      ' for the item; otherwise the name, a line break, then the description.
      If Trim(DescriptionTextBox.Text) = "" Then
        _newproddescription = _newprodname
      ElseIf AppUtilities.IsPrintDescEnabled(_itm) = False Then
        _newproddescription = _newprodname
      Else
        _newproddescription = _newprodname & Environment.NewLine & _newprodupdatedescription
      End If

      ' The net unit rate after discount, used only for the price-limit checks. For example, rate
      ' 200 with 10 percent gives 200 - 20 = 180; a blank or zero discount leaves the rate as is.
      If _newproddisc = String.Empty OrElse Val(_newproddisc) = 0 Then
        _actualproddesc = _newprodrate
      Else
        _discamt = Val(_newprodrate) * Val(_newproddisc) / 100
        _discamt = Val(_newprodrate) - _discamt
        _actualproddesc = Math.Round(_discamt, 2)
      End If

      ' The product's own rates are the default, in the order CGST, SGST, IGST.
      Dim temp As String() = BillingData.GetProductTaxRatesById(_itm)
      _cgstrate = temp(0)
      _sgstrate = temp(1)
      _igstrate = temp(2)

      ' A typed tax rate replaces IGST and is split evenly into CGST and SGST, rounded to 2
      ' places: 18 gives 9 and 9, 5 gives 2.5 and 2.5.
      If DashboardForm.ItemTaxEditable = True Then
        If TaxComboBox.Text <> "" Then
          _igstrate = Trim(TaxComboBox.Text)
          _cgstrate = Math.Round(Val(_igstrate) / 2, 2)
          _sgstrate = _cgstrate
        End If
      End If
      ' Runs after the manual rate, so a product in the Apparel or Footwear group whose net rate
      ' is at or under the configured limit always takes the configured rate. For example, with a
      ' limit of 1000, a net rate of 950 gets that rate. A blank limit turns the rule off.
      If prodtype = "Product" Then
        If prodgrp = "Apparel" Then
          If DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(_actualproddesc) <= Val(DashboardForm.ApparelPriceLimit) Then
            _igstrate = DashboardForm.ApparelTaxRate
            _cgstrate = Math.Round(Val(DashboardForm.ApparelTaxRate) / 2, 2)
            _sgstrate = _cgstrate
          End If
        ElseIf prodgrp = "Footwear" Then
          If DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(_actualproddesc) <= Val(DashboardForm.FootwearPriceLimit) Then
            _igstrate = DashboardForm.FootwearTaxRate
            _cgstrate = Math.Round(Val(DashboardForm.FootwearTaxRate) / 2, 2)
            _sgstrate = _cgstrate
          End If
        End If
      End If

      ' UoM and Qty get the converted values, while SalePrice and TotalPrice are stored as typed,
      ' without conversion.
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("UoM") = _newprodunit
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("Qty") = _newprodqty
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("SalePrice") = _newprodrate
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("TotalPrice") = _newamount
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("CgstRate") = _cgstrate
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("sgstRate") = _sgstrate
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("IgstRate") = _igstrate
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("DiscountPercent") = _newproddisc
      ' Description keeps the raw text, so the form can show it again; the combined name and
      ' description goes into ItemNameDescription.
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("Description") = _newprodupdatedescription

      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("ItemNameDescription") = _newproddescription
      If Val(_newmrp) > 0 Then
        DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("MRP") = Val(_newmrp)
      Else
        DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("MRP") = "0"
      End If
      ' Outside GST mode the cess box was blanked on load, so an empty cess rate is written.
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("CessRate") = _newcess
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("UIUoM") = _uiunit
      DeliveryNoteForm._itemsTable.Rows(DeliveryNoteForm._rowCount)("UIQty") = _uiqty

      ' The grid is redrawn from the edited row before this form closes.
      DeliveryNoteForm.RefreshGrid()
      DeliveryNoteForm.Focus()
      Me.Close()


    End If
  End Sub
  ''' <summary>
  ''' Total = quantity × rate less the discount percent, rounded to 2 places. For example, 3 × 50 =
  ''' 150, and 10 percent off gives 135. A blank or non-positive quantity shows 0. The rate and
  ''' discount handlers repeat this same formula, so any change must be made in all three.
  ''' </summary>
  Private Sub QtyTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles QtyTextBox.TextChanged
    Dim rteamt As Decimal = 0
    rteamt = 0
    If Val(QtyTextBox.Text) <= 0 Then
      TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(rteamt, 2))
      Exit Sub
    End If

    rteamt = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
    Dim proddiscamt As Decimal = 0
    If Val(DiscountTextBox.Text) > 0 Then
      proddiscamt = rteamt * Val(DiscountTextBox.Text) / 100
    End If
    rteamt = rteamt - proddiscamt
    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(rteamt, 2))
  End Sub

  Private Sub SalePriceTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles SalePriceTextBox.TextChanged
    Dim rteamt As Decimal = 0
    rteamt = 0
    If Val(QtyTextBox.Text) <= 0 Then
      TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(rteamt, 2))
      Exit Sub
    End If

    rteamt = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
    Dim proddiscamt As Decimal = 0
    If Val(DiscountTextBox.Text) > 0 Then
      proddiscamt = rteamt * Val(DiscountTextBox.Text) / 100
    End If
    rteamt = rteamt - proddiscamt
    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(rteamt, 2))
  End Sub

  Private Sub DiscountTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles DiscountTextBox.TextChanged
    ' Discounts above 100 are clamped to "100" and the caret is moved to the end; setting the text
    ' runs this handler again, which then shows a total of 0.
    If Val(DiscountTextBox.Text) > 100 Then
      DiscountTextBox.Text = "100"
      DiscountTextBox.Select(DiscountTextBox.Text.Length, 0)
    End If
    Dim rteamt As Decimal = 0
    rteamt = 0
    If Val(QtyTextBox.Text) <= 0 Then
      TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(rteamt, 2))
      Exit Sub
    End If

    rteamt = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
    Dim proddiscamt As Decimal = 0
    If Val(DiscountTextBox.Text) > 0 Then
      proddiscamt = rteamt * Val(DiscountTextBox.Text) / 100
    End If
    rteamt = rteamt - proddiscamt
    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(rteamt, 2))
  End Sub

  ''' <summary>
  ''' The label acts as a hint over the description box, shown only while the box is empty and has
  ''' no focus.
  ''' </summary>
  Private Sub DescriptionTextBox_GotFocus(sender As System.Object, e As System.EventArgs) Handles DescriptionTextBox.GotFocus
    ItemDescriptionLabel.Visible = False
  End Sub

  Private Sub DescriptionTextBox_LostFocus(sender As System.Object, e As System.EventArgs) Handles DescriptionTextBox.LostFocus
    If Trim(DescriptionTextBox.Text).Length > 0 Then
      ItemDescriptionLabel.Visible = False
      Exit Sub
    End If
    ItemDescriptionLabel.Visible = True
  End Sub

  Private Sub ItemDescriptionLabel_Click(sender As System.Object, e As System.EventArgs) Handles ItemDescriptionLabel.Click
    ItemDescriptionLabel.Visible = False
    DescriptionTextBox.Focus()
  End Sub

  Private Sub DescriptionTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles DescriptionTextBox.TextChanged
    If DescriptionTextBox.Text.Length > 0 Then
      ItemDescriptionLabel.Visible = False
      Exit Sub
    End If
  End Sub

  Private Sub DiscountTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountTextBox.KeyPress

    ' Only digits, control keys and a point get through; the checks below limit the point to one
    ' and the decimals to two.
    If (Char.IsNumber(e.KeyChar) = False) AndAlso (Char.IsControl(e.KeyChar) = False) AndAlso (e.KeyChar <> ".") Then e.Handled = True
    If (DiscountTextBox.Text.Contains(".")) And (e.KeyChar = ".") Then
      ' allow only 1 decimal point
      e.Handled = True
    End If

    If (DiscountTextBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar) = True) Then
      ' allow 2 places after the decimal point
      If DiscountTextBox.SelectionStart > DiscountTextBox.Text.IndexOf(".") AndAlso (DiscountTextBox.Text.Length - DiscountTextBox.Text.IndexOf(".") = 3) Then
        e.Handled = True
      End If
    End If
  End Sub
  Private Sub QtyTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles QtyTextBox.KeyPress
    ' With decimal quantities on, up to three decimals are allowed; a further digit is refused
    ' once the text holds three, as in "1.234". With them off, only digits and control keys are
    ' accepted.
    If DashboardForm.DecimalQuantityEnabled = True Then
      If (Char.IsNumber(e.KeyChar) = False) AndAlso (Char.IsControl(e.KeyChar) = False) AndAlso (e.KeyChar <> ".") Then e.Handled = True
      If (QtyTextBox.Text.Contains(".")) And (e.KeyChar = ".") Then
        ' allow only 1 decimal point
        e.Handled = True
      End If

      If (QtyTextBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar) = True) Then
        ' allow 3 places after the decimal point
        If QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".") = 4 Then
          e.Handled = True
          Exit Sub
        End If
      End If
    Else
      If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
        e.Handled = True
      End If
    End If
  End Sub
  Private Sub SalePriceTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
    If (Char.IsNumber(e.KeyChar) = False) AndAlso (Char.IsControl(e.KeyChar) = False) AndAlso (e.KeyChar <> ".") Then e.Handled = True
    If (SalePriceTextBox.Text.Contains(".")) And (e.KeyChar = ".") Then
      ' allow only 1 decimal point
      e.Handled = True
    End If

    If (SalePriceTextBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar) = True) Then
      ' allow 2 places after the decimal point
      If SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso (SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3) Then
        e.Handled = True
      End If
    End If
  End Sub

  Private Sub EditDeliveryChallanParticularsForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Escape leaves without writing anything to the row.
    If e.KeyCode = Keys.Escape Then
      DeliveryNoteForm.Focus()
      Me.Close()
      e.Handled = True
    End If
  End Sub

  Private Sub SalePriceCalcButton_Click(sender As System.Object, e As System.EventArgs) Handles SalePriceCalcButton.Click
    ' The rate dialog opens only for a named item and when the note's type box has its second
    ' entry selected. The product name and a caller tag are put in DashboardForm's shared fields
    ' before it is shown modally.
    If ProductNameLabel.Text <> "" And DeliveryNoteForm.TypeComboBox.SelectedIndex = 1 Then
      SalePriceTextBox.Focus()
      If Val(SalePriceTextBox.Text) >= 0 Then
        DashboardForm.DocumentType = ProductNameLabel.Text
        DashboardForm.DocumentNumber = "Delivery Note Particular Edit"
        Dim salediscount As New SalePriceForm
        salediscount.ShowDialog(Me)
      End If
    End If
  End Sub
  ''' <summary>
  ''' With disc set and actprice given, the rate is the amount with the percent actprice taken out:
  ''' 118 with 18 gives 118 / 1.18 = 100.00. Otherwise the amount becomes the rate as it is.
  ''' actprice must be numeric text, since CDec throws on anything else.
  ''' </summary>
  Friend Sub ApplySalePriceFromTotal(salediscprice As String, actprice As String, disc As Boolean)
    If ProductNameLabel.Text <> "" AndAlso Trim(salediscprice) <> "" Then
      If disc = True Then
        If actprice <> "" Then
          Dim actdisc As Decimal = CDec(actprice) / 100
          actdisc = actdisc + 1
          actdisc = CDec(Val(salediscprice)) / actdisc
          SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(actdisc, "0.00"))
        Else
          SalePriceTextBox.Text = CDec(Val(salediscprice))
        End If
      Else
        SalePriceTextBox.Text = CDec(Val(salediscprice))
      End If
    End If
  End Sub

  Private Sub DiscountCalcButton_Click(sender As System.Object, e As System.EventArgs) Handles DiscountCalcButton.Click
    If ProductNameLabel.Text <> "" And Trim(SalePriceTextBox.Text) <> "" Then
      DiscountTextBox.Focus()
      ' A positive rate is required, and ApplyDiscountFromAmount divides by it.
      If Val(SalePriceTextBox.Text) > 0 Then
        DashboardForm.DocumentNumber = "Delivery Note Particular Edit"
        Dim saleprodisc As New DiscountCalculatorForm
        saleprodisc.ShowDialog(Me)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Turns a discount amount into a percent of the current rate: 25 off a rate of 200 gives 12.50.
  ''' An amount at or above the rate is ignored; setting the text also recomputes the total.
  ''' </summary>
  Friend Sub ApplyDiscountFromAmount(discountpers As String)
    If Trim(discountpers) <> "" And Trim(SalePriceTextBox.Text) <> "" Then
      If Val(SalePriceTextBox.Text) > 0 Then
        If Val(discountpers) < Val(SalePriceTextBox.Text) Then
          Dim netpercent As Decimal = 0
          netpercent = (Val(discountpers) / Val(SalePriceTextBox.Text)) * 100
          DiscountTextBox.Text = Format(netpercent, "0.00")
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Same filter as the rate box: one point and at most two decimals after it.
  ''' </summary>
  Private Sub CessComboBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CessComboBox.KeyPress
    If (Char.IsNumber(e.KeyChar) = False) AndAlso (Char.IsControl(e.KeyChar) = False) AndAlso (e.KeyChar <> ".") Then e.Handled = True
    If (CessComboBox.Text.Contains(".")) And (e.KeyChar = ".") Then
      ' allow only 1 decimal point
      e.Handled = True
    End If

    If (CessComboBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar) = True) Then
      ' allow 2 places after the decimal point
      If CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso (CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3) Then
        e.Handled = True
      End If
    End If
  End Sub

  Private Sub CessComboBox_Leave(sender As Object, e As System.EventArgs) Handles CessComboBox.Leave
    ' A leading point gets a zero in front when the field is left, so ".5" becomes "0.5"; zero and
    ' blank values are left alone.
    If Val(CessComboBox.Text) <= 0 Then Exit Sub
    If Trim(CessComboBox.Text).StartsWith(".") Then
      CessComboBox.Text = "0" + Trim(CessComboBox.Text)
    End If
  End Sub

  Private Sub CessComboBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles CessComboBox.TextChanged
    ' Cess values above 999 are reset to "0" with the caret at the end.
    If Val(CessComboBox.Text) > 999 Then
      CessComboBox.Text = "0"
      CessComboBox.Select(CessComboBox.Text.Length, 0)
    End If
  End Sub

  ''' <summary>
  ''' Same filter as the rate box: one point and at most two decimals after it.
  ''' </summary>
  Private Sub TaxComboBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TaxComboBox.KeyPress

    If (Char.IsNumber(e.KeyChar) = False) AndAlso (Char.IsControl(e.KeyChar) = False) AndAlso (e.KeyChar <> ".") Then e.Handled = True
    If (TaxComboBox.Text.Contains(".")) And (e.KeyChar = ".") Then
      ' allow only 1 decimal point
      e.Handled = True
    End If

    If (TaxComboBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar) = True) Then
      ' allow 2 places after the decimal point
      If TaxComboBox.SelectionStart > TaxComboBox.Text.IndexOf(".") AndAlso (TaxComboBox.Text.Length - TaxComboBox.Text.IndexOf(".") = 3) Then
        e.Handled = True
      End If
    End If
  End Sub

  ''' <summary>
  ''' Works on list positions, not unit names. The first switch to position 1 saves the current
  ''' rate, and a later switch to position 0 puts it back. For example, with a rate of 120, moving
  ''' to position 1 saves 120; if the rate is then changed to 10, moving back to position 0 restores
  ''' 120. The flag stays set afterwards, so only that first rate is ever restored.
  ''' </summary>
  Private Sub UomComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UomComboBox.SelectedIndexChanged
    If Defaults.ShowLogo = True Then
      Select Case UomComboBox.SelectedIndex
        Case 0
          If unitedited = True Then
            SalePriceTextBox.Text = selectedvalue
          End If
        Case 1
          If unitedited = False Then
            selectedvalue = Val(Trim(SalePriceTextBox.Text))
            unitedited = True
          End If
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Same filter as the rate box: one point and at most two decimals after it.
  ''' </summary>
  Private Sub MrpTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MrpTextBox.KeyPress

    If (Char.IsNumber(e.KeyChar) = False) AndAlso (Char.IsControl(e.KeyChar) = False) AndAlso (e.KeyChar <> ".") Then e.Handled = True
    If (MrpTextBox.Text.Contains(".")) And (e.KeyChar = ".") Then
      ' allow only 1 decimal point
      e.Handled = True
    End If

    If (MrpTextBox.Text.Contains(".")) AndAlso (Char.IsNumber(e.KeyChar) = True) Then
      ' allow 2 places after the decimal point
      If MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") AndAlso (MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".") = 3) Then
        e.Handled = True
      End If
    End If
  End Sub

  Private Sub UomComboBox_Leave(sender As Object, e As EventArgs) Handles UomComboBox.Leave

    ' The area calculator link is shown only for these exact, case-sensitive unit texts.
    If UomComboBox.Text = "SQY" OrElse UomComboBox.Text = "SQM" OrElse UomComboBox.Text = "SQF" OrElse UomComboBox.Text = "SQFT" OrElse UomComboBox.Text = "SQ FT" Then
      AreaCalculatorLink.Visible = True
    Else
      AreaCalculatorLink.Visible = False
    End If

  End Sub

  ''' <summary>
  ''' Opens the area calculator modally, after the product name and caller tag are placed in
  ''' DashboardForm's shared fields.
  ''' </summary>
  Private Sub AreaCalculatorLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
    DashboardForm.DocumentType = ProductNameLabel.Text
    DashboardForm.DocumentNumber = "Delivery Note Particular Edit"
    Dim saleareacalc As New AreaCalculatorForm
    saleareacalc.ShowDialog(Me)
  End Sub
  ''' <summary>
  ''' Quantity = height × width × count, rounded to 2 places: 10 × 12 × 2 gives 240. Both sizes must
  ''' be non-blank; a blank count makes the quantity 0. Setting the quantity also recomputes the
  ''' total.
  ''' </summary>
  Friend Sub ApplyAreaDimensions(dimenh As String, dimenw As String, qtyval As String, isdimen As Boolean)

    If Trim(dimenh) <> "" And Trim(dimenw) <> "" Then
      QtyTextBox.Text = AppUtilities.FormatAmount(Math.Round(Val(dimenh) * Val(dimenw) * Val(qtyval), 2))
      If isdimen = True Then
        ' Only SQF, SQY and SQM get unit words in the description; SQFT, "SQ FT" and any other
        ' unit fall to the plain form.
        Select Case UomComboBox.Text
          Case "SQF"
            DescriptionTextBox.Text = "Dimension/Size : " & dimenh & " FT" & " x " & dimenw & " FT" & "   Quantity : " & qtyval
          Case "SQY"
            DescriptionTextBox.Text = "Dimension/Size : " & dimenh & " YARD" & " x " & dimenw & " YARD" & "   Quantity : " & qtyval
          Case "SQM"
            DescriptionTextBox.Text = "Dimension/Size : " & dimenh & " METRE" & " x " & dimenw & " METRE" & "   Quantity : " & qtyval
          Case Else
            DescriptionTextBox.Text = "Dimension/Size : " & dimenh & " x " & dimenw & "   Quantity : " & qtyval
        End Select
      Else
        ' When the dimensions are not wanted, any existing description is cleared.
        DescriptionTextBox.Text = ""
      End If
      QtyTextBox.Focus()
    End If
  End Sub

End Class
