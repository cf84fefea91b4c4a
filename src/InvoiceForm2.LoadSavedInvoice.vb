' Loads a saved sale invoice from a SQL Server Compact database into InvoiceForm2 for editing,
' together with print and invoice-type settings, and shows its payment status. LoadInvoice drives
' the process: it opens the shared _sqlConnection, reads the invoice header and then several
' related tables one reader at a time, and fills form controls and form-level fields from them.
' Payments and item rows are read through separate short-lived connections built from
' _connectionString into DataTables, and the items are copied into ItemsTable, which is bound to
' ItemsGrid. Key handlers limit the discount and amount-paid boxes to numbers with at most two
' decimal places.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits Form

#Region "Functions"
    ''' <summary>
    ''' Reads the first PoSSettings row and maps three columns to form flags: PrintDocType to
    ''' _includeUnpaid, PrintOperatorName to _isExporting and PrintTime to _isSearchMode. A null
    ''' column, or a table with no rows, gives _includeUnpaid True and the other two False. The
    ''' method opens and closes _sqlConnection itself, so that connection must be closed when it is
    ''' called.
    ''' </summary>
    Private Sub LoadPrintSettings()
        _sqlConnection.Open()
        Dim sql As String = "Select PrintDocType, PrintOperatorName, PrintTime from PoSSettings"
        Dim cmd = New SqlCeCommand(sql, _sqlConnection).ExecuteReader

        If cmd.Read Then
            If Not cmd("PrintDocType") Is DBNull.Value Then
                ' The Object column value is converted to Boolean by late binding, so a stored bit
                ' of 1 gives True and 0 gives False.
                If cmd("PrintDocType") Then
                    _includeUnpaid = True
                Else
                    _includeUnpaid = False
                End If
            Else
                _includeUnpaid = True
            End If
            If Not cmd("PrintOperatorName") Is DBNull.Value Then
                If cmd("PrintOperatorName") Then
                    _isExporting = True
                Else
                    _isExporting = False
                End If
            Else
                _isExporting = False
            End If

            If Not cmd("PrintTime") Is DBNull.Value Then
                If cmd("PrintTime") Then
                    _isSearchMode = True
                Else
                    _isSearchMode = False
                End If
            Else
                _isSearchMode = False
            End If
        Else
            _includeUnpaid = True
            _isExporting = False
            _isSearchMode = False
        End If

        cmd.Close()
        _sqlConnection.Close()
    End Sub
    ''' <summary>
    ''' Sets _groupByDay True when the first AppSettings row's PrintInvType contains "PoS". The
    ''' match is case-sensitive. The flag is False when the text doesn't match or when the table has
    ''' no rows. A null PrintInvType leaves _groupByDay at whatever value it already had.
    ''' </summary>
    Private Sub LoadInvoiceTypeSetting() 'GET PRINT INVOICE TYPE FUNCTION
        _sqlConnection.Open()
        Dim sql As String = "Select PrintInvType from AppSettings"
        Dim cmd = New SqlCeCommand(sql, _sqlConnection).ExecuteReader

        If cmd.Read Then
            If Not cmd("PrintInvType") Is DBNull.Value Then
                If cmd("PrintInvType").ToString().Contains("PoS") Then
                    _groupByDay = True
                Else
                    _groupByDay = False
                End If
            End If
        Else
            _groupByDay = False
        End If

        cmd.Close()
        _sqlConnection.Close()
    End Sub 'GET PRINT INVOICE TYPE FUNCTION
    Private Sub LoadInvoice(ByVal CachedInvId As String) 'GET INVOICE DETAILS FUNCTION
        ' An empty id shows an error and closes the form before any database work starts.
        If CachedInvId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        ' From here on, every reader runs on _sqlConnection and is closed before the next command
        ' is executed on it. The connection stays open until the item rows have been loaded
        ' further down.
        _sqlConnection.Open()
        Dim Sql As String
        Dim invoiceReader As SqlCeDataReader
        Dim InvoiceType As String = String.Empty
        Dim InvNo As String = String.Empty
        Dim ClientName As String = String.Empty
        Dim AccountId As String = String.Empty

        Sql = "Select * from SaleInvoices where Id = @Id"
        Dim SelCmd3 = New SqlCeCommand(Sql, _sqlConnection)
        With SelCmd3
            .Parameters.AddWithValue("Id", CachedInvId)
        End With
        invoiceReader = SelCmd3.ExecuteReader()

        ' Only the first matching row is used. If no invoice row exists, the header controls and
        ' window title stay unchanged, but the related tables below are still read.
        If invoiceReader.Read Then
            If Not invoiceReader("EngineType") Is DBNull.Value Then
                ' Invoices marked "PRO" are refused. The reader and the connection are released
                ' before the form closes, so this early exit leaves nothing open.
                If invoiceReader("EngineType").ToString() = "PRO" Then
                    invoiceReader.Close()
                    _sqlConnection.Close()
                    MessageBox.Show("This invoice cannot be edited here as it is created or updated in professional biling engine!! Change billing engine and try again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Sub
                End If
            End If
            If Not invoiceReader("CreatedBy") Is DBNull.Value Then
                If invoiceReader("CreatedBy").ToString() = "SYSTEM" Then
                    AutoLabel.Visible = True
                End If
            End If
            If Not invoiceReader("SoldBy") Is DBNull.Value Then
                SoldByComboBox.SelectedValue = invoiceReader("SoldBy").ToString()
            End If
            If Not invoiceReader("InvoiceType") Is DBNull.Value Then
                ' FindStringExact returns -1 when no item matches, which leaves the combo box with
                ' no selection. The box is then locked so the saved type can't be changed.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(invoiceReader("InvoiceType"))
                TypeComboBox.Enabled = False
                InvoiceType = invoiceReader("InvoiceType").ToString()
            End If
            If Not invoiceReader("InvoiceNo") Is DBNull.Value Then
                InvNo = invoiceReader("InvoiceNo").ToString()
                ' The invoice number is stored in _customerCode as well as shown in the locked
                ' text box.
                _customerCode = InvNo
                InvoiceNoTextBox.Text = InvNo
                InvoiceNoTextBox.Enabled = False
            End If
            If Not invoiceReader("TranDate") Is DBNull.Value Then

                ' The picker gets the saved date first. Its bounds are then derived from that same
                ' date through AppUtilities.AddDaysTo, with offsets of -90 and 365.
                DatePicker.Value = CDate(invoiceReader("TranDate"))
                DatePicker.MinDate = AppUtilities.AddDaysTo(CDate(invoiceReader("TranDate")), -90)
                DatePicker.MaxDate = AppUtilities.AddDaysTo(CDate(invoiceReader("TranDate")), 365)
            End If
            If Not invoiceReader("DueDate") Is DBNull.Value Then
                DueDatePicker.Value = CDate(invoiceReader("DueDate"))
            End If
            If Not invoiceReader("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = invoiceReader("MobileNo").ToString()
            End If

            ' A non-null AccountId marks a registered client. Otherwise the invoice is treated as
            ' a guest sale, and the name goes into ClientNameTextBox. The local AccountId drives
            ' the price-category lookup below, and _accountId drives the reward-points lookup.
            If Not invoiceReader("AccountId") Is DBNull.Value Then
                ClientRadioButton.Checked = True
                If Not invoiceReader("ClientName") Is DBNull.Value Then
                    ' OnClientChanged is detached while the saved name is written, so the handler
                    ' doesn't run during loading. It is reattached right after.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = invoiceReader("ClientName").ToString()
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientName = invoiceReader("ClientName").ToString()
                End If
                AccountId = invoiceReader("AccountId").ToString()
                _accountId = invoiceReader("AccountId").ToString()
            Else
                GuestRadioButton.Checked = True
                If Not invoiceReader("ClientName") Is DBNull.Value Then
                    ClientNameTextBox.Text = invoiceReader("ClientName").ToString()
                    ClientName = invoiceReader("ClientName").ToString()
                End If
            End If

            If Not invoiceReader("ClientState") Is DBNull.Value Then
                StateComboBox.Text = invoiceReader("ClientState").ToString()
            End If
            If Not invoiceReader("Address") Is DBNull.Value Then
                AddressTextBox.Text = invoiceReader("Address").ToString()
            End If
            If Not invoiceReader("ClientGSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = invoiceReader("ClientGSTIN").ToString()
            End If
            If Not invoiceReader("DeliveryTerms") Is DBNull.Value Then
                DeliveryTermsTextBox.Text = invoiceReader("DeliveryTerms").ToString()
            End If
            If Not invoiceReader("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = invoiceReader("Remarks").ToString()
            End If
            If Not invoiceReader("ShippingAmt") Is DBNull.Value Then
                ' The shipping check box is ticked only when ShippingAmt has a value, and the
                ' shipping tax rate is read only in that case.
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = invoiceReader("ShippingAmt").ToString()
                If Not invoiceReader("ShippingTaxRate") Is DBNull.Value Then
                    ShippingTaxComboBox.Text = invoiceReader("ShippingTaxRate").ToString()
                End If
            End If
            If Not invoiceReader("DiscountAmt") Is DBNull.Value Then
                ' OnDiscountTextChanged stays detached across both the check box change and the
                ' text assignment, so restoring the saved discount amount doesn't fire the
                ' handler.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountTextBox.Text = invoiceReader("DiscountAmt").ToString()
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
            End If
            If Not invoiceReader("TotalAmount") Is DBNull.Value Then
                _totalAmount = CDec(invoiceReader("TotalAmount"))
            End If
            If Not invoiceReader("DocReference") Is DBNull.Value Then
                ReferenceCheckBox.Checked = True
                ReferenceComboBox.SelectedItem = invoiceReader("DocReference").ToString()
                If Not invoiceReader("DocReferenceNo") Is DBNull.Value Then
                    ReferenceTextBox.Text = invoiceReader("DocReferenceNo").ToString()
                End If

            End If
            If Not invoiceReader("DocTaxMethod") Is DBNull.Value Then
                _docTaxMethod = CInt(invoiceReader("DocTaxMethod"))
            End If
            If Not invoiceReader("ShippingCessRate") Is DBNull.Value Then
                _shippingCessRate = invoiceReader("ShippingCessRate").ToString()
            End If
            ' When no shipping cess rate was read and the field is empty, it falls back to
            ' Defaults.DefaultDiscount.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If

            ' The status label is driven only when ShowStatus is true. A null Status counts as
            ' "UNPAID", which ShowPaymentStatus may then display as OVERDUE.
            If CBool(invoiceReader("ShowStatus")) = True Then
                If Not invoiceReader("Status") Is DBNull.Value Then
                    _invoiceStatus = invoiceReader("Status").ToString()
                Else
                    _invoiceStatus = "UNPAID"
                End If
                ShowPaymentStatus(_invoiceStatus)
            End If
            ' The title joins client name, number and type. For example, name "ABC", number "105"
            ' and type "X" give "ABC (Invoice No.: 105, Type : X) - Invoice Details".
            Me.Text = ClientName & " (Invoice No.: " & InvNo & ", Type : " & InvoiceType & ") - Invoice Details"
        End If

        invoiceReader.Close()

        ' The price category is looked up only for a registered client, and only when
        ' DashboardForm.UsePriceCategory is on. A null PriceCategory gives 0. A missing
        ' ClientRegister row leaves _priceCategory unchanged. ShowPriceLevelLabel runs in both
        ' cases.
        If Not AccountId = String.Empty And My.Forms.DashboardForm.UsePriceCategory = True Then
            Sql = "Select PriceCategory from ClientRegister where ClientId = @ClientId"
            Dim SelCmd As SqlCeCommand
            SelCmd = New SqlCeCommand(Sql, _sqlConnection)
            With SelCmd
                .Parameters.AddWithValue("ClientId", AccountId)
            End With
            invoiceReader = SelCmd.ExecuteReader()
            If invoiceReader.Read Then
                If Not invoiceReader("PriceCategory") Is DBNull.Value Then
                    _priceCategory = Val(invoiceReader("PriceCategory"))
                Else
                    _priceCategory = 0
                End If
            End If
            invoiceReader.Close()
            ShowPriceLevelLabel()
        End If

        ' _paperSize is cleared so that, when there is no SpentPoints row, it ends empty rather
        ' than holding an earlier value. It receives PointValue further down.
        _paperSize = String.Empty 'Clear value
        ' RewardTab is always removed and is added back only when reward points are enabled. This
        ' way the tab never appears twice and is absent when the feature is off. Add places it
        ' after the existing tabs.
        MainTabs.TabPages.Remove(RewardTab)
        If My.Forms.DashboardForm.RewardPointsEnabled Then
            MainTabs.TabPages.Add(RewardTab)
            ' Spent points are read only for a registered client. PointsUsed goes into
            ' _creditAdjustment, which RedeemPointsBox shows after ShowRedeemablePoints has run
            ' for the account.
            If Not _accountId = String.Empty Then

                Sql = "Select PointsUsed, PointValue from SpentPoints where InvTranId = @Id"
                Dim SelCmd_pos = New SqlCeCommand(Sql, _sqlConnection)
                With SelCmd_pos
                    .Parameters.AddWithValue("@Id", CachedInvId)
                End With
                invoiceReader = SelCmd_pos.ExecuteReader()
                If invoiceReader.Read Then

                    If Not invoiceReader("PointsUsed") Is DBNull.Value Then
                        _creditAdjustment = invoiceReader("PointsUsed").ToString()
                    End If
                    If Not invoiceReader("PointValue") Is DBNull.Value Then
                        _paperSize = invoiceReader("PointValue").ToString()
                    End If
                End If
                invoiceReader.Close()
                ShowRedeemablePoints(_accountId)
                RedeemPointsBox.Text = _creditAdjustment

            End If

        End If

        ' Sum without GROUP BY always returns one row, and that row is null when no debit notes
        ' reference the invoice. The null check then leaves _debitNotesTotal at its current value.
        Sql = "Select Sum(TotalAmount) as Expr1 from DebitNotes where InvoiceId = @Id"
        Dim SelCmd_DebitNotes = New SqlCeCommand(Sql, _sqlConnection)
        With SelCmd_DebitNotes
            .Parameters.AddWithValue("@Id", CachedInvId)
        End With
        invoiceReader = SelCmd_DebitNotes.ExecuteReader()
        If invoiceReader.Read Then
            If Not invoiceReader("Expr1") Is DBNull.Value Then
                _debitNotesTotal = CDec(Val(invoiceReader("Expr1")))
            End If
        End If
        invoiceReader.Close()

        ' Same pattern as the debit notes. When no credit notes exist, the null sum leaves
        ' _creditNotesTotal untouched.
        Sql = "Select Sum(TotalAmount) as Expr1 from CreditNotes where InvoiceId = @Id"
        Dim SelCmd_CreditNotes = New SqlCeCommand(Sql, _sqlConnection)
        With SelCmd_CreditNotes
            .Parameters.AddWithValue("@Id", CachedInvId)
        End With
        invoiceReader = SelCmd_CreditNotes.ExecuteReader()
        If invoiceReader.Read Then
            If Not invoiceReader("Expr1") Is DBNull.Value Then
                _creditNotesTotal = CDec(Val(invoiceReader("Expr1")))
            End If
        End If
        invoiceReader.Close()

        ' Only the first ProductPurchaseExtras row for the invoice is read. Its non-null columns
        ' are copied into the form's Shipping* members.
        Sql = "Select * from ProductPurchaseExtras where InvoiceId = @Id"
        Dim SelCmd_pe = New SqlCeCommand(Sql, _sqlConnection)
        With SelCmd_pe
            .Parameters.AddWithValue("@Id", CachedInvId)
        End With
        invoiceReader = SelCmd_pe.ExecuteReader()
        If invoiceReader.Read Then
            If Not invoiceReader("DeliveryNoteNo") Is DBNull.Value Then
                ShippingReferenceNo = invoiceReader("DeliveryNoteNo").ToString()
            End If
            If Not invoiceReader("VehicleNo") Is DBNull.Value Then
                ShippingVehicleNo = invoiceReader("VehicleNo").ToString()
            End If
            If Not invoiceReader("Shipping") Is DBNull.Value Then
                ShippingMethod = invoiceReader("Shipping").ToString()
            End If
            If Not invoiceReader("Transporter") Is DBNull.Value Then
                ShippingTransporter = invoiceReader("Transporter").ToString()
            End If
            If Not invoiceReader("TransporterGSTIN") Is DBNull.Value Then
                ShippingTransporterGstin = invoiceReader("TransporterGSTIN").ToString()
            End If
            If Not invoiceReader("Misc") Is DBNull.Value Then
                ShippingMisc = invoiceReader("Misc").ToString()
            End If

        End If
        invoiceReader.Close()

        ' Only ShippingRegister rows with DocType "INVOICE" and this invoice's id match. The first
        ' such row fills the shipping name and address members.
        Sql = "Select * from ShippingRegister where DocType = @DocType and DocId = @Id"
        Dim SelCmd_ShipReg = New SqlCeCommand(Sql, _sqlConnection)
        With SelCmd_ShipReg
            .Parameters.AddWithValue("Id", CachedInvId)
            .Parameters.AddWithValue("DocType", "INVOICE")
        End With
        invoiceReader = SelCmd_ShipReg.ExecuteReader()
        If invoiceReader.Read Then
            If Not invoiceReader("ClientName") Is DBNull.Value Then
                ShippingName = invoiceReader("ClientName").ToString()
            End If
            If Not invoiceReader("Address") Is DBNull.Value Then
                ShippingAddress = invoiceReader("Address").ToString()
            End If
            If Not invoiceReader("City") Is DBNull.Value Then
                ShippingCity = invoiceReader("City").ToString()
            End If
            If Not invoiceReader("State") Is DBNull.Value Then
                ShippingState = invoiceReader("State").ToString()
            End If
            If Not invoiceReader("PIN") Is DBNull.Value Then
                ShippingPinCode = invoiceReader("PIN").ToString()
            End If
            If Not invoiceReader("ContactNo") Is DBNull.Value Then
                ShippingContactNo = invoiceReader("ContactNo").ToString()
            End If

        End If
        invoiceReader.Close()
        ' Whether ShippingName is empty decides the link text. A saved name shows "Shipping Added"
        ' and rebuilds the tooltip; otherwise the link prompts the user to add shipping.
        If Not ShippingName = String.Empty Then
            ShippingLink.Text = "Shipping Added"
            RefreshShippingTooltip()
        Else
            ShippingLink.Text = "Add Shipping"
            ItemHints.SetToolTip(ShippingLink, "Click here to add shipping address")
        End If

        'Load payments
        Dim PaymentDataTable As New DataTable
        Sql = "Select * from PaymentRegister where InvoiceTranId = @Id"
        ' Payments are filled into a DataTable through their own connection, while _sqlConnection
        ' is still open. The Using blocks dispose the connection, the command and the adapter.
        Using PaymentConn As New SqlCeConnection(_connectionString)
            Using SelCmd As New SqlCeCommand(Sql, PaymentConn)
                With SelCmd
                    .Parameters.AddWithValue("Id", CachedInvId)
                End With
                Using SelCmd_Payment = New SqlCeDataAdapter(SelCmd)
                    SelCmd_Payment.Fill(PaymentDataTable)
                End Using
            End Using
        End Using
        ' i counts payment rows. Row 1 fills the primary payment controls and row 2 fills the
        ' second-payment controls. Every row, including later ones, adds to _advancePaid. With no
        ' ORDER BY, which row comes first depends on the order the query returns.
        Dim i As Integer = 1
        For Each PaymentRow As DataRow In PaymentDataTable.Rows
            ' DBNull.ToString gives an empty string, and Val of that is 0, so a null Amount adds
            ' nothing.
            _advancePaid += Val(PaymentRow("Amount").ToString())
            If i = 1 Then
                PayDatePicker.Value = CDate(PaymentRow("TranDate"))
                If PaymentRow("PaymentMode") Is DBNull.Value = False Then
                    Dim PaymentMode As String
                    PaymentMode = PaymentRow("PaymentMode").ToString
                    ' A stored mode of "Card" is shown as "Card Payment" in the combo box. Any
                    ' other mode text is selected exactly as stored.
                    If PaymentMode = "Card" Then

                        PaymentModeComboBox.SelectedItem = "Card Payment"
                    Else

                        PaymentModeComboBox.SelectedItem = PaymentRow("PaymentMode").ToString
                    End If

                End If

                If PaymentRow("Amount") Is DBNull.Value = False Then

                    ' The first payment's row Id is kept in _clientName, and its amount is added
                    ' to _balanceAmount.
                    _clientName = PaymentRow("Id").ToString
                    InvoiceAmountPaidTextBox.Text = AppUtilities.FormatAmount(CDec(PaymentRow("Amount").ToString))
                    _balanceAmount += CDec(Val(PaymentRow("Amount")))

                End If

                If PaymentRow("PaymentRef") Is DBNull.Value = False Then

                    TransactionIdTextBox.Text = PaymentRow("PaymentRef").ToString
                End If


            End If
            If i = 2 Then
                SecondPayDatePicker.Value = CDate(PaymentRow("TranDate"))
                If PaymentRow("PaymentMode") Is DBNull.Value = False Then
                    Dim PaymentMode As String
                    PaymentMode = PaymentRow("PaymentMode").ToString
                    If PaymentMode = "Card" Then

                        SecondPaymentModeBox.SelectedItem = "Card Payment"
                    Else

                        SecondPaymentModeBox.SelectedItem = PaymentRow("PaymentMode").ToString
                    End If

                End If

                If PaymentRow("Amount") Is DBNull.Value = False Then

                    ' The second payment's row Id is kept in _clientMobile, and its amount is also
                    ' added to _balanceAmount.
                    _clientMobile = PaymentRow("Id").ToString
                    SecondAmountPaidBox.Text = AppUtilities.FormatAmount(CDec(PaymentRow("Amount").ToString))
                    _balanceAmount += CDec(Val(PaymentRow("Amount")))

                End If

                If PaymentRow("PaymentRef") Is DBNull.Value = False Then

                    SecondTranIdBox.Text = PaymentRow("PaymentRef").ToString
                End If
            End If

            i += 1
        Next
        ' _advancePaid ends up as all payments minus the two amounts read back from the boxes. For
        ' example, payments of 500, 300 and 200 sum to 1000; taking away 500 and 300 leaves 200.
        _advancePaid = _advancePaid - Val(InvoiceAmountPaidTextBox.Text)
        _advancePaid = _advancePaid - Val(SecondAmountPaidBox.Text)

        'Load Particulars
        Dim ParticularDataTable As DataTable
        ' Rows flagged as deleted are excluded. Ordering by Id makes the serial numbers follow the
        ' order in which the items were stored.
        Sql = "SELECT * from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 Order By Id ASC"
        ParticularDataTable = New DataTable
        Using ParticularConn As New SqlCeConnection(_connectionString)
            Using ParticularCmd As New SqlCeCommand(Sql, ParticularConn)
                With ParticularCmd
                    .Parameters.AddWithValue("@Id", CachedInvId)
                End With
                Using Particular_Adp As New SqlCeDataAdapter(ParticularCmd)
                    Particular_Adp.Fill(ParticularDataTable)
                End Using
            End Using
        End Using
        ' _sqlConnection is closed here; the item loop below touches only the filled DataTable.
        _sqlConnection.Close()
        Dim InvSr As Integer = 1
        Dim InvId As String = String.Empty
        Dim InvParticular As String = String.Empty
        Dim InvUnit As String = String.Empty
        Dim InvQty As String = String.Empty
        Dim InvSPrice As String = String.Empty
        Dim InvAmtAftDisc As String = String.Empty
        Dim InvDisc As String = String.Empty
        Dim InvSTPrice As String = String.Empty
        Dim InvCGSTPrice As String = String.Empty
        Dim InvSGSTPrice As String = String.Empty
        Dim InvIGSTPrice As String = String.Empty
        Dim InvDesc As String = String.Empty
        Dim InvDescFull As String = String.Empty
        Dim InvImeiNo As String = String.Empty
        Dim InvMrp As String = String.Empty
        Dim InvExpDate As String = String.Empty
        Dim InvCessRate As String = String.Empty
        Dim InvUIUnit As String = String.Empty
        Dim InvUIQty As String = String.Empty
        Dim HasImeiNo As Boolean
        Dim AmountAfterDisc As Decimal
        For Each ParticularRow As DataRow In ParticularDataTable.Rows
            ' The reset matters for InvExpDate, which is assigned only when ExpiryDate is
            ' non-null. Without it, an item with no expiry would inherit the previous item's date.
            InvId = String.Empty
            InvParticular = String.Empty
            InvUnit = String.Empty
            InvQty = String.Empty
            InvSPrice = String.Empty
            InvDisc = String.Empty
            InvSTPrice = String.Empty
            InvCGSTPrice = String.Empty
            InvSGSTPrice = String.Empty
            InvIGSTPrice = String.Empty
            InvDesc = String.Empty
            InvDescFull = String.Empty
            InvImeiNo = String.Empty
            InvMrp = String.Empty
            InvExpDate = String.Empty
            InvCessRate = String.Empty
            InvUIUnit = String.Empty
            InvUIQty = String.Empty

            ' ToString on DBNull gives an empty string, so null columns arrive here as "".
            InvId = CStr(ParticularRow("ItemId").ToString)
            InvParticular = CStr(ParticularRow("ItemName").ToString)
            InvUnit = CStr(ParticularRow("Unit").ToString)
            InvQty = CStr(ParticularRow("Qty").ToString)
            InvSPrice = CStr(ParticularRow("SalePrice").ToString)
            InvDisc = CStr(ParticularRow("Discount").ToString)
            InvSTPrice = CStr(ParticularRow("Amount").ToString)
            InvCGSTPrice = CStr(ParticularRow("CGSTRate").ToString)
            InvSGSTPrice = CStr(ParticularRow("SGSTRate").ToString)
            InvIGSTPrice = CStr(ParticularRow("IGSTRate").ToString)
            InvDesc = CStr(ParticularRow("Description").ToString)
            InvImeiNo = CStr(ParticularRow("SerialNo").ToString)
            InvMrp = CStr(ParticularRow("MRP").ToString)
            InvCessRate = CStr(ParticularRow("CessRate").ToString)
            InvUIUnit = CStr(ParticularRow("UIUoM").ToString)
            InvUIQty = CStr(ParticularRow("UIQty").ToString)
            ' The display unit and quantity fall back to the stored Unit and Qty when UIUoM or
            ' UIQty is null or empty.
            If ParticularRow("UIUoM") Is DBNull.Value Then
                InvUIUnit = InvUnit
            Else
                If ParticularRow("UIUoM").ToString = "" Then
                    InvUIUnit = InvUnit
                End If
            End If
            If ParticularRow("UIQty") Is DBNull.Value Then
                InvUIQty = InvQty
            Else
                If ParticularRow("UIQty").ToString = "" Then
                    InvUIQty = InvQty
                End If
            End If

            If Not ParticularRow("ExpiryDate") Is DBNull.Value Then
                InvExpDate = ParticularRow("ExpiryDate").ToString
            End If


            ' With no description, the display text is the item name alone. With
            ' Defaults.ShowBarcode on, the description is always appended on a new line. Otherwise
            ' it is appended only when IsPrintDescEnabled is true for the item.
            If InvDesc = "" Then
                InvDescFull = InvParticular
            Else
                If Defaults.ShowBarcode = True Then
                    InvDescFull = InvParticular & Environment.NewLine & InvDesc
                Else
                    If Not AppUtilities.IsPrintDescEnabled(InvId) = True Then
                        InvDescFull = InvParticular
                    Else
                        InvDescFull = InvParticular & Environment.NewLine & InvDesc
                    End If
                End If
            End If
            HasImeiNo = False
            ' A serial number is appended on its own line, prefixed with _serialLabel, when the
            ' item has one and serial printing is enabled for it. HasImeiNo records that this line
            ' was added.
            If Not InvImeiNo = "" Then
                If AppUtilities.IsPrintSerialEnabled(InvId) = True Then
                    HasImeiNo = True
                    InvDescFull = InvDescFull & Environment.NewLine & _serialLabel & InvImeiNo
                End If
            End If

            'Check if expiry date is enabled in settings and for the product
            If Defaults.ShowUnitColumn = True AndAlso Not InvExpDate = String.Empty Then
                ' When a serial line was added, the expiry date goes on that same line; otherwise
                ' it starts a new line. Either way it is formatted as dd/MMM/yyyy.
                If AppUtilities.IsPrintExpiryEnabled(InvId) = True Then
                    If HasImeiNo Then
                        InvDescFull = InvDescFull & " Expiry Date : " & Format(CDate(InvExpDate), "dd/MMM/yyyy")
                    Else
                        InvDescFull = InvDescFull & Environment.NewLine & "Expiry Date : " & Format(CDate(InvExpDate), "dd/MMM/yyyy")
                    End If

                End If
            End If

            'Round off amount after discount
            If Not InvDisc = String.Empty Then
                ' The discount is a percentage of the sale price. Price 200 with discount 10 gives
                ' 20 off, so 180, rounded to two decimals. An empty or zero discount keeps the
                ' sale price as it is.
                If Not Val(InvDisc) = 0 Then
                    AmountAfterDisc = Val(InvSPrice) * Val(InvDisc) / 100
                    AmountAfterDisc = Val(InvSPrice) - AmountAfterDisc
                    InvAmtAftDisc = Math.Round(AmountAfterDisc, 2)
                Else
                    InvAmtAftDisc = InvSPrice
                End If
            Else
                InvAmtAftDisc = InvSPrice
            End If
            ' The argument order must match ItemsTable's column order. InvSr is the 1-based serial
            ' number, and CInt and CDec need numeric ItemId and SalePrice text.
            ItemsTable.Rows.Add(InvSr, CInt(InvId), InvParticular, InvUnit, InvQty,
                                    CDec(InvSPrice), InvSTPrice, InvCGSTPrice,
                                    InvSGSTPrice, InvIGSTPrice, InvDisc, InvDesc,
                                    InvDescFull, InvImeiNo, CDec(InvAmtAftDisc),
                                    Val(InvMrp), InvExpDate, InvCessRate, 0, InvUIUnit, InvUIQty)

            InvSr += 1
        Next ParticularRow
        ' Once the grid is bound, the hold buttons are disabled and _isActive is set False for the
        ' loaded invoice, while the payment-history button is enabled.
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        ApplyTaxLayout()
        HoldButton.Enabled = False
        SearchHoldButton.Enabled = False
        _isActive = False
        PaymentHistoryButton.Enabled = True
    End Sub 'GET INVOICE DETAILS FUNCTION
    ''' <summary>
    ''' The label is shown only for "UNPAID" or "PAID"; any other status leaves it hidden. UNPAID
    ''' uses white on red and may switch to OVERDUE based on DueDatePicker. PAID uses white on
    ''' green.
    ''' </summary>
    Private Sub ShowPaymentStatus(ByVal InvoiceStatus As String) 'DISPLAY INVOICE STATUS AND COLOR - FUNCTION
        'LABEL FORMAT
        DocumentStatusLabel.Visible = False
        Select Case InvoiceStatus
            Case "UNPAID"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "UNPAID"
                ' The check counts whole days between today's date and the due date. An
                ' invoice due today gives 0 and already shows OVERDUE. A due date tomorrow gives a
                ' negative value and stays UNPAID.
                If (Now.Date - DueDatePicker.Value.Date).Days >= 0 Then
                    DocumentStatusLabel.Text = "OVERDUE"

                End If
                DocumentStatusLabel.BackColor = Color.Red
                DocumentStatusLabel.ForeColor = Color.White


            Case "PAID"
                DocumentStatusLabel.Visible = True
                DocumentStatusLabel.Text = "PAID"
                DocumentStatusLabel.BackColor = Color.Green
                DocumentStatusLabel.ForeColor = Color.White
        End Select
    End Sub 'DISPLAY INVOICE STATUS AND COLOR - FUNCTION
#End Region

    ''' <summary>
    ''' The box accepts digits, control keys and one dot. A digit is refused when the caret is after
    ''' the dot and two decimals already exist. For "12.34", the length 5 minus dot index 2 gives 3,
    ''' so the digit is blocked, while typing before the dot is still allowed. Char.IsNumber also
    ''' accepts non-ASCII numerals.
    ''' </summary>
    Private Sub ProductDiscountTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso Not e.KeyChar = "." Then   'this For accepting only numbers and decimal in textbox
            e.Handled = True
            Exit Sub
        End If
        If (ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If ProductDiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) _
                    AndAlso ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") AndAlso ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".") = 3 Then 'Only 2 digits after the decimal
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' On leaving the box, a non-blank reference is trimmed and uppercased. A text that is only
    ''' spaces is left as it is.
    ''' </summary>
    Private Sub ReferenceNoLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferenceTextBox.Leave
        If Not Trim(ReferenceTextBox.Text) = "" Then
            ReferenceTextBox.Text = Trim(ReferenceTextBox.Text).ToUpper
        End If
    End Sub
    ''' <summary>
    ''' Applies the same rules as the discount box to the amount paid: digits, control keys, a
    ''' single dot and at most two decimals.
    ''' </summary>
    Private Sub PaymentAmountKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles InvoiceAmountPaidTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso Not e.KeyChar = "." Then   'this For accepting only numbers and decimal in textbox
            e.Handled = True
            Exit Sub
        End If
        If (InvoiceAmountPaidTextBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        If InvoiceAmountPaidTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) _
                    AndAlso InvoiceAmountPaidTextBox.SelectionStart > InvoiceAmountPaidTextBox.Text.IndexOf(".") AndAlso InvoiceAmountPaidTextBox.Text.Length - InvoiceAmountPaidTextBox.Text.IndexOf(".") = 3 Then 'Only 2 digits after the decimal
            e.Handled = True
        End If
    End Sub
End Class
