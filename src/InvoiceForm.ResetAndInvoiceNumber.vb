' Supports the invoice entry form: hints on a chosen item's stock, prices and location, a client's
' balance against its credit limit, conversion of a tax-inclusive price to a pre-tax sale price, a
' full reset for a fresh invoice, and the next invoice number from the settings table.
' ResetInvoiceForm picks the tax type from dashboard defaults and then calls GenerateInvoiceNumber
' with the matching voucher id, so the number series follows the selected type.
' GenerateInvoiceNumber and InvoiceNoExists open and close the shared _connection themselves,
' while ShowProductDetails runs its queries on it without opening it. Some change handlers are
' detached while fields are set in code so their events do not fire.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Builds the one-line hint shown in PriceInfoLabel for a chosen item and, when item images are
    ''' enabled, loads the item's picture. ExecuteReader needs an open connection and this method
    ''' never opens _connection, so the caller must have it open. Only productId, minSalePrice,
    ''' unitName and conversionFactor are read; the detail parameters are not used here.
    ''' </summary>
    Private Sub ShowProductDetails(ByVal productId As String, ByVal detail2 As String, ByVal detail3 As String, ByVal detail4 As String, ByVal minSalePrice As String, ByVal unitName As String, ByVal conversionFactor As String)
        ' Hide the hint first so a previous item's text stays hidden when this item yields nothing
        ' to show.
        PriceInfoLabel.Visible = False
        PriceInfoPanel.Visible = False
        _lastMrp = String.Empty
        Dim hotText = String.Empty
        Dim minprice = minSalePrice
        Dim hotType = String.Empty
        Dim rack = String.Empty
        Dim sql As String
        ' The image columns are selected only when images are shown, because they are read only
        ' under the same flag further down.
        If My.Forms.DashboardForm.ShowItemImage Then
            sql = "Select Type, ItemImage, ItemImageAvail, LocationRack from ProductMaster where Id = @Id"
        Else
            sql = "Select Type, LocationRack from ProductMaster where Id = @Id"
        End If
        Dim productCommand = New SqlCeCommand(sql, _connection)
        productCommand.Parameters.AddWithValue("Id", productId)
        Dim productReader As SqlCeDataReader = productCommand.ExecuteReader()
        ' If no product row matches, hotType stays empty, no hint is built and ItemImageBox keeps
        ' its earlier visibility.
        If productReader.Read() Then
            If (productReader("LocationRack") IsNot System.DBNull.Value) Then
                rack = productReader("LocationRack").ToString
            End If
            If (productReader("Type") IsNot System.DBNull.Value) Then
                hotType = productReader("Type").ToString
            End If
            ' The image is shown only when ItemImageAvail is true and ItemImage holds bytes; every
            ' other case hides the box so no earlier item's picture lingers.
            If (My.Forms.DashboardForm.ShowItemImage) Then
                If (productReader("ItemImageAvail") IsNot System.DBNull.Value) Then
                    If CBool(productReader("ItemImageAvail")) = True Then
                        If (productReader("ItemImage") IsNot System.DBNull.Value) Then
                            Dim imgdata As Byte() = CType(productReader("ItemImage"), Byte())
                            If imgdata IsNot Nothing Then
                                Using memStream = New MemoryStream(imgdata, 0, imgdata.Length)
                                    memStream.Write(imgdata, 0, imgdata.Length)
                                    ' Copying into a new Bitmap gives the picture box an image of
                                    ' its own, not one tied to the stream that is disposed at End
                                    ' Using.
                                    Dim imgOriginal As Bitmap = New Bitmap(System.Drawing.Image.FromStream(memStream, True))
                                    ItemImageBox.BackgroundImage = imgOriginal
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
        Dim rpp As String = String.Empty
        ' The latest purchase price comes from the non-deleted purchase with the highest Id that
        ' has a non-deleted line for this product, formatted with en-IN grouping, e.g. 1234.5
        ' becomes "1,234.50".
        If (My.Forms.DashboardForm.ShowLastPurchasePrice) Then
            sql = "Select TOP 1 PP.PurchasePrice from ProductPurchases P, PurchaseParticulars PP where P.Id = PP.PurchaseTranId And PP.ProductId = @Id And P.Deleted = 0 And PP.Deleted = 0 ORDER BY P.ID DESC"
            Dim purchaseCommand = New SqlCeCommand(sql, _connection)
            purchaseCommand.Parameters.AddWithValue("Id", productId)
            Dim purchaseReader As SqlCeDataReader = purchaseCommand.ExecuteReader()
            If purchaseReader.Read Then
                If (purchaseReader("PurchasePrice") IsNot System.DBNull.Value) Then
                    rpp = Val(purchaseReader("PurchasePrice")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If
        End If

        ' An empty Type means no row or a null Type, and then nothing is shown. "Product" rows get
        ' price and stock hints; any other type gets only a minimum service charge.
        If hotType <> String.Empty Then
            If hotType = "Product" Then
                hotText = CStr(BillingData.GetItemStockBalance(productId))
                ' Only a named customer account has a last sale price, looked up by client name,
                ' mobile and product. From here on productId holds the hint text being assembled,
                ' not the product id.
                If BillToComboBox.SelectedItem = "Customer A/c" Then
                    Dim slP As String = DashboardQueries2.FindLastSalePrice(Trim(ClientCombo.Text), Trim(MobileTextBox.Text), productId)
                    productId = String.Empty
                    If slP <> "" Then
                        productId = "Last Sale Price: " & CDec(Val(slP)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                Else
                    productId = String.Empty
                End If


                ' The purchase price goes in front of any sale price, giving "Last Purchase Price:
                ' x     Last Sale Price: y"; parts are always joined by five spaces.
                If rpp <> String.Empty Then
                    If productId = String.Empty Then
                        productId = "Last Purchase Price: " & rpp
                    Else
                        productId = "Last Purchase Price: " & rpp & "     " & productId
                    End If
                End If

                ' Stock is multiplied by conversionFactor to show it in unitName. With balance 12
                ' and factor 0.5 the value is 6, equal to Convert.ToInt32(6), so it shows "6" with
                ' N0. With 2.5 the rounded integer is 2, which differs, so it shows "2.50" with
                ' N2.
                If hotText <> String.Empty Then
                    If productId = String.Empty Then
                        Dim xitemStock As Decimal = Val(Val(hotText) * Val(conversionFactor))
                        If xitemStock = Convert.ToInt32(xitemStock) Then
                            productId = "In Stock: " & (xitemStock).ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                        Else
                            productId = "In Stock: " & (xitemStock).ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                        End If
                    Else
                        Dim xitemStock As Decimal = Val(Val(hotText) * Val(conversionFactor))
                        If xitemStock = Convert.ToInt32(xitemStock) Then
                            productId = productId & "     In Stock: " & (xitemStock).ToString("N0", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                        Else
                            productId = productId & "     In Stock: " & (xitemStock).ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                        End If
                    End If
                End If
                ' minSalePrice is passed in by the caller, not read from ProductMaster; an empty
                ' string leaves this part out.
                If minprice <> String.Empty Then
                    If productId = String.Empty Then
                        productId = "Min. Sale Price: " & Defaults.CurrencySymbol & " " & CDec(minprice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        productId = productId & "     Min. Sale Price: " & CDec(minprice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
            Else
                productId = String.Empty
                If minprice <> String.Empty Then
                    productId = "Min. Service Charge: " & CDec(minprice).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If

            ' The location rack is added last for every non-empty type, products and services
            ' alike.
            If rack <> "" Then
                If productId = String.Empty Then
                    productId = "L/R: " & rack
                Else
                    productId = productId & "     L/R: " & rack
                End If
            End If

            ' The label and panel become visible only when at least one part was built, so an item
            ' with no data leaves them hidden from the first lines.
            If productId <> String.Empty Then
                PriceInfoLabel.Text = productId
                PriceInfoPanel.Visible = True
                PriceInfoLabel.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the client's account balance and, when credit is left, the remaining credit limit,
    ''' then refreshes redeemable reward points if that feature is on.
    ''' </summary>
    Private Sub ShowAccountBalance(ByVal clientId As String)
        Dim xwSales As Decimal = BillingData.GetAccountBalance(clientId, "CLIENT")
        Dim creditLimit = BillingData.GetClientCreditLimit(clientId)
        Dim limitAllowed As Decimal = Val(creditLimit)
        ' A negative balance uses up credit. Balance -2000 with limit 5000 gives 5000 - 2000 =
        ' 3000 still allowed, shown beside the balance. Balance -6000 gives -1000, which is not
        ' above zero, so only the balance with the currency symbol is shown.
        If xwSales < 0 Then
            limitAllowed = limitAllowed - (xwSales * -1)
        End If
        If limitAllowed > 0 Then
            ' An empty credit limit gives Val("") = 0, and a zero or negative balance cannot raise
            ' that above zero, so a positive limitAllowed normally comes with a limit string
            ' present.
            If creditLimit <> String.Empty Then
                ClientInfoLabel.Text = "A/c. Bal.: " & xwSales.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " - Cr. Limit: " & limitAllowed.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
        Else
            ClientInfoLabel.Text = "A/c. Bal.: " & Defaults.CurrencySymbol & " " & xwSales.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
        ClientInfoLabel.Visible = True
        ' Records that the balance is on screen so that editing the client name or mobile hides it
        ' as out of date.
        _isBalanceShown = True

        If My.Forms.DashboardForm.RewardPointsEnabled Then
            RefreshRedeemableAmount(clientId)
        End If
    End Sub

    ''' <summary>
    ''' The balance belongs to the client last looked up, so any edit to the mobile number hides it
    ''' until it is shown again.
    ''' </summary>
    Private Sub MobileTextBox_TextChanged(sender As Object, e As EventArgs) Handles MobileTextBox.TextChanged
        If _isBalanceShown Then ClientInfoLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Same rule as the mobile box: a changed client name hides the balance of the client last
    ''' looked up.
    ''' </summary>
    Private Sub ClientCombo_TextChanged(sender As Object, e As EventArgs) Handles ClientCombo.TextChanged
        If _isBalanceShown Then ClientInfoLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the sale price calculator only when an item is entered and TypeComboBox index 1 is
    ''' selected, which ResetInvoiceForm maps to GST.
    ''' </summary>
    Private Sub SalePriceCalcButton_Click(sender As Object, e As EventArgs) Handles SalePriceCalcButton.Click

        If Trim(ItemTextBox.Text) <> "" And TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()

            ' Val of an empty or non-numeric box is 0, so this passes unless the box holds a
            ' negative number.
            If Val(SalePriceTextBox.Text) >= 0 Then
                ' The item text and a fixed marker are handed over through DashboardForm
                ' properties before the modal dialog opens, so they must be set first.
                My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
                My.Forms.DashboardForm.DocumentNumber = "Expert Invoice"
                Dim salePriceDialog = New SalePriceForm()
                salePriceDialog.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills SalePriceTextBox from a price. When toCalculate is set and a tax percent is given, the
    ''' price is treated as tax-inclusive and the tax is taken out: price 118 with 18 gives 0.18 + 1
    ''' = 1.18, and 118 / 1.18 = 100.00. It is Friend so other code in the assembly can call it;
    ''' nothing happens when the item box or price is empty.
    ''' </summary>
    Friend Sub CalculateSalePrice(ByVal price As String, ByVal taxPercent As String, ByVal toCalculate As Boolean)
        If ItemTextBox.Text <> "" AndAlso Trim(price) <> "" Then
            If toCalculate Then
                If taxPercent <> "" Then
                    ' CDec throws on a non-numeric percent, while the price goes through Val,
                    ' which turns non-numeric text into 0.
                    Dim nxGstPer = CDec(taxPercent) / 100
                    nxGstPer = nxGstPer + 1
                    nxGstPer = CDec(Val(price)) / nxGstPer
                    ' Rounding to two places through Format before FormatAmount keeps the stored
                    ' amount at paise precision.
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(nxGstPer, "0.00")))
                Else
                    SalePriceTextBox.Text = CDec(Val(price))
                End If
            Else
                SalePriceTextBox.Text = CDec(Val(price))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the form for a new invoice: e-invoice and e-way bill state and menus, payment,
    ''' shipping, reference and item fields. It then applies dashboard defaults for tax type and
    ''' bill-to account, and draws a fresh invoice number for the chosen tax type.
    ''' </summary>
    Private Sub ResetInvoiceForm()
        EWayBillGenerated = False
        EInvoiceGenerated = False
        EwayBillNoTextBox.Enabled = True
        CancelActionMenuItem.Visible = False
        PrintDownloadMenuItem.Visible = False
        GenerateEInvoiceMenuItem.Visible = False

        GenerateEWayBillMenuItem.Visible = False
        PrintEWayBillMenuItem.Visible = False
        CancelEWayBillMenuItem.Visible = False
        _priceCategory = 0
        ' The price category is reset before the label is refreshed so the label shows category 0.
        UpdatePriceLabel()
        PaymentHistoryButton.Enabled = False
        _isCashSale = False
        DocLinkType = String.Empty
        DocLinkId = String.Empty
        HoldButton.Enabled = True
        SearchHoldButton.Enabled = True

        PointsUsed = String.Empty
        PointValue = String.Empty
        AccountId = String.Empty

        ' Nothing puts BalanceDue and ShippingAmount back to their type's default value, so no
        ' amount from the previous invoice carries over.
        BalanceDue = Nothing
        MobileMandatoryLabel.Visible = False

        ClientCombo.Text = ""
        ClientBox.Text = ""
        ' Dates up to a year ahead are allowed for the invoice date.
        InvoiceDatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)
        DueDatePicker.Value = Now.Date
        ClientGstinTextBox.Text = ""
        PaymentModeBox.SelectedIndex = 0
        PaymentModeBox2.SelectedIndex = 0
        AmountPaidBox.Text = ""
        AmountPaidBox2.Text = ""
        EwayBillNoTextBox.Text = ""

        Dim inGstType As String = My.Forms.DashboardForm.DefaultInvoiceType
        ' Each case detaches OnTaxTypeChanged while setting the index, so the handler does not
        ' react to a programmatic change, and sets CurrentVoucherId to match. Index 0 is Non GST,
        ' 1 GST and 2 Bill of Supply; any default other than the two named values falls to Non
        ' GST.
        Select Case inGstType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                TypeComboBox.SelectedIndex = 1
                CurrentVoucherId = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                TypeComboBox.SelectedIndex = 2
                CurrentVoucherId = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
                TypeComboBox.SelectedIndex = 0
                CurrentVoucherId = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxTypeChanged
        End Select

        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then
            TypeComboBox.Enabled = False
            StateComboBox.Focus()
        Else
            TypeComboBox.Enabled = True
            StateComboBox.Focus()
        End If
        ' Has to run after CurrentVoucherId is set, since the voucher id picks which sequence and
        ' format columns are read.
        GenerateInvoiceNumber(CurrentVoucherId)
        Me.Text = "Unsaved Invoice"

        Dim billToDefault As Integer = My.Forms.DashboardForm.DefaultCustomerType
        ' A default of 1 selects the customer account; any other value selects the cash account
        ' and fills the client box with "CASH".
        If billToDefault = 1 Then
            BillToComboBox.SelectedItem = "Customer A/c"
        Else
            BillToComboBox.SelectedItem = "Cash A/c"
            ClientBox.Text = "CASH"
        End If

        Dim allowBillToChange As Boolean = My.Forms.DashboardForm.AllowCustomerTypeChange
        If allowBillToChange = True Then
            BillToComboBox.Enabled = True
        Else
            BillToComboBox.Enabled = False
        End If

        ' The state text is set with its selection handler detached, so OnStateSelectionChanged
        ' does not fire during the reset.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateSelectionChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateSelectionChanged
        End If

        ShipClientName = String.Empty
        _reportHeader = String.Empty
        _reportFooter = String.Empty
        ShipState = String.Empty
        ShipPin = String.Empty
        ShipContactNo = String.Empty
        DeliveryNoteNo = String.Empty
        ShippingVehicleNo = String.Empty
        Shipping = String.Empty
        ShippingTransporter = String.Empty
        ShippingTransporterGSTIN = String.Empty
        Misc = String.Empty

        AllDiscountAmountBox.Text = ""
        AllDiscountBox.Text = ""
        ShippingTaxBox.Text = ""
        ' The shipping amount is set to "0" here and cleared again at the end, each time with
        ' OnAmountTextChanged detached so totals are not recalculated mid-reset.
        RemoveHandler ShippingAmountBox.TextChanged, AddressOf OnAmountTextChanged
        ShippingAmountBox.Text = "0"
        AddHandler ShippingAmountBox.TextChanged, AddressOf OnAmountTextChanged
        ShippingAmount = Nothing

        If (Defaults.ShowTax) Then
            TcsCombo.SelectedIndex = 0
        End If
        PoOrderTextBox.Text = ""
        PoDatePicker.Value = Now.Date
        MobileTextBox.Text = ""
        AddressTextBox.Text = ""
        SoldByComboBox.SelectedIndex = 0
        ReferenceCombo.SelectedIndex = 0
        ReferenceBox.Text = ""
        ' Clearing the items table empties the invoice lines before the tax layout is applied.
        _itemsTable.Clear()

        ' Applies the layout for the tax mode chosen above once all fields are cleared.
        ApplyTaxModeLayout()

        RemoveHandler ShippingAmountBox.TextChanged, AddressOf OnAmountTextChanged
        ShippingAmountBox.Text = ""
        AddHandler ShippingAmountBox.TextChanged, AddressOf OnAmountTextChanged

    End Sub

    ''' <summary>
    ''' Sets InvoiceNumberTextBox to the next number for taxType from AppSettings: ExpandTemplate
    ''' gives the displayed number from the stored sequence and format, and IncrementCounter gives
    ''' the next counter, kept in _invoiceSequence. When monthly reset is on, both calls take the
    ''' stored reset date for GST and Bill of Supply, but Now for Non GST.
    ''' </summary>
    Private Sub GenerateInvoiceNumber(ByVal taxType As String)

        ' A number is drawn only for a new document (empty _documentNumber) or when _clientName
        ' names one of the listed conversion or clone modes; otherwise the loaded invoice keeps
        ' its number.
        If _documentNumber = String.Empty OrElse _clientName = "Delivery Note Merged Invoice" OrElse _clientName = "Convert Quotation" OrElse _clientName = "Convert Proforma Invoice" OrElse _clientName = "Invoice Clone" OrElse _clientName = "Convert Delivery Note" OrElse _clientName = "Convert Sale Order" OrElse _clientName = "Convert Online Order" Then
            Dim newInvoiceNo As String = String.Empty
            Dim newSequence As String = String.Empty
            Dim unusedValue As String = String.Empty

            ' Open throws on a connection that is already open, so this must be called while
            ' _connection is closed.
            _connection.Open()
            ' The transaction covers only the read of the settings row; the new counter is not
            ' written back here, only held in _invoiceSequence.
            Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
            Dim resetMonthly As Boolean = False
            Dim resetDate As Date = Now
            Using settingsCommand As New SqlCeCommand
                With settingsCommand
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    Select Case taxType
                        Case "GST"
                            .CommandText = "Select TaxInvoiceSeq, TaxInvoiceNoFormat, ResetTaxInvoiceSeqMonthly, TaxInvIDResetDate from AppSettings"
                        Case "Bill of Supply"
                            .CommandText = "Select BillSeq, BillIDFormat, ResetBillSeqMonthly, BillIDResetDate from AppSettings"
                        Case Else
                            .CommandText = "Select InvoiceSeq, InvoiceNoFormat, ResetInvoiceSeqMonthly from AppSettings"
                    End Select
                End With
                Using settingsReader As SqlCeDataReader = settingsCommand.ExecuteReader
                    ' A missing settings row or missing sequence and format columns take the same
                    ' exit: close the reader, roll back, close the connection, show an error, log
                    ' it and leave the invoice number box unchanged.
                    If settingsReader.Read Then
                        Select Case taxType
                            Case "GST"
                                ' A null flag leaves resetMonthly False, and a null reset date
                                ' leaves resetDate at Now.
                                If (settingsReader("ResetTaxInvoiceSeqMonthly") IsNot DBNull.Value) Then
                                    If CBool(settingsReader("ResetTaxInvoiceSeqMonthly")) Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                End If
                                If (settingsReader("TaxInvIDResetDate") IsNot DBNull.Value) Then
                                    resetDate = CDate(settingsReader("TaxInvIDResetDate"))
                                End If
                                If (settingsReader("TaxInvoiceSeq") IsNot DBNull.Value) Or (settingsReader("TaxInvoiceNoFormat") IsNot DBNull.Value) Then
                                    Dim lastInvID As String = CStr(settingsReader("TaxInvoiceNoFormat"))
                                    newInvoiceNo = TemplateFormatter.ExpandTemplate(CStr(settingsReader("TaxInvoiceSeq")), CStr(settingsReader("TaxInvoiceNoFormat")), resetMonthly, resetDate)
                                    newSequence = TemplateFormatter.IncrementCounter(CStr(settingsReader("TaxInvoiceSeq")), resetMonthly, resetDate)
                                Else
                                    settingsReader.Close()
                                    ' If the rollback itself fails, the error is logged and shown,
                                    ' and the method returns without closing the connection.
                                    Try
                                        transaction.Rollback()
                                    Catch ex As Exception
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 1 RB")
                                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then _connection.Close()
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1")
                                    Exit Sub
                                End If
                            Case "Bill of Supply"
                                If (settingsReader("ResetBillSeqMonthly") IsNot DBNull.Value) Then
                                    If CBool(settingsReader("ResetBillSeqMonthly")) Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                End If
                                If (settingsReader("BillIDResetDate") IsNot DBNull.Value) Then
                                    resetDate = CDate(settingsReader("BillIDResetDate"))
                                End If
                                If (settingsReader("BillSeq") IsNot DBNull.Value) Or (settingsReader("BillIDFormat") IsNot DBNull.Value) Then
                                    Dim lastInvID As String = CStr(settingsReader("BillIDFormat"))
                                    newInvoiceNo = TemplateFormatter.ExpandTemplate(CStr(settingsReader("BillSeq")), CStr(settingsReader("BillIDFormat")), resetMonthly, resetDate)
                                    newSequence = TemplateFormatter.IncrementCounter(CStr(settingsReader("BillSeq")), resetMonthly, resetDate)
                                Else
                                    settingsReader.Close()
                                    Try
                                        transaction.Rollback()
                                    Catch ex As Exception
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 1.1 RB")
                                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then _connection.Close()
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 1.1")
                                    Exit Sub
                                End If
                            Case Else
                                If (settingsReader("ResetInvoiceSeqMonthly") IsNot DBNull.Value) Then
                                    If CBool(settingsReader("ResetInvoiceSeqMonthly")) Then
                                        resetMonthly = True
                                    Else
                                        resetMonthly = False
                                    End If
                                End If
                                If (settingsReader("InvoiceSeq") IsNot DBNull.Value) Or (settingsReader("InvoiceNoFormat") IsNot DBNull.Value) Then
                                    Dim lastInvID As String = CStr(settingsReader("InvoiceNoFormat"))
                                    newInvoiceNo = TemplateFormatter.ExpandTemplate(CStr(settingsReader("InvoiceSeq")), CStr(settingsReader("InvoiceNoFormat")), resetMonthly, Now())
                                    newSequence = TemplateFormatter.IncrementCounter(CStr(settingsReader("InvoiceSeq")), resetMonthly, Now())
                                Else
                                    settingsReader.Close()
                                    Try
                                        transaction.Rollback()
                                    Catch ex As Exception
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 2 RB")
                                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If _connection.State = ConnectionState.Open Then _connection.Close()
                                    MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 2")
                                    Exit Sub
                                End If
                        End Select
                    Else
                        settingsReader.Close()
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Invoice Save 3 RB")
                            MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Incorrect Invoice Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect Invoice Settings Found!!", "Error", "Invoice Save 3")
                        Exit Sub
                    End If
                End Using
            End Using
            ' Commits the read-only transaction and closes the connection before the results reach
            ' the form.
            transaction.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()
            InvoiceNumberTextBox.Text = newInvoiceNo
            _invoiceSequence = newSequence
            ' _notes receives the same number shown in the box.
            _notes = InvoiceNumberTextBox.Text
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a non-deleted sale invoice already has this number in the current
    ''' financial-year sequence, or among rows with a null YearSeq when no sequence is set. It opens
    ''' and closes _connection itself, so the connection must be closed on entry.
    ''' </summary>
    Public Function InvoiceNoExists(ByVal invoiceNo As String) As Boolean
        _connection.Open()
        Dim validatefield As String
        If My.Forms.DashboardForm.FinancialYearSeq = String.Empty Then
            validatefield = "Select InvoiceNo from SaleInvoices WHERE InvoiceNo = @InvoiceNo and Deleted = 0 and YearSeq is null"
        Else
            validatefield = "Select InvoiceNo from SaleInvoices WHERE InvoiceNo = @InvoiceNo and Deleted = 0 and YearSeq = @YearSeq"
        End If
        Dim checkCommand = New SqlCeCommand(validatefield, _connection)
        checkCommand.Parameters.AddWithValue("InvoiceNo", invoiceNo)
        checkCommand.Parameters.AddWithValue("YearSeq", My.Forms.DashboardForm.FinancialYearSeq)
        Dim checkReader As SqlCeDataReader = checkCommand.ExecuteReader()
        If checkReader.Read() Then
            checkReader.Close()
            _connection.Close()
            Return True
        Else
            checkReader.Close()
            _connection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' When the invoice number box loses focus, the form, sender and event args go with a fixed
    ''' integer to NumericTypes.Execute.
    ''' </summary>
    Private Sub ForwardEvent(sender As Object, e As EventArgs) Handles InvoiceNumberTextBox.Leave
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

End Class
