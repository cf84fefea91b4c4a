Partial Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ' Declared here because the decimal-entry handler in PrintSettingsForm.17 names it; no box of
    ' this window takes decimals, so none is created.
    Friend WithEvents DecimalValueTextBox As TextBox

    ''' <summary>
    ''' The settings window: the menu strip picks a page, each page is a scrolling column of its
    ''' settings. The printing and SMS pages have their own row of links that pick a sub-page.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container()

        ' Menu
        MenuStrip1 = New MenuStrip With {.Name = "MenuStrip1"}
        GeneralToolStripMenuItem = New ToolStripMenuItem With {.Name = "GeneralToolStripMenuItem", .Text = "General"}
        BillingToolStripMenuItem = New ToolStripMenuItem With {.Name = "BillingToolStripMenuItem", .Text = "Billing"}
        ProfileToolStripMenuItem = New ToolStripMenuItem With {.Name = "ProfileToolStripMenuItem", .Text = "Profile"}
        TaxationToolStripMenuItem = New ToolStripMenuItem With {.Name = "TaxationToolStripMenuItem", .Text = "Taxation"}
        SequencesToolStripMenuItem = New ToolStripMenuItem With {.Name = "SequencesToolStripMenuItem", .Text = "Sequences"}
        PrintingToolStripMenuItem = New ToolStripMenuItem With {.Name = "PrintingToolStripMenuItem", .Text = "Printing"}
        SMSToolStripMenuItem = New ToolStripMenuItem With {.Name = "SMSToolStripMenuItem", .Text = "SMS"}
        EmailToolStripMenuItem = New ToolStripMenuItem With {.Name = "EmailToolStripMenuItem", .Text = "Email"}
        BiometricToolStripMenuItem = New ToolStripMenuItem With {.Name = "BiometricToolStripMenuItem", .Text = "Biometric"}
        UsersToolStripMenuItem = New ToolStripMenuItem With {.Name = "UsersToolStripMenuItem", .Text = "Users"}
        BackupToolStripMenuItem = New ToolStripMenuItem With {.Name = "BackupToolStripMenuItem", .Text = "Backup"}
        ResetToolStripMenuItem = New ToolStripMenuItem With {.Name = "ResetToolStripMenuItem", .Text = "Reset"}
        Panel2 = New Panel With {.Name = "Panel2", .Dock = DockStyle.Fill}

        ' Profile
        PanelCompany = New Panel With {.Name = "PanelCompany", .Dock = DockStyle.Fill}
        CompanyName = New Label With {.Name = "CompanyName", .Text = "CompanyName"}
        CompanyAddress = New Label With {.Name = "CompanyAddress", .Text = "CompanyAddress"}
        CompanyZip = New Label With {.Name = "CompanyZip", .Text = "CompanyZip"}
        CompanyCountry = New Label With {.Name = "CompanyCountry", .Text = "CompanyCountry"}
        CompanyPhone = New Label With {.Name = "CompanyPhone", .Text = "CompanyPhone"}
        CompanyEmail = New Label With {.Name = "CompanyEmail", .Text = "CompanyEmail"}
        CompanyGstin = New Label With {.Name = "CompanyGstin", .Text = "CompanyGstin"}
        CompanyTaxMethod = New Label With {.Name = "CompanyTaxMethod", .Text = "CompanyTaxMethod"}
        EditLink = New LinkLabel With {.Name = "EditLink", .Text = "EditLink"}
        GstinLink = New LinkLabel With {.Name = "GstinLink", .Text = "GstinLink"}
        TaxLink = New LinkLabel With {.Name = "TaxLink", .Text = "TaxLink"}
        LogoGroup = New GroupBox With {.Name = "LogoGroup", .Text = "LogoGroup", .Size = New Size(240, 140)}
        LogoPicture = New PictureBox With {.Name = "LogoPicture", .Dock = DockStyle.Fill, .BackgroundImageLayout = ImageLayout.Zoom}
        LogoLink = New LinkLabel With {.Name = "LogoLink", .Text = "LogoLink"}
        SignatureGroup = New GroupBox With {.Name = "SignatureGroup", .Text = "SignatureGroup", .Size = New Size(240, 140)}
        SignaturePicture = New PictureBox With {.Name = "SignaturePicture", .Dock = DockStyle.Fill, .BackgroundImageLayout = ImageLayout.Zoom}
        SignatureLink = New LinkLabel With {.Name = "SignatureLink", .Text = "SignatureLink"}

        ' General
        PanelGeneral = New Panel With {.Name = "PanelGeneral", .Dock = DockStyle.Fill}
        CmbGeneralInventoryIdentifier = New ComboBox With {.Name = "CmbGeneralInventoryIdentifier", .DropDownStyle = ComboBoxStyle.DropDownList}
        CmbGeneralInventoryVal = New ComboBox With {.Name = "CmbGeneralInventoryVal", .DropDownStyle = ComboBoxStyle.DropDownList}
        CmbGeneralUom = New ComboBox With {.Name = "CmbGeneralUom"}
        _txtgeneralpasscode = New TextBox With {.Name = "_txtgeneralpasscode"}
        ImgGeneralSecureAccess = New Button With {.Name = "ImgGeneralSecureAccess", .Text = "ImgGeneralSecureAccess"}
        ImgGeneralVirtualAssistant = New Button With {.Name = "ImgGeneralVirtualAssistant", .Text = "ImgGeneralVirtualAssistant"}
        ImgGeneralPriceCatalog = New Button With {.Name = "ImgGeneralPriceCatalog", .Text = "ImgGeneralPriceCatalog"}
        Panel11 = New Panel With {.Name = "Panel11"}
        ImgGeneralExpiryDate = New Button With {.Name = "ImgGeneralExpiryDate", .Text = "ImgGeneralExpiryDate"}
        BillingSale5DetailPanel = New Panel With {.Name = "BillingSale5DetailPanel"}
        ImgGeneralIMEI = New Button With {.Name = "ImgGeneralIMEI", .Text = "ImgGeneralIMEI"}
        Panel72 = New Panel With {.Name = "Panel72"}
        ImgGeneralWarranty2 = New Button With {.Name = "ImgGeneralWarranty2", .Text = "ImgGeneralWarranty2"}
        ImgGeneralNegativeStockSale = New Button With {.Name = "ImgGeneralNegativeStockSale", .Text = "ImgGeneralNegativeStockSale"}
        ImgGeneralMultiUnit2 = New Button With {.Name = "ImgGeneralMultiUnit2", .Text = "ImgGeneralMultiUnit2"}
        GeneralManufacturingButton = New Button With {.Name = "GeneralManufacturingButton", .Text = "GeneralManufacturingButton"}
        MultiCompanyPanel = New Panel With {.Name = "MultiCompanyPanel"}
        GeneralMultiCompanyButton = New Button With {.Name = "GeneralMultiCompanyButton", .Text = "GeneralMultiCompanyButton"}
        GeneralTaskConfirmationButton = New Button With {.Name = "GeneralTaskConfirmationButton", .Text = "GeneralTaskConfirmationButton"}
        ImgGeneralAndroidApp = New Button With {.Name = "ImgGeneralAndroidApp", .Text = "ImgGeneralAndroidApp"}
        _btnrewardprogram = New LinkLabel With {.Name = "_btnrewardprogram", .Text = "_btnrewardprogram"}

        ' Billing
        BillingPanel = New Panel With {.Name = "BillingPanel", .Dock = DockStyle.Fill}
        EngineComboBox = New ComboBox With {.Name = "EngineComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        BillingDocTypeComboBox = New ComboBox With {.Name = "BillingDocTypeComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        DocumentTypeCheckButton = New Button With {.Name = "DocumentTypeCheckButton", .Text = "DocumentTypeCheckButton"}
        BillingCreditLimitActionComboBox = New ComboBox With {.Name = "BillingCreditLimitActionComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        BillingItemSearchComboBox = New ComboBox With {.Name = "BillingItemSearchComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        SaleLinkingComboBox = New ComboBox With {.Name = "SaleLinkingComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        BillingChangeSaleLinkingButton = New Button With {.Name = "BillingChangeSaleLinkingButton", .Text = "BillingChangeSaleLinkingButton"}
        QuickBillingCheckButton = New Button With {.Name = "QuickBillingCheckButton", .Text = "QuickBillingCheckButton"}
        ItemImageCheckButton = New Button With {.Name = "ItemImageCheckButton", .Text = "ItemImageCheckButton"}
        AllowDecimalCheckButton = New Button With {.Name = "AllowDecimalCheckButton", .Text = "AllowDecimalCheckButton"}
        BillingSalePriceChangeButton = New Button With {.Name = "BillingSalePriceChangeButton", .Text = "BillingSalePriceChangeButton"}
        SerialCheckButton = New Button With {.Name = "SerialCheckButton", .Text = "SerialCheckButton"}
        SettingsLabel72 = New Label With {.Name = "SettingsLabel72", .Text = "SettingsLabel72"}
        SettingsLabel71 = New Label With {.Name = "SettingsLabel71", .Text = "SettingsLabel71"}
        BillingRoundOffTotalButton = New Button With {.Name = "BillingRoundOffTotalButton", .Text = "BillingRoundOffTotalButton"}
        BillingExcludeTaxButton = New Button With {.Name = "BillingExcludeTaxButton", .Text = "BillingExcludeTaxButton"}
        AutoSaveDelTermsCheckButton = New Button With {.Name = "AutoSaveDelTermsCheckButton", .Text = "AutoSaveDelTermsCheckButton"}
        PurchaseSalePriceCheckButton = New Button With {.Name = "PurchaseSalePriceCheckButton", .Text = "PurchaseSalePriceCheckButton"}
        BillingPurchaseLastPriceButton = New Button With {.Name = "BillingPurchaseLastPriceButton", .Text = "BillingPurchaseLastPriceButton"}
        BillingPurchase5PriceButton = New Button With {.Name = "BillingPurchase5PriceButton", .Text = "BillingPurchase5PriceButton"}
        BillingSale5PriceButton = New Button With {.Name = "BillingSale5PriceButton", .Text = "BillingSale5PriceButton"}
        BillingSameSerialPanel = New Panel With {.Name = "BillingSameSerialPanel"}
        BillingSameSerialTitleLabel = New Label With {.Name = "BillingSameSerialTitleLabel", .Text = "BillingSameSerialTitleLabel"}
        BillingSameSerialNoteLabel = New Label With {.Name = "BillingSameSerialNoteLabel", .Text = "BillingSameSerialNoteLabel"}
        BillingSameSerialActionComboBox = New ComboBox With {.Name = "BillingSameSerialActionComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        Panel67 = New Panel With {.Name = "Panel67"}
        _chkbillingavailableserials = New Button With {.Name = "_chkbillingavailableserials", .Text = "_chkbillingavailableserials"}
        Label299 = New Label With {.Name = "Label299", .Text = "Label299"}
        Label298 = New Label With {.Name = "Label298", .Text = "Label298"}

        ' Taxation
        TaxationPanel = New Panel With {.Name = "TaxationPanel", .Dock = DockStyle.Fill}
        ApparelSlabTextBox = New TextBox With {.Name = "ApparelSlabTextBox"}
        ApparelSignLabel = New Label With {.Name = "ApparelSignLabel", .Text = "ApparelSignLabel"}
        ApparelRateTextBox = New TextBox With {.Name = "ApparelRateTextBox"}
        FootwearSlabTextBox = New TextBox With {.Name = "FootwearSlabTextBox"}
        FootwearSignLabel = New Label With {.Name = "FootwearSignLabel", .Text = "FootwearSignLabel"}
        FootwearRateTextBox = New TextBox With {.Name = "FootwearRateTextBox"}
        ShippingCessRateTextBox = New TextBox With {.Name = "ShippingCessRateTextBox"}
        EnableCessButton = New Button With {.Name = "EnableCessButton", .Text = "EnableCessButton"}
        TaxationChangeButton = New Button With {.Name = "TaxationChangeButton", .Text = "TaxationChangeButton"}
        _chktaxationenableeinvoice = New Button With {.Name = "_chktaxationenableeinvoice", .Text = "_chktaxationenableeinvoice"}
        _chktaxationenableewaybill = New Button With {.Name = "_chktaxationenableewaybill", .Text = "_chktaxationenableewaybill"}
        LinkResetGSPDataEWay2 = New LinkLabel With {.Name = "LinkResetGSPDataEWay2", .Text = "LinkResetGSPDataEWay2"}
        _chktaxationenabletcs = New Button With {.Name = "_chktaxationenabletcs", .Text = "_chktaxationenabletcs"}
        LinkManageTCS2 = New LinkLabel With {.Name = "LinkManageTCS2", .Text = "LinkManageTCS2"}

        ' Sequences: for each document a number format, its sample and a sequence
        SequencesPanel = New Panel With {.Name = "SequencesPanel", .Dock = DockStyle.Fill}
        GstInvoiceFormatComboBox = New ComboBox With {.Name = "GstInvoiceFormatComboBox"}
        GstInvoiceFormatErrorIcon = New PictureBox With {.Name = "GstInvoiceFormatErrorIcon"}
        GstInvoiceSampleLabel = New Label With {.Name = "GstInvoiceSampleLabel", .Text = "GstInvoiceSampleLabel"}
        GstInvoiceSequenceTextBox = New TextBox With {.Name = "GstInvoiceSequenceTextBox"}
        GstInvoiceSequenceErrorIcon = New PictureBox With {.Name = "GstInvoiceSequenceErrorIcon"}
        GstInvoiceResetMonthlyCheckBox = New CheckBox With {.Name = "GstInvoiceResetMonthlyCheckBox", .Text = "GstInvoiceResetMonthlyCheckBox"}
        BillFormatComboBox = New ComboBox With {.Name = "BillFormatComboBox"}
        BillFormatErrorIcon = New PictureBox With {.Name = "BillFormatErrorIcon"}
        BillSampleLabel = New Label With {.Name = "BillSampleLabel", .Text = "BillSampleLabel"}
        BillSequenceTextBox = New TextBox With {.Name = "BillSequenceTextBox"}
        BillSequenceErrorIcon = New PictureBox With {.Name = "BillSequenceErrorIcon"}
        BillSeqResetMonthlyCheck = New CheckBox With {.Name = "BillSeqResetMonthlyCheck", .Text = "BillSeqResetMonthlyCheck"}
        InvoiceNoFormatCombo = New ComboBox With {.Name = "InvoiceNoFormatCombo"}
        InvoiceNoFormatErrorIcon = New PictureBox With {.Name = "InvoiceNoFormatErrorIcon"}
        InvoiceIdSampleLabel = New Label With {.Name = "InvoiceIdSampleLabel", .Text = "InvoiceIdSampleLabel"}
        InvoiceSeqTextBox = New TextBox With {.Name = "InvoiceSeqTextBox"}
        InvoiceSeqErrorIcon = New PictureBox With {.Name = "InvoiceSeqErrorIcon"}
        InvoiceSeqResetMonthlyCheck = New CheckBox With {.Name = "InvoiceSeqResetMonthlyCheck", .Text = "InvoiceSeqResetMonthlyCheck"}
        SaleReturnNoFormatCombo = New ComboBox With {.Name = "SaleReturnNoFormatCombo"}
        SaleReturnNoFormatErrorIcon = New PictureBox With {.Name = "SaleReturnNoFormatErrorIcon"}
        SaleReturnIdSampleLabel = New Label With {.Name = "SaleReturnIdSampleLabel", .Text = "SaleReturnIdSampleLabel"}
        SaleReturnSeqTextBox = New TextBox With {.Name = "SaleReturnSeqTextBox"}
        SaleReturnSeqErrorIcon = New PictureBox With {.Name = "SaleReturnSeqErrorIcon"}
        SaleReturnSeqResetMonthlyCheck = New CheckBox With {.Name = "SaleReturnSeqResetMonthlyCheck", .Text = "SaleReturnSeqResetMonthlyCheck"}
        QuotationNoFormatCombo = New ComboBox With {.Name = "QuotationNoFormatCombo"}
        QuotationNoFormatErrorIcon = New PictureBox With {.Name = "QuotationNoFormatErrorIcon"}
        QuotationIdSampleLabel = New Label With {.Name = "QuotationIdSampleLabel", .Text = "QuotationIdSampleLabel"}
        QuotationSeqTextBox = New TextBox With {.Name = "QuotationSeqTextBox"}
        QuotationSeqErrorIcon = New PictureBox With {.Name = "QuotationSeqErrorIcon"}
        QuotationSeqResetMonthlyCheck = New CheckBox With {.Name = "QuotationSeqResetMonthlyCheck", .Text = "QuotationSeqResetMonthlyCheck"}
        PurchaseInvoiceNoFormatCombo = New ComboBox With {.Name = "PurchaseInvoiceNoFormatCombo"}
        PurchaseInvoiceNoFormatErrorIcon = New PictureBox With {.Name = "PurchaseInvoiceNoFormatErrorIcon"}
        PurchaseInvoiceIdSampleLabel = New Label With {.Name = "PurchaseInvoiceIdSampleLabel", .Text = "PurchaseInvoiceIdSampleLabel"}
        PurchaseInvoiceSeqTextBox = New TextBox With {.Name = "PurchaseInvoiceSeqTextBox"}
        PurchaseInvoiceSeqErrorIcon = New PictureBox With {.Name = "PurchaseInvoiceSeqErrorIcon"}
        PurchaseInvoiceSeqResetMonthlyCheck = New CheckBox With {.Name = "PurchaseInvoiceSeqResetMonthlyCheck", .Text = "PurchaseInvoiceSeqResetMonthlyCheck"}
        ReceiptNoFormatCombo = New ComboBox With {.Name = "ReceiptNoFormatCombo"}
        ReceiptNoFormatErrorIcon = New PictureBox With {.Name = "ReceiptNoFormatErrorIcon"}
        ReceiptIdSampleLabel = New Label With {.Name = "ReceiptIdSampleLabel", .Text = "ReceiptIdSampleLabel"}
        ReceiptSeqTextBox = New TextBox With {.Name = "ReceiptSeqTextBox"}
        ReceiptSeqErrorIcon = New PictureBox With {.Name = "ReceiptSeqErrorIcon"}
        ReceiptSeqResetMonthlyCheck = New CheckBox With {.Name = "ReceiptSeqResetMonthlyCheck", .Text = "ReceiptSeqResetMonthlyCheck"}
        DeliveryChallanNoFormatCombo = New ComboBox With {.Name = "DeliveryChallanNoFormatCombo"}
        ErrorChallanNoFormatPicture = New PictureBox With {.Name = "ErrorChallanNoFormatPicture"}
        DeliveryChallanIdSampleLabel = New Label With {.Name = "DeliveryChallanIdSampleLabel", .Text = "DeliveryChallanIdSampleLabel"}
        DeliveryChallanSeqTextBox = New TextBox With {.Name = "DeliveryChallanSeqTextBox"}
        ErrorDelChallanSeqPicture = New PictureBox With {.Name = "ErrorDelChallanSeqPicture"}
        ResetSeqMonthlyCheckBox = New CheckBox With {.Name = "ResetSeqMonthlyCheckBox", .Text = "ResetSeqMonthlyCheckBox"}
        SaleOrderFormatComboBox = New ComboBox With {.Name = "SaleOrderFormatComboBox"}
        SaleOrderNoFormatErrorPictureBox = New PictureBox With {.Name = "SaleOrderNoFormatErrorPictureBox"}
        SaleOrderIdSampleLabel = New Label With {.Name = "SaleOrderIdSampleLabel", .Text = "SaleOrderIdSampleLabel"}
        SaleOrderSeqTextBox = New TextBox With {.Name = "SaleOrderSeqTextBox"}
        SaleOrderSeqErrorPictureBox = New PictureBox With {.Name = "SaleOrderSeqErrorPictureBox"}
        SaleOrderSeqResetMonthlyCheckBox = New CheckBox With {.Name = "SaleOrderSeqResetMonthlyCheckBox", .Text = "SaleOrderSeqResetMonthlyCheckBox"}
        ResetSequencesLink = New LinkLabel With {.Name = "ResetSequencesLink", .Text = "ResetSequencesLink"}

        ' Printing and its four sub-pages
        PrintingPanel = New Panel With {.Name = "PrintingPanel", .Dock = DockStyle.Fill}
        GeneralLinkLabel = New Label With {.Name = "GeneralLinkLabel", .Text = "GeneralLinkLabel"}
        DocumentLinkLabel = New Label With {.Name = "DocumentLinkLabel", .Text = "DocumentLinkLabel"}
        PrintersLinkLabel = New Label With {.Name = "PrintersLinkLabel", .Text = "PrintersLinkLabel"}
        PrintSetupLink = New Label With {.Name = "PrintSetupLink", .Text = "PrintSetupLink"}
        PrintingGeneralPanel = New Panel With {.Name = "PrintingGeneralPanel", .Dock = DockStyle.Fill}
        WatermarkTextBox = New TextBox With {.Name = "WatermarkTextBox"}
        AuthTextBox = New TextBox With {.Name = "AuthTextBox"}
        CashPrintCountTextBox = New TextBox With {.Name = "CashPrintCountTextBox"}
        ClientPrintCountTextBox = New TextBox With {.Name = "ClientPrintCountTextBox"}
        BarcodeEngineComboBox = New ComboBox With {.Name = "BarcodeEngineComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        _cmbprintinggenitemgroup = New ComboBox With {.Name = "_cmbprintinggenitemgroup", .DropDownStyle = ComboBoxStyle.DropDownList}
        DocPrintSizeLinkLabel = New LinkLabel With {.Name = "DocPrintSizeLinkLabel", .Text = "DocPrintSizeLinkLabel"}
        PrintPreviewButton = New Button With {.Name = "PrintPreviewButton", .Text = "PrintPreviewButton"}
        PrintReceiptButton = New Button With {.Name = "PrintReceiptButton", .Text = "PrintReceiptButton"}
        PrintPosBillButton = New Button With {.Name = "PrintPosBillButton", .Text = "PrintPosBillButton"}
        MultiLanguageButton = New Button With {.Name = "MultiLanguageButton", .Text = "MultiLanguageButton"}
        Panel70 = New Panel With {.Name = "Panel70"}
        _chkprintinggenprinttokeno = New Button With {.Name = "_chkprintinggenprinttokeno", .Text = "_chkprintinggenprinttokeno"}
        Panel71 = New Panel With {.Name = "Panel71"}
        _chkprintinggenprinttakeawaykot = New Button With {.Name = "_chkprintinggenprinttakeawaykot", .Text = "_chkprintinggenprinttakeawaykot"}
        _btnprintingQRCodeSetup = New LinkLabel With {.Name = "_btnprintingQRCodeSetup", .Text = "_btnprintingQRCodeSetup"}
        PrintingDocumentPanel = New Panel With {.Name = "PrintingDocumentPanel", .Dock = DockStyle.Fill}
        ClientBalanceButton = New Button With {.Name = "ClientBalanceButton", .Text = "ClientBalanceButton"}
        PrintingDocAmtPaidButton = New Button With {.Name = "PrintingDocAmtPaidButton", .Text = "PrintingDocAmtPaidButton"}
        MrpDiscountButton = New Button With {.Name = "MrpDiscountButton", .Text = "MrpDiscountButton"}
        PrintingDocStaffNameButton = New Button With {.Name = "PrintingDocStaffNameButton", .Text = "PrintingDocStaffNameButton"}
        MrpColumnButton = New Button With {.Name = "MrpColumnButton", .Text = "MrpColumnButton"}
        PrintTypeButton = New Button With {.Name = "PrintTypeButton", .Text = "PrintTypeButton"}
        PrintDescButton = New Button With {.Name = "PrintDescButton", .Text = "PrintDescButton"}
        PrintingDocMobileButton = New Button With {.Name = "PrintingDocMobileButton", .Text = "PrintingDocMobileButton"}
        PrintingDocDelSalePriceButton = New Button With {.Name = "PrintingDocDelSalePriceButton", .Text = "PrintingDocDelSalePriceButton"}
        _chkprintingdocprintduedate = New Button With {.Name = "_chkprintingdocprintduedate", .Text = "_chkprintingdocprintduedate"}
        PrintingPrintersPanel = New Panel With {.Name = "PrintingPrintersPanel", .Dock = DockStyle.Fill}
        PrinterA4ComboBox = New ComboBox With {.Name = "PrinterA4ComboBox"}
        PrinterPositionComboBox = New ComboBox With {.Name = "PrinterPositionComboBox"}
        BarcodeA4ComboBox = New ComboBox With {.Name = "BarcodeA4ComboBox"}
        BarcodeZplComboBox = New ComboBox With {.Name = "BarcodeZplComboBox"}
        PrintingTermsPanel = New Panel With {.Name = "PrintingTermsPanel", .Dock = DockStyle.Fill}
        PosDocumentPrintToolLink = New LinkLabel With {.Name = "PosDocumentPrintToolLink", .Text = "PosDocumentPrintToolLink"}
        A4A5DocumentPrintToolLink = New LinkLabel With {.Name = "A4A5DocumentPrintToolLink", .Text = "A4A5DocumentPrintToolLink"}

        ' SMS and its four sub-pages
        SmsPanel = New Panel With {.Name = "SmsPanel", .Dock = DockStyle.Fill}
        SmsBalanceLabel = New Label With {.Name = "SmsBalanceLabel", .Text = "SmsBalanceLabel"}
        SmsLoadingImage = New PictureBox With {.Name = "SmsLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        RefreshCreditLink = New LinkLabel With {.Name = "RefreshCreditLink", .Text = "RefreshCreditLink"}
        CreditPurchaseCombo = New ComboBox With {.Name = "CreditPurchaseCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        SmsBuyButton = New Button With {.Name = "SmsBuyButton", .Text = "SmsBuyButton"}
        SmsPreferencesLink = New LinkLabel With {.Name = "SmsPreferencesLink", .Text = "SmsPreferencesLink"}
        SmsToolLink = New LinkLabel With {.Name = "SmsToolLink", .Text = "SmsToolLink"}
        SmsSaleLabel = New Label With {.Name = "SmsSaleLabel", .Text = "SmsSaleLabel"}
        SmsStaffLabel = New Label With {.Name = "SmsStaffLabel", .Text = "SmsStaffLabel"}
        SmsCrmLabel = New Label With {.Name = "SmsCrmLabel", .Text = "SmsCrmLabel"}
        SmsMiscLabel = New Label With {.Name = "SmsMiscLabel", .Text = "SmsMiscLabel"}
        SmsSalePanel = New Panel With {.Name = "SmsSalePanel", .Dock = DockStyle.Fill}
        SendInvoiceCheck = New CheckBox With {.Name = "SendInvoiceCheck", .Text = "SendInvoiceCheck"}
        SendInvoiceEventLink = New LinkLabel With {.Name = "SendInvoiceEventLink", .Text = "SendInvoiceEventLink"}
        SendInvoiceDueCheck = New CheckBox With {.Name = "SendInvoiceDueCheck", .Text = "SendInvoiceDueCheck"}
        SendInvoiceDueEventLink = New LinkLabel With {.Name = "SendInvoiceDueEventLink", .Text = "SendInvoiceDueEventLink"}
        SendCustomerBalanceCheck = New CheckBox With {.Name = "SendCustomerBalanceCheck", .Text = "SendCustomerBalanceCheck"}
        SendCustomerBalanceEventLink = New LinkLabel With {.Name = "SendCustomerBalanceEventLink", .Text = "SendCustomerBalanceEventLink"}
        SmsMiscPanel = New Panel With {.Name = "SmsMiscPanel", .Dock = DockStyle.Fill}
        SendProformaCheck = New CheckBox With {.Name = "SendProformaCheck", .Text = "SendProformaCheck"}
        SendSaleOrderCheck = New CheckBox With {.Name = "SendSaleOrderCheck", .Text = "SendSaleOrderCheck"}
        SendDeliveryCheck = New CheckBox With {.Name = "SendDeliveryCheck", .Text = "SendDeliveryCheck"}
        SendQuotationCheck = New CheckBox With {.Name = "SendQuotationCheck", .Text = "SendQuotationCheck"}
        SendPayrecCheck = New CheckBox With {.Name = "SendPayrecCheck", .Text = "SendPayrecCheck"}
        SendPointsEarnedCheck = New CheckBox With {.Name = "SendPointsEarnedCheck", .Text = "SendPointsEarnedCheck"}
        SmsStaffPanel = New Panel With {.Name = "SmsStaffPanel", .Dock = DockStyle.Fill}
        SendStaffOnboardCheck = New CheckBox With {.Name = "SendStaffOnboardCheck", .Text = "SendStaffOnboardCheck"}
        SendStaffSalaryCheck = New CheckBox With {.Name = "SendStaffSalaryCheck", .Text = "SendStaffSalaryCheck"}
        SendAnnivCheck = New CheckBox With {.Name = "SendAnnivCheck", .Text = "SendAnnivCheck"}
        SendStaffBirthdayCheck = New CheckBox With {.Name = "SendStaffBirthdayCheck", .Text = "SendStaffBirthdayCheck"}
        SmsCustomerPanel = New Panel With {.Name = "SmsCustomerPanel", .Dock = DockStyle.Fill}
        SendCustomerAnnivCheck = New CheckBox With {.Name = "SendCustomerAnnivCheck", .Text = "SendCustomerAnnivCheck"}
        SendCustomerBirthdayCheck = New CheckBox With {.Name = "SendCustomerBirthdayCheck", .Text = "SendCustomerBirthdayCheck"}
        SmsBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        smsTimer = New Timer(_components)

        ' Email, biometric and users: each page opens its tool window
        EmailPanel = New Panel With {.Name = "EmailPanel", .Dock = DockStyle.Fill}
        EmailToolLink = New LinkLabel With {.Name = "EmailToolLink", .Text = "EmailToolLink"}
        BiometricPanel = New Panel With {.Name = "BiometricPanel", .Dock = DockStyle.Fill}
        BiometricToolLinkLabel = New LinkLabel With {.Name = "BiometricToolLinkLabel", .Text = "BiometricToolLinkLabel"}
        UsersPanel = New Panel With {.Name = "UsersPanel", .Dock = DockStyle.Fill}
        UserToolLink = New LinkLabel With {.Name = "UserToolLink", .Text = "UserToolLink"}

        ' Backup
        BackupPanel = New Panel With {.Name = "BackupPanel", .Dock = DockStyle.Fill}
        BackupPrimaryPathBox = New TextBox With {.Name = "BackupPrimaryPathBox"}
        PrimaryBrowseLabel = New Label With {.Name = "PrimaryBrowseLabel", .Text = "PrimaryBrowseLabel"}
        BackupSecondaryPathBox = New TextBox With {.Name = "BackupSecondaryPathBox"}
        SecondaryBrowseLabel = New Label With {.Name = "SecondaryBrowseLabel", .Text = "SecondaryBrowseLabel"}
        BackupSmartCheck = New CheckBox With {.Name = "BackupSmartCheck", .Text = "BackupSmartCheck"}
        BackupSecureTransferCheck = New CheckBox With {.Name = "BackupSecureTransferCheck", .Text = "BackupSecureTransferCheck"}
        BackupRestoreLink = New LinkLabel With {.Name = "BackupRestoreLink", .Text = "BackupRestoreLink"}
        GroupCloud2 = New GroupBox With {.Name = "GroupCloud2", .Text = "GroupCloud2"}
        _chkbackupenablecloud = New CheckBox With {.Name = "_chkbackupenablecloud", .Text = "_chkbackupenablecloud"}
        backupSyncIntervalCombo = New ComboBox With {.Name = "backupSyncIntervalCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        PrimaryFolderDialog = New FolderBrowserDialog()
        SecondaryFolderDialog = New FolderBrowserDialog()

        ' Reset: the three scopes share one parent, so only one can be chosen
        ResetPanel = New Panel With {.Name = "ResetPanel", .Dock = DockStyle.Fill}
        ResetPasswordBox = New TextBox With {.Name = "ResetPasswordBox", .UseSystemPasswordChar = True}
        ResetExceptSettingsRadio = New RadioButton With {.Name = "ResetExceptSettingsRadio", .Text = "ResetExceptSettingsRadio"}
        ResetExceptItemRadio = New RadioButton With {.Name = "ResetExceptItemRadio", .Text = "ResetExceptItemRadio"}
        ResetExceptItemClientRadio = New RadioButton With {.Name = "ResetExceptItemClientRadio", .Text = "ResetExceptItemClientRadio"}
        ResetStartButton = New Button With {.Name = "ResetStartButton", .Text = "ResetStartButton"}

        ' The lists the code selects from by position or by value
        CmbGeneralInventoryIdentifier.Items.AddRange(New Object() {"Serial No", "Part No", "Barcode", "Batch No"})
        CmbGeneralInventoryVal.Items.AddRange(New Object() {"FIFO", "Average"})
        EngineComboBox.Items.AddRange(New Object() {"General", "Point of Sale", "Restaurant"})
        BillingDocTypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        BillingCreditLimitActionComboBox.Items.AddRange(New Object() {"Nothing", "Warn", "Stop"})
        BillingSameSerialActionComboBox.Items.AddRange(New Object() {"Nothing", "Warn", "Stop"})
        BillingItemSearchComboBox.Items.AddRange(New Object() {"Item Tag", "Item Code", "Item Name"})
        SaleLinkingComboBox.Items.AddRange(New Object() {"No", "Yes"})
        BarcodeEngineComboBox.Items.AddRange(New Object() {"A4 Multi", "Zebra", "TSC"})
        _cmbprintinggenitemgroup.Items.AddRange(New Object() {"None"})
        backupSyncIntervalCombo.Items.AddRange(New Object() {"2 hours", "3 hours", "4 hours", "6 hours"})
        CreditPurchaseCombo.Items.AddRange(New Object() {"CreditPurchaseCombo"})

        ' The check-image buttons show their state as an image at their left
        For Each toggle As Button In New Button() {ImgGeneralSecureAccess, ImgGeneralVirtualAssistant, ImgGeneralPriceCatalog,
                ImgGeneralExpiryDate, ImgGeneralIMEI, ImgGeneralWarranty2, ImgGeneralNegativeStockSale, ImgGeneralMultiUnit2,
                GeneralManufacturingButton, GeneralMultiCompanyButton, GeneralTaskConfirmationButton, ImgGeneralAndroidApp,
                DocumentTypeCheckButton, BillingChangeSaleLinkingButton, QuickBillingCheckButton, ItemImageCheckButton,
                AllowDecimalCheckButton, BillingSalePriceChangeButton, SerialCheckButton, BillingRoundOffTotalButton,
                BillingExcludeTaxButton, AutoSaveDelTermsCheckButton, PurchaseSalePriceCheckButton, BillingPurchaseLastPriceButton,
                BillingPurchase5PriceButton, BillingSale5PriceButton, _chkbillingavailableserials, EnableCessButton,
                TaxationChangeButton, _chktaxationenableeinvoice, _chktaxationenableewaybill, _chktaxationenabletcs,
                PrintPreviewButton, PrintReceiptButton, PrintPosBillButton, MultiLanguageButton, _chkprintinggenprinttokeno,
                _chkprintinggenprinttakeawaykot, ClientBalanceButton, PrintingDocAmtPaidButton, MrpDiscountButton,
                PrintingDocStaffNameButton, MrpColumnButton, PrintTypeButton, PrintDescButton, PrintingDocMobileButton,
                PrintingDocDelSalePriceButton, _chkprintingdocprintduedate}
            toggle.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            toggle.BackgroundImageLayout = ImageLayout.None
            toggle.Padding = New Padding(22, 0, 0, 0)
        Next
        For Each errorIcon As PictureBox In New PictureBox() {GstInvoiceFormatErrorIcon, GstInvoiceSequenceErrorIcon, BillFormatErrorIcon,
                BillSequenceErrorIcon, InvoiceNoFormatErrorIcon, InvoiceSeqErrorIcon, SaleReturnNoFormatErrorIcon, SaleReturnSeqErrorIcon,
                QuotationNoFormatErrorIcon, QuotationSeqErrorIcon, PurchaseInvoiceNoFormatErrorIcon, PurchaseInvoiceSeqErrorIcon,
                ReceiptNoFormatErrorIcon, ReceiptSeqErrorIcon, ErrorChallanNoFormatPicture, ErrorDelChallanSeqPicture,
                SaleOrderNoFormatErrorPictureBox, SaleOrderSeqErrorPictureBox}
            errorIcon.Image = ImageResources.IconError16
            errorIcon.SizeMode = PictureBoxSizeMode.AutoSize
            errorIcon.Visible = False
        Next

        SuspendLayout()
        MenuStrip1.Items.AddRange(New ToolStripItem() {GeneralToolStripMenuItem, BillingToolStripMenuItem, ProfileToolStripMenuItem,
            TaxationToolStripMenuItem, SequencesToolStripMenuItem, PrintingToolStripMenuItem, SMSToolStripMenuItem, EmailToolStripMenuItem,
            BiometricToolStripMenuItem, UsersToolStripMenuItem, BackupToolStripMenuItem, ResetToolStripMenuItem})

        LogoGroup.Controls.Add(LogoPicture)
        SignatureGroup.Controls.Add(SignaturePicture)
        LayoutColumn(PanelCompany, CompanyName, CompanyAddress, CompanyZip, CompanyCountry, CompanyPhone, CompanyEmail, CompanyGstin,
            CompanyTaxMethod, EditLink, GstinLink, TaxLink, LogoGroup, LogoLink, SignatureGroup, SignatureLink)

        LayoutColumn(Panel11, ImgGeneralExpiryDate)
        LayoutColumn(BillingSale5DetailPanel, ImgGeneralIMEI)
        LayoutColumn(Panel72, ImgGeneralWarranty2)
        LayoutColumn(MultiCompanyPanel, GeneralMultiCompanyButton)
        LayoutColumn(PanelGeneral, LayoutField(CmbGeneralInventoryIdentifier), LayoutField(CmbGeneralInventoryVal), LayoutField(CmbGeneralUom),
            LayoutField(_txtgeneralpasscode), ImgGeneralSecureAccess, ImgGeneralVirtualAssistant, ImgGeneralPriceCatalog, Panel11,
            BillingSale5DetailPanel, Panel72, ImgGeneralNegativeStockSale, ImgGeneralMultiUnit2, GeneralManufacturingButton,
            MultiCompanyPanel, GeneralTaskConfirmationButton, ImgGeneralAndroidApp, _btnrewardprogram)

        LayoutColumn(BillingSameSerialPanel, BillingSameSerialTitleLabel, LayoutField(BillingSameSerialActionComboBox, BillingSameSerialNoteLabel))
        LayoutColumn(Panel67, LayoutRow(_chkbillingavailableserials, Label299), Label298)
        LayoutColumn(BillingPanel, LayoutField(EngineComboBox), LayoutField(BillingDocTypeComboBox), DocumentTypeCheckButton,
            LayoutField(BillingCreditLimitActionComboBox), LayoutField(BillingItemSearchComboBox), LayoutField(SaleLinkingComboBox),
            BillingChangeSaleLinkingButton, QuickBillingCheckButton, ItemImageCheckButton, AllowDecimalCheckButton,
            BillingSalePriceChangeButton, LayoutRow(SerialCheckButton, SettingsLabel72), SettingsLabel71, BillingRoundOffTotalButton,
            BillingExcludeTaxButton, AutoSaveDelTermsCheckButton, PurchaseSalePriceCheckButton, BillingPurchaseLastPriceButton,
            BillingPurchase5PriceButton, BillingSale5PriceButton, BillingSameSerialPanel, Panel67)

        LayoutColumn(TaxationPanel, LayoutField(ApparelSlabTextBox, ApparelSignLabel), LayoutField(ApparelRateTextBox),
            LayoutField(FootwearSlabTextBox, FootwearSignLabel), LayoutField(FootwearRateTextBox), LayoutField(ShippingCessRateTextBox), EnableCessButton,
            TaxationChangeButton, _chktaxationenableeinvoice, LayoutRow(_chktaxationenableewaybill, LinkResetGSPDataEWay2),
            LayoutRow(_chktaxationenabletcs, LinkManageTCS2))

        LayoutColumn(SequencesPanel,
            LayoutField(GstInvoiceFormatComboBox, GstInvoiceFormatErrorIcon, GstInvoiceSampleLabel),
            LayoutField(GstInvoiceSequenceTextBox, GstInvoiceSequenceErrorIcon, GstInvoiceResetMonthlyCheckBox),
            LayoutField(BillFormatComboBox, BillFormatErrorIcon, BillSampleLabel),
            LayoutField(BillSequenceTextBox, BillSequenceErrorIcon, BillSeqResetMonthlyCheck),
            LayoutField(InvoiceNoFormatCombo, InvoiceNoFormatErrorIcon, InvoiceIdSampleLabel),
            LayoutField(InvoiceSeqTextBox, InvoiceSeqErrorIcon, InvoiceSeqResetMonthlyCheck),
            LayoutField(SaleReturnNoFormatCombo, SaleReturnNoFormatErrorIcon, SaleReturnIdSampleLabel),
            LayoutField(SaleReturnSeqTextBox, SaleReturnSeqErrorIcon, SaleReturnSeqResetMonthlyCheck),
            LayoutField(QuotationNoFormatCombo, QuotationNoFormatErrorIcon, QuotationIdSampleLabel),
            LayoutField(QuotationSeqTextBox, QuotationSeqErrorIcon, QuotationSeqResetMonthlyCheck),
            LayoutField(PurchaseInvoiceNoFormatCombo, PurchaseInvoiceNoFormatErrorIcon, PurchaseInvoiceIdSampleLabel),
            LayoutField(PurchaseInvoiceSeqTextBox, PurchaseInvoiceSeqErrorIcon, PurchaseInvoiceSeqResetMonthlyCheck),
            LayoutField(ReceiptNoFormatCombo, ReceiptNoFormatErrorIcon, ReceiptIdSampleLabel),
            LayoutField(ReceiptSeqTextBox, ReceiptSeqErrorIcon, ReceiptSeqResetMonthlyCheck),
            LayoutField(DeliveryChallanNoFormatCombo, ErrorChallanNoFormatPicture, DeliveryChallanIdSampleLabel),
            LayoutField(DeliveryChallanSeqTextBox, ErrorDelChallanSeqPicture, ResetSeqMonthlyCheckBox),
            LayoutField(SaleOrderFormatComboBox, SaleOrderNoFormatErrorPictureBox, SaleOrderIdSampleLabel),
            LayoutField(SaleOrderSeqTextBox, SaleOrderSeqErrorPictureBox, SaleOrderSeqResetMonthlyCheckBox),
            ResetSequencesLink)

        LayoutColumn(Panel70, _chkprintinggenprinttokeno)
        LayoutColumn(Panel71, _chkprintinggenprinttakeawaykot)
        LayoutColumn(PrintingGeneralPanel, LayoutField(WatermarkTextBox), LayoutField(AuthTextBox), LayoutField(CashPrintCountTextBox),
            LayoutField(ClientPrintCountTextBox), LayoutField(BarcodeEngineComboBox), LayoutField(_cmbprintinggenitemgroup), DocPrintSizeLinkLabel,
            PrintPreviewButton, PrintReceiptButton, PrintPosBillButton, MultiLanguageButton, Panel70, Panel71, _btnprintingQRCodeSetup)
        LayoutColumn(PrintingDocumentPanel, ClientBalanceButton, PrintingDocAmtPaidButton, MrpDiscountButton, PrintingDocStaffNameButton,
            MrpColumnButton, PrintTypeButton, PrintDescButton, PrintingDocMobileButton, PrintingDocDelSalePriceButton,
            _chkprintingdocprintduedate)
        LayoutColumn(PrintingPrintersPanel, LayoutField(PrinterA4ComboBox), LayoutField(PrinterPositionComboBox), LayoutField(BarcodeA4ComboBox),
            LayoutField(BarcodeZplComboBox))
        LayoutColumn(PrintingTermsPanel, PosDocumentPrintToolLink, A4A5DocumentPrintToolLink)
        PrintingPanel.Controls.AddRange(New Control() {PrintingGeneralPanel, PrintingDocumentPanel, PrintingPrintersPanel, PrintingTermsPanel})
        LayoutBar(PrintingPanel, GeneralLinkLabel, DocumentLinkLabel, PrintersLinkLabel, PrintSetupLink)

        LayoutColumn(SmsSalePanel, LayoutRow(SendInvoiceCheck, SendInvoiceEventLink), LayoutRow(SendInvoiceDueCheck, SendInvoiceDueEventLink),
            LayoutRow(SendCustomerBalanceCheck, SendCustomerBalanceEventLink))
        LayoutColumn(SmsMiscPanel, SendProformaCheck, SendQuotationCheck, SendSaleOrderCheck, SendDeliveryCheck, SendPayrecCheck,
            SendPointsEarnedCheck)
        LayoutColumn(SmsStaffPanel, SendStaffOnboardCheck, SendStaffSalaryCheck, SendStaffBirthdayCheck, SendAnnivCheck)
        LayoutColumn(SmsCustomerPanel, SendCustomerBirthdayCheck, SendCustomerAnnivCheck)
        SmsPanel.Controls.AddRange(New Control() {SmsSalePanel, SmsMiscPanel, SmsStaffPanel, SmsCustomerPanel})
        LayoutBar(SmsPanel, SmsBalanceLabel, SmsLoadingImage, RefreshCreditLink, LayoutField(CreditPurchaseCombo, SmsBuyButton),
            SmsPreferencesLink, SmsToolLink, SmsSaleLabel, SmsStaffLabel, SmsCrmLabel, SmsMiscLabel)

        LayoutColumn(EmailPanel, EmailToolLink)
        LayoutColumn(BiometricPanel, BiometricToolLinkLabel)
        LayoutColumn(UsersPanel, UserToolLink)

        LayoutColumn(GroupCloud2, _chkbackupenablecloud, LayoutField(backupSyncIntervalCombo))
        LayoutColumn(BackupPanel, LayoutField(BackupPrimaryPathBox, PrimaryBrowseLabel), LayoutField(BackupSecondaryPathBox, SecondaryBrowseLabel),
            BackupSmartCheck, BackupSecureTransferCheck, BackupRestoreLink, GroupCloud2)

        LayoutColumn(ResetPanel, LayoutField(ResetPasswordBox), ResetExceptSettingsRadio, ResetExceptItemRadio, ResetExceptItemClientRadio,
            ResetStartButton)

        Panel2.Controls.AddRange(New Control() {PanelCompany, PanelGeneral, BillingPanel, TaxationPanel, SequencesPanel, PrintingPanel,
            SmsPanel, EmailPanel, BiometricPanel, UsersPanel, BackupPanel, ResetPanel})
        Controls.Add(Panel2)
        Controls.Add(MenuStrip1)
        MainMenuStrip = MenuStrip1
        KeyPreview = True
        ClientSize = New Size(1000, 650)
        Name = "frmconfiguration"
        Text = "Configuration"
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
