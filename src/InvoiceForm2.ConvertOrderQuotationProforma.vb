' Fills the invoice form from an existing online order, quotation or proforma record. Each loader
' rejects an empty id by showing an error and closing the form. Otherwise it reads one header row
' through the shared _sqlConnection into the customer, state, shipping, discount and reference
' controls. It then fills a DataTable with the line items over a second connection, converts each
' row and appends it to ItemsTable, and binds that table to ItemsGrid. GenerateInvoiceNumber and
' ApplyTaxLayout run last, after the grid holds the items; the quotation and proforma loaders also
' record the source document in DocLinkType and DocLinkId.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits Form

#Region "Modes of Bill Load"

    ''' <summary>
    ''' Loads an online order into the form: header fields from OnlineOrders, then items from
    ''' OnlineOrderParticulars joined to ProductMaster for the tax rates. _sqlConnection is opened
    ''' here and stays open until after the item loop, so the reader below must be closed before
    ''' anything else uses that connection.
    ''' </summary>
    Private Sub LoadOrder(ByVal orderId As String)
        ' An empty id stops the load before any database access; Exit Sub is needed because Close
        ' alone would let the method carry on.
        If orderId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _sqlConnection.Open()
        Dim query = "Select * from OnlineOrders where OrderId = @Id"
        Dim cmd As New SqlCeCommand(query, _sqlConnection)
        cmd.Parameters.AddWithValue("Id", orderId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        ' If no order row matches, every header control keeps its current value and the item query
        ' still runs.
        If reader.Read Then

            If reader("ContactNo") IsNot DBNull.Value Then
                MobileTextBox.Text = reader("ContactNo").ToString
            End If
            If reader("ClientName") IsNot DBNull.Value Then
                ' The client name goes into the combo only when the client radio button is already
                ' checked; otherwise it goes into the free-text guest name box.
                If ClientRadioButton.Checked = True Then
                    ' The handler is detached while Text is set so that OnClientChanged does not
                    ' run for a value the loader sets itself, then it is reattached.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = reader("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                Else
                    ClientNameTextBox.Text = reader("ClientName").ToString
                End If
            End If
            ' A missing state falls back to Defaults.SmtpHost, which is the same value compared at
            ' the end of the method to set _autoRefresh.
            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = reader("State").ToString
            Else
                StateComboBox.Text = Defaults.SmtpHost
            End If
            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = reader("Address").ToString
            End If
            If reader("OrderNotes") IsNot DBNull.Value Then
                DeliveryTermsTextBox.Text = reader("OrderNotes").ToString
            End If
            If reader("ShippingCharge") IsNot DBNull.Value Then
                ' Shipping is switched on only for a positive charge; a stored 0 or blank charge
                ' leaves the shipping checkbox as it was.
                If Val(reader("ShippingCharge").ToString) > 0 Then
                    ShippingCheckBox.Checked = True
                    ShippingAmountTextBox.Text = reader("ShippingCharge").ToString
                End If
            End If
            If reader("DiscountAmt") IsNot DBNull.Value Then
                ' Detaching OnDiscountTextChanged keeps that handler from running while the stored
                ' discount amount is written into the box.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountTextBox.Text = reader("DiscountAmt").ToString
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
            End If
            ' For orders the reference is always switched on and filled with the order id, whether
            ' or not the order has other reference data.
            ReferenceCheckBox.Checked = True
            ReferenceTextBox.Text = reader("OrderId").ToString
            If reader("PaidAmount") IsNot DBNull.Value Then
                InvoiceAmountPaidTextBox.Text = reader("PaidAmount").ToString
            End If
        End If
        reader.Close()

        query = "SELECT OP.ItemId, OP.ItemName, OP.MRP, OP.SalePrice, OP.Qty, OP.Unit, OP.Amount, P.IGSTRate, P.CGSTRate, P.SGSTRate, P.CessRate from OnlineOrderParticulars OP, ProductMaster P where P.Id = OP.ItemId and OP.OrderId = @Id Order By OP.Id ASC"
        Dim table As New DataTable
        ' The item query runs on its own connection built from _connectionString, so it does not
        ' depend on the state of _sqlConnection.
        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(query, connection)
                command.Parameters.AddWithValue("@Id", orderId)
                Using adapter As New SqlCeDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
        End Using

        Dim rowIndex As Integer = 1
        Dim itemId, itemName, unit, qty, salePrice, netPrice, discount, amount, cgstRate, sgstRate, igstRate, description, displayName, mrp, cessRate As String
        itemId = String.Empty : itemName = String.Empty : unit = String.Empty : qty = String.Empty : salePrice = String.Empty : netPrice = String.Empty : discount = String.Empty : amount = String.Empty : cgstRate = String.Empty : sgstRate = String.Empty : igstRate = String.Empty : description = String.Empty : displayName = String.Empty : mrp = String.Empty : cessRate = String.Empty
        Dim uiUnit As String = String.Empty : Dim uiQty As String = String.Empty
        ' Each row is reset to empty values first so nothing from the previous item carries over.
        ' This query selects no Discount or Description column, so those stay empty for orders.
        For Each row As DataRow In table.Rows
            itemId = String.Empty : itemName = String.Empty : unit = String.Empty : qty = String.Empty : salePrice = String.Empty : discount = String.Empty : amount = String.Empty : cgstRate = String.Empty : sgstRate = String.Empty : igstRate = String.Empty : description = String.Empty : displayName = String.Empty : mrp = String.Empty : cessRate = String.Empty
            uiUnit = String.Empty : uiQty = String.Empty
            itemId = row("ItemId").ToString
            itemName = row("ItemName").ToString
            unit = row("Unit").ToString
            qty = row("Qty").ToString
            salePrice = row("SalePrice").ToString
            amount = row("Amount").ToString
            cgstRate = row("CGSTRate").ToString
            sgstRate = row("SGSTRate").ToString
            igstRate = row("IGSTRate").ToString
            mrp = row("MRP").ToString
            cessRate = row("CessRate").ToString
            uiUnit = unit : uiQty = qty
            ' In GST mode, stored amounts and sale prices are treated as tax-inclusive and divided
            ' by (1 + (IGST + cess)/100). For example, with IGST 18, cess 0 and amount 118, the
            ' factor is 1.18 and the amount becomes 100.00; a 59.00 sale price becomes 50.00.
            ' Items with a blank IGST rate or a non-positive amount are left unchanged.
            If GstMode = "GST" And igstRate <> String.Empty And Val(amount) > 0 Then
                Dim taxFactor As Decimal = Val(igstRate) + Val(cessRate)
                taxFactor = taxFactor / 100
                taxFactor = taxFactor + 1
                amount = Math.Round(Val(amount) / taxFactor, 2)
                salePrice = Math.Round(Val(salePrice) / taxFactor, 2)
            End If
            ' The description is shown under the item name when barcodes are enabled globally or
            ' AppUtilities.IsPrintDescEnabled allows it for this item; otherwise only the name is
            ' shown.
            If description = "" Then
                displayName = itemName
            Else
                If Defaults.ShowBarcode Then
                    displayName = itemName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) Then
                        displayName = itemName & Environment.NewLine & description
                    Else
                        displayName = itemName
                    End If
                End If
            End If
            ' Net price is the sale price less a percentage discount, rounded to 2 places. For
            ' example, a price of 250 with a discount of 10 gives 250 - 25 = 225.00. A blank or
            ' zero discount keeps the sale price unchanged.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netPrice = salePrice
            Else
                Dim discountedPrice As Decimal = Val(salePrice) * Val(discount) / 100
                discountedPrice = Val(salePrice) - discountedPrice
                netPrice = Math.Round(discountedPrice, 2)
            End If
            ' The values are positional, so their order must match ItemsTable's column order (21
            ' values). CInt throws if the item id is not numeric. Rows are appended to whatever
            ' ItemsTable already holds, numbered from 1 in query order.
            ItemsTable.Rows.Add(rowIndex, CInt(itemId), itemName, unit, qty, Val(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, Val(netPrice), Val(mrp), String.Empty, cessRate, 0, uiUnit, uiQty)
            rowIndex += 1
        Next
        ' _sqlConnection is closed here rather than right after the header reader, so it stays
        ' open through the item loop.
        _sqlConnection.Close()
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        GenerateInvoiceNumber(GstMode)
        ' _autoRefresh is set only when the state shown equals Defaults.SmtpHost, which includes
        ' the case where the order had no state and the fallback above was used.
        If Defaults.SmtpHost = StateComboBox.Text Then
            _autoRefresh = True
        Else
            _autoRefresh = False
        End If
        ApplyTaxLayout()
    End Sub

    ''' <summary>
    ''' Loads a quotation from QuotationRegister and its non-deleted QuotationParticulars. The GST
    ''' back-calculation done for online orders does not happen here, so amounts and prices are
    ''' taken as stored.
    ''' </summary>
    Private Sub LoadQuotation(ByVal quotationId As String)

        If quotationId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _sqlConnection.Open()

        Dim query = "Select * from QuotationRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(query, _sqlConnection)
        cmd.Parameters.AddWithValue("Id", quotationId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            ' The source link and a locked invoice type are set only when the quotation has a
            ' type. If FindStringExact finds no matching item it returns -1, which clears the type
            ' selection.
            If reader("QuotationType") IsNot DBNull.Value Then
                DocLinkType = "QUOT"
                DocLinkId = quotationId
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(reader("QuotationType"))
                TypeComboBox.Enabled = False
            End If
            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = reader("MobileNo").ToString
            End If
            ' A stored AccountId marks a registered client: the client radio button is checked,
            ' the name goes into the combo and the account balance is shown. Without an AccountId
            ' the record is treated as a guest, and the name goes into the text box.
            If reader("AccountId") IsNot DBNull.Value Then
                ClientRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = reader("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ShowAccountBalance(reader("AccountId").ToString)
                End If
            Else
                GuestRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    ClientNameTextBox.Text = reader("ClientName").ToString
                End If
            End If
            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = reader("State").ToString
            End If
            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = reader("Address").ToString
            End If
            If reader("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = reader("ClientGSTIN").ToString
            End If
            If reader("DeliveryTerms") IsNot DBNull.Value Then
                DeliveryTermsTextBox.Text = reader("DeliveryTerms").ToString
            End If
            If reader("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString
            End If
            ' Unlike the order loader, any non-null shipping amount, including 0, switches
            ' shipping on. The shipping tax rate is applied only when shipping itself is present.
            If reader("ShippingAmt") IsNot DBNull.Value Then
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = reader("ShippingAmt").ToString
                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxComboBox.Text = reader("ShippingTaxRate").ToString
                End If
            End If
            If reader("TotalAmount") IsNot DBNull.Value Then
                ' _totalAmount takes the stored total directly; the discount and shipping controls
                ' are filled separately below.
                _totalAmount = reader("TotalAmount")
            End If
            If reader("DiscountAmt") IsNot DBNull.Value Then
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountTextBox.Text = reader("DiscountAmt").ToString
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
            End If
            ' The reference checkbox follows DocReference, but the reference number is filled only
            ' when DocReferenceNo is also present.
            If reader("DocReference") IsNot DBNull.Value Then
                ReferenceCheckBox.Checked = True
                If reader("DocReferenceNo") IsNot DBNull.Value Then
                    ReferenceTextBox.Text = reader("DocReferenceNo").ToString
                End If
            End If
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                _shippingCessRate = reader("ShippingCessRate").ToString
            End If
            ' A null or blank shipping cess rate is replaced with Defaults.DefaultDiscount, so
            ' _shippingCessRate is never left empty after a record is read.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If
        End If
        reader.Close()

        query = "SELECT * from QuotationParticulars where QuotTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim table As New DataTable
        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(query, connection)
                command.Parameters.AddWithValue("@Id", quotationId)
                Using adapter As New SqlCeDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
        End Using
        ' _sqlConnection is closed before the item loop, because only the DataTable filled on the
        ' separate connection is used from here on.
        _sqlConnection.Close()

        Dim rowIndex As Integer = 1
        Dim itemId, itemName, unit, qty, salePrice, netPrice, discount, amount, cgstRate, sgstRate, igstRate, description, displayName, mrp, cessRate, uiUnit, uiQty As String
        itemId = String.Empty : itemName = String.Empty : unit = String.Empty : qty = String.Empty : salePrice = String.Empty : netPrice = String.Empty : discount = String.Empty : amount = String.Empty : cgstRate = String.Empty : sgstRate = String.Empty : igstRate = String.Empty : description = String.Empty : displayName = String.Empty : mrp = String.Empty : cessRate = String.Empty : uiUnit = String.Empty : uiQty = String.Empty
        For Each row As DataRow In table.Rows
            itemId = String.Empty : itemName = String.Empty : unit = String.Empty : qty = String.Empty : salePrice = String.Empty : discount = String.Empty : amount = String.Empty : cgstRate = String.Empty : sgstRate = String.Empty : igstRate = String.Empty : description = String.Empty : displayName = String.Empty : mrp = String.Empty : cessRate = String.Empty : uiUnit = String.Empty : uiQty = String.Empty
            itemId = row("ItemId").ToString
            itemName = row("ItemName").ToString
            unit = row("Unit").ToString
            qty = row("Qty").ToString
            salePrice = row("SalePrice").ToString
            discount = row("Discount").ToString
            amount = row("Amount").ToString
            cgstRate = row("CGSTRate").ToString
            sgstRate = row("SGSTRate").ToString
            igstRate = row("IGSTRate").ToString
            description = row("Description").ToString
            mrp = row("MRP").ToString
            cessRate = row("CessRate").ToString
            ' Each UI unit and UI quantity falls back to the base unit and quantity when the
            ' stored value is null or empty, so those two columns are always filled for the grid.
            uiUnit = row("UIUoM").ToString
            uiQty = row("UIQty").ToString
            If row("UIUoM") Is DBNull.Value Then
                uiUnit = unit
            ElseIf row("UIUoM").ToString = "" Then
                uiUnit = unit
            End If
            If row("UIQty") Is DBNull.Value Then
                uiQty = qty
            ElseIf row("UIQty").ToString = "" Then
                uiQty = qty
            End If
            If description = "" Then
                displayName = itemName
            Else
                If Defaults.ShowBarcode Then
                    displayName = itemName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) Then
                        displayName = itemName & Environment.NewLine & description
                    Else
                        displayName = itemName
                    End If
                End If
            End If
            ' Same discount rule as for orders. For example, a price of 80 with a discount of 5
            ' gives 80 - 4 = 76.00.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netPrice = salePrice
            Else
                Dim discountedPrice As Decimal = Val(salePrice) * Val(discount) / 100
                discountedPrice = Val(salePrice) - discountedPrice
                netPrice = Math.Round(discountedPrice, 2)
            End If
            ' Val turns a blank or non-numeric price into 0 instead of raising an error. The
            ' column order must match the order loader's Rows.Add call.
            ItemsTable.Rows.Add(rowIndex, CInt(itemId), itemName, unit, qty, Val(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, Val(netPrice), Val(mrp), String.Empty, cessRate, 0, uiUnit, uiQty)
            rowIndex += 1
        Next
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()

        ' The invoice number and tax layout are applied only after the grid is bound, so they act
        ' on the loaded items.
        GenerateInvoiceNumber(GstMode)
        ApplyTaxLayout()
    End Sub

    ''' <summary>
    ''' Loads a proforma invoice from PerformaInvoiceRegister and its non-deleted
    ''' PerformaInvParticulars. The header and item handling follow the quotation loader, with
    ''' "PINV" recorded as the link type.
    ''' </summary>
    Private Sub LoadPerformaInvoice(ByVal invoiceId As String)

        If invoiceId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _sqlConnection.Open()

        Dim query = "Select * from PerformaInvoiceRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(query, _sqlConnection)
        cmd.Parameters.AddWithValue("Id", invoiceId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            If reader("InvoiceType") IsNot DBNull.Value Then
                DocLinkType = "PINV"
                DocLinkId = invoiceId
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(reader("InvoiceType"))
                TypeComboBox.Enabled = False
            End If
            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = reader("MobileNo").ToString
            End If
            ' Client versus guest is decided by whether AccountId is null, as in the quotation
            ' loader.
            If reader("AccountId") IsNot DBNull.Value Then
                ClientRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = reader("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ShowAccountBalance(reader("AccountId").ToString)
                End If
            Else
                GuestRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    ClientNameTextBox.Text = reader("ClientName").ToString
                End If
            End If
            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = reader("State").ToString
            End If
            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = reader("Address").ToString
            End If
            If reader("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = reader("ClientGSTIN").ToString
            End If
            If reader("DeliveryTerms") IsNot DBNull.Value Then
                DeliveryTermsTextBox.Text = reader("DeliveryTerms").ToString
            End If
            If reader("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString
            End If
            ' Any non-null shipping amount, including 0, switches shipping on here too.
            If reader("ShippingAmt") IsNot DBNull.Value Then
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = reader("ShippingAmt").ToString
                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxComboBox.Text = reader("ShippingTaxRate").ToString
                End If
            End If
            If reader("DiscountAmt") IsNot DBNull.Value Then
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountTextBox.Text = reader("DiscountAmt").ToString
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
            End If
            If reader("TotalAmount") IsNot DBNull.Value Then
                _totalAmount = reader("TotalAmount")
            End If
            If reader("DocReference") IsNot DBNull.Value Then
                ReferenceCheckBox.Checked = True
                If reader("DocReferenceNo") IsNot DBNull.Value Then
                    ReferenceTextBox.Text = reader("DocReferenceNo").ToString
                End If
            End If
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                _shippingCessRate = reader("ShippingCessRate").ToString
            End If
            ' The shipping cess rate falls back to Defaults.DefaultDiscount when empty, as it does
            ' for quotations.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If
        End If
        reader.Close()

        query = "SELECT * from PerformaInvParticulars where PInvTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim table As New DataTable
        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(query, connection)
                command.Parameters.AddWithValue("@Id", invoiceId)
                Using adapter As New SqlCeDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
        End Using
        _sqlConnection.Close()

        Dim rowIndex As Integer = 1
        Dim itemId, itemName, unit, qty, salePrice, netPrice, discount, amount, cgstRate, sgstRate, igstRate, description, displayName, mrp, cessRate, uiUnit, uiQty As String
        itemId = String.Empty : itemName = String.Empty : unit = String.Empty : qty = String.Empty : salePrice = String.Empty : netPrice = String.Empty : discount = String.Empty : amount = String.Empty : cgstRate = String.Empty : sgstRate = String.Empty : igstRate = String.Empty : description = String.Empty : displayName = String.Empty : mrp = String.Empty : cessRate = String.Empty : uiUnit = String.Empty : uiQty = String.Empty
        For Each row As DataRow In table.Rows
            itemId = String.Empty : itemName = String.Empty : unit = String.Empty : qty = String.Empty : salePrice = String.Empty : discount = String.Empty : amount = String.Empty : cgstRate = String.Empty : sgstRate = String.Empty : igstRate = String.Empty : description = String.Empty : displayName = String.Empty : mrp = String.Empty : cessRate = String.Empty : uiUnit = String.Empty : uiQty = String.Empty
            itemId = row("ItemId").ToString
            itemName = row("ItemName").ToString
            unit = row("Unit").ToString
            qty = row("Qty").ToString
            salePrice = row("SalePrice").ToString
            discount = row("Discount").ToString
            amount = row("Amount").ToString
            cgstRate = row("CGSTRate").ToString
            sgstRate = row("SGSTRate").ToString
            igstRate = row("IGSTRate").ToString
            description = row("Description").ToString
            mrp = row("MRP").ToString
            cessRate = row("CessRate").ToString
            uiUnit = row("UIUoM").ToString
            uiQty = row("UIQty").ToString
            ' If the UI unit or UI quantity is missing or empty, the base unit and quantity are
            ' used instead.
            If row("UIUoM") Is DBNull.Value Then
                uiUnit = unit
            ElseIf row("UIUoM").ToString = "" Then
                uiUnit = unit
            End If
            If row("UIQty") Is DBNull.Value Then
                uiQty = qty
            ElseIf row("UIQty").ToString = "" Then
                uiQty = qty
            End If
            If description = "" Then
                displayName = itemName
            Else
                If Defaults.ShowBarcode Then
                    displayName = itemName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) Then
                        displayName = itemName & Environment.NewLine & description
                    Else
                        displayName = itemName
                    End If
                End If
            End If
            ' The net price uses the same percentage discount rounded to 2 places. For example, a
            ' price of 1000 with a discount of 12.5 gives 875.00.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netPrice = salePrice
            Else
                Dim discountedPrice As Decimal = Val(salePrice) * Val(discount) / 100
                discountedPrice = Val(salePrice) - discountedPrice
                netPrice = Math.Round(discountedPrice, 2)
            End If
            ' Unlike the other loaders, the sale and net prices go through CDec, which uses the
            ' current culture and throws on a blank or non-numeric price where Val would give 0.
            ' The MRP still uses Val.
            ItemsTable.Rows.Add(rowIndex, CInt(itemId), itemName, unit, qty, CDec(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, CDec(netPrice), Val(mrp), String.Empty, cessRate, 0, uiUnit, uiQty)
            rowIndex += 1
        Next
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()

        ' GenerateInvoiceNumber and ApplyTaxLayout run last, after ItemsGrid is bound, as in the
        ' other two loaders.
        GenerateInvoiceNumber(GstMode)
        ApplyTaxLayout()
    End Sub

#End Region

End Class
