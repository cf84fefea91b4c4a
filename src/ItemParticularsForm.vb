' Edits one invoice line held in InvoiceForm._itemsTable at the row InvoiceForm._selectedRowIndex
' points to. Load fills the fields from that row. The quantity, price and discount handlers keep
' the total, discount percent and discount amount in step, and ApplyDiscountScheme reads active
' schemes for the item from the SQL Server Compact database. SaveButton_Click checks the fields
' and derives unit, quantity, description, discounted price and tax rates, then writes them back
' to the same row, refreshes InvoiceForm's totals and grid, and closes. Fields such as
' tempproductid, stockuom, batchexpdate, baseprice and initialqty carry state between these steps,
' so Load must run before any handler.
Imports System.Data.SqlServerCe

Public Class ItemParticularsForm
    ''' <summary>
    ''' Used both by the class-level connection below and by the per-call connection that
    ''' ApplyDiscountScheme opens for its scheme query.
    ''' </summary>
    Dim Con_str As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by the SaleDiscount fallback at the end of ApplyDiscountScheme.
    ''' That method opens it only when it is not already open, and closes it only when it did the
    ''' opening.
    ''' </summary>
    Dim con As New SqlCeConnection(Con_str)

    Friend _remarks As String = String.Empty
    Friend _isSaved As Boolean = False
    ''' <summary>
    ''' Selects the scheme audience: True asks ApplyDiscountScheme for 'All' or 'Member Customers'
    ''' schemes, False for 'All' or 'Walk-in Customers'.
    ''' </summary>
    Friend _schemesEnabled As Boolean = False
    ''' <summary>
    ''' True once baseprice has been captured on a switch to unit index 1. It is reset to False
    ''' whenever the unit combo text is set by code, so the next switch captures the price again.
    ''' </summary>
    Dim initialqty As Boolean
    ''' <summary>
    ''' Prefix placed before the serial value in the printed description. Load chooses it from
    ''' Defaults.SerialLabel, for example "Batch No. :" so the line reads "Batch No. :B12".
    ''' </summary>
    Dim mrptext As String = ""
    ''' <summary>
    ''' ItemId of the edited row, read once in LoadItemDetails and used by save, stock checks, tax
    ''' lookup and scheme queries.
    ''' </summary>
    Dim tempproductid As String = ""
    ''' <summary>
    ''' Quantity in typed units when the form opened. Save runs the stock balance check only when
    ''' the new typed quantity is larger than this, so keeping or lowering the quantity is not
    ''' blocked.
    ''' </summary>
    Dim stockuom As Decimal = 0D
    ''' <summary>
    ''' Expiry of the batch or serial as returned by BillingData.GetSerialExpiryDate. An empty
    ''' string means no expiry is known, and save then skips both the expiry check and the expiry
    ''' text.
    ''' </summary>
    Dim batchexpdate As String = String.Empty
    ''' <summary>
    ''' Sale price held before switching to the item's unit at index 1, so it can be restored when
    ''' index 0 is chosen again.
    ''' </summary>
    Dim baseprice As Decimal = 0D

    ''' <summary>
    ''' Layout and lookups come first and LoadItemDetails last. LoadUnits, LoadTaxRates and
    ''' LoadCessRates each clear their combo's Text, so loading the row earlier would blank its
    ''' unit, tax and cess.
    ''' </summary>
    Private Sub ItemParticularsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Layout is suspended while ArrangeQtyFields and the visibility changes move controls, and
        ' resumed only after the row is loaded.
        Me.SuspendLayout()
        ArrangeQtyFields()
        Select Case Defaults.SerialLabel
            Case "Part No"
                SerialNoLabel.Text = "Part No."
                mrptext = "Part No. :"
            Case "Barcode"
                SerialNoLabel.Text = "Barcode"
                mrptext = "Barcode :"
            Case "Batch No"
                SerialNoLabel.Text = "Batch No."
                mrptext = "Batch No. :"
            Case Else
                SerialNoLabel.Text = "Serial No."
                mrptext = "S/N :"
        End Select
        ' The same Defaults.ShowLogo flag also gates the second-unit conversion in save and the
        ' price swap in UnitComboBox_SelectedIndexChanged.
        If Defaults.ShowLogo Then
            UnitComboBox.Enabled = False
            UnitComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If
        ' When the price is editable the calculator button is shown too. Otherwise the row's
        ' stored price is kept as loaded.
        If Defaults.ShowRate Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If
        ' With the serial column hidden, the description box is widened to take the freed space.
        If Not Defaults.ShowSerialColumn Then
            SerialNoTextBox.Visible = False
            SerialNoLabel.Visible = False
            DescriptionTextBox.Width = 878
        End If
        LoadUnits()
        LoadTaxRates()
        LoadCessRates()
        ' Non GST and Bill of Supply lines get no tax or cess input and a blank cess. GST lines
        ' enable tax only when DashboardForm.ItemTaxEditable is set and cess only when
        ' GstCessEnabled is set. Any other voucher disables both.
        If My.Forms.InvoiceForm.CurrentVoucherId = "Non GST" Or My.Forms.InvoiceForm.CurrentVoucherId = "Bill of Supply" Then
            CessComboBox.Enabled = False
            ' TabStop False also keeps HandleTabKeyCommbobox's SelectNextControl from landing on
            ' these combos, since it moves across tab stops only.
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            TaxComboBox.Enabled = False
            TaxComboBox.TabStop = False
        Else
            If My.Forms.InvoiceForm.CurrentVoucherId = "GST" Then
                If My.Forms.DashboardForm.ItemTaxEditable = True Then
                    TaxComboBox.Enabled = True
                    TaxComboBox.TabStop = True
                Else
                    TaxComboBox.Enabled = False
                    TaxComboBox.TabStop = False
                End If
                If My.Forms.DashboardForm.GstCessEnabled = True Then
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
        End If

        LoadItemDetails()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Defaults.ShowWatermark shows the free quantity box and shifts unit and quantity left: unit
    ''' at x 241, quantity at 312 and free quantity at 393. Without it, free quantity is hidden and
    ''' quantity takes x 393 with unit at 322.
    ''' </summary>
    Private Sub ArrangeQtyFields()
        If Defaults.ShowWatermark Then
            UnitLabel.Location = New Point(238, 22)
            UnitMarkLabel.Location = New Point(264, 21)
            AreaCalculatorLink.Location = New Point(273, 21)
            UnitComboBox.Location = New Point(241, 41)
            QtyLabel.Location = New Point(310, 22)
            QtyMarkLabel.Location = New Point(337, 21)
            QtyTextBox.Location = New Point(312, 41)
            FreeQtyLabel.Location = New Point(391, 22)
            FreeQtyTextBox.Location = New Point(393, 41)
            FreeQtyLabel.Visible = True
            FreeQtyTextBox.Visible = True
        Else
            FreeQtyLabel.Visible = False
            FreeQtyTextBox.Visible = False
            QtyLabel.Location = New Point(391, 22)
            QtyMarkLabel.Location = New Point(418, 21)
            QtyTextBox.Location = New Point(393, 41)
            UnitLabel.Location = New Point(319, 22)
            UnitMarkLabel.Location = New Point(345, 21)
            AreaCalculatorLink.Location = New Point(354, 21)
            UnitComboBox.Location = New Point(322, 41)
        End If
    End Sub

    ''' <summary>
    ''' Unit name is both value and display, so UnitComboBox.Text is the unit name that save
    ''' compares and stores.
    ''' </summary>
    Private Sub LoadUnits()
        UnitComboBox.ValueMember = "UnitName"
        UnitComboBox.DisplayMember = "UnitName"
        UnitComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' The handler is detached while the text is cleared so the reset cannot run the base price
        ' swap. initialqty is reset for the same reason.
        RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf UnitComboBox_SelectedIndexChanged
        UnitComboBox.Text = ""
        initialqty = False
        AddHandler UnitComboBox.SelectedIndexChanged, AddressOf UnitComboBox_SelectedIndexChanged
    End Sub


    ''' <summary>
    ''' Cess and tax combos use the rate column as both value and display, so their Text is the rate
    ''' string written to the row on save.
    ''' </summary>
    Private Sub LoadCessRates()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    Private Sub LoadTaxRates()
        TaxComboBox.ValueMember = "IGSTRate"
        TaxComboBox.DisplayMember = "IGSTRate"
        TaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        TaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Precondition: InvoiceForm._selectedRowIndex must point at an existing row of
    ''' InvoiceForm._itemsTable. UIQty and UIUoM hold the quantity and unit as typed, which can
    ''' differ from Qty and UoM after the second-unit conversion in save.
    ''' </summary>
    Private Sub LoadItemDetails()
        tempproductid = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("ItemId").ToString()
        ProductNameLabel.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("ItemName").ToString()

        ' Detached so that loading the stored quantity does not run QtyTextBox_TextChanged and its
        ' scheme lookup.
        RemoveHandler QtyTextBox.TextChanged, AddressOf QtyTextBox_TextChanged

        QtyTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("UIQty").ToString()

        AddHandler QtyTextBox.TextChanged, AddressOf QtyTextBox_TextChanged

        ' Setting the price still fires SalePriceTextBox_TextChanged, which recomputes the total
        ' and reapplies schemes. The stored total, discount percent and discount amount are
        ' assigned after it, so the row's saved values are what the form shows.
        SalePriceTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("SalePrice").ToString()
        TotalPriceTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("Totalprice").ToString()
        DiscountPercentTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("DiscountPercent").ToString()
        DescriptionTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("Description").ToString()
        SerialNoTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("SerialNo").ToString()
        MrpTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("MRP").ToString()
        DiscountAmountTextBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("DiscountinAmt").ToString()
        ' A zero MRP is shown blank. Save writes "0" back when the box is blank or not positive.
        If Val(MrpTextBox.Text) = 0 Then
            MrpTextBox.Text = ""
        End If

        ' Captured from the typed quantity (UIQty), so the comparison in save is made in the same
        ' units the user types.
        stockuom = CDec(Val(QtyTextBox.Text))

        ' Same guard as in LoadUnits: setting the row's unit must not capture or restore
        ' baseprice.
        RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf UnitComboBox_SelectedIndexChanged
        UnitComboBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("UIUoM").ToString()
        initialqty = False
        AddHandler UnitComboBox.SelectedIndexChanged, AddressOf UnitComboBox_SelectedIndexChanged

        ' Only GST lines bring back their stored cess and IGST rates. For other vouchers the
        ' combos stay blank, so save's tax override is not taken.
        If My.Forms.InvoiceForm.CurrentVoucherId = "GST" Then
            CessComboBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("CessRate").ToString()
            TaxComboBox.Text = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("IgstRate").ToString()
        End If

        ' The area calculator is offered only for these square units. UnitComboBox_Leave repeats
        ' the same test when the unit changes.
        If UnitComboBox.Text = "SQM" Or UnitComboBox.Text = "SQF" Or UnitComboBox.Text = "SQFT" Or UnitComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' uom and qty may be replaced by the item's first unit and a converted quantity. newuom and
    ''' newqty keep the typed values for UIUoM and UIQty.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim prodname As String = ProductNameLabel.Text
        Dim uom As String = Trim(UnitComboBox.Text)
        Dim qty As String = Trim(QtyTextBox.Text)
        Dim saleprice As String = Trim(SalePriceTextBox.Text)
        Dim finalsaleprice As String = String.Empty
        Dim discper As String = Trim(DiscountPercentTextBox.Text)
        Dim totalprice As String = Trim(TotalPriceTextBox.Text)
        Dim proddesc As String = Trim(DescriptionTextBox.Text)
        Dim tempdesc As String = String.Empty
        Dim serialnumber As String = Trim(SerialNoTextBox.Text)
        Dim mrpval As String = Trim(MrpTextBox.Text)
        Dim cessval As String = Trim(CessComboBox.Text)
        Dim newuom As String = Trim(UnitComboBox.Text)
        Dim newqty As String = Trim(QtyTextBox.Text)
        ' Every failing field is highlighted, but only the first one in order (unit, quantity,
        ' price) receives focus, because validate turns False on the first failure.
        Dim validate As Boolean = True

        '-----validations------------

        If uom = "" Then
            UnitComboBox.BackColor = Color.LightSalmon
            If validate Then
                UnitComboBox.Focus()
                validate = False
            End If
        Else
            UnitComboBox.BackColor = System.Drawing.SystemColors.Window
        End If

        ' Val reads leading digits only, so "abc" gives 0 and fails while "12abc" counts as 12.
        If qty = "" OrElse CDec(Val(qty)) <= 0 Then
            QtyTextBox.BackColor = Color.LightSalmon
            If validate Then
                QtyTextBox.Focus()
                validate = False
            End If
        Else
            QtyTextBox.BackColor = System.Drawing.SystemColors.Window
        End If

        If saleprice = "" OrElse CDec(Val(saleprice)) <= 0 Then
            SalePriceTextBox.BackColor = Color.LightSalmon
            If validate Then
                SalePriceTextBox.Focus()
                validate = False
            End If
        Else
            SalePriceTextBox.BackColor = System.Drawing.SystemColors.Window
        End If

        ' When ConfirmActions is off, no message is shown, but saving is still skipped because all
        ' writing sits in the Else branch.
        If Not validate Then
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            If Defaults.ShowUnitColumn Then
                If batchexpdate <> String.Empty Then
                    ' The comparison is strict, so a batch expiring today can still be saved,
                    ' while one that expired yesterday stops the save.
                    If CDate(batchexpdate) < Now.Date Then
                        MessageBox.Show("Batch Already Expired. Please Check!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            End If

            '---------------------------------------------------------------------------------------

            Dim productid As String = tempproductid
            BillingData.IsSerialTracked(productid)
            ' Product type drives the Apparel and Footwear tax bands further down.
            Dim producttype As String = BillingData.GetProductType(productid)

            ' When the chosen unit is the item's second unit, the invoice Qty and UoM are stored
            ' in the item's first unit that the line holds. Example: 30 with a conversion factor of 12 gives 2.5
            ' (rounded to 3 decimals). A factor of 0 or a non-numeric factor leaves the quantity
            ' as typed, but the first unit is still stored.
            If Defaults.ShowLogo And UnitComboBox.Text = BillingData.GetSecondUnit(productid) Then
                uom = My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("UoM").ToString()
                Dim conversionval As String = BillingData.GetConversionFactor(productid)
                If Val(conversionval) > 0 Then
                    qty = Math.Round(Val(qty) / Val(conversionval), 3)
                End If
            End If

            ' A mode of "Service" skips the stock balance check. Only "Product" reaches the
            ' apparel and footwear rules.
            Dim stockmode As String = BillingData.GetProductTypeById(productid)

            '----------- Negative Stock validation -----------
            If CDec(stockuom) < Val(QtyTextBox.Text) Then
                If My.Forms.DashboardForm.NegativeStockSaleAllowed = False Then
                    If stockmode <> "Service" Then
                        If CDec(BillingData.GetItemStockBalance(productid)) - Val(qty) < 0 Then
                            MessageBox.Show("Negative stock sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            QtyTextBox.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' The printed text starts as the item name. The description is added on a new line
            ' when Defaults.ShowBarcode is on, or otherwise only when the item has print
            ' description enabled. Example: "Pen" and "Blue ink" become "Pen", newline, "Blue
            ' ink".
            If Trim(DescriptionTextBox.Text) = "" Then
                tempdesc = prodname
            Else
                If Defaults.ShowBarcode Then
                    tempdesc = prodname & Environment.NewLine & proddesc
                Else
                    If AppUtilities.IsPrintDescEnabled(productid) = False Then
                        tempdesc = prodname
                    Else
                        tempdesc = prodname & Environment.NewLine & proddesc
                    End If
                End If
            End If

            ' The serial goes on its own line behind mrptext, for example "S/N :A77". serialdisp
            ' lets the expiry text join that same line instead of starting a new one.
            Dim serialdisp As Boolean = False
            If Trim(SerialNoTextBox.Text) <> "" Then
                If AppUtilities.IsPrintSerialEnabled(productid) = True Then
                    serialdisp = True
                    tempdesc = tempdesc & Environment.NewLine & mrptext & serialnumber
                End If
            End If

            ' Expiry text is printed as dd/MMM/yyyy, unlike the dd-MMM-yy used on the form's
            ' label.
            If Defaults.ShowUnitColumn Then
                If batchexpdate <> String.Empty Then
                    If AppUtilities.IsPrintExpiryEnabled(productid) = True Then
                        If serialdisp Then
                            tempdesc = tempdesc & " Expiry Date : " & Format(CDate(batchexpdate), "dd/MMM/yyyy")
                        Else
                            tempdesc = tempdesc & Environment.NewLine & "Expiry Date : " & Format(CDate(batchexpdate), "dd/MMM/yyyy")
                        End If
                    End If
                End If
            End If
            ' Unit price after the percent discount, rounded to 2 places. Example: 250 at 10%
            ' gives 250 - 25 = 225.00. A blank or zero percent keeps the typed price text
            ' unchanged.
            If discper = String.Empty Or Val(discper) = 0 Then
                finalsaleprice = saleprice
            Else
                Dim disperval As Decimal
                disperval = CDec(Val(saleprice) * Val(discper) / 100)
                disperval = CDec(Val(saleprice) - disperval)
                finalsaleprice = Math.Round(disperval, 2)
            End If
            ' Rates start from the item's stored values at indexes 0, 1 and 2 of
            ' GetProductTaxRatesById (CGST, SGST, IGST). An edited tax rate replaces them with
            ' IGST as typed and CGST and SGST at half each, for example 18 giving 9 and 9.
            Dim cgstval As String
            Dim sgstval As String
            Dim igstval As String
            Dim itemgst As String() = BillingData.GetProductTaxRatesById(tempproductid)
            cgstval = itemgst(0)
            sgstval = itemgst(1)
            igstval = itemgst(2)
            If My.Forms.DashboardForm.ItemTaxEditable = True AndAlso TaxComboBox.Text <> "" Then
                igstval = Trim(TaxComboBox.Text)
                cgstval = Math.Round(Val(igstval) / 2, 2)
                sgstval = cgstval
            End If

            ' Apparel and Footwear products priced at or below the DashboardForm limit take that
            ' category's configured rate, split in half for CGST and SGST. Example: limit 1000,
            ' rate 5 and final price 999 give IGST 5 and CGST and SGST 2.5. This runs after the
            ' combo override, so it wins over an edited rate. A blank limit skips the band.
            If stockmode = "Product" Then
                If producttype <> "Apparel" Then
                    If producttype = "Footwear" Then
                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                            If Val(finalsaleprice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                igstval = My.Forms.DashboardForm.FootwearTaxRate
                                cgstval = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                                sgstval = cgstval
                            End If
                        End If
                    End If
                Else
                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                        If Val(finalsaleprice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            igstval = My.Forms.DashboardForm.ApparelTaxRate
                            cgstval = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                            sgstval = cgstval
                        End If
                    End If
                End If
            End If

            'datatable-update
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("UoM") = uom
            ' Qty and UoM receive the possibly converted values. SalePrice stays the undiscounted
            ' unit price, and FinalSalePrice gets the discounted one below.
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("Qty") = qty
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("SalePrice") = saleprice
            ' The total is taken from the text box as the last handler left it. It is not
            ' recomputed here.
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("TotalPrice") = totalprice


            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("CgstRate") = cgstval
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("sgstRate") = sgstval
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("IgstRate") = igstval
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("DiscountPercent") = discper
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("DiscountinAmt") = Trim(DiscountAmountTextBox.Text)
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("Description") = proddesc
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("ItemNameDescription") = tempdesc
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("SerialNo") = serialnumber
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("FinalSalePrice") = finalsaleprice

            ' Receives an empty string when no batch expiry is known.
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("ExpiryDate") = batchexpdate
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("CessRate") = cessval

            ' MRP is stored as a number when positive and as the string "0" otherwise, matching
            ' the blank display in LoadItemDetails.
            If Val(mrpval) > 0 Then
                My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("MRP") = Val(mrpval)
            Else
                My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("MRP") = "0"
            End If

            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("UIUoM") = newuom
            My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("UIQty") = newqty

            ' Runs only after every column is written, so InvoiceForm's totals and grid read the
            ' new values of this row, looked up by its item name.
            My.Forms.InvoiceForm.RefreshItemTotals(My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("ItemName").ToString())
            My.Forms.InvoiceForm.RebindInvoiceGrid()

            My.Forms.InvoiceForm.Focus()

            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Total = quantity × price minus the percent discount. ApplyDiscountScheme runs first, so the
    ''' percent used is the one the matching scheme or the product default just set. Example: 4 × 50
    ''' = 200, and a 10% scheme gives a discount of 20.00 and a total of 180.00.
    ''' </summary>
    Private Sub QtyTextBox_TextChanged(sender As Object, e As EventArgs) Handles QtyTextBox.TextChanged
        Dim tempvalue As Decimal
        Dim price As Decimal = 0D
        Dim pricediscval As Decimal = 0D
        tempvalue = 0D
        ' A blank or non-positive quantity shows a total of 0.00 and returns before the scheme
        ' lookup, leaving both discount boxes unchanged.
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(tempvalue, 2))
            Exit Sub
        End If
        price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
        ' Passes _schemesEnabled so member-only or walk-in schemes are chosen.
        If _schemesEnabled Then
            ApplyDiscountScheme(ProductNameLabel.Text, CDec(Val(QtyTextBox.Text)), True)
        Else
            ApplyDiscountScheme(ProductNameLabel.Text, CDec(Val(QtyTextBox.Text)), False)
        End If

        pricediscval = 0D
        If Val(DiscountPercentTextBox.Text) > 0 Then
            pricediscval = price * Val(DiscountPercentTextBox.Text) / 100
        End If
        price = CDec(price - pricediscval)
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(price, 2))
        If pricediscval > 0 Then
            DiscountAmountTextBox.Text = AppUtilities.FormatAmount(Math.Round(pricediscval, 2))
        Else
            DiscountAmountTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same computation as QtyTextBox_TextChanged, so changing the price also reapplies schemes for
    ''' the current quantity.
    ''' </summary>
    Private Sub SalePriceTextBox_TextChanged(sender As Object, e As EventArgs) Handles SalePriceTextBox.TextChanged
        Dim tempvalue As Decimal
        Dim price As Decimal = 0D
        Dim pricediscval As Decimal = 0D
        tempvalue = 0D
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(tempvalue, 2))
            Exit Sub
        End If
        price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
        If _schemesEnabled Then
            ApplyDiscountScheme(ProductNameLabel.Text, CDec(Val(QtyTextBox.Text)), True)
        Else
            ApplyDiscountScheme(ProductNameLabel.Text, CDec(Val(QtyTextBox.Text)), False)
        End If

        pricediscval = 0D
        If Val(DiscountPercentTextBox.Text) > 0 Then
            pricediscval = price * Val(DiscountPercentTextBox.Text) / 100
        End If
        price = CDec(price - pricediscval)
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(price, 2))
        If pricediscval > 0 Then
            DiscountAmountTextBox.Text = AppUtilities.FormatAmount(Math.Round(pricediscval, 2))
        Else
            DiscountAmountTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Acts only while the user is typing here, so percent values set by code (schemes, load, the
    ''' amount handler) do not recalculate. Example: 3 × 100 at 15% gives a discount amount of 45.00
    ''' and a total of 255.00.
    ''' </summary>
    Private Sub DiscountPercentTextBox_TextChanged(sender As Object, e As EventArgs) Handles DiscountPercentTextBox.TextChanged
        ' Values above 100 are clamped to "100" and the caret is moved to the end so typing
        ' continues normally.
        If DiscountPercentTextBox.Focused = True Then
            If Val(DiscountPercentTextBox.Text) > 100 Then
                DiscountPercentTextBox.Text = "100"
                DiscountPercentTextBox.Select(DiscountPercentTextBox.Text.Length, 0)
            End If
            Dim tempvalue As Decimal
            tempvalue = 0D
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(tempvalue, 2))
                Exit Sub
            End If

            tempvalue = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim pricediscval As Decimal = 0D

            If Val(DiscountPercentTextBox.Text) > 0 Then
                pricediscval = tempvalue * Val(DiscountPercentTextBox.Text) / 100
            End If
            tempvalue = CDec(tempvalue - pricediscval)
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(tempvalue, 2))
            If pricediscval > 0 Then
                DiscountAmountTextBox.Text = AppUtilities.FormatAmount(Math.Round(pricediscval, 2))
            Else
                DiscountAmountTextBox.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' DescriptionLabel sits over the description box as a prompt. It hides on click, focus or
    ''' text, and returns on leave only when the box is blank.
    ''' </summary>
    Private Sub DescriptionLabel_Click(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        DescriptionTextBox.Focus()
    End Sub

    Private Sub DescriptionTextBox_GotFocus(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles DescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False

    End Sub

    Private Sub DescriptionTextBox_LostFocus(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles DescriptionTextBox.LostFocus

        If Trim(DescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If

    End Sub

    Private Sub DescriptionTextBox_TextChanged(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles DescriptionTextBox.TextChanged
        If DescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and a single dot. Once two decimals exist, digits typed after
    ''' the dot are refused. Example: "12.34" has length 5 minus dot index 2 = 3, so a fifth digit
    ''' after the dot is blocked while digits before the dot still work.
    ''' </summary>
    Private Sub DiscountPercentTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountPercentTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If DiscountPercentTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If DiscountPercentTextBox.Text.Contains(".") AndAlso _
            Char.IsNumber(e.KeyChar) AndAlso _
            DiscountPercentTextBox.SelectionStart > DiscountPercentTextBox.Text.IndexOf(".") AndAlso _
            DiscountPercentTextBox.Text.Length - DiscountPercentTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' With decimal quantities enabled, one dot and up to three decimals are allowed. There is no
    ''' caret test here, so once "1.250" exists (5 - 1 = 4) every further digit is refused.
    ''' Otherwise only digits and control keys pass.
    ''' </summary>
    Private Sub QtyTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
                e.Handled = True
            End If
            If QtyTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If QtyTextBox.Text.Contains(".") AndAlso _
                Char.IsNumber(e.KeyChar) AndAlso _
                QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".") = 4 Then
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
    ''' Same two-decimal rule as the discount percent box.
    ''' </summary>
    Private Sub SalePriceTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If SalePriceTextBox.Text.Contains(".") AndAlso _
            Char.IsNumber(e.KeyChar) AndAlso _
            SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso _
            SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form without writing anything back to the invoice row.
    ''' </summary>
    Private Sub ItemParticularsForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            My.Forms.InvoiceForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens only when the builder's price type is at index 1. The product name and this context
    ''' string are passed to the dialog through DashboardForm.
    ''' </summary>
    Private Sub SalePriceCalcButton_Click(sender As Object, e As EventArgs) Handles SalePriceCalcButton.Click
        If ProductNameLabel.Text <> "" And My.Forms.InvoiceForm.TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            If Val(SalePriceTextBox.Text) >= 0 Then
                My.Forms.DashboardForm.DocumentType = ProductNameLabel.Text
                My.Forms.DashboardForm.DocumentNumber = "Invoice Pro Particular Edit"
                Dim c As New SalePriceForm()
                c.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With montype True and a tax percent, dval is treated as tax-inclusive and the tax is taken
    ''' out: price = dval / (1 + taxper / 100). Example: 118 at 18 gives 118 / 1.18 = 100.00.
    ''' Otherwise dval is used as is. taxper goes through CDec, not Val, so it must be numeric text.
    ''' A blank dval or a missing product name changes nothing.
    ''' </summary>
    Friend Sub CalculateSalePrice(ByVal dval As String, ByVal taxper As String, ByVal montype As Boolean)
        If ProductNameLabel.Text = "" Then
            Exit Sub
        End If
        If Trim(dval) <> "" Then
            If montype = True Then
                If taxper <> "" Then
                    Dim dblper As Decimal = CDec(taxper) / 100
                    dblper = dblper + 1
                    dblper = CDec(Val(dval)) / dblper
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(dblper, "0.00")))
                Else
                    SalePriceTextBox.Text = CDec(Val(dval))
                End If
            Else
                SalePriceTextBox.Text = CDec(Val(dval))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each change first clears batchexpdate, so save never sees the expiry of an earlier serial.
    ''' The lookup runs only with Defaults.ShowUnitColumn and a non-blank serial.
    ''' </summary>
    Private Sub SerialNoTextBox_TextChanged(sender As Object, e As EventArgs) Handles SerialNoTextBox.TextChanged
        batchexpdate = String.Empty
        If Defaults.ShowUnitColumn Then
            If Trim(SerialNoTextBox.Text) <> "" Then
                batchexpdate = BillingData.GetSerialExpiryDate(My.Forms.InvoiceForm._itemsTable.Rows(My.Forms.InvoiceForm._selectedRowIndex)("ItemId").ToString(), Trim(SerialNoTextBox.Text))
                If batchexpdate <> String.Empty Then
                    ExpiryDateLabel.Visible = True
                    ExpiryDateLabel.Text = "Expiry : " & Format(CDate(batchexpdate), "dd-MMM-yy")
                Else
                    ExpiryDateLabel.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digit, single-dot and two-decimal rule as the other amount boxes.
    ''' </summary>
    Private Sub CessComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If Me.CessComboBox.Text.Contains(".") AndAlso _
            Char.IsNumber(e.KeyChar) AndAlso _
            Me.CessComboBox.SelectionStart > Me.CessComboBox.Text.IndexOf(".") AndAlso _
            Me.CessComboBox.Text.Length - Me.CessComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A positive value typed as ".5" is stored as "0.5".
    ''' </summary>
    Private Sub CessComboBox_Leave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 Then
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" & Trim(CessComboBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any value above 999 is reset to "0", with the caret moved to the end.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal entry rule as the cess combo.
    ''' </summary>
    Private Sub TaxComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.TaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If Me.TaxComboBox.Text.Contains(".") AndAlso _
            Char.IsNumber(e.KeyChar) AndAlso _
            Me.TaxComboBox.SelectionStart > Me.TaxComboBox.Text.IndexOf(".") AndAlso _
            Me.TaxComboBox.Text.Length - Me.TaxComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Re-evaluates the area calculator link after the unit changes, using the same unit list as
    ''' LoadItemDetails.
    ''' </summary>
    Private Sub UnitComboBox_Leave(sender As Object, e As EventArgs) Handles UnitComboBox.Leave
        If UnitComboBox.Text = "SQM" Or UnitComboBox.Text = "SQF" Or UnitComboBox.Text = "SQFT" Or UnitComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Product name and the context string are handed to the dialog through DashboardForm, as
    ''' SalePriceCalcButton_Click does.
    ''' </summary>
    Private Sub AreaCalculatorLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        My.Forms.DashboardForm.DocumentType = ProductNameLabel.Text
        My.Forms.DashboardForm.DocumentNumber = "Invoice Pro Particular Edit"
        Dim c As New AreaCalculatorForm()
        c.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Quantity = length × width × count, rounded to 2 places. Example: 10 × 12 × 2 = 240.00.
    ''' Setting QtyTextBox fires QtyTextBox_TextChanged, so the total and schemes follow. Nothing
    ''' happens when either dimension is blank.
    ''' </summary>
    Friend Sub CalculateAreaQty(ByVal tox As String, ByVal toy As String, ByVal dval As String, ByVal montype As Boolean)
        If Trim(tox) <> "" And Trim(toy) <> "" Then
            QtyTextBox.Text = AppUtilities.FormatAmount(CDec(Math.Round((Val(tox) * Val(toy) * Val(dval)), 2)))
            If montype = True Then
                ' The unit word comes from the current unit: SQF feet, SQY yards, SQM metres. Any
                ' other unit, SQFT and SQ FT included, gets no word.
                Dim temp As String = UnitComboBox.Text
                If temp = "SQF" Then
                    DescriptionTextBox.Text = "Dimension/Size : " & tox & " FT" & " x " & toy & " FT" & "   Quantity : " & dval
                ElseIf temp = "SQY" Then
                    DescriptionTextBox.Text = "Dimension/Size : " & tox & " YARD" & " x " & toy & " YARD" & "   Quantity : " & dval
                ElseIf temp = "SQM" Then
                    DescriptionTextBox.Text = "Dimension/Size : " & tox & " METRE" & " x " & toy & " METRE" & "   Quantity : " & dval
                Else
                    DescriptionTextBox.Text = "Dimension/Size : " & tox & " x " & toy & "   Quantity : " & dval
                End If
            Else
                DescriptionTextBox.Text = ""
            End If
            QtyTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only active under Defaults.ShowLogo. The first switch to index 1 stores the current price in
    ''' baseprice. Switching back to index 0 restores it. Example: price 120, switch to 1, type 10,
    ''' switch to 0, and 120 returns.
    ''' </summary>
    Private Sub UnitComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UnitComboBox.SelectedIndexChanged
        If Defaults.ShowLogo Then
            Select Case UnitComboBox.SelectedIndex
                Case 0
                    If initialqty Then
                        SalePriceTextBox.Text = baseprice
                    End If
                Case 1
                    ' initialqty stays True after a restore, so later switches to index 1 keep the
                    ' first captured price rather than capturing again.
                    If Not initialqty Then
                        baseprice = CDec(Val(Trim(SalePriceTextBox.Text)))
                        initialqty = True
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal entry rule for MRP.
    ''' </summary>
    Private Sub MrpTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If Me.MrpTextBox.Text.Contains(".") AndAlso _
            Char.IsNumber(e.KeyChar) AndAlso _
            Me.MrpTextBox.SelectionStart > Me.MrpTextBox.Text.IndexOf(".") AndAlso _
            Me.MrpTextBox.Text.Length - Me.MrpTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the next control and Shift+Enter to the previous one, through SendKeys.
    ''' Controls whose Name is one of the three listed are left out.
    ''' </summary>
    Private Sub ItemParticularsForm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim controlname As String = Me.ActiveControl.Name
        If controlname <> "cmbuom" AndAlso controlname <> "cmbitemtax" AndAlso controlname <> "cmbcess" Then
            If ((Control.ModifierKeys And Keys.Shift) = Keys.Shift AndAlso (e.KeyChar = Chr(Keys.Enter))) Then
                SendKeys.Send("+{TAB}")
                e.Handled = True
            ElseIf (e.KeyChar = Chr(Keys.Enter) OrElse (e.KeyChar = Chr(Keys.Enter))) Then
                SendKeys.Send("{TAB}")
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub UnitComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UnitComboBox.KeyDown
        HandleTabKeyCommbobox(sender, e)
    End Sub

    Private Sub TaxComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TaxComboBox.KeyDown
        HandleTabKeyCommbobox(sender, e)
    End Sub

    Private Sub CessComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CessComboBox.KeyDown
        HandleTabKeyCommbobox(sender, e)
    End Sub

    ''' <summary>
    ''' Used by the three combos' KeyDown. SelectNextControl moves over tab stops only, including
    ''' nested controls, and wraps at the ends.
    ''' </summary>
    Private Sub HandleTabKeyCommbobox(ByVal sender As Object, ByVal e As KeyEventArgs)
        If ModifierKeys = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(DirectCast(sender, Control), False, True, True, True)
            e.Handled = True
        ElseIf (e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return) Then
            Me.SelectNextControl(DirectCast(sender, Control), True, True, True, True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only while the user types an amount. The percent is derived from it: amount / (quantity
    ''' × price) × 100. Example: 2 × 150 = 300 and an amount of 30 give 10.00% and a total of
    ''' 270.00. A blank amount clears the percent and leaves the full total.
    ''' </summary>
    Private Sub DiscountAmountTextBox_TextChanged(sender As Object, e As EventArgs) Handles DiscountAmountTextBox.TextChanged
        If DiscountAmountTextBox.Focused = True Then
            Dim pricewithdisc As Decimal = 0D

            Dim tempvalue As Decimal
            tempvalue = 0D
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(tempvalue, 2))
                Exit Sub
            End If

            tempvalue = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim pricediscper As Decimal = 0D

            ' Guarded against zero so a zero price or quantity gives no percent rather than a
            ' division by zero.
            If Val(DiscountAmountTextBox.Text) > 0 AndAlso tempvalue > 0 Then
                pricediscper = CDec(Val(DiscountAmountTextBox.Text) / tempvalue * 100)
            End If
            pricewithdisc = CDec(tempvalue - Val(DiscountAmountTextBox.Text))
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(pricewithdisc, 2))
            If pricediscper > 0 Then
                DiscountPercentTextBox.Text = AppUtilities.FormatAmount(Math.Round(pricediscper, 2))
            Else
                DiscountPercentTextBox.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a scheme matched and False when the product's default discount was used
    ''' instead. slpval is the quantity tested against each scheme. comeunder picks member or
    ''' walk-in schemes.
    ''' </summary>
    Friend Function ApplyDiscountScheme(ByVal selecteditem As String, ByVal slpval As Decimal, ByVal comeunder As Boolean) As Boolean
        Dim dt As New DataTable
        Dim sqlstmt As String = String.Empty
        Dim productid As String = String.Empty
        productid = tempproductid
        ' Both queries take only undeleted schemes mapped to this item whose dates include today,
        ' sorted by Qty ascending, which the matching loop relies on.
        If comeunder = True Then
            sqlstmt = "SELECT S.Id, S.SchemeName, S.SchemeType, S.QtySymbol, CAST(S.Qty AS DECIMAL(10, 3)) As Qty, S.FreeQty, S.DiscountValue from DiscountSchemes S, SchemeMappedItems M WHERE (S.ApplyTo = 'All' OR S.ApplyTo = 'Member Customers') and S.Deleted = 0 and S.Id = M.SchemeId and M.ItemId = @ItemId and S.EndDate >= @EndDate and S.StartDate <= @StartDate Order By Qty ASC"
        Else
            sqlstmt = "SELECT S.Id, S.SchemeName, S.SchemeType, S.QtySymbol, CAST(S.Qty AS DECIMAL(10, 3)) As Qty, S.FreeQty, S.DiscountValue from DiscountSchemes S, SchemeMappedItems M WHERE (S.ApplyTo = 'All' OR S.ApplyTo = 'Walk-in Customers') and S.Deleted = 0 and S.Id = M.SchemeId and M.ItemId = @ItemId and S.EndDate >= @EndDate and S.StartDate <= @StartDate Order By Qty ASC"
        End If

        ' A fresh connection is opened and disposed for this query, separate from the class-level
        ' one.
        Using con As New SqlCeConnection(Con_str)
            Using cmd As New SqlCeCommand(sqlstmt, con)
                cmd.Parameters.AddWithValue("EndDate", Now.Date)
                cmd.Parameters.AddWithValue("StartDate", Now.Date)
                cmd.Parameters.AddWithValue("ItemId", productid)
                Using da As New SqlCeDataAdapter(cmd)
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using

        Dim schemename As String = String.Empty

        ' Each matching row overwrites schemename, and rows arrive in ascending Qty order, so the
        ' last match (the highest qualifying threshold) wins. Example: ">" 5 and ">" 10 with
        ' quantity 12 both match, and the Qty 10 scheme is used. Buy X Get X Free needs quantity ≥
        ' Qty + FreeQty, "=" needs an exact match, ">" needs strictly more, and any other symbol
        ' never matches.
        For Each dr As DataRow In dt.Rows
            If dr("SchemeType").ToString() = "Buy X Get X Free" Then
                If slpval >= (Val(dr("Qty")) + Val(dr("FreeQty"))) Then
                    schemename = dr("SchemeName").ToString()
                End If
            Else
                If dr("QtySymbol").ToString() = "=" Then
                    If slpval = Val(dr("Qty")) Then
                        schemename = dr("SchemeName").ToString()
                    Else
                        Continue For
                    End If
                ElseIf dr("QtySymbol").ToString() = ">" Then
                    If slpval > Val(dr("Qty")) Then
                        schemename = dr("SchemeName").ToString()
                    Else
                        Continue For
                    End If
                End If
            End If
        Next

        ' With no match, the percent comes from BillingData.GetSaleDiscount and the discount
        ' amount box keeps what it held.
        If schemename = String.Empty Then
            DiscountPercentTextBox.Text = BillingData.GetSaleDiscount(productid)
            Return False
        End If

        ' Both discount boxes are cleared so that only the chosen scheme's values remain.
        DiscountAmountTextBox.Text = ""
        DiscountPercentTextBox.Text = ""

        Dim schemeval As Decimal = 0D
        ' Every row sharing the chosen name is applied in turn, so when names repeat, the last
        ' such row's values stand.
        For Each dr As DataRow In dt.Rows
            If dr("SchemeName").ToString() <> schemename Then
                Continue For
            End If

            ' A fixed amount is applied to the line and the percent is derived from it. Example:
            ' 10 × 20 = 200 with 30 off gives 15.00% and a total of 170.00.
            If dr("SchemeType").ToString() = "Amount" Then
                DiscountAmountTextBox.Text = dr("DiscountValue").ToString()
                schemeval = 0D
                If Val(QtyTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(schemeval, 2))
                Else
                    schemeval = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                    Dim pricediscper As Decimal = 0D
                    If Val(DiscountAmountTextBox.Text) > 0 AndAlso schemeval > 0 Then
                        pricediscper = Val(DiscountAmountTextBox.Text) / schemeval * 100
                    End If
                    schemeval = schemeval - Val(DiscountAmountTextBox.Text)
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(schemeval, 2))
                    If pricediscper > 0 Then
                        DiscountPercentTextBox.Text = AppUtilities.FormatAmount(Math.Round(pricediscper, 2))
                    Else
                        DiscountPercentTextBox.Text = ""
                    End If
                End If
            End If

            ' A percent scheme sets the percent and derives the amount. Example: 10 × 20 = 200 at
            ' 5% gives 10.00 off and a total of 190.00.
            If dr("SchemeType").ToString() = "Percent" Then
                DiscountPercentTextBox.Text = dr("DiscountValue").ToString()
                schemeval = 0D
                If Val(QtyTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(schemeval, 2))
                Else
                    schemeval = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                    Dim pricediscval As Decimal = 0D
                    If Val(DiscountPercentTextBox.Text) > 0 Then
                        pricediscval = schemeval * Val(DiscountPercentTextBox.Text) / 100
                    End If
                    schemeval = schemeval - pricediscval
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(schemeval, 2))
                    If pricediscval > 0 Then
                        DiscountAmountTextBox.Text = AppUtilities.FormatAmount(Math.Round(pricediscval, 2))
                    Else
                        DiscountAmountTextBox.Text = ""
                    End If
                End If
            End If

            ' Buy X Get X Free becomes a discount percent. The free share is FreeQty times the
            ' number of sets, divided by the quantity. Math.Floor counts complete sets only.
            ' Example: a 2 + 1 scheme on 7 units gives 7 / 3 = 2.33, so 2 sets and 2 / 7 = 28.57%.
            ' On 8 units it gives 2.67, still 2 sets, so 2 / 8 = 25.00%.
            If dr("SchemeType").ToString() = "Buy X Get X Free" Then
                schemeval = CDec(Val(dr("FreeQty").ToString()) + Val(dr("Qty").ToString()))
                If slpval > schemeval Then
                    schemeval = Math.Floor(slpval / schemeval)
                    schemeval = CDec(Val(dr("FreeQty").ToString()) * schemeval)
                    schemeval = schemeval / slpval
                    schemeval = schemeval * 100
                ElseIf slpval = schemeval Then
                    If Val(dr("FreeQty").ToString()) = Val(dr("Qty").ToString()) Then
                        schemeval = 50
                    Else
                        schemeval = CDec(Val(dr("FreeQty").ToString()) / slpval)
                        schemeval = schemeval * 100
                    End If
                Else
                    ' Below one full set no discount applies. The matching loop already skips such
                    ' quantities, so this keeps the value at 0 if it is reached.
                    schemeval = 0D
                End If
                DiscountPercentTextBox.Text = Format(schemeval, "0.00")
                schemeval = 0D
                If Val(QtyTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(schemeval, 2))
                Else
                    schemeval = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                    Dim freediscval As Decimal = 0D
                    If Val(DiscountPercentTextBox.Text) > 0 Then
                        freediscval = schemeval * Val(DiscountPercentTextBox.Text) / 100
                    End If
                    schemeval = schemeval - freediscval
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(schemeval, 2))
                    If freediscval > 0 Then
                        DiscountAmountTextBox.Text = AppUtilities.FormatAmount(Math.Round(freediscval, 2))
                    Else
                        DiscountAmountTextBox.Text = ""
                    End If
                End If
            End If
        Next

        ' Scheme values can exceed 100, so the percent is clamped here just as when it is typed.
        If Val(DiscountPercentTextBox.Text) > 100 Then
            DiscountPercentTextBox.Text = "100"
            DiscountPercentTextBox.Select(DiscountPercentTextBox.Text.Length, 0)
        End If

        ' If the applied scheme left the percent blank, the product's SaleDiscount from
        ' ProductMaster is used. A missing row or a null value leaves it blank.
        If DiscountPercentTextBox.Text = "" Then
            Dim closecon As Boolean = False
            If con.State <> ConnectionState.Open Then
                con.Open()
                closecon = True
            End If
            Dim sqldisc As String = "Select SaleDiscount from ProductMaster where Id = @Id and Deleted = 0"
            Dim disccmd As New SqlCeCommand(sqldisc, con)
            disccmd.Parameters.AddWithValue("Id", productid)
            Dim reader As SqlCeDataReader = disccmd.ExecuteReader()
            If reader.Read() Then
                If reader("SaleDiscount") IsNot DBNull.Value Then
                    DiscountPercentTextBox.Text = reader("SaleDiscount").ToString()
                End If
            End If
            reader.Close()
            If closecon Then
                con.Close()
            End If
        End If

        Return True
    End Function
End Class
