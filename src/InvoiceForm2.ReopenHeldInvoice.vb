' Reopens a held invoice in the form and also handles a set of smaller form events.
' LoadHoldInvoice reads one HoldDocuments row and its HoldParticulars rows. It writes them into
' the form controls, the shipping properties and ItemsTable, binds the grid, generates an invoice
' number for the loaded GST mode and applies the tax layout. It then calls DeleteHoldInvoice,
' which removes the held records in one transaction, so a held invoice can be reopened only once.
' The other members confirm a reset, open the area, shipping address, transport and hold-list
' dialogs, set the due date, show item history beside the sale price box, total the quantities
' after grid binding and redirect the Tab key. LoadHoldInvoice and DeleteHoldInvoice each open the
' shared _sqlConnection and close it before returning on the paths shown, so it must be closed
' when either is called.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class InvoiceForm2
    Inherits Form

#Region "Variables"

    'Database

    'Shipping

    Private _searchEdited As Boolean
#End Region

#Region "Load Document"
    'Load Hold
    Friend Sub LoadHoldInvoice(holdId As String)

        ' The form is reset before any held value is applied, so only fields present in the held
        ' row differ from a fresh invoice afterwards.
        ResetInvoice()
        ' The shared connection stays open through the header read and the item fill. It is closed
        ' on the not-found path below or after the item rows are loaded.
        _sqlConnection.Open()

        'Load Document
        Dim query As String = "Select * from HoldDocuments where Id = @Id"
        Dim cmd1 As New SqlCeCommand(query, _sqlConnection)
        cmd1.Parameters.AddWithValue("Id", holdId)
        Dim reader As SqlCeDataReader
        reader = cmd1.ExecuteReader

        ' Only the first matching row is used. If no row matches, the method closes everything and
        ' returns, leaving the form reset and deleting nothing.
        If reader.Read = True Then

            If reader("SoldBy") IsNot DBNull.Value Then
                SoldByComboBox.SelectedValue = reader("SoldBy").ToString
            End If

            'Load Invoice Type
            If reader("InvoiceType") IsNot DBNull.Value Then
                ' The handler is detached so that setting the index and GstMode does not run
                ' OnGstModeChanged while the document is half loaded. It is reattached right
                ' after.
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(reader("InvoiceType"))
                GstMode = reader("InvoiceType").ToString
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
            End If

            'Load Mobile No
            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = reader("MobileNo").ToString
            End If

            'Registered Client
            If reader("AccountId") IsNot DBNull.Value Then
                ' A non-null AccountId marks a registered client. The name goes into the combo box
                ' and the account balance is shown. Otherwise the client is treated as a guest and
                ' the name goes into the free-text box.
                ClientRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    ' OnClientChanged is detached while the client name is set, so the selection
                    ' change it causes does not trigger the normal client-change handling.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = reader("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ShowAccountBalance(reader("AccountId").ToString)
                End If
            Else
                'Manually entered Client
                GuestRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    ClientNameTextBox.Text = reader("ClientName").ToString
                End If
            End If

            'State Load
            If reader("ClientState") IsNot DBNull.Value Then
                StateComboBox.Text = reader("ClientState").ToString
                ' _autoRefresh is true only when the loaded state text equals Defaults.SmtpHost
                ' exactly, and false for any other state. It is left unchanged when ClientState is
                ' null.
                If Defaults.SmtpHost = StateComboBox.Text Then
                    _autoRefresh = True
                Else
                    _autoRefresh = False
                End If
            End If

            'Address
            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = reader("Address").ToString
            End If

            'Client GSTIN
            If reader("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = reader("ClientGSTIN").ToString
            End If

            'Delivery terms
            If reader("DeliveryTerms") IsNot DBNull.Value Then
                DeliveryTermsTextBox.Text = reader("DeliveryTerms").ToString
            End If

            'Remarks
            If reader("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString
            End If

            'Shipping amount
            If reader("ShippingAmt") IsNot DBNull.Value Then
                ' A non-null shipping amount turns the shipping checkbox on. The tax rate is read
                ' only when the amount is present.
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = reader("ShippingAmt").ToString
                'Shipping tax rate
                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxComboBox.Text = reader("ShippingTaxRate").ToString
                End If
            End If

            'document reference
            If reader("DocReference") IsNot DBNull.Value Then
                ReferenceCheckBox.Checked = True
                If reader("DocReferenceNo") IsNot DBNull.Value Then
                    ReferenceTextBox.Text = reader("DocReferenceNo").ToString
                End If
            End If

            'Shipping cess rate
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                ' _shippingCessRate falls back to Defaults.DefaultDiscount when the column is null
                ' or empty. A non-empty value left from an earlier load is kept when the column is
                ' null.
                _shippingCessRate = reader("ShippingCessRate").ToString
            End If
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If

            'DocLinkType
            If reader("DocLinkType") IsNot DBNull.Value Then
                ' DocLinkId is read only when a link type exists, so a held row with an id but no
                ' type leaves both untouched.
                DocLinkType = reader("DocLinkType").ToString
                If reader("DocLinkId") IsNot DBNull.Value Then
                    DocLinkId = reader("DocLinkId").ToString
                End If
            End If

            'transaction date
            If reader("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = reader("TranDate")
                ' The picker range is limited to 90 days before and 365 days after the saved
                ' transaction date, counted from the held date and not from today.
                DatePicker.MinDate = AppUtilities.AddDaysTo(reader("TranDate"), -90)
                DatePicker.MaxDate = AppUtilities.AddDaysTo(reader("TranDate"), 365)
            End If

            'Doc Discount Type
            If reader("DiscountType") IsNot DBNull.Value Then
                ApplyDiscountCheckBox.Checked = True
                ' Only one discount box is filled, chosen by DiscountType. Each box's TextChanged
                ' handler is detached while its text is set, so recalculation does not run on
                ' partially loaded data.
                If reader("DiscountType") = "PERCENTAGE" Then
                    If reader("DiscountVal") IsNot DBNull.Value Then
                        RemoveHandler DiscountAllTextBox.TextChanged, AddressOf OnPercentChanged
                        DiscountAllTextBox.Text = reader("DiscountVal")
                        AddHandler DiscountAllTextBox.TextChanged, AddressOf OnPercentChanged
                    End If
                End If

                If reader("DiscountType") = "AMOUNT" Then
                    If reader("DiscountVal") IsNot DBNull.Value Then
                        RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                        DiscountAllAmountTextBox.Text = reader("DiscountVal")
                        AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                    End If
                End If
            End If

            'Due Date
            If reader("DueDate") IsNot DBNull.Value Then
                DueDatePicker.Value = reader("DueDate")
            End If

            ' Every shipping property below is assigned on both branches, so a null column clears
            ' any value left from a previous document instead of keeping it.
            If reader("ShippingName") IsNot DBNull.Value Then
                ShippingName = reader("ShippingName").ToString
            Else
                ShippingName = String.Empty
            End If

            If reader("ShippingAddress") IsNot DBNull.Value Then
                ShippingAddress = reader("ShippingAddress").ToString
            Else
                ShippingAddress = String.Empty
            End If

            If reader("ShippingCity") IsNot DBNull.Value Then
                ShippingCity = reader("ShippingCity").ToString
            Else
                ShippingCity = String.Empty
            End If

            If reader("ShippingState") IsNot DBNull.Value Then
                ShippingState = reader("ShippingState").ToString
            Else
                ShippingState = String.Empty
            End If

            If reader("ShippingContactNo") IsNot DBNull.Value Then
                ShippingContactNo = reader("ShippingContactNo").ToString
            Else
                ShippingContactNo = String.Empty
            End If

            If reader("ShippingPinCode") IsNot DBNull.Value Then
                ShippingPinCode = reader("ShippingPinCode").ToString
            Else
                ShippingPinCode = String.Empty
            End If

            If reader("ShippingReferenceNo") IsNot DBNull.Value Then
                ShippingReferenceNo = reader("ShippingReferenceNo").ToString
            Else
                ShippingReferenceNo = String.Empty
            End If

            If reader("ShippingVehicleNo") IsNot DBNull.Value Then
                ShippingVehicleNo = reader("ShippingVehicleNo").ToString
            Else
                ShippingVehicleNo = String.Empty
            End If

            If reader("ShippingMethod") IsNot DBNull.Value Then
                ShippingMethod = reader("ShippingMethod").ToString
            Else
                ShippingMethod = String.Empty
            End If

            If reader("ShippingTransporter") IsNot DBNull.Value Then
                ShippingTransporter = reader("ShippingTransporter").ToString
            Else
                ShippingTransporter = String.Empty
            End If

            If reader("ShippingTransporterGSTIN") IsNot DBNull.Value Then
                ShippingTransporterGstin = reader("ShippingTransporterGSTIN").ToString
            Else
                ShippingTransporterGstin = String.Empty
            End If

            If reader("ShippingMisc") IsNot DBNull.Value Then
                ShippingMisc = reader("ShippingMisc").ToString
            Else
                ShippingMisc = String.Empty
            End If

        Else
            ' Not-found path: both the reader and the shared connection are closed before leaving,
            ' so a later call can open the connection again.
            reader.Close()
            _sqlConnection.Close()

            Exit Sub
        End If

        reader.Close()

        query = "SELECT * from HoldParticulars where HoldTranId = @Id Order By Id ASC"

        Dim particulars As New DataTable
        ' Item rows are filled through a separate connection built from _connectionString. The
        ' Using blocks close it, and the shared connection is closed just after.
        Using CeCon1 As New SqlCeConnection(_connectionString)
            Using Cmd2 As New SqlCeCommand(query, CeCon1)
                Cmd2.Parameters.AddWithValue("@Id", holdId)
                Using sda As New SqlCeDataAdapter(Cmd2)
                    sda.Fill(particulars)
                End Using

            End Using
        End Using

        _sqlConnection.Close()

        Dim index As Integer = 1
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim discountedPrice As String = String.Empty
        Dim discount As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim description As String = String.Empty
        Dim displayText As String = String.Empty
        Dim serials As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim expiryDate As String = String.Empty
        Dim uiUom As String = String.Empty
        Dim uiQty As String = String.Empty

        For Each row As DataRow In particulars.Rows

            ' Every per-row variable is cleared first. Several are assigned only under a
            ' condition, such as the GST rates and the expiry date, and would otherwise carry the
            ' previous row's value.
            itemId = String.Empty
            itemName = String.Empty
            unit = String.Empty
            qty = String.Empty
            salePrice = String.Empty
            discount = String.Empty
            amount = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            description = String.Empty
            displayText = String.Empty
            serials = String.Empty
            mrp = String.Empty
            cessRate = String.Empty
            expiryDate = String.Empty
            uiUom = String.Empty
            uiQty = String.Empty

            itemId = row("ItemId").ToString
            itemName = row("ItemName").ToString
            unit = row("Unit").ToString
            qty = row("Qty").ToString
            salePrice = row("SalePrice").ToString
            discount = row("Discount").ToString
            amount = row("Amount").ToString
            If row("CGSTRate") IsNot DBNull.Value Then
                cgstRate = row("CGSTRate").ToString
            End If
            If row("SGSTRate") IsNot DBNull.Value Then
                sgstRate = row("SGSTRate").ToString
            End If
            If row("IGSTRate") IsNot DBNull.Value Then
                igstRate = row("IGSTRate").ToString
            End If

            ' When a Non GST held item has no CGST rate stored, the rates are looked up by product
            ' name. Index 0 goes to CGST, 1 to SGST and 2 to IGST. Val converts each to a number
            ' before it is stored back as text.
            If cgstRate = "" And GstMode = "Non GST" Then
                Dim taxRates() As String = BillingData.GetProductTaxRatesByName(row("ItemName").ToString)
                igstRate = Val(taxRates(2))
                sgstRate = Val(taxRates(1))
                cgstRate = Val(taxRates(0))
            End If

            description = row("Description").ToString

            serials = row("SerialNo").ToString
            mrp = row("MRP").ToString

            cessRate = row("CessRate").ToString

            uiUom = row("UIUoM").ToString
            uiQty = row("UIQty").ToString
            ' The display unit and quantity fall back to the stock unit and quantity when their
            ' columns are null or empty. For example, an empty UIQty with Qty "5" gives uiQty "5".
            If row("UIUoM") Is DBNull.Value Then
                uiUom = unit
            Else
                If row("UIUoM").ToString = "" Then
                    uiUom = unit
                End If
            End If
            If row("UIQty") Is DBNull.Value Then
                uiQty = qty
            Else
                If row("UIQty").ToString = "" Then
                    uiQty = qty
                End If
            End If

            If row("ExpiryDate") IsNot DBNull.Value Then
                expiryDate = row("ExpiryDate").ToString
            End If

            ' The description is added under the item name when Defaults.ShowBarcode is on, or
            ' else when description printing is enabled for that item. An empty description always
            ' leaves just the name.
            If description = "" Then
                displayText = itemName
            Else
                If Defaults.ShowBarcode = True Then
                    displayText = itemName + Environment.NewLine + description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                        displayText = itemName
                    Else
                        displayText = itemName + Environment.NewLine + description
                    End If
                End If
            End If

            Dim serialShown As Boolean = False
            ' Serials are appended on a new line after _serialLabel only when serial printing is
            ' enabled for the item. serialShown records this for the expiry text below.
            If serials <> "" Then

                If AppUtilities.IsPrintSerialEnabled(itemId) = True Then
                    serialShown = True
                    displayText = displayText + Environment.NewLine + _serialLabel + serials
                End If
            End If

            'expiry date
            If Defaults.ShowUnitColumn = True Then
                ' The expiry is added only when Defaults.ShowUnitColumn is on, a date exists and
                ' expiry printing is enabled for the item. It follows the serials on the same
                ' line, or starts a new line when no serials were shown, formatted as
                ' day/abbreviated month/four-digit year.
                If Not expiryDate = String.Empty Then
                    If AppUtilities.IsPrintExpiryEnabled(itemId) = True Then
                        If serialShown = True Then
                            displayText = displayText + " Expiry Date : " + Format(CDate(expiryDate), "dd/MMM/yyyy")
                        Else
                            displayText = displayText + Environment.NewLine + "Expiry Date : " + Format(CDate(expiryDate), "dd/MMM/yyyy")
                        End If
                    End If
                End If
            End If

            ' The discounted price is the sale price minus a percentage, rounded to two places.
            ' For example, a price of 200 with a 10 discount gives 200 * 10 / 100 = 20 and then
            ' 200 - 20 = 180. An empty or zero discount keeps the sale price.
            If discount = String.Empty OrElse Val(discount) = 0.00 Then
                discountedPrice = salePrice
            Else
                Dim discountedSalePrice As Decimal = Val(salePrice) * Val(discount) / 100
                discountedSalePrice = Val(salePrice) - discountedSalePrice
                discountedPrice = Decimal.Round(discountedSalePrice, 2)
            End If

            ' Values are added by position, so their order must match ItemsTable's columns. The
            ' running index numbers the rows from 1, the item id and the prices are converted to
            ' numbers, and a literal 0 fills the column after cessRate.
            ItemsTable.Rows.Add(index, CInt(itemId), itemName, unit, qty, CDec(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayText, serials, CDec(discountedPrice), Val(mrp), expiryDate, cessRate, 0, uiUom, uiQty)

            index = index + 1

        Next

        ' Binding raises DataBindingComplete, which recomputes the total quantity label through
        ' OnGridBindingComplete.
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()

        ' The invoice number is generated only after GstMode has been set from the held row, so
        ' the number follows the loaded invoice type.
        GenerateInvoiceNumber(GstMode)

        ApplyTaxLayout()

        ' The held records are deleted only after the whole invoice is in the form and the shared
        ' connection has been closed, which DeleteHoldInvoice needs before it opens the
        ' connection.
        DeleteHoldInvoice(holdId)

    End Sub

    'Delete Items from Hold list
    Private Sub DeleteHoldInvoice(holdId As String)

        _sqlConnection.Open()

        ' Both deletes share one transaction, so the header and its item rows are removed together
        ' or, on an error, rolled back together.
        Dim trans As SqlCeTransaction = _sqlConnection.BeginTransaction

        'Delete from HoldDocuments
        '------------------------------------------------
        Using cmd As New SqlCeCommand

            With cmd
                .Transaction = trans
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                .CommandText = "Delete from HoldDocuments where Id = @Id"
                .Parameters.AddWithValue("@Id", holdId)
                ' On failure the delete is rolled back, the connection is closed, a message is
                ' shown and the error is logged. The method then returns before the item delete
                ' and the commit.
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()

                    Catch ex1 As Exception
                        ' This path runs when even the rollback throws. The rollback error is
                        ' logged and the connection is closed before the message and the exit.
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Hold Delete RB")
                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Delete")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete From Particulars
        Using cmd1 As New SqlCeCommand

            With cmd1

                .Transaction = trans
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                ' Item rows are matched on HoldTranId, the same id that identified the header row
                ' above.
                .CommandText = "Delete from HoldParticulars where HoldTranId = @Id"
                .Parameters.AddWithValue("@Id", holdId)

                Try
                    .ExecuteNonQuery()

                Catch ex As Exception

                    Try
                        trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Hold Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Hold Delete 2")
                    Exit Sub

                End Try

            End With

        End Using

        ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database file at
        ' once instead of deferring it.
        trans.Commit(CommitMode.Immediate)

        If _sqlConnection.State = ConnectionState.Open Then
            _sqlConnection.Close()
        End If

    End Sub

#End Region

    'Reset
    Private Sub ConfirmAndResetTransaction(sender As Object, e As EventArgs) Handles CancelButton.Click

        ' The second button, No, is the default, so pressing Enter on the prompt keeps the current
        ' transaction.
        If MessageBox.Show("Are you sure to reset the current transaction?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
  DialogResult.No Then

            Exit Sub
        End If

        ResetInvoice()

    End Sub

    'Open held invoices
    Private Sub SearchHoldButton_Click(sender As Object, e As EventArgs) Handles SearchHoldButton.Click

        ' The hold list is shown with this form as its owner, and only when it is not already
        ' visible, so repeated clicks do not show it again.
        If (HoldInvoicesForm.Visible = False) Then
            HoldInvoicesForm.Show(Me)
        End If

    End Sub

    'invoice link
    Private Sub AreaCalculatorLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked

        ' Nothing opens unless ItemTextBox has non-blank text. That text is passed on through
        ' DashboardForm.DocumentType.
        If Not Trim(Me.ItemTextBox.Text) = "" Then
            DashboardForm.DocumentType = Trim(ItemTextBox.Text)
            ' Both DashboardForm fields are set before the modal area calculator opens.
            DashboardForm.DocumentNumber = "Invoice"
            Dim areaForm As New AreaCalculatorForm
            areaForm.ShowDialog(Me)
        End If

    End Sub

#Region "Run Time Form Filling"

    Friend Sub UpdateAreaAndDimension(ThickLength As String, ThickWidth As String, ThickQty As String, showDimension As Boolean)

        ' Nothing changes unless both length and width are non-blank. The quantity is length ×
        ' width × count, rounded to two places, so 2.5, 4 and 3 give 30. A blank or non-numeric
        ' count becomes 0 through Val.
        If Not Trim(ThickLength) = "" And Not Trim(ThickWidth) = "" Then

            Me.QuantityTextBox.Text = AppUtilities.FormatAmount(Math.Round(Val(ThickLength) * Val(ThickWidth) * Val(ThickQty), 2))

            If showDimension = True Then

                ' The unit word in the description follows the selected unit: feet for SQF, yards
                ' for SQY and metres for SQM. Other units show the bare numbers.
                Select Case UomComboBox.Text
                    Case "SQF"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + ThickLength + " FT x " + ThickWidth + " FT" + "   Quantity : " + ThickQty
                    Case "SQY"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + ThickLength + " YARD x " + ThickWidth + " YARD" + "   Quantity : " + ThickQty
                    Case "SQM"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + ThickLength + " METRE x " + ThickWidth + " METRE" + "   Quantity : " + ThickQty
                    Case Else
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + ThickLength + " x " + ThickWidth + "   Quantity : " + ThickQty
                End Select

            Else

                ' When showDimension is false, any earlier dimension text is cleared from the
                ' description.
                ProductDescriptionTextBox.Text = ""
            End If

            Me.QuantityTextBox.Focus()
        End If

    End Sub
#End Region

    'shipping
    Private Sub EditShippingAddress(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ShippingLink.LinkClicked

        Dim addressForm As New ShippingAddressForm

        ' The dialog is seeded with the current shipping address. Values are copied back only when
        ' it returns OK, so cancelling keeps the previous address.
        addressForm._savedName = ShippingName
        addressForm._savedAddress = ShippingAddress
        addressForm._savedCity = ShippingCity
        addressForm._savedState = ShippingState
        addressForm._savedPin = ShippingPinCode
        addressForm._savedContact = ShippingContactNo

        If ClientRadioButton.Checked = True Then
            Dim clientId As String = String.Empty

            ' A client id is passed only for registered clients. It is looked up from the trimmed
            ' client name and mobile number.
            clientId = FindClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text))

            addressForm._clientId = clientId

        End If

        If addressForm.ShowDialog = DialogResult.OK Then
            ShippingName = addressForm._savedName
            ShippingAddress = addressForm._savedAddress
            ShippingCity = addressForm._savedCity
            ShippingState = addressForm._savedState
            ShippingPinCode = addressForm._savedPin
            ShippingContactNo = addressForm._savedContact
        End If

        ' The link text and tooltip follow whether a shipping name exists. This runs after the
        ' dialog whatever its result.
        If ShippingName <> String.Empty Then
            ShippingLink.Text = "Shipping Added"
            RefreshShippingTooltip()
        Else
            ShippingLink.Text = "Add Shipping"
            ItemHints.SetToolTip(Me.ShippingLink, "Click here to add shipping address")
        End If

    End Sub

    'add tooltip to shipping address
    Private Sub RefreshShippingTooltip()
        ' The name and address lines are always present. City, state, PIN and contact are added
        ' only when non-empty.
        Dim tooltipText As String = "Name : " + ShippingName
        tooltipText = tooltipText + Environment.NewLine + "Address : " + ShippingAddress
        If ShippingCity <> String.Empty Then
            tooltipText = tooltipText + Environment.NewLine + "City : " + ShippingCity
        End If
        If ShippingState <> String.Empty Then
            tooltipText = tooltipText + Environment.NewLine + "State : " + ShippingState
        End If
        If ShippingPinCode <> String.Empty Then
            tooltipText = tooltipText + Environment.NewLine + "PIN : " + ShippingPinCode
        End If
        If ShippingContactNo <> String.Empty Then
            tooltipText = tooltipText + Environment.NewLine + "Contact No : " + ShippingContactNo
        End If
        ItemHints.SetToolTip(Me.ShippingLink, tooltipText)
    End Sub

    'client view
    Private Sub CreditPeriodLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CreditPeriodLink.LinkClicked

        ' The item text and "Invoice" are stored in DashboardForm fields before the modal
        ' SalePriceForm opens. Focus moves to the due date once it closes.
        DashboardForm.DocumentType = Trim(ItemTextBox.Text)
        DashboardForm.DocumentNumber = "Invoice"
        Dim clientView As New SalePriceForm
        clientView.ShowDialog(Me)
        Me.DueDatePicker.Focus()

    End Sub

    'add days to doc date
    Friend Sub SetDueDateFromDays(days As String)

        ' The due date is counted from the document date, not from today. For example, "30" gives
        ' 30 days later, while blank or non-numeric text becomes 0 and gives the same date.
        DueDatePicker.Value = DatePicker.Value.AddDays(Val(days))
        DueDatePicker.Focus()

    End Sub

    Private Sub MarkItemTaxListClosed(sender As Object, e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        ' The flag is set each time the list closes and is not cleared in this method.
        _skipItemTaxEnter = True
    End Sub

    Private Sub MarkCessListClosed(sender As Object, e As EventArgs) Handles CessComboBox.DropDownClosed
        _skipCessEnter = True
    End Sub

    Private Sub OnGridBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles ItemsGrid.DataBindingComplete
        UpdateTotalQuantity()
    End Sub

    Private Sub UpdateTotalQuantity()

        Dim totalQty As Decimal = 0

        ' The total sums the UIQty display quantity, not Qty. Val turns non-numeric text into 0.
        For Each row As DataRow In Me.ItemsTable.Rows
            totalQty = totalQty + Val(row("UIQty"))
        Next

        ' Whole totals show no decimals and others show two, both with Indian digit grouping, so
        ' 125000 gives "1,25,000" and 12.5 gives "12.50".
        If totalQty = CInt(totalQty) Then
            TotalQuantityLabel.Text = totalQty.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        Else
            TotalQuantityLabel.Text = totalQty.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If

    End Sub

    'Shipping Doc
    Private Sub OpenTransportDetails(sender As Object, e As EventArgs) Handles MoreOptionsButton.Click

        Dim transportForm As New ShippingInfoForm
        ' The transport dialog is seeded with the current shipping transport values and tagged as
        ' an invoice before it is shown modally.
        transportForm._documentType = "INVOICE"
        transportForm._deliveryNote = ShippingReferenceNo
        transportForm._vehicleNo = ShippingVehicleNo
        transportForm._shippingMethod = ShippingMethod
        transportForm._transporterName = ShippingTransporter
        transportForm._transporterGstin = ShippingTransporterGstin
        transportForm._miscellaneous = ShippingMisc

        transportForm.ShowDialog()

    End Sub

    Private Sub SearchItemsForClient(sender As Object, e As EventArgs) Handles SalePriceTextBox.Enter

        ' On entering the sale price box, this client's past sales of the typed item are shown, if
        ' any exist.
        If Not Trim(ItemTextBox.Text) = "" Then
            ShowSuggestions("SALEITEMCLIENT", FindClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text)), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
        End If

    End Sub

    Private Sub HideSuggestions(sender As Object, e As EventArgs) Handles SalePriceTextBox.Leave
        ' Leaving the price box always hides the history grid.
        TransactionsGrid.Visible = False
    End Sub

    'item history
    Private Sub ShowSuggestions(Tbl As String, clientId As String, productId As String)

        ' No history is shown when DashboardForm.ShowItemHistory is off or the typed item name
        ' does not match an existing product.
        If DashboardForm.ShowItemHistory = False Then
            Exit Sub
        End If

        If Not DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
            Exit Sub
        End If

        Dim dt As DataTable = BillingData.GetItemHistory(Tbl, productId, clientId)

        If dt.Rows.Count > 0 Then
            Me.TransactionsGrid.RowTemplate.Height = 19
            Me.TransactionsGrid.DataSource = dt
            ' The grid height fits every row, 19 pixels each plus 21 for the header, so 3 rows
            ' give 78. It is placed 24 pixels below FirstSignatureLabel.
            TransactionsGrid.Height = 19 * dt.Rows.Count + 21
            Me.TransactionsGrid.Location = New Point(Me.FirstSignatureLabel.Location.X, Me.FirstSignatureLabel.Location.Y + 24)
            Me.TransactionsGrid.Visible = True
            TransactionsGrid.ClearSelection()
        Else
            TransactionsGrid.Visible = False
        End If

    End Sub

    Private Sub SalePriceTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SalePriceTextBox.KeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then

            If Not Trim(ItemTextBox.Text) = "" Then

                ' Up or Down switches between this client's history and all sales of the item.
                ' _clientSaleItemsSource remembers which one is shown, and each press flips it.
                If _clientSaleItemsSource = "SALEITEM" Then

                    ShowSuggestions("SALEITEMCLIENT", FindClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text)), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _clientSaleItemsSource = "SALEITEMCLIENT"
                Else
                    ShowSuggestions("SALEITEM", String.Empty, BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _clientSaleItemsSource = "SALEITEM"
                End If

            End If

            ' The arrow key is marked handled whether or not the item box has text, so it never
            ' reaches the text box.
            e.Handled = True

        End If
    End Sub

    'Client GSTIN
    Private Sub ClientGstinTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ClientGstinTextBox.KeyDown

        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If

    End Sub

    Private Sub FocusFirstControlOnTab(sender As Object, e As PreviewKeyDownEventArgs) Handles ClientGstinTextBox.PreviewKeyDown

        If e.KeyCode = Keys.Tab Then
            ' Marking Tab as an input key stops the form from moving focus by tab order. Focus
            ' goes to CodeTextBox instead, and the KeyDown handler above then swallows the Tab.
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If

    End Sub

    'Party
    Private Sub FocusPartyOnTab(sender As Object, e As PreviewKeyDownEventArgs)

        ' This handler and the one below pair the same way: Tab is made an input key and
        ' redirected to SoldByComboBox, then marked handled in KeyDown.
        If e.KeyCode = Keys.Tab Then
            SoldByComboBox.Focus()
            e.IsInputKey = True
        End If

    End Sub

    Private Sub SuppressTabKeyInParty(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If

    End Sub

    'Remarks
    Private Sub RemarksTextBox_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles RemarksTextBox.PreviewKeyDown

        If e.KeyCode = Keys.Tab Then
            ' Tab from Remarks moves to PayDatePicker instead of the next control in tab order.
            ' The KeyDown handler below swallows the key.
            PayDatePicker.Focus()
            e.IsInputKey = True
        End If

    End Sub

    Private Sub RemarksTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RemarksTextBox.KeyDown

        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If

    End Sub

    'Contact
    Private Sub FocusMobileOnTab(sender As Object, e As PreviewKeyDownEventArgs)

        ' This pair redirects Tab to MobileTextBox and suppresses the key in KeyDown, like the
        ' party pair.
        If e.KeyCode = Keys.Tab Then
            MobileTextBox.Focus()
            e.IsInputKey = True
        End If

    End Sub

    Private Sub SuppressTabKeyInMobile(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If

    End Sub

    'State
    Private Sub FocusDueDateOnTab(sender As Object, e As PreviewKeyDownEventArgs) Handles StateComboBox.PreviewKeyDown

        ' Tab jumps to the due date only while the first invoice type is selected. For any other
        ' type, Tab follows the normal tab order.
        If TypeComboBox.SelectedIndex = 0 Then
            If e.KeyCode = Keys.Tab Then
                DueDatePicker.Focus()
                e.IsInputKey = True
            End If
        End If

    End Sub

End Class
