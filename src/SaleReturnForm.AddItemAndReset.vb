' Adds a returned item from a loaded sale invoice to the in-memory ItemsTable, then clears the
' entry fields for the next item. AddItemClick checks rights, the invoice number, required fields
' and batch expiry, then uses the shared _connection to check the quantity and serial number
' against the sold invoice line. It then works out the display text, the discounted price and the
' tax split, and either adds a row or merges into a matching one. ResetForm2 runs only after a
' successful add, and the Print and Save buttons both call SaveSaleReturn with a mode string.
Imports System.Data.SqlServerCe
Imports System.Math

Partial Public Class SaleReturnForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to False by ResetForm2 while the unit selection handler is detached.
    ''' </summary>
    Dim _uomChanged As Boolean


    Private Sub AddItemClick(sender As Object, e As EventArgs) Handles AddButton.Click
        Try
            ' Both checks must fail to block the user, so either the Add or the Update right is
            ' enough to add a return line.
            If UserRights.IsAllowed("sale_return", "Add") = False And UserRights.IsAllowed("sale_return", "Update") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The typed invoice number must still equal _invoiceNo, so text edited after loading
            ' an invoice is rejected.
            If InvoiceNoComboBox.Text <> _invoiceNo Then
                MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' The selected value is used below as the Id of the SaleInvoiceParticulars row,
            ' meaning the sold line, and is stored in column 1; the product id is looked up
            ' separately by name.
            Dim particularId As String = ProductNameComboBox.SelectedValue
            Dim itemName As String = CType(ProductNameComboBox.SelectedItem, DataRowView).Row.Field(Of String)("ItemName")
            Dim uom As String = Trim(UomComboBox.Text)
            Dim qty As String = Trim(QuantityTextBox.Text)
            Dim salePrice As String = Trim(SalePriceTextBox.Text)
            Dim soldPrice As String = String.Empty 'price for which sold
            Dim discount As String = Trim(ProductDiscountTextBox.Text)
            Dim totalPrice As String = Trim(TotalPriceTextBox.Text)
            Dim description As String = Trim(ProductDescriptionTextBox.Text)
            Dim displayText As String = String.Empty
            Dim serialNo As String = Trim(SerialNumberTextBox.Text)
            Dim mrp As String = Trim(MrpTextBox.Text)
            Dim cess As String = Trim(CessComboBox.Text)
            ' uiUom and uiQty keep the values as entered, because uom and qty may be switched to
            ' the base unit below.
            Dim uiUom As String = Trim(UomComboBox.Text)
            Dim uiQty As String = Trim(QuantityTextBox.Text)
            ' Index 0 counts as no product chosen, and Val gives 0 for non-numeric text, so text
            ' such as "abc" fails the greater-than-zero checks; each icon is set separately so
            ' every bad field is marked at once.
            If ProductNameComboBox.SelectedIndex = 0 OrElse uom = "" OrElse qty = "" OrElse salePrice = "" OrElse totalPrice = "" OrElse Val(salePrice) <= 0 OrElse Val(qty) <= 0 Then
                If uom = "" Then
                    UomErrorPicture.Visible = True
                Else
                    UomErrorPicture.Visible = False
                End If
                If ProductNameComboBox.SelectedIndex = 0 Then
                    ProductErrorIcon.Visible = True
                Else
                    ProductErrorIcon.Visible = False
                End If
                If qty = "" Or CDec(Val(qty)) <= 0 Then
                    QuantityErrorIcon.Visible = True
                Else
                    QuantityErrorIcon.Visible = False
                End If
                If salePrice = "" Or CDec(Val(salePrice)) <= 0 Then
                    SalePriceErrorIcon.Visible = True
                Else
                    SalePriceErrorIcon.Visible = False
                End If
                ' The icons are always updated, but the message only appears when ConfirmActions
                ' is on.
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                Exit Sub
            Else
                UomErrorPicture.Visible = False
                ProductErrorIcon.Visible = False
                QuantityErrorIcon.Visible = False
                SalePriceErrorIcon.Visible = False
            End If

            If Defaults.ShowUnitColumn Then
                If (_batchExpiry <> String.Empty) Then
                    ' An expired batch only asks for confirmation, and only when ShowUnitColumn is
                    ' on and an expiry was set.
                    If CDate(_batchExpiry) < Now.Date Then
                        If MessageBox.Show("Batch already expired. Do you want to continue with this return?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            Dim productId As String = BillingData.GetProductIdByName(itemName)
            ' With ShowLogo on and the second unit chosen, the quantity is turned into the first
            ' unit. For example, 5 entered with factor 12 gives 5/12 = 0.41666, rounded to 0.417.
            ' A zero or non-numeric factor switches the unit but leaves qty unchanged.
            If Defaults.ShowLogo And UomComboBox.SelectedIndex = 1 Then
                uom = UomComboBox.GetItemText(UomComboBox.Items(0))
                Dim conversionFactor As String = BillingData.GetConversionFactor(productId)
                If Val(conversionFactor) > 0 Then
                    qty = CStr(Round(Val(qty) / Val(conversionFactor), 3))
                End If
            End If
            Dim soldQty As Decimal
            soldQty = 0
            ' soldQty stays 0 when no undeleted line matches, so any positive return quantity then
            ' fails the limit check below.
            _connection.Open()
            Dim qtyQuery As String = "Select Qty from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvTranId and Deleted = 0"
            Dim qtyCommand As New SqlCeCommand(qtyQuery, _connection)
            qtyCommand.Parameters.AddWithValue("Id", particularId)
            qtyCommand.Parameters.AddWithValue("InvTranId", _invoiceId)
            Dim qtyReader As SqlCeDataReader = qtyCommand.ExecuteReader()
            If qtyReader.Read Then
                If Not qtyReader("Qty") Is DBNull.Value Then
                    soldQty = Val(qtyReader("Qty").ToString())
                End If
            End If
            qtyReader.Close()
            _connection.Close()

            Dim returnedQty As Decimal = 0
            ' Quantities already listed for the same sold line are summed so that repeated adds
            ' can't exceed the sold amount in total. For example, with 10 sold and 6 already
            ' listed, entering 5 gives 11 > 10 and the add is rejected.
            For Each row As DataRow In ItemsTable.Select()
                If CInt(row(1)) = CInt(particularId) Then
                    returnedQty += CDec(Val(row("Qty").ToString()))
                End If
            Next
            If Val(qty) + returnedQty > soldQty Then
                MessageBox.Show("Return quantity must be equal to or less than sold quantity!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                QuantityTextBox.Focus()
                Exit Sub
            End If
            ' The serial check runs only when a serial is entered, and it must match the SerialNo
            ' stored on that exact sold line.
            If Trim(SerialNumberTextBox.Text) <> "" Then
                Dim serialFound As Boolean = False
                _connection.Open()
                Dim serialQuery As String = "Select Id from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvTranId and SerialNo = @SerialNo and Deleted = 0"
                Dim serialCommand As New SqlCeCommand(serialQuery, _connection)
                serialCommand.Parameters.AddWithValue("Id", particularId)
                serialCommand.Parameters.AddWithValue("InvTranId", _invoiceId)
                serialCommand.Parameters.AddWithValue("SerialNo", serialNo)
                Dim serialReader As SqlCeDataReader = serialCommand.ExecuteReader()
                If serialReader.Read Then
                    serialFound = True
                End If
                serialReader.Close()
                _connection.Close()
                If serialFound = False Then
                    MessageBox.Show("Serial number not matching sold serial number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    SerialNumberTextBox.Focus()
                    Exit Sub
                End If
            End If
            If DatabaseChecks.ProductNameExists(itemName) = False Then
                ProductErrorIcon.Visible = True
                MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", itemName), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ProductNameComboBox.Focus()
                Exit Sub
            Else
                ProductErrorIcon.Visible = False
            End If

            Dim serialTracked As Boolean = BillingData.IsSerialTracked(productId)
            Dim productType As String = BillingData.GetProductType(productId)

            Dim productKind As String = BillingData.GetProductTypeByName(itemName)
            ' The description is added when ShowBarcode is on, or otherwise when description
            ' printing is enabled for the product; an empty description always leaves only the
            ' item name.
            If Trim(ProductDescriptionTextBox.Text) = "" Then
                displayText = itemName
            ElseIf Defaults.ShowBarcode = True Then
                displayText = itemName & Environment.NewLine & description
            Else
                If AppUtilities.IsPrintDescEnabled(productId) = False Then
                    displayText = itemName
                Else
                    displayText = itemName & Environment.NewLine & description
                End If
            End If
            Dim serialShown As Boolean = False
            If Trim(SerialNumberTextBox.Text) <> "" Then
                If AppUtilities.IsPrintSerialEnabled(productId) = True Then
                    serialShown = True
                    displayText = displayText & Environment.NewLine & serialCaption & serialNo
                End If
            End If
            ' The expiry goes on the serial's line when the serial was shown, and on a new line
            ' otherwise.
            If Defaults.ShowUnitColumn Then
                If (_batchExpiry <> String.Empty) Then
                    If (AppUtilities.IsPrintExpiryEnabled(productId)) Then
                        If serialShown = True Then
                            displayText = displayText & " Expiry Date : " & Format(CDate(_batchExpiry), "dd/MMM/yyyy")
                        Else
                            displayText = displayText & Environment.NewLine & "Expiry Date : " & Format(CDate(_batchExpiry), "dd/MMM/yyyy")
                        End If
                    End If
                End If
            End If
            ' The sold price is the sale price less a percentage discount, rounded to 2 places.
            ' For example, 250 with 10 gives 250 - 25 = 225.00; an empty or zero discount keeps
            ' the sale price text.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                soldPrice = salePrice
            Else
                Dim discountedPrice As Decimal = Val(salePrice) * Val(discount) / 100
                discountedPrice = Val(salePrice) - discountedPrice
                soldPrice = Decimal.Round(discountedPrice, 2)
            End If
            Dim slno As Integer
            ' Both branches give row count + 1. A merged add adds no row, so numbering follows the
            ' row count.
            If ItemsTable.Rows.Count <= 0 Then
                slno = 1
            Else
                slno = ItemsTable.Rows.Count + 1
            End If
            ' The array order is CGST, SGST, IGST.
            Dim taxRates As String() = BillingData.GetProductTaxRatesByName(itemName)
            Dim cgst As String = taxRates(0)
            Dim sgst As String = taxRates(1)
            Dim igst As String = taxRates(2)
            ' An edited tax rate is taken as IGST and split in half for CGST and SGST, rounded to
            ' 2 places, so 18 gives 9 and 9.
            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                If ItemTaxComboBox.Text <> "" Then
                    igst = Trim(ItemTaxComboBox.Text)
                    cgst = Round(Val(igst) / 2, 2)
                    sgst = cgst
                End If
            End If
            ' This runs after the edited rate, so it wins: Apparel or Footwear sold at or below
            ' the configured limit gets the configured rate. For example, with a limit of 1000 and
            ' a rate of 5, a sold price of 999 gives IGST 5 and CGST/SGST 2.5. The discounted sold
            ' price is compared, not the sale price.
            If productKind = "Product" Then
                If productType = "Apparel" Then
                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(soldPrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        igst = My.Forms.DashboardForm.ApparelTaxRate
                        cgst = Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                        sgst = cgst
                    End If
                ElseIf productType = "Footwear" Then
                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                        If Val(soldPrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            igst = My.Forms.DashboardForm.FootwearTaxRate
                            cgst = Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                            sgst = cgst
                        End If
                    End If
                End If
            End If
            ' Single quotes are doubled so the description can sit inside the quoted literal of
            ' the Select filter; the rows added below also hold this doubled form.
            description = description.Replace("'", "''")
            If serialTracked = False Then
                If Defaults.ShowUnitColumn = False Then
                    Dim rowIndex As Integer = 0
                    ' Merging happens only for items without serial tracking when ShowUnitColumn
                    ' is off, matching on product, sale price and description. The price is
                    ' formatted in invariant culture so the filter always uses a dot. When nothing
                    ' matches, FirstOrDefault gives Nothing and IndexOf returns -1.
                    rowIndex = ItemsTable.Rows.IndexOf(ItemsTable.Select(String.Format("ItemId = {0} and SalePrice = {1} and Description = '{2}'", productId, CDec(Val(salePrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), description)).FirstOrDefault)
                    If rowIndex < 0 Then
                        ' No batch applies in this branch, so the expiry column gets an empty
                        ' string.
                        ItemsTable.Rows.Add(slno, CInt(particularId), CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, cgst, sgst, igst, discount, description, displayText, serialNo, CDec(soldPrice), CDec(Val(mrp)), String.Empty, cess, uiUom, uiQty)
                    Else
                        ' When decimal quantities are off, CInt rounds any fraction of UIQty before
                        ' adding. Qty keeps a fraction left by unit conversion.
                        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
                            ItemsTable.Rows(rowIndex)("Qty") = CDec(qty) + CDec(ItemsTable.Rows(rowIndex)("Qty"))
                            ItemsTable.Rows(rowIndex)("UIQty") = CDec(uiQty) + CDec(ItemsTable.Rows(rowIndex)("UIQty"))
                        Else
                            ItemsTable.Rows(rowIndex)("Qty") = CDec(qty) + CDec(ItemsTable.Rows(rowIndex)("Qty"))
                            ItemsTable.Rows(rowIndex)("UIQty") = CInt(uiQty) + CInt(ItemsTable.Rows(rowIndex)("UIQty"))
                        End If
                        ' Totals are added through Val, so 120 already listed plus 60 entered
                        ' gives 180.
                        ItemsTable.Rows(rowIndex)("TotalPrice") = Val(totalPrice) + Val(ItemsTable.Rows(rowIndex)("TotalPrice"))
                    End If
                Else
                    ' With ShowUnitColumn on, every add makes its own row carrying _batchExpiry,
                    ' so lines from different batches stay separate.
                    ItemsTable.Rows.Add(slno, CInt(particularId), CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, cgst, sgst, igst, discount, description, displayText, serialNo, CDec(soldPrice), CDec(Val(mrp)), _batchExpiry, cess, uiUom, uiQty)
                End If
            Else
                ' Items with serial tracking are never merged, so each serial keeps its own row.
                ItemsTable.Rows.Add(slno, CInt(particularId), CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, cgst, sgst, igst, discount, description, displayText, serialNo, CDec(soldPrice), CDec(Val(mrp)), _batchExpiry, cess, uiUom, uiQty)
            End If

            ItemsGridView.DataSource = ItemsTable
            ItemsGridView.ClearSelection()
            ' The table has just gained or changed a row, so scrolling to RowCount - 1 shows the
            ' newest line.
            ItemsGridView.FirstDisplayedScrollingRowIndex = ItemsGridView.RowCount - 1
            ResetForm2()
            _isMobileValid = False
            _isClientValid = False
            _invoiceNoText = String.Empty
            ' The tax display is refreshed after the table changes so it reflects the new or
            ' merged row.
            RefreshTaxDisplay()
            ProductNameComboBox.Focus()
        Catch ex As Exception
            ' A failure between Open and Close would leave the shared connection open, and the
            ' next Open on it would fail, so it is closed here.
            If _connection.State = ConnectionState.Open Then _connection.Close()
            MessageBox.Show("Something Wrong Happened")
        End Try
    End Sub
    Private Sub ResetForm2()
        ' Index 0 is the placeholder that the validation above treats as no product.
        ProductNameComboBox.SelectedIndex = 0
        ' The handler is detached while the unit text is cleared so clearing does not raise
        ' UomComboBox_SelectedIndexChanged, then it is attached again.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        _uomChanged = False
        UomComboBox.Text = ""
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        SerialNumberTextBox.Text = ""
        CessComboBox.Text = ""
        ItemTaxComboBox.Text = ""
        ExpiryDateLabel.Visible = False
        ' Clearing the expiry stops the expiry prompt and the stored expiry from carrying over to
        ' the next item.
        _batchExpiry = String.Empty
    End Sub

    Private Sub OnPrintClick(sender As Object, e As EventArgs) Handles PrintButton.Click
        ' Print and Save share one routine and differ only in the mode string passed.
        SaveSaleReturn("Print")
    End Sub
    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles SaveButton.Click
        SaveSaleReturn("Save")
    End Sub
End Class
