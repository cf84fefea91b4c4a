' Builds the informational parts of the invoice form: a one-line product summary, a client balance
' and credit line, discount and tax-inclusive price helpers, a full form reset, and the next
' invoice number for the selected invoice type. ShowProductInfo and ShowAccountBalance read the
' database and fill PriceInfoLabel and ClientInfoLabel. The _balanceShown flag links
' ShowAccountBalance to the two text-change handlers that hide a stale balance. ResetInvoice
' clears the form, picks the default invoice type and then calls GenerateInvoiceNumber, so the
' number series always follows the type just set. GenerateInvoiceNumber and InvoiceNumberExists
' both open the shared _sqlConnection themselves, so it must be closed when they are called.
Imports System.IO
Imports System.Globalization
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits Form

    ''' <summary>
    ''' Fills PriceInfoLabel for the chosen item and shows or hides ItemImageBox. The productId
    ''' parameter is used for the ProductMaster lookups and is then reused as the buffer for the
    ''' label text. Parts are joined by eight spaces in this order: last purchase price, last sale
    ''' price (client customers only), stock, minimum price, then location rack. If no ProductMaster
    ''' row is found or Type is null, itemType stays empty and the label stays hidden, because it
    ''' was hidden at the start.
    ''' </summary>
    Private Sub ShowProductInfo(ByVal productId As String, ByVal productName As String, ByVal productCode As String, ByVal lotNumber As String, ByVal minSalePrice As String, ByVal unitCode As String, ByVal unitQuantity As String)
        'v3.6.3.0
        PriceInfoLabel.Visible = False
        'v4.9
        LastMrp = String.Empty
        'V5.0

        Dim query As String

        ' The one reader variable is reassigned to the purchase query later on, so the product row
        ' must be fully read before that point.
        Dim reader As SqlCeDataReader
        Dim stockText As String = String.Empty
        Dim minPrice As String = minSalePrice
        Dim locationRack As String = String.Empty
        Dim itemType As String = String.Empty
        '4.3.0

        '6.8.3
        '3.8
        '5.7

        '6.9.9.2
        If My.Forms.DashboardForm.ShowItemImage = True Then
            ' Image columns are selected only when the dashboard shows images, because the image
            ' branch below reads ItemImageAvail and ItemImage only under the same flag.
            query = "Select Type, ItemImage, ItemImageAvail, LocationRack from ProductMaster where Id = @Id"
        Else
            query = "Select Type, LocationRack from ProductMaster where Id = @Id"
        End If

        '5.5
        Dim productCommand As New SqlCeCommand(query, _sqlConnection)
        ' The parameter name has no "@" prefix, but SQL Server Compact still binds it to @Id in
        ' the query text.
        productCommand.Parameters.AddWithValue("Id", productId)

        reader = productCommand.ExecuteReader()
        ' If no product row is found, ItemImageBox keeps whatever visibility it already had.
        If reader.Read() = True Then

            '8.4.9.6
            If Not reader("LocationRack") Is DBNull.Value Then
                locationRack = reader("LocationRack").ToString()
            End If

            If Not reader("Type") Is DBNull.Value Then
                itemType = reader("Type").ToString()
            End If

            ' Every path through this nested block that does not produce an image hides
            ' ItemImageBox, so an image from an earlier item never stays on screen.
            If My.Forms.DashboardForm.ShowItemImage = True Then
                If Not reader("ItemImageAvail") Is DBNull.Value Then
                    If CBool(reader("ItemImageAvail")) = True Then
                        '5.5
                        If Not reader("ItemImage") Is DBNull.Value Then
                            Dim imageBytes As Byte() = DirectCast(reader("ItemImage"), Byte())

                            If imageBytes IsNot Nothing Then
                                Using ms As New MemoryStream(imageBytes, 0, imageBytes.Length)
                                    ms.Write(imageBytes, 0, imageBytes.Length)

                                    ' The decoded image is copied into a new Bitmap so the picture
                                    ' box does not depend on the MemoryStream, which is disposed
                                    ' when the Using block ends.
                                    Dim bmp As New Bitmap(Image.FromStream(ms, True))
                                    '7.3
                                    Dim itemImage As Image = CType(bmp, Image)

                                    '5.5.3
                                    '5.7
                                    ItemImageBox.BackgroundImage = itemImage
                                    ItemImageBox.BackgroundImageLayout = ImageLayout.Stretch
                                    ItemImageBox.Visible = True
                                End Using
                            Else
                                ItemImageBox.Visible = False
                            End If
                        Else
                            ItemImageBox.Visible = False
                        End If
                    Else
                        ItemImageBox.Visible = False
                    End If
                Else
                    ItemImageBox.Visible = False
                End If
            Else
                ItemImageBox.Visible = False
            End If
        End If

        '5.5

        'v4.1.8
        Dim lastPurchasePrice As String = String.Empty

        '6.7
        '6.9.9.2
        If My.Forms.DashboardForm.ShowLastPurchasePrice = True Then
            ' TOP 1 with ORDER BY P.ID DESC returns the price from the most recent non-deleted
            ' purchase header. Deleted rows in either the header or the line table are excluded.
            query = "Select TOP 1 PP.PurchasePrice from ProductPurchases P, PurchaseParticulars PP where P.Id = PP.PurchaseTranId And PP.ProductId = @Id And P.Deleted = 0 And PP.Deleted = 0 ORDER BY P.ID DESC"
            Dim purchaseCommand As New SqlCeCommand(query, _sqlConnection)
            purchaseCommand.Parameters.AddWithValue("Id", productId)
            reader = purchaseCommand.ExecuteReader()
            If reader.Read() = True Then

                '8.4.9.6
                If Not reader("PurchasePrice") Is DBNull.Value Then
                    ' The en-IN culture groups digits in the Indian way, so 123456.7 is shown as
                    ' "1,23,456.70".
                    lastPurchasePrice = "" & Defaults.CurrencySymbol & " " & Val(reader("PurchasePrice")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If
        End If


        '4.5
        '5.2
        '3.6

        If itemType <> String.Empty Then
            ' Any type other than "Product" is treated as a service, which only gets the "Min.
            ' Service Charge" text.
            If itemType = "Product" Then
                '5.6
                stockText = BillingData.GetItemStockBalance(productId)

                ' The last sale price is looked up only for a registered client, using the trimmed
                ' client name and mobile number. Guest sales clear the buffer instead.
                If ClientRadioButton.Checked = True Then
                    '4.1.8
                    'v5.7
                    'v4.0
                    'v4.3
                    'v4.5
                    Dim lastSalePrice As String = DashboardQueries2.FindLastSalePrice(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text), productId)
                    ' The productId value has already been passed to FindLastSalePrice, so it can
                    ' now be cleared and reused for text.
                    productId = String.Empty
                    If lastSalePrice <> "" Then
                        '4.7.2
                        productId = "Last Sale Price:  " & Defaults.CurrencySymbol & " " & New Decimal(Val(lastSalePrice)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                Else
                    productId = String.Empty
                End If

                'v4.5
                '6.5
                If lastPurchasePrice <> String.Empty Then
                    If productId = String.Empty Then
                        productId = "Last Purchase Price: " & lastPurchasePrice
                    Else
                        ' The purchase price is put in front of any last sale price text that is
                        ' already in the buffer.
                        productId = "Last Purchase Price: " & lastPurchasePrice & "        " & productId
                    End If
                End If
                '5.6

                If stockText <> String.Empty Then
                    If productId = String.Empty Then
                        '4.9
                        Dim stockQuantity As Decimal = Val((Val(stockText) * Val(unitQuantity)))
                        ' This comparison decides whether the number is whole. For 25,
                        ' Convert.ToInt32 gives 25, so "N0" is used and the text is "In Stock :
                        ' 25". For 2.5, Convert.ToInt32 rounds to 2, so the values differ and "N2"
                        ' gives "2.50".
                        If stockQuantity = Convert.ToInt32(stockQuantity) Then
                            '6.9.3.1
                            productId = "In Stock : " & stockQuantity.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " " & unitCode
                        Else
                            '6.9.3.1
                            productId = "In Stock : " & stockQuantity.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & unitCode
                        End If
                    Else
                        '5.6

                        Dim stockAmount As Decimal = Val((Val(stockText) * Val(unitQuantity)))
                        ' This uses the same whole-number test as the branch above, but appends
                        ' the text after the existing price text.
                        If stockAmount = Convert.ToInt32(stockAmount) Then
                            '4.9.3.1
                            '5.3.1.2
                            productId = productId & "        " & "In Stock : " & stockAmount.ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " " & unitCode
                            '5.3.1.2
                        Else
                            '4.9.3.1
                            '5.3.1.2
                            productId = productId & "        " & "In Stock : " & stockAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & unitCode
                            '5.3.1.2
                        End If
                    End If
                End If

                'v3.4 2
                If minPrice <> String.Empty Then
                    ' CDec is applied directly to minPrice, so a non-numeric minSalePrice string
                    ' raises an exception here instead of being treated as zero.
                    If productId = String.Empty Then
                        '5.3.3.2
                        productId = "Min. Sale Price: " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        '5.3.3.2
                    Else
                        '9.9
                        '5.3.3.2
                        productId = productId & "        " & "Min. Sale Price: " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                        '5.3.3.2
                    End If
                End If
            Else
                ' Service items discard any earlier text. Only the minimum service charge and the
                ' location rack can appear for them.
                productId = String.Empty
                If minPrice <> String.Empty Then

                    '5.3.3.2
                    productId = "Min. Service Charge: " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    '5.3.3.2
                End If
            End If


            'v4.3.3.1
            If locationRack <> "" Then
                ' The location rack is appended for every item type, provided a type was read.
                If productId = String.Empty Then
                    productId = "L/R: " & locationRack
                Else
                    productId = productId & "        " & "L/R: " & locationRack
                End If
            End If
            '6.3.0

            If productId <> String.Empty Then
                PriceInfoLabel.Text = productId
                PriceInfoLabel.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the client's account balance and, when a credit limit gives room left, the available
    ''' credit. It then sets _balanceShown so that later edits to the client or mobile fields hide
    ''' the label. When reward points are enabled, it also calls ShowRedeemablePoints.
    ''' </summary>
    Private Sub ShowAccountBalance(ByVal accountId As String)

        '7.6
        'v7.7.9.4

        Dim balance As Decimal = BillingData.GetAccountBalance(accountId, "CLIENT")
        '9.2.4
        Dim creditLimitText As String = BillingData.GetClientCreditLimit(accountId)
        ' Val returns 0 when no credit limit is stored, so available credit starts at zero in that
        ' case.
        Dim availableCredit As Decimal = Val(creditLimitText)

        '5.7
        'v5.7
        '4.4.2

        '6.5
        If balance < 0 Then
            ' Only a negative balance uses up credit. For example, a limit of "5000" with a
            ' balance of -1200 leaves 3800. A positive balance leaves the limit unchanged.
            availableCredit = availableCredit - (balance * -1)
        End If

        '5.7
        'V4.4.2
        If availableCredit > 0 Then

            ' With a positive available credit, the label is widened to fit both figures. An empty
            ' limit text can't reach this branch, because Val("") is 0.
            If creditLimitText <> String.Empty Then
                ClientInfoLabel.Width = 400
                ClientInfoLabel.Text = "A/c Balance: " & Defaults.CurrencySymbol & " " & balance.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " - " & "Available Credit: " & Defaults.CurrencySymbol & " " & availableCredit.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If

        Else
            ' When credit is zero or used up, or no limit is set, only the balance is shown, in a
            ' narrower label.
            ClientInfoLabel.Width = 200
            ClientInfoLabel.Text = "A/c Balance: " & Defaults.CurrencySymbol & " " & balance.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
        '7.3
        ClientInfoLabel.Visible = True
        ' The text-change handlers below read this flag.
        _balanceShown = True

        '8.4.3
        'v4.1.8
        '6.0
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then

            'v6.5.8.2
            ShowRedeemablePoints(accountId)
        End If

    End Sub


    ''' <summary>
    ''' Any edit to the mobile number hides a balance shown earlier, because it may belong to a
    ''' different client.
    ''' </summary>
    Private Sub MobileTextBox_TextChanged(sender As Object, e As EventArgs) Handles MobileTextBox.TextChanged
        If _balanceShown = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This does the same as the mobile-number handler, but for edits to the client name or
    ''' selection.
    ''' </summary>
    Private Sub ClientComboBox_TextChanged(sender As Object, e As EventArgs) Handles ClientComboBox.TextChanged
        If _balanceShown = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    'v3.6.3.0
    'v3.8.2.4 
    Private Sub DiscountCalcButton_Click(sender As Object, e As EventArgs) Handles DiscountCalcButton.Click
        ' Both an item and a sale price must be entered before the discount calculator opens.
        ' Focus moves to the discount box first, so it is the active field when the dialog closes.
        If Trim(ItemTextBox.Text) <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            ProductDiscountTextBox.Focus()
            'v7.4.8.4
            If Val(SalePriceTextBox.Text) > 0 Then
                '3.8.2.4 
                My.Forms.DashboardForm.DocumentNumber = "Invoice"
                ' The dashboard's DocumentNumber is set to "Invoice" just before this modal dialog
                ' is created. The dialog is shown with this form as its owner.
                Dim discountForm As New DiscountCalculatorForm
                discountForm.ShowDialog(Me)
                '3.8.2.4
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns a discount amount into a percentage of the current sale price and writes it to
    ''' ProductDiscountTextBox with two decimals. For example, 50 off a price of 400 gives 50 / 400
    ''' * 100 = "12.50". The box is left unchanged if either value is blank, if the price is zero or
    ''' less, or if the discount is not below the price. This sub is Friend, so other code in the
    ''' assembly can call it.
    ''' </summary>
    Friend Sub UpdateDiscountPercent(ByVal discountAmount As String)

        '4.8
        '5.4
        Dim discountPercent As Decimal
        ' The And operator in VB does not short-circuit, but both sides here only trim strings, so
        ' evaluating both does no harm.
        If Trim(discountAmount) <> "" And Trim(SalePriceTextBox.Text) <> "" Then

            If Val(SalePriceTextBox.Text) > 0 Then
                If Val(discountAmount) < Val(SalePriceTextBox.Text) Then
                    '4.7.2
                    discountPercent = Nothing
                    discountPercent = Val(discountAmount) / Val(SalePriceTextBox.Text) * 100
                    ProductDiscountTextBox.Text = Format(discountPercent, "0.00")
                End If
            End If
        End If
        'v6.7.0.1
    End Sub
    'v3.6.3.0
    Private Sub SalePriceCalcButton_Click(sender As Object, e As EventArgs) Handles SalePriceCalcButton.Click
        ' The sale price calculator is offered only for index 1 of TypeComboBox, which
        ' ResetInvoice maps to the "GST" type. An item must also be entered.
        If Trim(ItemTextBox.Text) <> "" And TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            ' Val returns a number of zero or more for any text that is blank or starts with a
            ' digit, so this check mainly blocks negative prices.
            If Val(SalePriceTextBox.Text) >= 0 Then
                'v4.1.8
                My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
                'v3.8.2.4 
                My.Forms.DashboardForm.DocumentNumber = "Invoice"
                ' The trimmed item text is stored in the dashboard's DocumentType, and "Invoice"
                ' in its DocumentNumber, before this modal dialog is created.
                Dim priceForm As New SalePriceForm
                'v6.5.9.2
                priceForm.ShowDialog(Me)
                '3.8.2.4
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes a sale price into SalePriceTextBox from a given amount. When the amount includes tax,
    ''' the tax is taken off first. The sub does nothing if no item is entered or the amount is
    ''' blank.
    ''' </summary>
    Friend Sub SetDiscountAmount(ByVal amount As String, taxRate As String, taxInclusive As Boolean)
        Dim netPrice As Decimal
        'v3.8.2.4 
        'v3.8.2.5

        If ItemTextBox.Text <> "" Then
            ' A blank amount returns here, before any conversion is tried.
            If Trim(amount) = "" Then Exit Sub
            If taxInclusive = True Then
                '4.7
                '4.7.2
                '4.5 'stopped unit price calculation and takes from Product Master

                '4.9
                If taxRate <> "" Then
                    '5.2
                    netPrice = CDec(taxRate) / 100
                    ' This builds the divisor for removing tax. For example, a rate of "18" gives
                    ' 0.18 + 1 = 1.18, and an amount of 118 gives 118 / 1.18 = 100. That value is
                    ' rounded to "0.00" before it is formatted. CDec throws if taxRate is not
                    ' numeric.
                    netPrice = netPrice + 1
                    netPrice = Val(amount) / netPrice
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(netPrice, "0.00")))
                Else
                    '5.1
                    SalePriceTextBox.Text = CDec(Val(amount))
                End If

            Else

                ' Amounts without tax, and tax-inclusive amounts with no rate, are written as
                ' given. Val turns text that is not numeric into 0.
                SalePriceTextBox.Text = CDec(Val(amount))
                '3.8.2.5
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to a blank, unsaved invoice. It clears the price level, the document link,
    ''' the credit and advance fields, the client and shipping data, and the items. It then
    ''' reapplies the dashboard defaults for invoice type, customer type and state.
    ''' GenerateInvoiceNumber runs only after GstMode has been set, so the new number comes from the
    ''' series of the default type.
    ''' </summary>
    Private Sub ResetInvoice()
        'v4.6.1

        'v6.9.1.3
        _priceCategory = 0
        ' Price category 0 is set before ShowPriceLevelLabel, so the label reflects the reset
        ' level.
        ShowPriceLevelLabel()
        '6.5.4

        PaymentHistoryButton.Enabled = False
        _isConverted = False
        'v4.3.1
        'v3.4.3
        DocLinkType = String.Empty
        ' Clearing both link fields detaches the new invoice from any document it was converted or
        ' cloned from.
        DocLinkId = String.Empty

        'V3.4.2
        _creditAdjustment = String.Empty

        '5.8
        'V4.1
        'v7.4
        HoldButton.Enabled = True
        SearchHoldButton.Enabled = True

        '3.4
        '3.4.0.3

        '3.6
        'v6.5.9.2
        _paperSize = String.Empty
        _accountId = String.Empty
        ' Assigning Nothing resets _advancePaid to its type's default value.
        _advancePaid = Nothing


        '7.5.1.4
        MobileRequiredLabel.Visible = False


        '5.5
        '5.5.4
        ClientComboBox.Text = ""
        '4.6
        ClientNameTextBox.Text = ""

        '4.5.2
        DatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)

        '4.7
        ClientGstinTextBox.Text = ""
        '5.2
        PaymentModeComboBox.SelectedIndex = 0
        '4.7.2
        SecondPaymentModeBox.SelectedIndex = 0
        'v7.5
        '5.5
        InvoiceAmountPaidTextBox.Text = ""

        '5.8
        'v6.7.0.3
        SecondAmountPaidBox.Text = ""
        'v6.5
        'v6.9.3.3
        Dim defaultType As String = My.Forms.DashboardForm.DefaultInvoiceType

        ' The type index is set with OnGstModeChanged detached, so setting it from code does not
        ' run the user-change handler. GstMode is set directly instead. Index 0 is "Non GST", 1 is
        ' "GST" and 2 is "Bill of Supply". Any other default value falls back to "Non GST".
        Select Case defaultType
            Case Is = "GST"
                '4.5
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
                TypeComboBox.SelectedIndex = 1
                GstMode = "GST"
                'V4.4
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged

            Case Is = "Bill of Supply"
                '5.8
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
                TypeComboBox.SelectedIndex = 2
                GstMode = "Bill of Supply"
                'V4.4
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged

            Case Else
                '4.5
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged
                TypeComboBox.SelectedIndex = 0
                GstMode = "Non GST"
                'V4.4
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstModeChanged

        End Select

        'V4.7.3
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            ' Focus goes to StateComboBox in both branches. Only whether the type can be changed
            ' differs.
            TypeComboBox.Enabled = False
            StateComboBox.Focus()
        Else
            TypeComboBox.Enabled = True
            StateComboBox.Focus()
        End If

        'v6.5
        GenerateInvoiceNumber(GstMode)

        ' The window title marks the invoice as not yet saved.
        Me.Text = "Unsaved Invoice"
        'v5.3
        '3.6.2.1

        'v4.2.8
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadioButton.Checked = True
        Else
            GuestRadioButton.Checked = True
            ' Guest sales get "CASH" as the customer name.
            ClientNameTextBox.Text = "CASH"
        End If

        'V3.4.3
        'v4.2.8
        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            ClientRadioButton.Enabled = True
            GuestRadioButton.Enabled = True
        Else
            ClientRadioButton.Enabled = False
            GuestRadioButton.Enabled = False
        End If
        '3.4.1.6

        'v5.1
        'v6.9.3.1
        If Defaults.SmtpHost <> String.Empty Then
            ' The default state text is taken from Defaults.SmtpHost. OnStateChanged is detached
            ' while it is assigned, so the change handler does not run during the reset.
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If

        'v5.5
        'v6.0
        'v6.5
        'v6.0.5.2

        HideSuggestionPanels()

        'v6.0.5.2move this above to show cursor in customer search textbox

        HideOptionalPanels()
        'v7.5.6.2

        'v4.1.8
        ShippingName = String.Empty
        ' Every shipping field is cleared, so no delivery details carry over to the next invoice.
        ShippingAddress = String.Empty
        ShippingCity = String.Empty
        ShippingState = String.Empty
        ShippingPinCode = String.Empty
        ShippingContactNo = String.Empty
        ShippingReferenceNo = String.Empty
        ShippingVehicleNo = String.Empty
        ShippingMethod = String.Empty
        ShippingTransporter = String.Empty
        ShippingTransporterGstin = String.Empty
        ShippingMisc = String.Empty

        '5.5.4
        MobileTextBox.Text = ""
        '5.5.5
        AddressTextBox.Text = ""


        '9.2
        SoldByComboBox.SelectedIndex = 0
        ShippingCheckBox.Checked = False
        ReferenceCheckBox.Checked = False

        'v7.6
        ApplyDiscountCheckBox.Checked = False

        'v8.4.8
        '8.4.9.6
        ItemsTable.Clear()
        ' The items table is cleared before ApplyTaxLayout runs, so the layout is applied to an
        ' empty grid.
        ApplyTaxLayout()


    End Sub

    ''' <summary>
    ''' Reads the counter and number format for the given invoice type from AppSettings. It writes
    ''' the formatted number to InvoiceNoTextBox and to _invoiceNumberText, and keeps the counter
    ''' text from IncrementCounter in _connectionString2. If the settings row or the needed columns
    ''' are missing, it rolls back, closes the connection, shows an error, logs it and returns with
    ''' the number box unchanged.
    ''' </summary>
    Private Sub GenerateInvoiceNumber(ByVal invoiceType As String)

        'V4.9.8
        'v4.1
        'v7.0

        If (_alternateRedeemRate = String.Empty OrElse _conversionMode = "Delivery Note Merged Invoice" OrElse _conversionMode = "Convert Quotation" OrElse _conversionMode = "Convert Proforma Invoice" OrElse _conversionMode = "Invoice Clone" OrElse _conversionMode = "Convert Delivery Note") OrElse (_conversionMode = "Convert Sale Order") OrElse (_conversionMode = "Convert Online Order") Then

            '3.8.2.0
            Dim invoiceNumber As String = String.Empty
            ' The two values stay empty until a settings row has been read successfully.
            Dim sequenceText As String = String.Empty

            ' Opening the connection throws if it is already open, so callers must leave
            ' _sqlConnection closed.
            _sqlConnection.Open()
            Dim transaction As SqlCeTransaction = _sqlConnection.BeginTransaction()


            'v4.1
            'v4.8
            'v9.9.9.2
            Dim resetMonthly As Boolean = False

            'V4.7.2
            'v4.9.0.2
            Dim resetDate As DateTime = Now
            ' The command is attached to both the connection and the transaction. SQL Server
            ' Compact needs the transaction set on a command that runs on a connection with an
            ' open transaction.
            Using settingsCommand As New SqlCeCommand
                With settingsCommand

                    .Transaction = transaction
                    .Connection = _sqlConnection
                    .CommandType = CommandType.Text

                    ' Each type has its own counter, format and monthly-reset columns. Only "GST"
                    ' and "Bill of Supply" also store a reset date.
                    Select Case invoiceType

                        Case Is = "GST"
                            'v5.8
                            'v8.0
                            .CommandText = "Select TaxInvoiceSeq, TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly, TaxInvIDResetDate from AppSettings"

                        Case Is = "Bill of Supply"
                            'V4.4.2
                            'v7.6.7.2
                            .CommandText = "Select BillSeq, BillIDFormat, ResetBillSeqMonthly, BillIDResetDate from AppSettings"

                        Case Else
                            'v4.4.2
                            'v9.4.7
                            .CommandText = "Select InvoiceSeq, InvoiceNoFormat, ResetInvoiceSeqMonthly from AppSettings"
                    End Select
                End With
                '3.8

                Using reader As SqlCeDataReader = settingsCommand.ExecuteReader()
                    If reader.Read() = True Then
                        '4.9
                        Select Case invoiceType

                            ' A null monthly-reset flag leaves resetMonthly False, and a null
                            ' reset date leaves resetDate at the current time.
                            Case Is = "GST"
                                'v6.2
                                If Not reader("ResetTaxInvoiceSeqMonthly") Is DBNull.Value Then
                                    '9.9.9.9
                                    If CBool(reader("ResetTaxInvoiceSeqMonthly")) = True Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                    'v6.2
                                End If

                                'v4.9.0.2
                                If Not reader("TaxInvIDResetDate") Is DBNull.Value Then
                                    resetDate = CDate(reader("TaxInvIDResetDate"))
                                End If

                                'v6.5
                                'v7.5.0.9

                                If Not reader("TaxInvoiceSeq") Is DBNull.Value AndAlso Not reader("TaxInvoiceNoFormat") Is DBNull.Value Then
                                    'v6.5

                                    'v5.4

                                    'v4.9.3.2
                                    invoiceNumber = TemplateFormatter.ExpandTemplate(reader("TaxInvoiceSeq"), reader("TaxInvoiceNoFormat"), resetMonthly, resetDate)
                                    'v6.5

                                    sequenceText = TemplateFormatter.IncrementCounter(reader("TaxInvoiceSeq"), resetMonthly, resetDate)
                                Else
                                    '4.2
                                    'v4.9.3.2
                                    'v4.9.7
                                    'v6.5

                                    reader.Close()
                                    'V3.4.3
                                    Try
                                        ' If the rollback itself throws, the error text is logged
                                        ' and the message shown before returning. The
                                        ' close-and-log steps that follow are skipped in that
                                        ' case.
                                        transaction.Rollback()
                                    Catch ex As Exception
                                        'v7.6
                                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Invoice Save 1 RB")
                                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                        'v4.3.7
                                        'v7.3.6.4
                                        Exit Sub
                                        'v4.2
                                    End Try
                                    '3.4.2
                                    'v3.4.1.4
                                    'v4.0.2
                                    'v4.9.9
                                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    '4.2
                                    'v7.6 

                                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1")
                                    Exit Sub

                                End If
                            Case Is = "Bill of Supply"
                                'v6.2
                                If Not reader("ResetBillSeqMonthly") Is DBNull.Value Then
                                    '9.9.9.9
                                    If CBool(reader("ResetBillSeqMonthly")) = True Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                    'v6.2
                                End If

                                'v4.9.0.2
                                If Not reader("BillIDResetDate") Is DBNull.Value Then
                                    resetDate = CDate(reader("BillIDResetDate"))
                                End If

                                'v6.5
                                'v7.5.0.9
                                If Not reader("BillSeq") Is DBNull.Value AndAlso Not reader("BillIDFormat") Is DBNull.Value Then
                                    'v6.5

                                    'v5.4

                                    'v4.9.3.2
                                    invoiceNumber = TemplateFormatter.ExpandTemplate(reader("BillSeq"), reader("BillIDFormat"), resetMonthly, resetDate)
                                    'v6.5
                                    sequenceText = TemplateFormatter.IncrementCounter(reader("BillSeq"), resetMonthly, resetDate)

                                Else
                                    '4.2
                                    'v4.9.3.2
                                    'v4.9.7
                                    'v6.5

                                    reader.Close()
                                    'V3.4.3
                                    Try
                                        transaction.Rollback()

                                    Catch ex As Exception
                                        'v7.6
                                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Invoice Save 1.1 RB")
                                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        'v4.3.7
                                        'v7.3.6.4
                                        Exit Sub
                                        'v4.2
                                    End Try
                                    '3.4.2
                                    'v3.4.1.4
                                    'v4.0.2
                                    'v4.9.9'
                                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                                    'v4.2
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    'v4.2
                                    'v7.6
                                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1.1")
                                    Exit Sub


                                End If
                            ' The plain invoice series has no stored reset date, so both calls
                            ' below are passed the current time.
                            Case Else
                                'v6.2
                                If Not reader("ResetInvoiceSeqMonthly") Is DBNull.Value Then
                                    '9.9.9.9
                                    If CBool(reader("ResetInvoiceSeqMonthly")) = True Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                    'v6.2
                                End If
                                'v4.8
                                If Not reader("InvoiceSeq") Is DBNull.Value AndAlso Not reader("InvoiceNoFormat") Is DBNull.Value Then
                                    'v6.5

                                    'v5.4

                                    'v4.9.3.2
                                    invoiceNumber = TemplateFormatter.ExpandTemplate(reader("InvoiceSeq"), reader("InvoiceNoFormat"), resetMonthly, Now)
                                    'v6.5

                                    sequenceText = TemplateFormatter.IncrementCounter(reader("InvoiceSeq"), resetMonthly, Now)

                                Else
                                    '4.2
                                    'v4.9.3.2
                                    'v4.9.7
                                    'v6.5

                                    reader.Close()
                                    'V3.4.3
                                    Try
                                        transaction.Rollback()

                                    Catch ex As Exception
                                        'v7.6
                                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Invoice Save 2 RB")
                                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        'v4.3.7
                                        'v7.3.6.4
                                        Exit Sub
                                        'v4.2
                                    End Try
                                    '3.4.2
                                    'v3.4.1.4
                                    'v4.0.2
                                    'v4.9.9'
                                    If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                                    'v4.2
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    'v4.2
                                    'v7.6
                                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 2")
                                    Exit Sub

                                End If

                        End Select

                    Else
                        'v4.9.9'

                        reader.Close()
                        'V3.4.3
                        Try
                            ' This branch handles an empty AppSettings table. The error message is
                            ' the same as for missing columns, but the log tag is different.
                            transaction.Rollback()

                        Catch ex As Exception
                            'v7.6
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Invoice Save 3 RB")
                            MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            'v4.3.7
                            'v7.3.6.4
                            Exit Sub
                            'v4.2
                        End Try
                        '3.4.2
                        'v3.4.1.4
                        'v4.0.2
                        'v4.9.9'
                        If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                        'v4.2
                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        'v4.2
                        'v7.6
                        DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 3")
                        Exit Sub

                    End If
                    'V4.8 


                End Using
                '4.9
            End Using
            'v4.9.3.2
            transaction.Commit(CommitMode.Immediate)

            'v4.1
            'v4.9.9
            If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()

            ' The number is shown only on the success path, after the commit and the close.
            InvoiceNoTextBox.Text = invoiceNumber

            '7.5.6.1
            _connectionString2 = sequenceText

            'v8.5.4
            _invoiceNumberText = InvoiceNoTextBox.Text
            'v4.9.3.2
        End If

    End Sub


    'v4.5.8
    'v5.4.3
    Public Function InvoiceNumberExists(ByVal invoiceNo As String) As Boolean
        'v5.3

        _sqlConnection.Open()

        '5.2

        Dim query As String

        ' With no financial year sequence set, only invoices whose YearSeq is null are checked.
        ' Otherwise, only invoices in the current year are matched. Deleted invoices never count
        ' as a clash.
        If My.Forms.DashboardForm.FinancialYearSeq = String.Empty Then
            query = "Select InvoiceNo from SaleInvoices WHERE InvoiceNo = @InvoiceNo and Deleted = 0 and YearSeq is null"
        Else
            query = "Select InvoiceNo from SaleInvoices WHERE InvoiceNo = @InvoiceNo and Deleted = 0 and YearSeq = @YearSeq"
        End If

        Dim command As New SqlCeCommand(query, _sqlConnection)
        command.Parameters.AddWithValue("InvoiceNo", invoiceNo)
        ' YearSeq is added in both cases. Only the second query text contains a @YearSeq
        ' placeholder.
        command.Parameters.AddWithValue("YearSeq", My.Forms.DashboardForm.FinancialYearSeq)

        Dim reader As SqlCeDataReader
        reader = command.ExecuteReader()

        ' The reader and the connection are closed on both return paths, so the connection is
        ' closed again for the next caller that opens it.
        If reader.Read() = True Then
            reader.Close()
            _sqlConnection.Close()
            Return True
        Else
            reader.Close()
            _sqlConnection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' When focus leaves the invoice number box, the form, the sender and the event args are passed
    ''' to NumericTypes.Execute together with a fixed integer argument.
    ''' </summary>
    Private Sub OnFormEventForward(sender As Object, e As EventArgs) Handles InvoiceNoTextBox.Leave
        '5.8.5
        'v6.5.7.2

        '6.9.2.3
        Dim forwarder As New NumericTypes
        forwarder.Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

End Class
