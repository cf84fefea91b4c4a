' Validates the product typed into the entry boxes and adds it to the delivery note's _itemsTable,
' or merges it into a matching row, then rebinds the grid and resets the inputs. AddButton_Click
' checks rights, the product and the required fields. It then works out the stored unit and
' quantity, the net price, the printed description and the tax rates before writing the row.
' ClearInputs empties the entry controls after each add. ApplyTaxColumns runs after every add and
' on RefreshGrid: it sets the tax editors and grid tax columns from the bill type and recalculates
' the totals.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data.Filtering.Helpers

Partial Public Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form
#Region "Local Variables"
    ''' <summary>
    ''' Cleared after each successful add, together with _isEditing and _editRowData.
    ''' </summary>
    Dim _isEditNavigating As Boolean
    Dim _editRowData As String
#End Region
#Region "Item Boxes Events"
    Private Sub AddButton_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles AddButton.Click
        ' Adding needs either the Add or the Update right; the user is refused only when both are
        ' missing.
        If (Not UserRights.IsAllowed("delivery_note", "Add") And Not UserRights.IsAllowed("delivery_note", "Update")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Whichever way AllowQuickProductAdd is set, the warning appears only when ConfirmActions
        ' is on; focus goes back to the item box and nothing is added.
        If (Not DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text))) Then
            ErrorProductPicture.Visible = True
            If (My.Forms.DashboardForm.AllowQuickProductAdd) Then
                If (My.Forms.DashboardForm.ConfirmActions) Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                If (My.Forms.DashboardForm.ConfirmActions) Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            ItemTextBox.Focus()
            Exit Sub
        Else
            ErrorProductPicture.Visible = False
        End If

        ' Unlike the other checks, this warning does not depend on ConfirmActions.
        If (Not DatabaseChecks.IsActiveProductName(Trim(ItemTextBox.Text))) Then
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim prdName As String = Trim(ItemTextBox.Text)
        Dim prdUnit As String = Trim(UnitComboBox.Text)
        Dim prdQty As String = Trim(QtyTextBox.Text)
        Dim prdPrice As String = Trim(SalePriceTextBox.Text)
        Dim prdDisc As String = Trim(ProductDiscountTextBox.Text)
        Dim prdTotal As String = Trim(TotalPriceTextBox.Text)
        Dim prdDesc As String = Trim(ProductDescriptionTextBox.Text)
        Dim prdDescOrg As String = String.Empty
        Dim prdNet As String = String.Empty
        Dim prdMrp As String = Trim(MrpTextBox2.Text)
        Dim cessPer As String = Trim(CessComboBox.Text)
        ' uiUnit and uiQty keep what the user entered, while prdUnit and prdQty may be converted
        ' to the first unit below.
        Dim uiUnit As String = Trim(UnitComboBox.Text)
        Dim uiQty As String = Trim(QtyTextBox.Text)

        ' Val gives 0 for text that is not numeric, so a quantity such as "abc" fails here. Each
        ' error picture is set on its own, so every bad field is flagged at once.
        If (prdName = "" OrElse prdUnit = "" OrElse prdQty = "" OrElse prdPrice = "" OrElse Val(prdPrice) <= 0 OrElse Val(prdQty) <= 0) Then
            If (prdUnit = "") Then
                UoMErrorPicture2.Visible = True
            Else
                UoMErrorPicture2.Visible = False
            End If

            If (prdName = "") Then
                ErrorProductPicture.Visible = True
            Else
                ErrorProductPicture.Visible = False
            End If

            If (prdQty = "" Or CDec(Val(prdQty)) <= 0) Then
                ErrorQtyPicture.Visible = True
            Else
                ErrorQtyPicture.Visible = False
            End If

            If (prdPrice = "" Or CDec(Val(prdPrice)) <= 0) Then
                ErrorSalePricePicture.Visible = True
            Else
                ErrorSalePricePicture.Visible = False
            End If
            If (My.Forms.DashboardForm.ConfirmActions) Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        Else
            UoMErrorPicture2.Visible = False
            ErrorProductPicture.Visible = False
            ErrorQtyPicture.Visible = False
            ErrorSalePricePicture.Visible = False
        End If

        Dim itemid As String = BillingData.GetProductIdByName(prdName)
        BillingData.IsSerialTracked(itemid)
        Dim itemtype As String = BillingData.GetProductType(itemid)
        Dim itemCat As String = BillingData.GetProductTypeByName(prdName)

        ' With the second unit selected, the row is stored in the first unit, and the quantity is
        ' divided by the conversion factor and rounded to 3 places: 250 with factor 1000 gives
        ' 0.25. If the factor is zero or missing, the unit still switches but the quantity is left
        ' as entered.
        If (Defaults.ShowLogo And UnitComboBox.SelectedIndex = 1) Then
            prdUnit = UnitComboBox.GetItemText(UnitComboBox.Items(0))

            Dim UnitFactor As String = BillingData.GetConversionFactor(itemid)
            If (Not Val(UnitFactor) <= 0) Then
                prdQty = Math.Round(Val(prdQty) / Val(UnitFactor), 3)
            End If
        End If

        ' The net price is the percentage discount taken off the sale price, rounded to 2 places:
        ' price 200 with discount 15 gives 200 - 30 = 170.
        If (prdDisc = String.Empty OrElse Val(prdDisc) = 0) Then
            prdNet = prdPrice
        Else
            Dim netDisc As Decimal = (Val(prdPrice) * Val(prdDisc)) / 100
            netDisc = Val(prdPrice) - netDisc
            prdNet = Decimal.Round(netDisc, 2)
        End If

        ' The printed description is the name alone, unless a description was entered and
        ' IsPrintDescEnabled allows it for the item. Then the name and the description are joined
        ' by a line break.
        If (Trim(ProductDescriptionTextBox.Text) = "") Then
            prdDescOrg = prdName
        Else
            Dim hsnloc As Boolean = AppUtilities.IsPrintDescEnabled(itemid)
            If (Not hsnloc) Then
                prdDescOrg = prdName
            Else
                prdDescOrg = prdName + System.Environment.NewLine + prdDesc
            End If
        End If

        Dim rowindex As Integer
        ' Both branches give one more than the current row count, so the first row is numbered 1.
        If (_itemsTable.Rows.Count <= 0) Then
            rowindex = 1
        Else
            rowindex = _itemsTable.Rows.Count + 1
        End If

        'For calculating Taxes
        Dim result As String() = BillingData.GetProductTaxRatesByName(prdName)
        Dim taxPer = result(0)
        Dim sgstPer = result(1)
        Dim cgstPer = result(2)
        ' A rate chosen in ItemTaxComboBox replaces the stored rates: it goes into cgstPer, and
        ' half of it into taxPer and sgstPer, so 18 gives 9 and 9.
        If (My.Forms.DashboardForm.ItemTaxEditable AndAlso ItemTaxComboBox.Text <> "") Then
            cgstPer = Trim(ItemTaxComboBox.Text)
            taxPer = Math.Round(Val(cgstPer) / 2, 2)
            sgstPer = taxPer
        End If
        ' The check uses the net price after discount, so a discount can bring an Apparel or
        ' Footwear item under its limit. The configured rate is then split in the same way as
        ' above.
        If (itemCat = "Product") Then
            If (itemtype = "Apparel") Then
                If (My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(prdNet) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                    cgstPer = My.Forms.DashboardForm.ApparelTaxRate
                    taxPer = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                    sgstPer = taxPer
                End If
            ElseIf (itemtype = "Footwear") Then
                If (My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(prdNet) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                    cgstPer = My.Forms.DashboardForm.FootwearTaxRate
                    taxPer = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                    sgstPer = taxPer
                End If
            End If
        End If

        ' Single quotes are doubled so the description can sit inside the quoted literal of the
        ' DataTable.Select filter. The doubling is undone before a new row is stored.
        prdDesc = prdDesc.Replace("'", "''")

        Dim index As Integer = 0
        ' A row matches on item id, sale price, description and entered unit. The price is
        ' formatted with the invariant culture so the filter always uses a dot as the decimal
        ' separator. With no match, FirstOrDefault gives Nothing and IndexOf returns -1.
        index = _itemsTable.Rows.IndexOf(_itemsTable.Select(String.Format("ItemId = {0} and SalePrice = {1} and Description = '{2}' and UIUoM = '{3}'", itemid, CDec(Val(prdPrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), prdDesc, uiUnit.Replace("'", "''"))).FirstOrDefault)

        If (index < 0) Then
            prdDesc = prdDesc.Replace("''", "'")
            ' The values must follow the column order of _itemsTable.
            _itemsTable.Rows.Add(rowindex, CInt(itemid), prdName, prdUnit, prdQty, CDec(prdPrice), prdTotal, taxPer, sgstPer, cgstPer, prdDisc, prdDesc, prdDescOrg, CDec(Val(prdMrp)), cessPer, uiUnit, uiQty)
        Else
            ' A merged row keeps its original unit, price, tax and discount; only Qty, UIQty and
            ' TotalPrice grow. UIQty is summed as a decimal or an integer depending on
            ' DecimalQuantityEnabled.
            If (My.Forms.DashboardForm.DecimalQuantityEnabled) Then
                _itemsTable.Rows(index)("Qty") = CDec(prdQty) + CDec(_itemsTable.Rows(index)("Qty"))
                _itemsTable.Rows(index)("UIQty") = CDec(uiQty) + CDec(_itemsTable.Rows(index)("UIQty"))
            Else
                _itemsTable.Rows(index)("Qty") = CDec(prdQty) + CDec(_itemsTable.Rows(index)("Qty"))
                _itemsTable.Rows(index)("UIQty") = CInt(uiQty) + CInt(_itemsTable.Rows(index)("UIQty"))
            End If
            _itemsTable.Rows(index)("TotalPrice") = CDec(prdTotal) + CDec(_itemsTable.Rows(index)("TotalPrice"))
        End If

        FirstGrid.DataSource = _itemsTable
        FirstGrid.ClearSelection()
        ' The grid scrolls to the last row even when the add merged into an earlier row.
        FirstGrid.FirstDisplayedScrollingRowIndex = FirstGrid.RowCount - 1

        ClearInputs()
        _isEditNavigating = False
        _isEditing = False
        _editRowData = String.Empty

        ApplyTaxColumns()
        CodeTextBox.Text = ""
        CodeTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Rebinds the grid and reapplies the tax layout without touching the entry boxes.
    ''' </summary>
    Friend Sub RefreshGrid()
        FirstGrid.DataSource = _itemsTable
        FirstGrid.ClearSelection()
        ApplyTaxColumns()
    End Sub
#Region "Clear UI Control Values"
    Private Sub ClearInputs()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""

        ' The handler is detached so that clearing the unit does not run OnUnitChanged on
        ' an empty line.
        RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        ' The saved base-unit flag is reset along with the unit, so the next item starts fresh.
        _isBaseSaved = False
        UnitComboBox.Text = ""
        AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        MrpTextBox2.Text = ""
        QtyTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CodeTextBox.Text = ""
        CessComboBox.Text = ""

        PriceInfoLabel.Visible = False

    End Sub
#End Region

    Private Sub ApplyTaxColumns()
        ' Non GST and Bill of Supply blank and lock the cess and item tax boxes and hide grid
        ' columns 6 and 7. Column 1 is widened to 541 to take their space.
        If (TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply") Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""
            FirstGrid.Columns(6).Visible = False
            FirstGrid.Columns(7).Visible = False
            FirstGrid.Columns(1).Width = 541
            RecalculateTotalsWithoutGst()
        End If
        ' Under GST, tax method 0 or 1 shows the tax columns, narrows column 1 back to 391 and
        ' recalculates with GST. Any other tax method recalculates without GST and leaves the
        ' column layout as it was.
        If (TypeComboBox.SelectedItem.ToString() = "GST") Then
            If (_taxMethod = 1 OrElse _taxMethod = 0) Then
                If (My.Forms.DashboardForm.GstCessEnabled) Then
                    CessComboBox.Enabled = True
                End If
                If (My.Forms.DashboardForm.ItemTaxEditable) Then
                    ItemTaxComboBox.Enabled = True
                End If
                ' An item still in the entry box gets its third stored rate, the one
                ' AddButton_Click reads as cgstPer, put back into the tax box after this method
                ' may have blanked it.
                If (Trim(ItemTextBox.Text) <> "") Then
                    Dim taxRates As String() = BillingData.GetProductTaxRatesByName(Trim(ItemTextBox.Text))
                    ItemTaxComboBox.Text = taxRates(2)
                End If
                FirstGrid.Columns(6).Visible = True
                FirstGrid.Columns(7).Visible = True
                FirstGrid.Columns(1).Width = 391
                RecalculateGstTotals()
            Else
                RecalculateTotalsWithoutGst()
            End If
        End If
    End Sub
#End Region
End Class
