' Fills the invoice form from an existing online order, quotation or proforma record so that it
' can be issued as an invoice. Each loader opens the shared _connection and reads one header row
' with a parameterised query. That row fills the customer, address, shipping, discount and
' reference controls. The line items are then read into a DataTable through a separate connection
' built from _connectionString, and each becomes a row appended to _itemsTable with a computed
' display name and net rate. After that the grid is bound, a number is generated for
' CurrentVoucherId, and ApplyTaxModeLayout runs last; quotation and proforma loads also record
' their source in DocLinkType and DocLinkId and lock the type selector.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

    ''' <summary>
    ''' Copies an OnlineOrders header and its OnlineOrderParticulars lines into the form, matching
    ''' on OrderId, and can strip tax out of the line amounts when the voucher is GST.
    ''' </summary>
    Private Sub LoadOnlineOrder(id As String)
        ' An empty id shows an error, closes the form and returns before _connection is opened, so
        ' nothing is left open.
        If id = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' _connection stays open through both queries and is closed only after the item loop, so
        ' an exception in between leaves it open.
        _connection.Open()

        Dim query As String = "Select * from OnlineOrders where OrderId = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", id)
        Dim reader As SqlCeDataReader = command.ExecuteReader

        ' When no header row matches, the controls keep their current values and the item query
        ' still runs.
        If reader.Read Then
            If reader("ContactNo") IsNot DBNull.Value Then
                MobileTextBox.Text = (reader("ContactNo")).ToString
            End If

            If reader("ClientName") IsNot DBNull.Value Then

                ' Unlike the quotation and proforma loaders, this one does not set BillToComboBox,
                ' so the client name goes to ClientCombo or ClientBox depending on whatever
                ' bill-to choice is already selected.
                If BillToComboBox.SelectedItem = "Customer A/c" Then
                    ' The handler is detached while the text is set, so OnClientChanged does not
                    ' run during loading, and it is reattached straight after.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientCombo.Text = (reader("ClientName")).ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged

                Else
                    ClientBox.Text = (reader("ClientName")).ToString


                End If

            End If

            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = (reader("State")).ToString
            Else
                ' A null State falls back to Defaults.SmtpHost, the same value compared against at
                ' the end of this method, so such an order is treated as same-state.
                StateComboBox.Text = Defaults.SmtpHost
            End If


            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = (reader("Address")).ToString
            End If

            If reader("OrderNotes") IsNot DBNull.Value Then
                DeliveryTermsBox.Text = (reader("OrderNotes")).ToString
            End If

            If reader("ShippingCharge") IsNot DBNull.Value Then
                ' Val reads the leading number of the text, so "0.00" or a non-numeric value gives
                ' 0 and the shipping box is left untouched.
                If Val((reader("ShippingCharge")).ToString) > 0 Then
                    ShippingAmountBox.Text = (reader("ShippingCharge")).ToString
                End If
            End If

            If reader("DiscountAmt") IsNot DBNull.Value Then
                ' The TextChanged handler is detached so that loading the stored discount does not
                ' set off OnDiscountAmountChanged2.
                RemoveHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                AllDiscountAmountBox.Text = (reader("DiscountAmt")).ToString
                AddHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
            End If

            ' The reference is always set to the order's own OrderId, whether or not the order
            ' carried one.
            ReferenceCombo.SelectedItem = "Reference No."
            ReferenceBox.Text = (reader("OrderId")).ToString

            If reader("PaidAmount") IsNot DBNull.Value Then
                AmountPaidBox.Text = (reader("PaidAmount")).ToString
            End If


        End If

        ' The reader is closed before the items are loaded; the items query uses its own
        ' connection.
        reader.Close()

        ' The inner join with ProductMaster drops order lines whose ItemId has no product, and the
        ' tax rates come from the product master rather than the order line.
        query = "SELECT OP.ItemId, OP.ItemName, OP.MRP, OP.SalePrice, OP.Qty, OP.Unit, OP.Amount, P.IGSTRate, P.CGSTRate, P.SGSTRate, P.CessRate from OnlineOrderParticulars OP, ProductMaster P where P.Id = OP.ItemId and OP.OrderId = @Id Order By OP.Id ASC"

        Dim mydatatable As New DataTable
        Using sqlconnection1 As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, sqlconnection1)
                cmd.Parameters.AddWithValue("@Id", id)

                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(mydatatable)
                End Using
            End Using
        End Using

        ' intcount is the serial number written as the first column, starting at 1 on every call
        ' regardless of rows already in _itemsTable.
        Dim intcount As Integer = 1
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim description As String = String.Empty
        Dim uiQty As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim discount As String = String.Empty
        Dim uiUom As String = String.Empty
        Dim displayName As String = String.Empty
        Dim netRate As String = String.Empty

        For Each row As DataRow In mydatatable.Rows

            ' Every per-row value is cleared first so nothing from the previous row carries over.
            itemId = String.Empty
            itemName = String.Empty
            unit = String.Empty
            qty = String.Empty
            salePrice = String.Empty
            description = String.Empty
            uiQty = String.Empty
            amount = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            mrp = String.Empty
            cessRate = String.Empty
            discount = String.Empty
            uiUom = String.Empty
            displayName = String.Empty


            itemId = (row("ItemId")).ToString
            itemName = (row("ItemName")).ToString
            unit = (row("Unit")).ToString
            qty = (row("Qty")).ToString
            salePrice = (row("SalePrice")).ToString
            amount = (row("Amount")).ToString
            cgstRate = (row("CGSTRate")).ToString
            sgstRate = (row("SGSTRate")).ToString
            igstRate = (row("IGSTRate")).ToString
            mrp = (row("MRP")).ToString
            cessRate = (row("CessRate")).ToString


            ' Online orders carry no separate UI unit or quantity, so the base unit and quantity
            ' are used for both.
            uiUom = unit
            uiQty = qty

            'calculating base amount if inclusive of GST
            If CurrentVoucherId = "GST" And igstRate <> String.Empty And Val(amount) > 0 Then
                ' For a GST voucher with a known IGST rate and a positive amount, the amount and
                ' sale price are treated as tax-inclusive and divided by 1 + (IGST + cess) / 100;
                ' CGST and SGST are not used in this factor.
                Dim taxFactor As Decimal = (Val(igstRate)) + (Val(cessRate))

                taxFactor = taxFactor / 100
                taxFactor = taxFactor + 1

                ' Example: IGST 18, cess 0 gives a factor of 1.18, so an amount of 118 becomes
                ' 100.00 and a sale price of 59 becomes 50.00.
                amount = Math.Round(((Val(amount)) / taxFactor), 2)
                salePrice = Math.Round((Val(salePrice) / taxFactor), 2)
            End If


            ' description is never read from the online order, so it stays empty here and
            ' displayName is always just itemName.
            If description = "" Then
                displayName = itemName
            Else
                If Defaults.ShowBarcode = True Then
                    displayName = itemName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                        displayName = itemName
                    Else
                        displayName = itemName & Environment.NewLine & description
                    End If
                End If
            End If

            ' discount is never assigned in this method either, so this branch always sets netRate
            ' to salePrice.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netRate = salePrice
            Else
                Dim discountValue As Decimal = (((Val(salePrice)) * Val(discount)) / 100)
                discountValue = ((Val(salePrice)) - discountValue)
                netRate = Decimal.Round(discountValue, 2)
            End If

            ' Values are added by position, so their order must match the column order of
            ' _itemsTable. CInt throws if ItemId is empty or non-numeric, while Val turns empty
            ' text into 0.
            _itemsTable.Rows.Add(intcount, CInt(itemId), itemName, unit, qty, Val(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, Val(netRate), Val(mrp), String.Empty, cessRate, 0, uiUom, uiQty)

            intcount += 1
        Next

        ' The shared connection is closed only here, after all rows are built.
        _connection.Close()

        'binding the grid with data table
        ItemsGridView.DataSource = _itemsTable
        ' ClearSelection stops the first grid row from showing as selected after binding.
        ItemsGridView.ClearSelection()
        ' A fresh document number is generated for the current voucher type rather than reusing
        ' the order's number.
        GenerateInvoiceNumber(CurrentVoucherId)

        ' _isSameState is true only when the state text equals Defaults.SmtpHost, and it is set
        ' before ApplyTaxModeLayout runs.
        If Defaults.SmtpHost = StateComboBox.Text Then
            _isSameState = True
        Else
            _isSameState = False
        End If


        ApplyTaxModeLayout()

    End Sub
    ''' <summary>
    ''' Copies a QuotationRegister header and its non-deleted QuotationParticulars lines into the
    ''' form, linking the new document to the quotation.
    ''' </summary>
    Private Sub LoadQuotation(id As String)
        If id = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        ' _connection serves the header read and is closed after the items are filled, before the
        ' rows are built.
        _connection.Open()

        Dim clientName As String = String.Empty
        Dim accountId As String = String.Empty

        Dim query As String = "Select * from QuotationRegister where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", id)
        Dim reader As SqlCeDataReader = command.ExecuteReader

        ' With no matching quotation the controls keep their current values, and the item query
        ' still runs.
        If reader.Read Then
            ' The link to the source quotation and the type lock are set only when QuotationType
            ' is not null.
            If reader("QuotationType") IsNot DBNull.Value Then
                DocLinkType = "QUOT"
                DocLinkId = id
                ' FindStringExact gives -1 when no entry matches, which leaves the type combo with
                ' no selection.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact((reader("QuotationType")))
                TypeComboBox.Enabled = False
            End If

            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = (reader("MobileNo")).ToString
            End If

            ' A non-null AccountId means a customer account, so bill-to is set to "Customer A/c";
            ' otherwise it becomes "Cash A/c" and the name goes to the free-text ClientBox.
            If reader("AccountId") IsNot DBNull.Value Then
                BillToComboBox.SelectedItem = "Customer A/c"

                If reader("ClientName") IsNot DBNull.Value Then

                    ' Detaching OnClientChanged keeps the handler from running while the stored
                    ' name is written into the combo.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientCombo.Text = (reader("ClientName")).ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged

                    clientName = (reader("ClientName")).ToString
                    accountId = (reader("AccountId")).ToString

                    ' The balance is shown only when both AccountId and ClientName are present.
                    ShowAccountBalance(accountId)

                End If

            Else
                BillToComboBox.SelectedItem = "Cash A/c"

                If reader("ClientName") IsNot DBNull.Value Then

                    ClientBox.Text = (reader("ClientName")).ToString
                    clientName = (reader("ClientName")).ToString

                End If
            End If

            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = (reader("State")).ToString
            End If

            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = (reader("Address")).ToString
            End If

            If reader("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = (reader("ClientGSTIN")).ToString
            End If

            If reader("DeliveryTerms") IsNot DBNull.Value Then
                DeliveryTermsBox.Text = (reader("DeliveryTerms")).ToString
            End If

            If reader("Remarks") IsNot DBNull.Value Then
                RemarksBox.Text = (reader("Remarks")).ToString
            End If

            ' The shipping tax rate is read only when a shipping amount exists, so a rate stored
            ' without an amount is ignored.
            If reader("ShippingAmt") IsNot DBNull.Value Then
                ShippingAmountBox.Text = (reader("ShippingAmt")).ToString

                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxBox.Text = (reader("ShippingTaxRate")).ToString
                End If

            End If

            ' TotalAmount takes the stored total as read, without recomputing it from the lines.
            If reader("TotalAmount") IsNot DBNull.Value Then
                TotalAmount = reader("TotalAmount")
            End If

            ' The TextChanged handler is detached while the stored discount is set, so
            ' OnDiscountAmountChanged2 does not run during loading.
            If reader("DiscountAmt") IsNot DBNull.Value Then
                RemoveHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                AllDiscountAmountBox.Text = (reader("DiscountAmt")).ToString
                AddHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
            End If

            ' The reference is copied only when both the reference type and the reference number
            ' are present.
            If (reader("DocReference") IsNot DBNull.Value) AndAlso (reader("DocReferenceNo") IsNot DBNull.Value) Then
                ReferenceCombo.SelectedItem = "Reference No."
                ReferenceBox.Text = (reader("DocReferenceNo")).ToString
            End If

            ' A null ShippingCessRate leaves the property at its earlier value rather than
            ' clearing it.
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                ShippingCessRate = (reader("ShippingCessRate")).ToString
            End If

            ' An empty shipping cess rate falls back to Defaults.DefaultDiscount.
            If ShippingCessRate = String.Empty OrElse ShippingCessRate = "" Then
                ShippingCessRate = Defaults.DefaultDiscount
            End If


        End If

        reader.Close()

        ' Lines flagged Deleted are skipped, and ordering by Id keeps the quotation's line order.
        query = "SELECT * from QuotationParticulars where QuotTranId = @Id and Deleted = 0 Order By Id ASC"

        Dim mydatatable As New DataTable
        Using sqlconnection1 As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, sqlconnection1)
                cmd.Parameters.AddWithValue("@Id", id)

                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(mydatatable)
                End Using
            End Using
        End Using

        _connection.Close()

        ' Serial numbers restart at 1 on each call.
        Dim intcount As Integer = 1
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim description As String = String.Empty
        Dim uiQty As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim discount As String = String.Empty
        Dim uiUom As String = String.Empty
        Dim displayName As String = String.Empty
        Dim netRate As String = String.Empty

        For Each row As DataRow In mydatatable.Rows

            ' All per-row values are reset at the start of each row so nothing from the previous
            ' line leaks in.
            itemId = String.Empty
            itemName = String.Empty
            unit = String.Empty
            qty = String.Empty
            salePrice = String.Empty
            description = String.Empty
            uiQty = String.Empty
            amount = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            mrp = String.Empty
            cessRate = String.Empty
            discount = String.Empty
            uiUom = String.Empty
            displayName = String.Empty

            itemId = (row("ItemId")).ToString
            itemName = (row("ItemName")).ToString
            unit = (row("Unit")).ToString
            qty = (row("Qty")).ToString
            salePrice = (row("SalePrice")).ToString
            discount = (row("Discount")).ToString
            amount = (row("Amount")).ToString
            cgstRate = (row("CGSTRate")).ToString
            sgstRate = (row("SGSTRate")).ToString
            igstRate = (row("IGSTRate")).ToString
            description = (row("Description")).ToString
            mrp = (row("MRP")).ToString
            cessRate = (row("CessRate")).ToString

            ' DBNull.ToString gives an empty string, so both checks below send a missing or blank
            ' UI unit or quantity back to the base unit and quantity.
            uiUom = (row("UIUoM")).ToString
            uiQty = (row("UIQty")).ToString

            If row("UIUoM") Is DBNull.Value Then
                uiUom = unit
            ElseIf (row("UIUoM")).ToString = "" Then
                uiUom = unit
            End If

            If row("UIQty") Is DBNull.Value Then
                uiQty = qty
            ElseIf (row("UIQty")).ToString = "" Then
                uiQty = qty
            End If

            ' A description is added on a new line under the item name when barcodes are shown or
            ' when IsPrintDescEnabled allows it for that item; otherwise only the name is
            ' displayed.
            If description = "" Then
                displayName = itemName
            Else
                If Defaults.ShowBarcode = True Then
                    displayName = itemName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                        displayName = itemName
                    Else
                        displayName = itemName & Environment.NewLine & description
                    End If
                End If
            End If

            ' An empty or zero discount leaves the net rate equal to the sale price.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netRate = salePrice
            Else
                ' Discount is a percentage: a sale price of 200 with a discount of 10 gives 20 off
                ' and a net rate of 180.00.
                Dim discountValue As Decimal = (((Val(salePrice)) * Val(discount)) / 100)
                discountValue = ((Val(salePrice)) - discountValue)
                netRate = Decimal.Round(discountValue, 2)
            End If

            ' The column order must match _itemsTable. No tax is stripped from the amounts here,
            ' unlike the online order path.
            _itemsTable.Rows.Add(intcount, CInt(itemId), itemName, unit, qty, Val(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, Val(netRate), Val(mrp), String.Empty, cessRate, 0, uiUom, uiQty)

            intcount += 1
        Next

        'binding the grid with data table
        ItemsGridView.DataSource = _itemsTable
        ' Clearing the selection after binding keeps the first row from appearing selected.
        ItemsGridView.ClearSelection()
        ' The invoice gets a new number for CurrentVoucherId; the quotation number is kept only as
        ' the document link.
        GenerateInvoiceNumber(CurrentVoucherId)

        ApplyTaxModeLayout()

    End Sub

    ''' <summary>
    ''' Copies a PerformaInvoiceRegister header and its non-deleted PerformaInvParticulars lines
    ''' into the form, in the same way as LoadQuotation but with the proforma tables and a "PINV"
    ''' link.
    ''' </summary>
    Private Sub LoadPerformaInvoice(id As String)
        If id = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _connection.Open()

        Dim clientName As String = String.Empty
        Dim accountId As String = String.Empty

        ' The header is read on the shared _connection, which is closed after the items are
        ' filled.
        Dim query As String = "Select * from PerformaInvoiceRegister where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", id)
        Dim reader As SqlCeDataReader = command.ExecuteReader

        If reader.Read Then
            ' DocLinkType and DocLinkId are set, and the type is locked, only when InvoiceType is
            ' not null.
            If reader("InvoiceType") IsNot DBNull.Value Then
                DocLinkType = "PINV"
                DocLinkId = id
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact((reader("InvoiceType")))
                TypeComboBox.Enabled = False
            End If

            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = (reader("MobileNo")).ToString
            End If

            ' AccountId decides the bill-to mode: "Customer A/c" with the name in ClientCombo and
            ' a balance shown, or "Cash A/c" with the name in ClientBox.
            If reader("AccountId") IsNot DBNull.Value Then
                BillToComboBox.SelectedItem = "Customer A/c"

                If reader("ClientName") IsNot DBNull.Value Then

                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientCombo.Text = (reader("ClientName")).ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged

                    clientName = (reader("ClientName")).ToString
                    accountId = (reader("AccountId")).ToString

                    ShowAccountBalance(accountId)

                End If

            Else
                BillToComboBox.SelectedItem = "Cash A/c"

                If reader("ClientName") IsNot DBNull.Value Then

                    ClientBox.Text = (reader("ClientName")).ToString
                    clientName = (reader("ClientName")).ToString

                End If
            End If

            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = (reader("State")).ToString
            End If

            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = (reader("Address")).ToString
            End If

            If reader("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = (reader("ClientGSTIN")).ToString
            End If

            If reader("DeliveryTerms") IsNot DBNull.Value Then
                DeliveryTermsBox.Text = (reader("DeliveryTerms")).ToString
            End If

            If reader("Remarks") IsNot DBNull.Value Then
                RemarksBox.Text = (reader("Remarks")).ToString
            End If

            ' The shipping tax rate is copied only alongside a shipping amount.
            If reader("ShippingAmt") IsNot DBNull.Value Then
                ShippingAmountBox.Text = (reader("ShippingAmt")).ToString

                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxBox.Text = (reader("ShippingTaxRate")).ToString
                End If

            End If

            If reader("DiscountAmt") IsNot DBNull.Value Then
                RemoveHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                AllDiscountAmountBox.Text = (reader("DiscountAmt")).ToString
                AddHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
            End If

            If reader("TotalAmount") IsNot DBNull.Value Then
                TotalAmount = reader("TotalAmount")
            End If

            If (reader("DocReference") IsNot DBNull.Value) AndAlso (reader("DocReferenceNo") IsNot DBNull.Value) Then
                ReferenceCombo.SelectedItem = "Reference No."
                ReferenceBox.Text = (reader("DocReferenceNo")).ToString
            End If

            ' A null ShippingCessRate keeps whatever value the property already held.
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                ShippingCessRate = (reader("ShippingCessRate")).ToString
            End If

            ' A blank result falls back to Defaults.DefaultDiscount.
            If ShippingCessRate = String.Empty OrElse ShippingCessRate = "" Then
                ShippingCessRate = Defaults.DefaultDiscount
            End If

        End If

        reader.Close()

        ' Deleted lines are filtered out, and the rows come back in stored Id order.
        query = "SELECT * from PerformaInvParticulars where PInvTranId = @Id and Deleted = 0 Order By Id ASC"

        Dim mydatatable As New DataTable
        Using sqlconnection1 As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, sqlconnection1)
                cmd.Parameters.AddWithValue("@Id", id)

                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(mydatatable)
                End Using
            End Using
        End Using

        ' The shared connection is released before the rows are processed.
        _connection.Close()

        Dim intcount As Integer = 1
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim description As String = String.Empty
        Dim uiQty As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim discount As String = String.Empty
        Dim uiUom As String = String.Empty
        Dim displayName As String = String.Empty
        Dim netRate As String = String.Empty

        ' Each proforma line becomes one grid row numbered from 1.
        For Each row As DataRow In mydatatable.Rows

            itemId = String.Empty
            itemName = String.Empty
            unit = String.Empty
            qty = String.Empty
            salePrice = String.Empty
            description = String.Empty
            uiQty = String.Empty
            amount = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            mrp = String.Empty
            cessRate = String.Empty
            discount = String.Empty
            uiUom = String.Empty
            displayName = String.Empty

            itemId = (row("ItemId")).ToString
            itemName = (row("ItemName")).ToString
            unit = (row("Unit")).ToString
            qty = (row("Qty")).ToString
            salePrice = (row("SalePrice")).ToString
            discount = (row("Discount")).ToString
            amount = (row("Amount")).ToString
            cgstRate = (row("CGSTRate")).ToString
            sgstRate = (row("SGSTRate")).ToString
            igstRate = (row("IGSTRate")).ToString
            description = (row("Description")).ToString
            mrp = (row("MRP")).ToString
            cessRate = (row("CessRate")).ToString

            ' A missing or blank UI unit or quantity falls back to the base Unit and Qty through
            ' the checks below.
            uiUom = (row("UIUoM")).ToString
            uiQty = (row("UIQty")).ToString

            If row("UIUoM") Is DBNull.Value Then
                uiUom = unit
            ElseIf (row("UIUoM")).ToString = "" Then
                uiUom = unit
            End If

            If row("UIQty") Is DBNull.Value Then
                uiQty = qty
            ElseIf (row("UIQty")).ToString = "" Then
                uiQty = qty
            End If

            ' The description appears under the name only when barcodes are shown or the item
            ' allows printing it.
            If description = "" Then
                displayName = itemName
            Else
                If Defaults.ShowBarcode = True Then
                    displayName = itemName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                        displayName = itemName
                    Else
                        displayName = itemName & Environment.NewLine & description
                    End If
                End If
            End If

            ' A discount of 10 on a sale price of 50 gives 5 off and a net rate of 45.00, while an
            ' empty or zero discount keeps the sale price.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netRate = salePrice
            Else
                Dim discountValue As Decimal = (((Val(salePrice)) * Val(discount)) / 100)
                discountValue = ((Val(salePrice)) - discountValue)
                netRate = Decimal.Round(discountValue, 2)
            End If

            ' Unlike the other two loaders, CDec is used for the sale price and net rate, so an
            ' empty or non-numeric SalePrice throws here instead of becoming 0 as it would with
            ' Val.
            _itemsTable.Rows.Add(intcount, CInt(itemId), itemName, unit, qty, CDec(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, CDec(netRate), Val(mrp), String.Empty, cessRate, 0, uiUom, uiQty)

            intcount += 1
        Next

        'binding the grid with data table
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        ' A new number is generated for the current voucher type after the grid is bound.
        GenerateInvoiceNumber(CurrentVoucherId)

        ' The layout is applied last, once all header fields and item rows are in place.
        ApplyTaxModeLayout()

    End Sub

End Class
