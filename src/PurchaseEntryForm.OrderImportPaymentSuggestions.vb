' Loads a saved purchase order into the purchase entry screen and handles the screen's field-level
' input. loadorderdetails reads the order header, its payment record and its undeleted line items
' from SQL Server Compact. It fills the controls, appends the lines to ItemsTable and compares the
' supplier's tax state with the order state to set IsGSTEnabled before UpdateTaxColumns recomputes
' the grid. The other handlers limit numeric boxes to two decimals, cap percentages, and keep the
' balance, due date, expiry label and line total in step with their inputs. The product-name
' suggestion list draws on LookupCache, which loadingitems fills, and uses the IsSaved flag to
' tell ItemNameBox's Leave handler not to hide the list when focus moves into it.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseEntryForm
    Inherits Form

    ''' <summary>
    ''' Shipping amount as parsed by Val in the shipping tax handlers, so text that does not start
    ''' with a number gives 0.
    ''' </summary>
    Private giTotalShippingAmt As Decimal
    ''' <summary>
    ''' Supplier's TaxState from SupplierRegister, stored by loadorderdetails whenever that column
    ''' is not null.
    ''' </summary>
    Private dbTaxState As String
    ''' <summary>
    ''' True when the supplier's TaxState equals the trimmed state text, false when it differs; it
    ''' is set before UpdateTaxColumns runs and is left unchanged when the supplier has no row or no
    ''' TaxState.
    ''' </summary>
    Private IsGSTEnabled As Boolean
    ''' <summary>
    ''' Cess rate for shipping; loadorderdetails replaces an empty or unset value with
    ''' Defaults.DefaultDiscount.
    ''' </summary>
    Private dbShippingCessRate As String
    Private seSuppDebAcc As String
    Private seSuppPoyId As String
    ''' <summary>
    ''' Holds the ID of the PaymentRegister row linked to the loaded order.
    ''' </summary>
    Private sePmntVoucherNo As String
    ''' <summary>
    ''' Added to the paid amount whenever the balance is computed, so it counts as money already
    ''' paid toward the grand total.
    ''' </summary>
    Private giPRPrevPayment As Decimal
    ''' <summary>
    ''' Table of all active items returned by the "allactiveitems" lookup; its ProductName column
    ''' feeds LookupCache.
    ''' </summary>
    Private itemsdatatable As DataTable
    ''' <summary>
    ''' Passed into ShippingInfoForm as its delivery note when the more-options dialog opens.
    ''' </summary>
    Public DeliveryNote As String

    ''' <summary>
    ''' Reads everything for one purchase order in four steps: header, payment, line items, then the
    ''' supplier's tax state. The shared _connection is opened and closed twice around these steps,
    ''' while the line items are read on their own connection. The order matters because the
    ''' supplier name set from the header is what the tax-state query looks up.
    ''' </summary>
    Private Sub loadorderdetails(poid As String)
        _connection.Open()
        Dim Sql As String = "Select OrderType, OrderNo, State, SupplierName, ShippingAmt, ShippingTaxRate, TranDate, AmtPaid, PaymentRef, PayMode, ShippingCessRate from PurchaseOrders where Id = @Id"
        Dim command As SqlCeCommand = New SqlCeCommand(Sql, _connection)
        command.Parameters.AddWithValue("@Id", poid)
        Dim reader As SqlCeDataReader
        reader = command.ExecuteReader()
        ' Only the first row is used, and when no order has this Id every control keeps its
        ' current value.
        If reader.Read Then
            If reader.Item("OrderType") IsNot DBNull.Value Then
                ItemDescription = poid
                seSuppDebAcc = "PO"
                seSuppPoyId = poid

                ' The three known order types map to combo indexes 0, 1 and 2; any other text
                ' leaves the selection as it was, but the combo is still disabled.
                If reader.Item("OrderType").ToString = "Non GST" Then
                    PurchaseTypeComboBox.SelectedIndex = 0
                End If
                If reader.Item("OrderType").ToString = "GST" Then
                    PurchaseTypeComboBox.SelectedIndex = 1
                End If
                If reader.Item("OrderType").ToString = "Bill of Supply" Then
                    PurchaseTypeComboBox.SelectedIndex = 2
                End If
                PurchaseTypeComboBox.Enabled = False
            End If
            If reader.Item("TranDate") IsNot DBNull.Value Then
                PoDatePicker.Value = CDate(reader.Item("TranDate"))
            End If
            If reader.Item("OrderNo") IsNot DBNull.Value Then
                PurchaseOrderTextBox.Text = reader.Item("OrderNo").ToString
            End If
            If reader.Item("State") IsNot DBNull.Value Then
                StateComboBox.Text = reader.Item("State").ToString
            End If
            If reader.Item("SupplierName") IsNot DBNull.Value Then
                ' The handler is detached so that writing the supplier name does not run the
                ' vendor-change logic; it is reattached straight after.
                RemoveHandler VendorComboBox.SelectedIndexChanged, AddressOf VendorComboBox_SelectedIndexChanged
                VendorComboBox.SelectedText = reader.Item("SupplierName").ToString
                AddHandler VendorComboBox.SelectedIndexChanged, AddressOf VendorComboBox_SelectedIndexChanged
            End If
            ' A stored shipping amount ticks the shipping box. The tax rate is only read when an
            ' amount exists, so a rate with no amount is ignored.
            If reader.Item("ShippingAmt") IsNot DBNull.Value Then
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = reader.Item("ShippingAmt").ToString
                If reader.Item("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxComboBox.Text = reader.Item("ShippingTaxRate").ToString
                End If
            End If
            If reader.Item("ShippingCessRate") IsNot DBNull.Value Then
                dbShippingCessRate = reader.Item("ShippingCessRate").ToString
            End If
            ' A null ShippingCessRate leaves the field unset, and an unset String compares equal
            ' to "" in VB. Both an empty and a missing rate therefore fall back to the default.
            If dbShippingCessRate = String.Empty OrElse dbShippingCessRate = "" Then
                dbShippingCessRate = Defaults.DefaultDiscount
            End If
        End If
        reader.Close()

        ' Only the first payment row for the order is used; with none, the payment controls keep
        ' their values and sePmntVoucherNo is not set.
        Sql = "Select * from PaymentRegister where POrderId = @POId"
        command = New SqlCeCommand(Sql, _connection)
        command.Parameters.AddWithValue("@POId", poid)
        reader = command.ExecuteReader()
        If reader.Read Then
            If reader.Item("ID") IsNot DBNull.Value Then
                sePmntVoucherNo = reader.Item("ID").ToString
                ContactPhone = poid
            End If
            ' The mode goes first: choosing it clears the reference.
            If reader.Item("PaymentMode") IsNot DBNull.Value Then
                ' A stored mode of "Card" is shown as the "Card Payment" list entry, and every
                ' other stored mode is used as the item text unchanged.
                PaymentModeComboBox.SelectedItem = If(reader.Item("PaymentMode").ToString = "Card", "Card Payment", reader.Item("PaymentMode").ToString)
                PaymentModeComboBox.Enabled = False
            End If
            If reader.Item("PaymentRef") IsNot DBNull.Value Then
                TransactionIdTextBox.Text = reader.Item("PaymentRef").ToString
                TransactionIdTextBox.Enabled = False
            End If
            ' The stored payment amount is locked in place. Setting the text raises
            ' PaidAmountTextBox_TextChanged, which recomputes the balance.
            If reader.Item("Amount") IsNot DBNull.Value Then
                PaidAmountTextBox.Text = reader.Item("Amount").ToString
                PaidAmountTextBox.Enabled = False
            End If
        End If
        reader.Close()

        'Table load
        Sql = "SELECT * from PurchaseOrderParticulars where OrderTranId = @Id and Deleted = 0 Order By Id Desc"
        ' Line items go into a local table through a separate connection built from
        ' _connectionString. Using blocks dispose it, so _connection stays open for the reader
        ' work above.
        Dim locotable As DataTable = New DataTable

        Using orderListConn As New SqlCeConnection(_connectionString)
            Using orderListCmd As New SqlCeCommand(Sql, orderListConn)
                orderListCmd.Parameters.AddWithValue("@Id", poid)
                Using orderListSDA As New SqlCeDataAdapter(orderListCmd)
                    orderListSDA.Fill(locotable)
                End Using
            End Using
        End Using
        ' _connection is closed here and reopened below, because the loop that follows does no
        ' database work until the supplier query.
        _connection.Close()

        Dim ProdName As String
        Dim HSNCode As String
        Dim Unit As String
        Dim Qty As String
        Dim Rate As String
        Dim lAmount As String
        Dim lDiscountAmt As String

        Dim CgstRate As String
        Dim SgstRate As String
        Dim IgstRate As String
        Dim CessRate As String
        Dim Description As String
        Dim Particulars As String

        Dim srNo As Integer

        ' Serial numbers restart at 1 on each call and follow the query's newest-Id-first order.
        ' ItemsTable is not emptied here, so new rows are added after any rows it already holds.
        srNo = 1
        CessRate = String.Empty
        lDiscountAmt = String.Empty
        Description = String.Empty
        Particulars = String.Empty

        _connection.Open()

        ' Each string is reset before it is read so that a value from the previous row cannot
        ' carry over.
        For Each row As DataRow In locotable.Rows

            ProdName = String.Empty
            Unit = String.Empty
            Qty = String.Empty
            Rate = String.Empty
            lAmount = String.Empty

            CgstRate = String.Empty
            SgstRate = String.Empty
            IgstRate = String.Empty
            IgstRate = String.Empty
            lDiscountAmt = String.Empty
            CessRate = String.Empty
            Description = String.Empty
            Particulars = String.Empty

            ProdName = row.Item("ItemName").ToString
            HSNCode = row.Item("ItemId").ToString
            Unit = row.Item("Unit").ToString
            Qty = row.Item("Qty").ToString
            Rate = row.Item("PurchasePrice").ToString
            lAmount = row.Item("Amount").ToString

            CgstRate = row.Item("CgstRate").ToString
            SgstRate = row.Item("SgstRate").ToString
            IgstRate = row.Item("IgstRate").ToString

            IgstRate = row.Item("IgstRate").ToString
            lDiscountAmt = row.Item("Discount").ToString
            CessRate = row.Item("CessRate").ToString
            Description = row.Item("Description").ToString

            ' Particulars is the name alone, or the name and description on two lines; for example
            ' "Pen" with "Blue ink" becomes "Pen", a line break, then "Blue ink".
            If Description = "" Then
                Particulars = ProdName
            Else
                Particulars = ProdName & Environment.NewLine & Description
            End If

            ' The argument order must match the column order of ItemsTable. CType fails on an
            ' ItemId that is not an integer, and this includes an empty one. Rate goes in twice:
            ' once through Val, where non-numeric text becomes 0, and once as the raw text.
            ItemsTable.Rows.Add(srNo, CType(HSNCode, Integer), ProdName, Unit, Qty, Val(Rate), lAmount, CgstRate, SgstRate, IgstRate, CessRate, lDiscountAmt, Rate, Description, Particulars)

            srNo += 1
        Next

        ' The supplier is matched by the vendor combo's text, which the header step just set from
        ' SupplierName.
        Sql = "Select TaxState from SupplierRegister where CompanyName = @CompanyName"
        command = New SqlCeCommand(Sql, _connection)
        command.Parameters.AddWithValue("@CompanyName", VendorComboBox.Text)
        reader = command.ExecuteReader()
        If reader.Read Then
            If reader.Item("TaxState") IsNot DBNull.Value Then
                dbTaxState = reader.Item("TaxState").ToString
                ' Only the state side is trimmed, so a TaxState "Goa" matches state text " Goa "
                ' but not the reverse case where TaxState carries the spaces.
                If reader.Item("TaxState").ToString = Trim(StateComboBox.Text) Then
                    IsGSTEnabled = True
                Else
                    IsGSTEnabled = False
                End If

                Call UpdateTaxColumns()
            Else
                ' The warning appears only when a supplier row exists but has no TaxState. When no
                ' supplier row matches at all, nothing is shown and IsGSTEnabled keeps its old
                ' value.
                MessageBox.Show("Unable To Create GST Purchase Bill!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        reader.Close()
        _connection.Close()

        'Assign Particulars to datagridview
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        Call UpdateTaxColumns()
        ' Balance is the grand total minus the paid amount and the previous payment; for example
        ' 1000 - (400 + 100) gives 500.
        BalanceTextBox.Text = (_grandTotal - Val(Val(PaidAmountTextBox.Text) + giPRPrevPayment))

        Call LoadSupplierTaxState(VendorComboBox.Text)

    End Sub

    ''' <summary>
    ''' An empty argument only resets the button caption and leaves _expiryDate as it was. Any other
    ''' value must parse as a date, or CDate throws.
    ''' </summary>
    Friend Sub SetExpiryDate(expiryDate As String)
        If expiryDate = String.Empty Then
            ExpiryButton.Text = "Set Expiry Date"
        Else
            _expiryDate = expiryDate
            ExpiryButton.Text = "Expiry : " & Format(CDate(expiryDate), "dd/MMM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Wired to CatalogPicture.Click. The three sale prices round-trip through PriceCatalogForm and
    ''' are written back only on OK, and focus returns to the sale price box either way.
    ''' </summary>
    Private Sub SalePriceButton_Click(sender As Object, e As EventArgs) Handles CatalogPicture.Click
        Dim NameFrm As New PriceCatalogForm
        NameFrm.SalePriceBox.Text = Trim(SalePriceTextBox.Text)
        NameFrm.SalePrice2Box.Text = _salePrice2
        NameFrm.SalePrice3Box.Text = _salePrice3
        If NameFrm.ShowDialog = DialogResult.OK Then
            SalePriceTextBox.Text = NameFrm.SalePriceBox.Text
            _salePrice2 = NameFrm.SalePrice2Box.Text
            _salePrice3 = NameFrm.SalePrice3Box.Text
        End If
        SalePriceTextBox.Focus()
    End Sub

    ''' <summary>
    ''' OK stores either the picked date or the picked date plus a period. Ignore clears the expiry,
    ''' and any other result changes nothing.
    ''' </summary>
    Private Sub ExpiryButton_Click(sender As Object, e As EventArgs) Handles ExpiryButton.Click
        Dim NameFrm As New SetExpiryDateForm
        If _expiryDate <> String.Empty Then
            ' The stored string is handed to the picker, which needs a value that converts to a
            ' date.
            NameFrm.PrintedDatePicker.Value = _expiryDate
        End If
        NameFrm.QuantityBox.Text = SerialQuantity
        Dim result As DialogResult = NameFrm.ShowDialog
        If result = DialogResult.OK Then
            If NameFrm.ExpiryDateRadio.Checked = True Then
                _expiryDate = NameFrm.PrintedDatePicker.Value.Date.ToLongDateString
            Else
                ' The period unit is found by substring, and the amount comes from Val; for
                ' example 3 with a "Month" entry gives the picked date plus three months, while
                ' non-numeric text adds 0.
                If NameFrm.ExpirePeriodTypeBox.SelectedItem.Contains("Day") = True Then
                    _expiryDate = NameFrm.PrintedDatePicker.Value.Date.AddDays(Val(NameFrm.ExpireAfterTextBox.Text))
                End If
                If NameFrm.ExpirePeriodTypeBox.SelectedItem.Contains("Month") = True Then
                    _expiryDate = NameFrm.PrintedDatePicker.Value.Date.AddMonths(Val(NameFrm.ExpireAfterTextBox.Text))
                End If
                If NameFrm.ExpirePeriodTypeBox.SelectedItem.Contains("Year") = True Then
                    _expiryDate = NameFrm.PrintedDatePicker.Value.Date.AddYears(Val(NameFrm.ExpireAfterTextBox.Text))
                End If
            End If
            ' SerialQuantity travels through the dialog's QuantityBox in both directions.
            SerialQuantity = Val(NameFrm.QuantityBox.Text)
            ' The caption uses dd-MMM-yy here, while SetExpiryDate and the serial lookup use
            ' dd/MMM/yyyy.
            ExpiryButton.Text = "Expiry : " & Format(CDate(_expiryDate), "dd-MMM-yy")
        ElseIf result = DialogResult.Ignore Then
            _expiryDate = String.Empty
            ExpiryButton.Text = "Set Expiry Date"
        End If
    End Sub

    ''' <summary>
    ''' Looks up a stored expiry for the product and serial pair only when the unit column is shown,
    ''' a product above index 0 is chosen and the serial is not blank. It keeps _expiryDate and
    ''' BatchExpiryDate equal, either set to the found expiry or both cleared.
    ''' </summary>
    Private Sub SerialNoBox_TextChanged(sender As Object, e As EventArgs) Handles SerialNoBox.TextChanged
        If Defaults.ShowUnitColumn AndAlso (SerialProductComboBox.SelectedIndex > 0 And Trim(SerialNoBox.Text) <> "") Then
            Dim serialExpiry As String = BillingData.GetSerialExpiryDate(SerialProductComboBox.SelectedValue.ToString, Trim(SerialNoBox.Text))
            If serialExpiry <> String.Empty Then
                ExpiryButton.Text = "Expiry : " & Format(CDate(serialExpiry), "dd/MMM/yyyy")
                _expiryDate = serialExpiry
                BatchExpiryDate = _expiryDate
            Else
                ExpiryButton.Text = "Set Expiry Date"
                _expiryDate = String.Empty
                BatchExpiryDate = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Due date is the document date plus the credit period in days; Val reads only the leading
    ''' number, so "30 Days" gives 30 and text without one gives the document date itself.
    ''' </summary>
    Private Sub CreditPeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CreditPeriodComboBox.SelectedIndexChanged
        DueDatePicker.Value = DatePicker.Value.AddDays(Val(CreditPeriodComboBox.Text))
    End Sub

    ''' <summary>
    ''' The same calculation runs on typing, so free text and list picks both move the due date.
    ''' </summary>
    Private Sub CreditPeriodComboBox_TextChanged(sender As Object, e As EventArgs) Handles CreditPeriodComboBox.TextChanged
        DueDatePicker.Value = DatePicker.Value.AddDays(Val(CreditPeriodComboBox.Text))
    End Sub

    ''' <summary>
    ''' Copies the current shipping details into ShippingInfoForm and shows it modally; this method
    ''' reads nothing back from the dialog.
    ''' </summary>
    Private Sub ShippingInfoButton_Click(sender As Object, e As EventArgs) Handles MoreOptionsButton.Click
        Dim Pmntfrm As New ShippingInfoForm
        Pmntfrm._documentType = "PURCHASE"
        Pmntfrm._deliveryNote = DeliveryNote
        Pmntfrm._vehicleNo = VehicleNo
        Pmntfrm._shippingMethod = ShippingMethod
        Pmntfrm._transporterName = TransporterName
        Pmntfrm._transporterGstin = TransporterGstin
        Pmntfrm._miscellaneous = MiscDetails

        Pmntfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The label is hidden first, so any status other than PAID, PARTIAL or UNPAID leaves it
    ''' hidden.
    ''' </summary>
    Private Sub ProcessStatus(status As String)
        DocumentStatusLabel.Visible = False
        Select Case status
            Case "PAID"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "PAID"
                DocumentStatusLabel.BackColor = Color.Green
                DocumentStatusLabel.ForeColor = Color.White
            Case "PARTIAL"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "PARTIAL"
                DocumentStatusLabel.BackColor = Color.Orange
                DocumentStatusLabel.ForeColor = Color.White
            Case "UNPAID"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "UNPAID"
                DocumentStatusLabel.BackColor = Color.Red
                DocumentStatusLabel.ForeColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and one dot, and blocks a third decimal; for example in "12.34"
    ''' with the caret after the dot, the length 5 minus the dot index 2 is 3, so a new digit is
    ''' refused, but digits before the dot still go in.
    ''' </summary>
    Private Sub ProductDiscountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ProductDiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") AndAlso ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prefixes a zero to a leading dot, so ".5" becomes "0.5"; a lone "." has Val 0 and is left
    ''' alone.
    ''' </summary>
    Private Sub ProductDiscountTextBox_Leave(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) > 0 Then
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
                ProductDiscountTextBox.Text = "0" & Trim(ProductDiscountTextBox.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Line total is quantity times price less the percentage discount, rounded to 2 places; for
    ''' example 2 × 150 at 10% gives 300 - 30 = 270. A quantity of zero or less shows 0.
    ''' </summary>
    Private Sub ProductDiscountTextBox_TextChanged(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.TextChanged
        Dim tTotalDiscountAmt As Decimal = 0.00
        If Val(QuantityBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tTotalDiscountAmt, 2))
        Else
            tTotalDiscountAmt = CType(Val(QuantityBox.Text) * Val(PurchasePriceBox.Text), Decimal)
            Dim tTotDiscAmt As Decimal = 0.00
            If Val(ProductDiscountTextBox.Text) > 0 Then
                tTotDiscAmt = CType(tTotalDiscountAmt * Val(ProductDiscountTextBox.Text) / 100, Decimal)
            End If
            tTotalDiscountAmt = tTotalDiscountAmt - tTotDiscAmt
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(tTotalDiscountAmt, 2))
        End If
        ' Writing "100" raises this handler again, which recomputes the total at a full discount,
        ' giving 0.
        If Val(ProductDiscountTextBox.Text) > 100 Then
            ProductDiscountTextBox.Text = "100"
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same balance formula as the end of loadorderdetails, so the balance tracks every
    ''' edit of the paid amount.
    ''' </summary>
    Private Sub PaidAmountTextBox_TextChanged(sender As Object, e As EventArgs) Handles PaidAmountTextBox.TextChanged
        BalanceTextBox.Text = (_grandTotal - Val(Val(PaidAmountTextBox.Text) + giPRPrevPayment))
    End Sub

    ''' <summary>
    ''' The shipping amount is reparsed on every change, but taxes are recomputed only while
    ''' shipping is ticked.
    ''' </summary>
    Private Sub ShippingTaxComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ShippingTaxComboBox.SelectedIndexChanged
        giTotalShippingAmt = CType(Val(ShippingAmountTextBox.Text), Decimal)
        If ShippingCheckBox.Checked = True Then
            Call UpdateTaxColumns()
        End If
    End Sub

    Private Sub ShippingTaxComboBox_TextChanged(sender As Object, e As EventArgs) Handles ShippingTaxComboBox.TextChanged
        giTotalShippingAmt = CType(Val(ShippingAmountTextBox.Text), Decimal)
        ' A rate above 100 is replaced by "100", which raises this handler again with the capped
        ' value before taxes are recomputed.
        If Val(ShippingTaxComboBox.Text) > 100 Then
            ShippingTaxComboBox.Text = "100"
            ShippingTaxComboBox.Select(ShippingTaxComboBox.Text.Length, 0)
        End If
        If ShippingCheckBox.Checked = True Then
            Call UpdateTaxColumns()
        End If
    End Sub

    ''' <summary>
    ''' Same digit, single-dot and two-decimal filter as the product discount box.
    ''' </summary>
    Private Sub PaidAmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PaidAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If PaidAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If PaidAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If PaidAmountTextBox.SelectionStart > PaidAmountTextBox.Text.IndexOf(".") AndAlso PaidAmountTextBox.Text.Length - PaidAmountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal filter, so a typed shipping rate such as 12.5 is accepted but 12.555 is
    ''' not.
    ''' </summary>
    Private Sub ShippingTaxComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingTaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If ShippingTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ShippingTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If ShippingTaxComboBox.SelectionStart > ShippingTaxComboBox.Text.IndexOf(".") AndAlso ShippingTaxComboBox.Text.Length - ShippingTaxComboBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each mode relabels the reference field and empties it. Cash also disables it, and any
    ''' unlisted mode gets the generic "Txn. ID" label with the field enabled.
    ''' </summary>
    Private Sub PaymentModeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged
        Select Case PaymentModeComboBox.SelectedItem
            Case "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = False
                TransactionIdTextBox.Text = ""
            Case "Cheque"
                TransactionIdLabel.Text = "Cheq. No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdLabel.Text = "Txn ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' A cess above 999 is reset to "0" rather than capped, so typing 1000 leaves 0.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    Private Sub CodeLabel_Click(sender As Object, e As EventArgs) Handles BarcodeLabel.Click
        CodeTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Unticking hides both discount boxes and empties them; the emptied text raises their
    ''' TextChanged handlers, which recompute taxes when SubTotal is above 0.
    ''' </summary>
    Private Sub ApplyDiscountCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ApplyDiscountCheckBox.CheckedChanged
        If ApplyDiscountCheckBox.Checked = True Then
            DiscountAllBox.Visible = True
            DiscountPercentSignLabel.Visible = True
            DiscountAllAmountBox.Visible = True
            DiscountAllSignLabel.Visible = True
            DiscountAmountLabel.Visible = True
            DiscountPercentLabel.Visible = True
            DiscountAllBox.Focus()
        Else
            DiscountAmountLabel.Visible = False
            DiscountPercentLabel.Visible = False
            DiscountAllBox.Visible = False
            DiscountPercentSignLabel.Visible = False
            DiscountAllBox.Text = ""
            DiscountAllAmountBox.Visible = False
            DiscountAllSignLabel.Visible = False
            DiscountAllAmountBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The percent and amount boxes exclude each other. Only the box that has focus clears its
    ''' partner, so a clear done in code does not bounce back and wipe the box being typed in.
    ''' </summary>
    Private Sub DiscountAllBox_TextChanged(sender As Object, e As EventArgs) Handles DiscountAllBox.TextChanged
        If DiscountAllBox.Focused Then
            DiscountAllAmountBox.Text = ""
        End If
        ' Capping and the leading-zero fix only happen when SubTotal is above 0; with an empty
        ' bill the text is left as typed and no recalculation runs.
        If SubTotal > 0 Then
            If Val(DiscountAllBox.Text) > 100 Then
                DiscountAllBox.Text = "100"
                DiscountAllBox.Select(DiscountAllBox.Text.Length, 0)
            End If
            If Trim(DiscountAllBox.Text).StartsWith(".") Then
                DiscountAllBox.Text = "0" & Trim(DiscountAllBox.Text)
            End If
            Call UpdateTaxColumns()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the percent handler: typing an amount clears the percent box, then taxes are
    ''' recomputed if SubTotal is above 0.
    ''' </summary>
    Private Sub DiscountAllAmountBox_TextChanged(sender As Object, e As EventArgs) Handles DiscountAllAmountBox.TextChanged
        If DiscountAllAmountBox.Focused Then
            DiscountAllBox.Text = ""
        End If
        If SubTotal > 0 Then
            Call UpdateTaxColumns()
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal filter as the other numeric boxes; the cap at 100 is applied separately in
    ''' DiscountAllBox_TextChanged.
    ''' </summary>
    Private Sub DiscountAllBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountAllBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If DiscountAllBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If DiscountAllBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If DiscountAllBox.SelectionStart > DiscountAllBox.Text.IndexOf(".") AndAlso DiscountAllBox.Text.Length - DiscountAllBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal filter; this box has no upper cap here.
    ''' </summary>
    Private Sub DiscountAllAmountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountAllAmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If DiscountAllAmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If DiscountAllAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If DiscountAllAmountBox.SelectionStart > DiscountAllAmountBox.Text.IndexOf(".") AndAlso DiscountAllAmountBox.Text.Length - DiscountAllAmountBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the suggestion cache keyed by product name with a lowercase copy as the value, so
    ''' matching can ignore case while the list shows the stored spelling. HasProductNames is set
    ''' only when rows exist and is never reset here.
    ''' </summary>
    Private Sub loadingitems()
        itemsdatatable = BillingData.LoadLookupTable("allactiveitems")
        If itemsdatatable.Rows.Count > 0 Then
            HasProductNames = True
        End If
        For Each row As DataRow In itemsdatatable.Rows
            LookupCache.Add(row.Item("ProductName").ToString, row.Item("ProductName").ToString.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' Shows cached names whose lowercase form contains the trimmed, lowercased input; for example
    ''' "ink" matches "Blue Ink".
    ''' </summary>
    Private Sub checkinput(sender As Object, e As EventArgs) Handles ItemNameBox.TextChanged
        Dim sourcestring As String
        If Trim(ItemNameBox.Text).Count > 0 Then
            ItemsListBox.Items.Clear()
            If HasProductNames = True Then
                sourcestring = Trim(ItemNameBox.Text).ToLower
                ItemsListBox.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In LookupCache
                    If item.Value.Contains(sourcestring) Then
                        ItemsListBox.Items.Add(item.Key)
                    End If
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    ' The list grows 20 pixels per match up to 9 matches, for example 3 matches
                    ' give 60, and stays at 145 from 10 matches on.
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If

                    ItemsListBox.Visible = True
                    ' IsSaved tells the Leave handler that the list was just shown, so the next
                    ' Leave of ItemNameBox keeps it visible.
                    IsSaved = True
                Else
                    ItemsListBox.Visible = False
                End If
            End If
        Else
            ' Blank or whitespace input hides the list and empties it.
            hideitemslist()
        End If
    End Sub

    Private Sub hideitemslist()
        ItemsListBox.Visible = False
        ItemsListBox.Items.Clear()
    End Sub

    ''' <summary>
    ''' Tab jumps to the unit box and drops the list. Down or PageDown enters the list at its first
    ''' item, and Up or PageUp at its last.
    ''' </summary>
    Private Sub listboxkeyevents(sender As Object, e As KeyEventArgs) Handles ItemNameBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            UnitComboBox.Focus()
            Call hideitemslist()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Down Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = 0
                IsSaved = True
                ItemsListBox.Focus()
                e.Handled = True
            Else
                ' With the list hidden, every cached name is loaded unfiltered; when the cache is
                ' empty the list stays hidden but the key is still marked handled.
                If LookupCache.Count > 0 Then
                    ItemsListBox.Visible = True
                End If
                ItemsListBox.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In LookupCache
                    ItemsListBox.Items.Add(item.Key)
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = 0
                    IsSaved = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
        If e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                IsSaved = True
                ItemsListBox.Focus()
                e.Handled = True
            Else
                If LookupCache.Count > 0 Then
                    ItemsListBox.Visible = True
                End If
                ItemsListBox.BeginUpdate()
                For Each item As KeyValuePair(Of String, String) In LookupCache
                    ItemsListBox.Items.Add(item.Key)
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                    IsSaved = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter copies the chosen name into ItemNameBox, which raises checkinput and refills the list,
    ''' so the list is hidden last, after the item lookup.
    ''' </summary>
    Private Sub listboxitemselect(sender As Object, e As KeyEventArgs) Handles ItemsListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemNameBox.Text = ItemsListBox.SelectedItem
            UnitComboBox.Focus()
            Call ValidateAndLookupItem()
            Call hideitemslist()
            e.Handled = True
        Else
            If e.KeyCode = Keys.Escape Then
                Call hideitemslist()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click only counts when a row is actually selected; the lookup runs before focus moves,
    ''' unlike the keyboard path.
    ''' </summary>
    Private Sub listboxclickselectitem(sender As Object, e As MouseEventArgs) Handles ItemsListBox.MouseClick
        If ItemsListBox.Items.Count > 0 And ItemsListBox.SelectedIndex > -1 Then
            ItemNameBox.Text = ItemsListBox.SelectedItem
            Call ValidateAndLookupItem()
            UnitComboBox.Focus()
            Call hideitemslist()
        End If
    End Sub

    ''' <summary>
    ''' The first Leave after the list was shown only resets the flag; any later Leave hides the
    ''' list.
    ''' </summary>
    Private Sub ReturntotextItem(sender As Object, e As EventArgs) Handles ItemNameBox.Leave
        If IsSaved Then
            IsSaved = False
        Else
            Call hideitemslist()
        End If
    End Sub

    ''' <summary>
    ''' Tab in the list picks the selected name like Enter; marking it as an input key lets the list
    ''' handle Tab itself instead of the form moving focus.
    ''' </summary>
    Private Sub ItemsListBox_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsListBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemNameBox.Text = ItemsListBox.SelectedItem
            Call ValidateAndLookupItem()
            UnitComboBox.Focus()
            Call hideitemslist()
            e.IsInputKey = True
        End If
    End Sub

End Class
