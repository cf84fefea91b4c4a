' Keeps the settings form's general and billing options in step with the UI and the database. Each
' toggle handler flips a Boolean field, swaps its checkbox image to match, and raises
' _hasPendingTaskOne so later code knows there is something to save. LoadCompanySetup fills the
' company labels and pictures from the first CompanySetup row. LoadAppSettings reads the first
' AppSettings row and a series of AppConfig keys into the same fields, applying a default when a
' row or value is missing, and then calls RefreshToggleImages. Both loaders open and close the
' shared _connection themselves, so neither may be called while it is already open.
Imports System.Data.SqlServerCe
Imports System.IO
Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' LoadAppSettings sets this to False as its last step; nothing in this file sets it to True.
    ''' </summary>
    Dim _isLoadingSettings As Boolean
#If False Then
    Dim _hasPendingTaskOne, _isLoadingSettings, _isOption11, _virtualAssistantEnabled, _isOption15,
    _batchExpiryEnabled, _negativeSaleEnabled, _appUploadEnabled, _manufacturingEnabled, _confirmationEnabled,
    _multiCompanyEnabled, _imeiEnabled, _warrantyEnabled, _multiUnitEnabled, _invoiceMechanismExists, _quickAdd,
    _showImageExists, _isOption43, _qtyDecimalAllowed, _salePriceChangeExists, _isOption46, _isOption47,
    _isOption48, _roundoffTotal, _salePriceTaxExclude As Boolean
    Dim _canChangeLinking, _autosaveDelTermsExists, _autosaveDelTerms, _priceFromPurchaseExists, _fourthToggleOn,
    _isOption56, _fifthToggleOn, _lastFivePurchasePrices, _lastFivePurchaseExists, _lastFiveSalePrices, _isOption61, _eighthToggleOn,
    _availableSerialsExists As Boolean
#End If
    ' tell us the major change in settings
    Private Sub OnGeneralUomSelectionChanged(sender As Object, e As EventArgs) Handles CmbGeneralUom.SelectedIndexChanged
        ' This only raises the dirty flag. Nothing in this file writes to the database or clears
        ' the flag, so whatever saves the settings has to read and reset it.
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' TextChanged also fires for typed text that never changes the selected index, so this handler
    ''' catches edits that the index handler above would miss.
    ''' </summary>
    Private Sub OnGeneralUomTextChanged(sender As Object, e As EventArgs) Handles CmbGeneralUom.TextChanged
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Every keystroke in the passcode box marks the settings as changed, even when the final text
    ''' equals the stored one.
    ''' </summary>
    Private Sub OnGeneralPasscodeChanged(sender As Object, e As EventArgs) Handles _txtgeneralpasscode.TextChanged
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' All the toggle handlers below share this pattern: the field holds the real state and the
    ''' image only mirrors it. For example, if the field is True, a click sets it False and shows
    ''' the unchecked icon.
    ''' </summary>
    Private Sub OnToggleOneClicked(sender As Object, e As EventArgs) Handles ImgGeneralSecureAccess.Click
        Dim s As Boolean
        s = True
        ' s is always True here, so this test just asks whether the option is currently on.
        If _isOption11 = s Then
            _isOption11 = False
            ImgGeneralSecureAccess.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _isOption11 = True
            ImgGeneralSecureAccess.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        ' The flag is raised on every click, so two clicks restore the option but still leave the
        ' settings marked as changed.
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _virtualAssistantEnabled and its checkbox image.
    ''' </summary>
    Private Sub OnToggleTwoClicked(sender As Object, e As EventArgs) Handles ImgGeneralVirtualAssistant.Click
        Dim s As Boolean
        s = True
        If _virtualAssistantEnabled = s Then
            _virtualAssistantEnabled = False
            ImgGeneralVirtualAssistant.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _virtualAssistantEnabled = True
            ImgGeneralVirtualAssistant.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _isOption15.
    ''' </summary>
    Private Sub OnToggleThreeClicked(sender As Object, e As EventArgs) Handles ImgGeneralPriceCatalog.Click
        Dim s As Boolean
        s = True
        If _isOption15 = s Then
            _isOption15 = False
            ImgGeneralPriceCatalog.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _isOption15 = True
            ImgGeneralPriceCatalog.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' OnSaleSearchByChanged can also force this field off, so its value depends on both handlers.
    ''' </summary>
    Private Sub OnToggleFourClicked(sender As Object, e As EventArgs) Handles ImgGeneralExpiryDate.Click
        Dim s As Boolean
        s = True
        If _batchExpiryEnabled = s Then
            _batchExpiryEnabled = False
            ImgGeneralExpiryDate.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _batchExpiryEnabled = True
            ImgGeneralExpiryDate.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' OnSaleSearchByChanged forces this field off for every identifier except "Serial No".
    ''' </summary>
    Private Sub OnToggleFiveClicked(sender As Object, e As EventArgs) Handles ImgGeneralIMEI.Click
        Dim s As Boolean
        s = True
        If _imeiEnabled = s Then
            _imeiEnabled = False
            ImgGeneralIMEI.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _imeiEnabled = True
            ImgGeneralIMEI.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' OnSaleSearchByChanged forces this field off for every identifier, so it can only be on if
    ''' the user clicks it after choosing the identifier.
    ''' </summary>
    Private Sub OnToggleSixClicked(sender As Object, e As EventArgs) Handles ImgGeneralWarranty2.Click
        Dim s As Boolean
        s = True
        If _warrantyEnabled = s Then
            _warrantyEnabled = False
            ImgGeneralWarranty2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _warrantyEnabled = True
            ImgGeneralWarranty2.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _negativeSaleEnabled.
    ''' </summary>
    Private Sub OnToggleSevenClicked(sender As Object, e As EventArgs) Handles ImgGeneralNegativeStockSale.Click
        Dim s As Boolean
        s = True
        If _negativeSaleEnabled = s Then
            _negativeSaleEnabled = False
            ImgGeneralNegativeStockSale.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _negativeSaleEnabled = True
            ImgGeneralNegativeStockSale.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _multiUnitEnabled.
    ''' </summary>
    Private Sub OnToggleEightClicked(sender As Object, e As EventArgs) Handles ImgGeneralMultiUnit2.Click
        Dim s As Boolean
        s = True
        If _multiUnitEnabled = s Then
            _multiUnitEnabled = False
            ImgGeneralMultiUnit2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _multiUnitEnabled = True
            ImgGeneralMultiUnit2.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _manufacturingEnabled.
    ''' </summary>
    Private Sub OnToggleNineClicked(sender As Object, e As EventArgs) Handles GeneralManufacturingButton.Click
        Dim s As Boolean
        s = True
        If _manufacturingEnabled = s Then
            _manufacturingEnabled = False
            GeneralManufacturingButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _manufacturingEnabled = True
            GeneralManufacturingButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Only the dirty flag is set. The chosen valuation is read from the combo box itself when the
    ''' settings are saved.
    ''' </summary>
    Private Sub OnInventoryValuationChanged(sender As Object, e As EventArgs) Handles CmbGeneralInventoryVal.SelectedIndexChanged
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' The chosen identifier decides which feature panels appear and which features it rules out.
    ''' Each case turns the ruled-out features off in both the field and the image, so the toggle
    ''' handlers keep seeing a consistent state.
    ''' </summary>
    Private Sub OnSaleSearchByChanged(sender As Object, e As EventArgs) Handles CmbGeneralInventoryIdentifier.SelectedIndexChanged
        ' Matching is on the exact item text. Any other text matches no case, and then only the
        ' dirty flag is set.
        Select Case CmbGeneralInventoryIdentifier.SelectedItem.ToString()
            Case "Serial No"
                ' With "Serial No", the IMEI panel takes the slot at 318,416, and the warranty
                ' panel moves beside it to 622,415.
                BillingSale5DetailPanel.Location = New Point(318, 416)
                BillingSale5DetailPanel.Visible = True
                Panel11.Visible = False
                ' Batch expiry is turned off because its panel is hidden, while _imeiEnabled is
                ' left as the user set it.
                _batchExpiryEnabled = False : ImgGeneralExpiryDate.BackgroundImage = ImageResources.IconUncheckedCheckbox20
                Panel72.Location = New Point(622, 415)
                Panel72.Visible = True
                ' Warranty is reset to off in all four cases, even where its panel stays visible.
                _warrantyEnabled = False : ImgGeneralWarranty2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            ' "Part No" and "Barcode" run identical steps: IMEI, batch expiry and warranty are all
            ' turned off, and only the warranty panel remains visible.
            Case "Part No"
                BillingSale5DetailPanel.Visible = False
                _imeiEnabled = False : ImgGeneralIMEI.BackgroundImage = ImageResources.IconUncheckedCheckbox20
                Panel11.Visible = False
                _batchExpiryEnabled = False : ImgGeneralExpiryDate.BackgroundImage = ImageResources.IconUncheckedCheckbox20
                ' The warranty panel moves into the slot at 318,416 that the IMEI panel uses under
                ' "Serial No", so the layout has no gap.
                Panel72.Location = New Point(318, 416)
                Panel72.Visible = True
                _warrantyEnabled = False : ImgGeneralWarranty2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case "Barcode"
                BillingSale5DetailPanel.Visible = False
                _imeiEnabled = False : ImgGeneralIMEI.BackgroundImage = ImageResources.IconUncheckedCheckbox20
                Panel11.Visible = False
                _batchExpiryEnabled = False : ImgGeneralExpiryDate.BackgroundImage = ImageResources.IconUncheckedCheckbox20
                Panel72.Location = New Point(318, 416)
                Panel72.Visible = True
                _warrantyEnabled = False : ImgGeneralWarranty2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            ' With "Batch No", only the batch panel (Panel11) shows. _batchExpiryEnabled is not
            ' touched here, so it keeps its previous value.
            Case "Batch No"
                Panel11.Visible = True
                BillingSale5DetailPanel.Visible = False
                _imeiEnabled = False : ImgGeneralIMEI.BackgroundImage = ImageResources.IconUncheckedCheckbox20
                Panel72.Visible = False
                _warrantyEnabled = False : ImgGeneralWarranty2.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End Select
        ' The flag is raised even when the new text matched no case.
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _appUploadEnabled.
    ''' </summary>
    Private Sub OnToggleTenClicked(sender As Object, e As EventArgs) Handles ImgGeneralAndroidApp.Click
        Dim s As Boolean
        s = True
        If _appUploadEnabled = s Then
            _appUploadEnabled = False
            ImgGeneralAndroidApp.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _appUploadEnabled = True
            ImgGeneralAndroidApp.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' A new RewardProgramForm is created on each click. ShowDialog blocks this form until that
    ''' dialog closes.
    ''' </summary>
    Private Sub OnLinkOpenDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles _btnrewardprogram.LinkClicked
        Dim rewardForm As New RewardProgramForm
        rewardForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _multiCompanyEnabled.
    ''' </summary>
    Private Sub OnToggleElevenClicked(sender As Object, e As EventArgs) Handles GeneralMultiCompanyButton.Click
        Dim s As Boolean
        s = True
        If _multiCompanyEnabled = s Then
            _multiCompanyEnabled = False
            GeneralMultiCompanyButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _multiCompanyEnabled = True
            GeneralMultiCompanyButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ''' <summary>
    ''' Same flip pattern, for _confirmationEnabled.
    ''' </summary>
    Private Sub OnToggleTwelveClicked(sender As Object, e As EventArgs) Handles GeneralTaskConfirmationButton.Click
        Dim s As Boolean
        s = True
        If _confirmationEnabled = s Then
            _confirmationEnabled = False
            GeneralTaskConfirmationButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _confirmationEnabled = True
            GeneralTaskConfirmationButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskOne = True 'tell we need to save settings
        '  into the database
    End Sub
    ' all code related to company info 
    Friend Sub LoadCompanySetup()
        ' Opens the shared connection; it is closed again at the end of this method.
        _connection.Open()
        Dim com As String = "Select * from CompanySetup"
        Dim dr As SqlCeDataReader = New SqlCeCommand(com, _connection).ExecuteReader
        ' Only the first row is used. If the table is empty, every company control keeps its
        ' current content.
        If dr.Read Then
            If dr("CompanyName") IsNot DBNull.Value Then
                CompanyName.Text = dr("CompanyName").ToString
            End If
            If dr("Address") IsNot DBNull.Value Then
                CompanyAddress.Text = dr("Address").ToString
            End If

            ' City and State go on a new line after the address. State is not checked for DBNull,
            ' but DBNull.ToString gives an empty string, so a missing state yields a line like
            ' "Town, ".
            If dr("City") IsNot DBNull.Value Then
                CompanyAddress.Text += Environment.NewLine & dr("City").ToString & ", " & dr("State").ToString
            End If

            If dr("PinCode") IsNot DBNull.Value Then
                CompanyZip.Text = dr("PinCode").ToString
            End If
            If dr("Country") IsNot DBNull.Value Then
                CompanyCountry.Text = dr("Country").ToString
            End If
            If dr("Email") IsNot DBNull.Value Then
                CompanyEmail.Text = dr("Email").ToString
            End If
            If dr("Phone") IsNot DBNull.Value Then
                CompanyPhone.Text = dr("Phone").ToString
            End If
            If dr("GSTIN") IsNot DBNull.Value Then
                CompanyGstin.Text = dr("GSTIN").ToString
            End If
            ' Stored codes map to display text: "0" gives Traditional, "1" gives GST, "2" gives
            ' Composition Scheme. Any other value leaves CompanyTaxMethod unchanged.
            If dr("TaxationMethod") IsNot DBNull.Value Then
                If dr("TaxationMethod").ToString = "0" Then
                    CompanyTaxMethod.Text = "Traditional"
                End If
                If dr("TaxationMethod").ToString = "1" Then
                    CompanyTaxMethod.Text = "GST"
                End If
                If dr("TaxationMethod").ToString = "2" Then
                    CompanyTaxMethod.Text = "Composition Scheme"
                End If
            End If
            ' The logo is stored as raw image bytes. A null value hides the logo group, and so do
            ' bytes that fail to decode.
            If dr("Logo") IsNot DBNull.Value Then
                Dim b() As Byte = dr("Logo")
                If b IsNot Nothing Then
                    Using ms As New IO.MemoryStream(b, 0, b.Length)
                        ms.Write(b, 0, b.Length)
                        Try
                            ' Copying into a new Bitmap detaches the image from the MemoryStream.
                            ' GDI+ images built by Image.FromStream need their stream kept open,
                            ' and this stream is disposed when the Using block ends.
                            Dim img As Bitmap =
                               New Bitmap(Image.FromStream(ms, True))
                            ' The decoded image is passed to AppUtilities.ScaleImageProportionally
                            ' with 200 by 200 before it is shown.
                            img = AppUtilities.ScaleImageProportionally(img, 200, 200)
                            LogoPicture.BackgroundImage = img
                            LogoGroup.Visible = True
                        Catch ex As Exception
                            LogoGroup.Visible = False
                        End Try
                    End Using
                End If
            Else
                LogoGroup.Visible = False
            End If

            ' The signature follows the same decode, scale and hide-on-failure steps as the logo,
            ' using its own group.
            If dr("Signature") IsNot DBNull.Value Then
                Dim b() As Byte = dr("Signature")
                If b IsNot Nothing Then
                    Using ms As New IO.MemoryStream(b, 0, b.Length)
                        ms.Write(b, 0, b.Length)
                        Try
                            Dim img As Bitmap =
                               New Bitmap(Image.FromStream(ms, True))
                            img = AppUtilities.ScaleImageProportionally(img, 200, 200)
                            SignaturePicture.BackgroundImage = img
                            SignatureGroup.Visible = True
                        Catch ex As Exception
                            SignatureGroup.Visible = False
                        End Try
                    End Using
                End If
            Else
                SignatureGroup.Visible = False
            End If
        End If
        ' The reader is closed before the connection so the next loader can open _connection
        ' cleanly.
        dr.Close()
        _connection.Close()
    End Sub
    ''' <summary>
    ''' All five links open the same default CompanyInfoForm instance, owned by this form. If that
    ''' form is already visible, nothing happens.
    ''' </summary>
    Private Sub OnLinkShowA(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SignatureLink.LinkClicked
        If My.Forms.CompanyInfoForm.Visible = False Then
            My.Forms.CompanyInfoForm.Show(Me)
        End If
    End Sub

    Private Sub OnLinkShowB(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LogoLink.LinkClicked
        If My.Forms.CompanyInfoForm.Visible = False Then
            My.Forms.CompanyInfoForm.Show(Me)
        End If
    End Sub

    Private Sub OnLinkShowC(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles EditLink.LinkClicked
        If My.Forms.CompanyInfoForm.Visible = False Then
            My.Forms.CompanyInfoForm.Show(Me)
        End If
    End Sub

    Private Sub OnLinkShowD(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles GstinLink.LinkClicked
        If My.Forms.CompanyInfoForm.Visible = False Then
            My.Forms.CompanyInfoForm.Show(Me)
        End If
    End Sub

    Private Sub OnLinkShowE(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles TaxLink.LinkClicked
        If My.Forms.CompanyInfoForm.Visible = False Then
            My.Forms.CompanyInfoForm.Show(Me)
        End If
    End Sub
    ' this function is being used to set the content of selectionlabel 
    ' as well as, checkbox content of sale configuration
    Private Sub LoadAppSettings()
        ' Only the Serial No and Batch No identifiers get the same-number action panel and the
        ' available-items panel. The note and title labels set here are overwritten by the Select
        ' Case near the end of this method, but Label299 and Label298 are set only here.
        If Defaults.SerialLabel = "Serial No" Or Defaults.SerialLabel = "Batch No" Then
            BillingSameSerialNoteLabel.Text = "Sale Same " + Defaults.SerialLabel
            Select Case Defaults.SerialLabel
                Case "Serial No"
                    BillingSameSerialTitleLabel.Text = "Action to be taken when you tries to sale same serial number"
                    Label299.Text = "Available Serials"
                    Label298.Text = "Show you available serial numbers at the time of biling on item selection"
                Case "Batch No"
                    BillingSameSerialTitleLabel.Text = "Action to be taken when you tries to sale same batch number"
                    Label299.Text = "Available Batches"
                    Label298.Text = "Show you available batch numbers at the time of biling on item selection"
            End Select
            Panel67.Visible = True
            BillingSameSerialPanel.Visible = True
        Else
            Panel67.Visible = False
            BillingSameSerialPanel.Visible = False
        End If

        ' The same connection serves the AppSettings read and every AppConfig read that follows,
        ' and it is closed once after the last of them.
        _connection.Open()
        Dim com As String = "Select * from AppSettings"
        Dim dr As SqlCeDataReader = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then

            ' Each combo box has its change handler detached while its stored value is applied, so
            ' loading doesn't run that handler as if the user had changed it. The handler is
            ' attached again right after.
            RemoveHandler BillingDocTypeComboBox.SelectedIndexChanged, AddressOf OnThirdOptionChanged
            If dr("InvoiceType") IsNot DBNull.Value Then
                BillingDocTypeComboBox.SelectedItem = dr("InvoiceType").ToString
            Else
                ' A missing value falls back to a fixed index. Document type and credit limit
                ' action use index 1; same-serial action, sale linking and item search use index
                ' 0.
                BillingDocTypeComboBox.SelectedIndex = 1
            End If
            AddHandler BillingDocTypeComboBox.SelectedIndexChanged, AddressOf OnThirdOptionChanged

            RemoveHandler BillingCreditLimitActionComboBox.SelectedIndexChanged, AddressOf OnSecondOptionChanged
            If dr("CreditLimitAction") IsNot DBNull.Value Then
                BillingCreditLimitActionComboBox.SelectedItem = dr("CreditLimitAction").ToString
            Else
                BillingCreditLimitActionComboBox.SelectedIndex = 1
            End If
            AddHandler BillingCreditLimitActionComboBox.SelectedIndexChanged, AddressOf OnSecondOptionChanged

            RemoveHandler BillingSameSerialActionComboBox.SelectedIndexChanged, AddressOf OnFirstOptionChanged
            If dr("SameSerialAction") IsNot DBNull.Value Then
                BillingSameSerialActionComboBox.SelectedItem = dr("SameSerialAction").ToString
            Else
                BillingSameSerialActionComboBox.SelectedIndex = 0
            End If
            AddHandler BillingSameSerialActionComboBox.SelectedIndexChanged, AddressOf OnFirstOptionChanged

            RemoveHandler SaleLinkingComboBox.SelectedIndexChanged, AddressOf OnFifthOptionChanged
            ' Sale linking is stored as "0" or "1", which maps straight to the index. Any other
            ' stored text leaves the current selection as it is.
            If dr("SaleLinking") IsNot DBNull.Value Then
                If dr("SaleLinking").ToString = "0" Then
                    SaleLinkingComboBox.SelectedIndex = 0
                End If
                If dr("SaleLinking").ToString = "1" Then
                    SaleLinkingComboBox.SelectedIndex = 1
                End If
            Else
                SaleLinkingComboBox.SelectedIndex = 0
            End If
            AddHandler SaleLinkingComboBox.SelectedIndexChanged, AddressOf OnFifthOptionChanged


            RemoveHandler BillingItemSearchComboBox.SelectedIndexChanged, AddressOf OnFourthOptionChanged
            ' The stored names do not follow the list order: "Item Tag" is index 0, "Item Code" is
            ' 1 and "Item Name" is 2.
            If dr("ProductSearchBy") IsNot DBNull.Value Then
                If dr("ProductSearchBy").ToString = "Item Code" Then
                    BillingItemSearchComboBox.SelectedIndex = 1
                End If
                If dr("ProductSearchBy").ToString = "Item Tag" Then
                    BillingItemSearchComboBox.SelectedIndex = 0
                End If
                If dr("ProductSearchBy").ToString = "Item Name" Then
                    BillingItemSearchComboBox.SelectedIndex = 2
                End If
            Else
                BillingItemSearchComboBox.SelectedIndex = 0
            End If
            AddHandler BillingItemSearchComboBox.SelectedIndexChanged, AddressOf OnFourthOptionChanged


            ' Each Boolean column here defaults to True when it is DBNull. A stored 0 or False
            ' turns the option off, and any non-zero value turns it on.
            If dr("QuickAdd") IsNot DBNull.Value Then
                If CBool(dr("QuickAdd")) Then
                    _quickAdd = True
                Else
                    _quickAdd = False
                End If
            Else
                _quickAdd = True
            End If

            If dr("QtyDecimalAllowed") IsNot DBNull.Value Then
                If CBool(dr("QtyDecimalAllowed")) Then
                    _qtyDecimalAllowed = True
                Else
                    _qtyDecimalAllowed = False
                End If
            Else
                _qtyDecimalAllowed = True
            End If
            If dr("RoundoffTotal") IsNot DBNull.Value Then
                If CBool(dr("RoundoffTotal")) Then
                    _roundoffTotal = True
                Else
                    _roundoffTotal = False
                End If
            Else
                _roundoffTotal = True
            End If

            If dr("SalePriceTaxExclude") IsNot DBNull.Value Then
                If CBool(dr("SalePriceTaxExclude")) Then
                    _salePriceTaxExclude = True
                Else
                    _salePriceTaxExclude = False
                End If
            Else
                _salePriceTaxExclude = True
            End If

            If dr("CanChangeLinking") IsNot DBNull.Value Then
                If CBool(dr("CanChangeLinking")) Then
                    _canChangeLinking = True
                Else
                    _canChangeLinking = False
                End If
            Else
                _canChangeLinking = True
            End If
            ' Unlike the fields above, this one is stored as the string form of a Boolean, "True"
            ' or "False". RefreshToggleImages converts it back when it tests it.
            If dr("InvoiceTypeOptional") IsNot DBNull.Value Then
                If CBool(dr("InvoiceTypeOptional")) Then
                    _invoiceTypeOptional = CStr(True)
                Else
                    _invoiceTypeOptional = CStr(False)
                End If
            Else
                _invoiceTypeOptional = CStr(True)
            End If
        End If
        ' This reader is closed before the next command runs on the same connection.
        dr.Close()

        ' From here each AppConfig key is read on its own. One flag records whether the key's row
        ' exists, and a second records whether its value is exactly "YES". Any other text, such as
        ' "yes" or "Y", counts as off, and only the first matching row is read.
        RemoveHandler EngineComboBox.SelectedIndexChanged, AddressOf HandleSettingChanged
        com = "Select ConfigValue from AppConfig where ConfigType = 'INVOICE MECHANISM'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            ' Existence is tracked apart from the value, so a later save can tell whether this
            ' key's row is already present.
            _invoiceMechanismExists = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                EngineComboBox.SelectedItem = dr("ConfigValue").ToString
            Else
                EngineComboBox.SelectedIndex = 0
            End If
        Else
            _invoiceMechanismExists = False
            ' With no INVOICE MECHANISM row, the engine combo box shows its first item.
            EngineComboBox.SelectedIndex = 0
        End If
        dr.Close()
        AddHandler EngineComboBox.SelectedIndexChanged, AddressOf HandleSettingChanged

        ' SHOW IMAGE DURING INVOICE defaults to off when its row or value is missing.
        com = "Select ConfigValue from AppConfig where ConfigType = 'SHOW IMAGE DURING INVOICE'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _showImageExists = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _isOption43 = True
                Else
                    _isOption43 = False
                End If
            Else
                _isOption43 = False
            End If
        Else
            _showImageExists = False
            _isOption43 = False
        End If
        dr.Close()

        ' SALE PRICE CHANGE defaults to on when its row or value is missing: a null value still
        ' sets _isOption46 True.
        com = "Select ConfigValue from AppConfig where ConfigType = 'SALE PRICE CHANGE'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _salePriceChangeExists = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _isOption46 = True
                Else
                    _isOption46 = False
                End If
            Else
                _isOption46 = True
            End If
        Else
            _salePriceChangeExists = False
            _isOption46 = True
        End If
        dr.Close()


        ' For SHOW SERIAL NUMBER, _isOption47 holds whether the row exists and _isOption48 holds
        ' the value, which defaults to on.
        com = "Select ConfigValue from AppConfig where ConfigType = 'SHOW SERIAL NUMBER'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _isOption47 = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _isOption48 = True
                Else
                    _isOption48 = False
                End If
            Else
                _isOption48 = True
            End If
        Else
            _isOption47 = False
            _isOption48 = True
        End If
        dr.Close()
        ' AUTOSAVE DEL TERMS defaults to on when its row or value is missing.
        com = "Select ConfigValue from AppConfig where ConfigType = 'AUTOSAVE DEL TERMS'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _autosaveDelTermsExists = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _autosaveDelTerms = True
                Else
                    _autosaveDelTerms = False
                End If
            Else
                _autosaveDelTerms = True
            End If
        Else
            _autosaveDelTermsExists = False
            _autosaveDelTerms = True
        End If
        dr.Close()


        ' PRICE FROM PURCHASE defaults to off, so a missing row gives _priceFromPurchaseExists
        ' False and _fourthToggleOn False.
        com = "Select ConfigValue from AppConfig where ConfigType = 'PRICE FROM PURCHASE'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _priceFromPurchaseExists = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _fourthToggleOn = True
                Else
                    _fourthToggleOn = False
                End If
            Else
                _fourthToggleOn = False
            End If
        Else
            _priceFromPurchaseExists = False
            _fourthToggleOn = False
        End If
        dr.Close()

        ' For LAST PURCHASE PRICE, _isOption56 holds whether the row exists, and the value
        ' defaults to off.
        com = "Select ConfigValue from AppConfig where ConfigType = 'LAST PURCHASE PRICE'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _isOption56 = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _fifthToggleOn = True
                Else
                    _fifthToggleOn = False
                End If
            Else
                _fifthToggleOn = False
            End If
        Else
            _isOption56 = False
            _fifthToggleOn = False
        End If
        dr.Close()

        ' For LAST 5 SALE TRAN, _isOption61 holds whether the row exists, and the value defaults
        ' to on.
        com = "Select ConfigValue from AppConfig where ConfigType = 'LAST 5 SALE TRAN'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _isOption61 = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _lastFiveSalePrices = True
                Else
                    _lastFiveSalePrices = False
                End If
            Else
                _lastFiveSalePrices = True
            End If
        Else
            _isOption61 = False
            _lastFiveSalePrices = True
        End If
        dr.Close()

        ' LAST 5 PURCHASE TRAN defaults to on when its row or value is missing.
        com = "Select ConfigValue from AppConfig where ConfigType = 'LAST 5 PURCHASE TRAN'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _lastFivePurchaseExists = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _lastFivePurchasePrices = True
                Else
                    _lastFivePurchasePrices = False
                End If
            Else
                _lastFivePurchasePrices = True
            End If
        Else
            _lastFivePurchaseExists = False
            _lastFivePurchasePrices = True
        End If
        dr.Close()

        ' SHOW AVAILABLE SERIALS defaults to off when its row or value is missing.
        com = "Select ConfigValue from AppConfig where ConfigType = 'SHOW AVAILABLE SERIALS'"
        dr = New SqlCeCommand(com, _connection).ExecuteReader
        If dr.Read Then
            _availableSerialsExists = True
            If dr("ConfigValue") IsNot DBNull.Value Then
                If dr("ConfigValue").ToString = "YES" Then
                    _eighthToggleOn = True
                Else
                    _eighthToggleOn = False
                End If
            Else
                _eighthToggleOn = False
            End If
        Else
            _availableSerialsExists = False
            _eighthToggleOn = False
        End If
        dr.Close()
        ' The connection is closed before the label updates, which need no database access.
        _connection.Close()

        ' Sets the final note, title and textbox labels for each of the four identifiers. Any
        ' other SerialLabel leaves them as they were, including the text set at the top of this
        ' method.
        Select Case Defaults.SerialLabel
            Case "Serial No"
                BillingSameSerialNoteLabel.Text = "Sale Same Serial No."
                BillingSameSerialTitleLabel.Text = "Action to be taken when you tries to sale same serial number"
                SettingsLabel72.Text = "Serial No. Textbox"
                SettingsLabel71.Text = "Show serial number textbox at the time of billing"
            Case "Part No"
                BillingSameSerialNoteLabel.Text = "Sale Same Part No."
                BillingSameSerialTitleLabel.Text = "Action to be taken when you tries to sale same part number"
                SettingsLabel72.Text = "Part No. Textbox"
                SettingsLabel71.Text = "Show part number textbox at the time of billing"
            Case "Barcode"
                BillingSameSerialNoteLabel.Text = "Sale Same Barcode No."
                BillingSameSerialTitleLabel.Text = "Action to be taken when you tries to sale same barcode number"
                SettingsLabel72.Text = "Barcode No. Textbox"
                SettingsLabel71.Text = "Show barcode number textbox at the time of billing"
            Case "Batch No"
                BillingSameSerialNoteLabel.Text = "Sale Same Batch No."
                BillingSameSerialTitleLabel.Text = "Action to be taken when you tries to sale same batch number"
                SettingsLabel72.Text = "Batch No. Textbox"
                SettingsLabel71.Text = "Show batch number textbox at the time of billing"
        End Select
        ' The images are painted only after every field has been loaded, so each checkbox shows
        ' the stored value or its default.
        RefreshToggleImages()
        ' The loading flag is cleared only after the fields and images are in their final state.
        _isLoadingSettings = False
    End Sub
    ' this function is able to show the content of sale configuration
    ' to the user
    Private Sub RefreshToggleImages()
        ' Each field maps to exactly one checkbox image. This routine only reads fields, so it can
        ' run again at any time to repaint.
        If _quickAdd Then
            QuickBillingCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            QuickBillingCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _isOption43 Then
            ItemImageCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            ItemImageCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _qtyDecimalAllowed Then
            AllowDecimalCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            AllowDecimalCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _isOption46 Then
            BillingSalePriceChangeButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            BillingSalePriceChangeButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _isOption48 Then
            SerialCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            SerialCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _roundoffTotal Then
            BillingRoundOffTotalButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            BillingRoundOffTotalButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _salePriceTaxExclude Then
            BillingExcludeTaxButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            BillingExcludeTaxButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If


        ' The string field is converted back to a Boolean here: "True" shows checked and "False"
        ' shows unchecked.
        If _invoiceTypeOptional Then
            DocumentTypeCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            DocumentTypeCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _canChangeLinking Then
            BillingChangeSaleLinkingButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            BillingChangeSaleLinkingButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        ' The value flags are used here, not the Exists flags, so a missing row shows each key's
        ' default from LoadAppSettings.
        If _autosaveDelTerms Then
            AutoSaveDelTermsCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            AutoSaveDelTermsCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _fourthToggleOn Then
            PurchaseSalePriceCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            PurchaseSalePriceCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If


        If _fifthToggleOn Then
            BillingPurchaseLastPriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            BillingPurchaseLastPriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _lastFiveSalePrices Then
            BillingSale5PriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            BillingSale5PriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

        If _lastFivePurchasePrices Then
            BillingPurchase5PriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            BillingPurchase5PriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        ' Available serials is the last image. _eighthToggleOn defaults to off, so this checkbox
        ' starts unchecked when the key is absent.
        If _eighthToggleOn Then
            _chkbillingavailableserials.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            _chkbillingavailableserials.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If

    End Sub
End Class
