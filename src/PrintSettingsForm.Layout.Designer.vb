Partial Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ' Declared here because the decimal-entry handler in PrintSettingsForm.SavePrintingSmsBalance.vb names it; no box of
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
        CompanyName = New Label With {.Name = "CompanyName"}
        CompanyAddress = New Label With {.Name = "CompanyAddress"}
        CompanyZip = New Label With {.Name = "CompanyZip"}
        CompanyCountry = New Label With {.Name = "CompanyCountry"}
        CompanyPhone = New Label With {.Name = "CompanyPhone"}
        CompanyEmail = New Label With {.Name = "CompanyEmail"}
        CompanyGstin = New Label With {.Name = "CompanyGstin"}
        CompanyTaxMethod = New Label With {.Name = "CompanyTaxMethod"}
        EditLink = New LinkLabel With {.Name = "EditLink", .Text = "Edit company profile"}
        GstinLink = New LinkLabel With {.Name = "GstinLink", .Text = "Edit GSTIN"}
        TaxLink = New LinkLabel With {.Name = "TaxLink", .Text = "Edit taxation method"}
        LogoGroup = New GroupBox With {.Name = "LogoGroup", .Text = "Logo", .Size = New Size(240, 140)}
        LogoPicture = New PictureBox With {.Name = "LogoPicture", .Dock = DockStyle.Fill, .BackgroundImageLayout = ImageLayout.Zoom}
        LogoLink = New LinkLabel With {.Name = "LogoLink", .Text = "Edit logo"}
        SignatureGroup = New GroupBox With {.Name = "SignatureGroup", .Text = "Signature", .Size = New Size(240, 140)}
        SignaturePicture = New PictureBox With {.Name = "SignaturePicture", .Dock = DockStyle.Fill, .BackgroundImageLayout = ImageLayout.Zoom}
        SignatureLink = New LinkLabel With {.Name = "SignatureLink", .Text = "Edit signature"}

        ' General
        PanelGeneral = New Panel With {.Name = "PanelGeneral", .Dock = DockStyle.Fill}
        CmbGeneralInventoryIdentifier = New ComboBox With {.Name = "CmbGeneralInventoryIdentifier", .DropDownStyle = ComboBoxStyle.DropDownList}
        CmbGeneralInventoryVal = New ComboBox With {.Name = "CmbGeneralInventoryVal", .DropDownStyle = ComboBoxStyle.DropDownList}
        CmbGeneralUom = New ComboBox With {.Name = "CmbGeneralUom"}
        _txtgeneralpasscode = New TextBox With {.Name = "_txtgeneralpasscode"}
        ImgGeneralSecureAccess = New Button With {.Name = "ImgGeneralSecureAccess", .Text = "Secure startup"}
        ImgGeneralVirtualAssistant = New Button With {.Name = "ImgGeneralVirtualAssistant", .Text = "Virtual assistant"}
        ImgGeneralPriceCatalog = New Button With {.Name = "ImgGeneralPriceCatalog", .Text = "Sale price catalog"}
        Panel11 = New Panel With {.Name = "Panel11"}
        ImgGeneralExpiryDate = New Button With {.Name = "ImgGeneralExpiryDate", .Text = "Batch expiry date"}
        BillingSale5DetailPanel = New Panel With {.Name = "BillingSale5DetailPanel"}
        ImgGeneralIMEI = New Button With {.Name = "ImgGeneralIMEI", .Text = "IMEI numbers"}
        Panel72 = New Panel With {.Name = "Panel72"}
        ImgGeneralWarranty2 = New Button With {.Name = "ImgGeneralWarranty2", .Text = "Warranty"}
        ImgGeneralNegativeStockSale = New Button With {.Name = "ImgGeneralNegativeStockSale", .Text = "Negative stock sale"}
        ImgGeneralMultiUnit2 = New Button With {.Name = "ImgGeneralMultiUnit2", .Text = "Multiple units"}
        GeneralManufacturingButton = New Button With {.Name = "GeneralManufacturingButton", .Text = "Manufacturing"}
        MultiCompanyPanel = New Panel With {.Name = "MultiCompanyPanel"}
        GeneralMultiCompanyButton = New Button With {.Name = "GeneralMultiCompanyButton", .Text = "Multiple companies"}
        GeneralTaskConfirmationButton = New Button With {.Name = "GeneralTaskConfirmationButton", .Text = "Show confirmation"}
        ImgGeneralAndroidApp = New Button With {.Name = "ImgGeneralAndroidApp", .Text = "App upload"}
        _btnrewardprogram = New LinkLabel With {.Name = "_btnrewardprogram", .Text = "Reward program"}

        ' Billing
        BillingPanel = New Panel With {.Name = "BillingPanel", .Dock = DockStyle.Fill}
        EngineComboBox = New ComboBox With {.Name = "EngineComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        BillingDocTypeComboBox = New ComboBox With {.Name = "BillingDocTypeComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        DocumentTypeCheckButton = New Button With {.Name = "DocumentTypeCheckButton", .Text = "Invoice type optional"}
        BillingCreditLimitActionComboBox = New ComboBox With {.Name = "BillingCreditLimitActionComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        BillingItemSearchComboBox = New ComboBox With {.Name = "BillingItemSearchComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        SaleLinkingComboBox = New ComboBox With {.Name = "SaleLinkingComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        BillingChangeSaleLinkingButton = New Button With {.Name = "BillingChangeSaleLinkingButton", .Text = "Can change linking"}
        QuickBillingCheckButton = New Button With {.Name = "QuickBillingCheckButton", .Text = "Quick billing"}
        ItemImageCheckButton = New Button With {.Name = "ItemImageCheckButton", .Text = "Show image during invoice"}
        AllowDecimalCheckButton = New Button With {.Name = "AllowDecimalCheckButton", .Text = "Quantity in decimals"}
        BillingSalePriceChangeButton = New Button With {.Name = "BillingSalePriceChangeButton", .Text = "Sale price change"}
        SerialCheckButton = New Button With {.Name = "SerialCheckButton", .Text = "Show serial number"}
        SettingsLabel72 = New Label With {.Name = "SettingsLabel72", .Text = "Serial No. Textbox"}
        SettingsLabel71 = New Label With {.Name = "SettingsLabel71", .Text = "Show serial number textbox at the time of billing"}
        BillingRoundOffTotalButton = New Button With {.Name = "BillingRoundOffTotalButton", .Text = "Round off total"}
        BillingExcludeTaxButton = New Button With {.Name = "BillingExcludeTaxButton", .Text = "Sale price excludes tax"}
        AutoSaveDelTermsCheckButton = New Button With {.Name = "AutoSaveDelTermsCheckButton", .Text = "Autosave delivery terms"}
        PurchaseSalePriceCheckButton = New Button With {.Name = "PurchaseSalePriceCheckButton", .Text = "Price from purchase"}
        BillingPurchaseLastPriceButton = New Button With {.Name = "BillingPurchaseLastPriceButton", .Text = "Last purchase price"}
        BillingPurchase5PriceButton = New Button With {.Name = "BillingPurchase5PriceButton", .Text = "Last 5 purchase transactions"}
        BillingSale5PriceButton = New Button With {.Name = "BillingSale5PriceButton", .Text = "Last 5 sale transactions"}
        BillingSameSerialPanel = New Panel With {.Name = "BillingSameSerialPanel"}
        BillingSameSerialTitleLabel = New Label With {.Name = "BillingSameSerialTitleLabel", .Text = "Action to be taken when you tries to sale same serial number"}
        BillingSameSerialNoteLabel = New Label With {.Name = "BillingSameSerialNoteLabel", .Text = "Sale Same Serial No."}
        BillingSameSerialActionComboBox = New ComboBox With {.Name = "BillingSameSerialActionComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        Panel67 = New Panel With {.Name = "Panel67"}
        _chkbillingavailableserials = New Button With {.Name = "_chkbillingavailableserials", .Text = "Show available serials"}
        Label299 = New Label With {.Name = "Label299", .Text = "Available Serials"}
        Label298 = New Label With {.Name = "Label298", .Text = "Show you available serial numbers at the time of biling on item selection"}

        ' Taxation
        TaxationPanel = New Panel With {.Name = "TaxationPanel", .Dock = DockStyle.Fill}
        ApparelSlabTextBox = New TextBox With {.Name = "ApparelSlabTextBox"}
        ApparelSignLabel = New Label With {.Name = "ApparelSignLabel", .Text = Defaults.CurrencySymbol}
        ApparelRateTextBox = New TextBox With {.Name = "ApparelRateTextBox"}
        FootwearSlabTextBox = New TextBox With {.Name = "FootwearSlabTextBox"}
        FootwearSignLabel = New Label With {.Name = "FootwearSignLabel", .Text = Defaults.CurrencySymbol}
        FootwearRateTextBox = New TextBox With {.Name = "FootwearRateTextBox"}
        ShippingCessRateTextBox = New TextBox With {.Name = "ShippingCessRateTextBox"}
        EnableCessButton = New Button With {.Name = "EnableCessButton", .Text = "Cess"}
        TaxationChangeButton = New Button With {.Name = "TaxationChangeButton", .Text = "Tax change"}
        _chktaxationenableeinvoice = New Button With {.Name = "_chktaxationenableeinvoice", .Text = "E-invoice"}
        _chktaxationenableewaybill = New Button With {.Name = "_chktaxationenableewaybill", .Text = "E-way bill"}
        LinkResetGSPDataEWay2 = New LinkLabel With {.Name = "LinkResetGSPDataEWay2", .Text = "E-way bill GSP registration"}
        _chktaxationenabletcs = New Button With {.Name = "_chktaxationenabletcs", .Text = "TCS"}
        LinkManageTCS2 = New LinkLabel With {.Name = "LinkManageTCS2", .Text = "Manage TCS"}

        ' Sequences: for each document a number format, its sample and a sequence
        SequencesPanel = New Panel With {.Name = "SequencesPanel", .Dock = DockStyle.Fill}
        GstInvoiceFormatComboBox = New ComboBox With {.Name = "GstInvoiceFormatComboBox"}
        GstInvoiceFormatErrorIcon = New PictureBox With {.Name = "GstInvoiceFormatErrorIcon"}
        GstInvoiceSampleLabel = New Label With {.Name = "GstInvoiceSampleLabel", .Text = "Sample"}
        GstInvoiceSequenceTextBox = New TextBox With {.Name = "GstInvoiceSequenceTextBox"}
        GstInvoiceSequenceErrorIcon = New PictureBox With {.Name = "GstInvoiceSequenceErrorIcon"}
        GstInvoiceResetMonthlyCheckBox = New CheckBox With {.Name = "GstInvoiceResetMonthlyCheckBox", .Text = "Reset monthly"}
        BillFormatComboBox = New ComboBox With {.Name = "BillFormatComboBox"}
        BillFormatErrorIcon = New PictureBox With {.Name = "BillFormatErrorIcon"}
        BillSampleLabel = New Label With {.Name = "BillSampleLabel", .Text = "Sample"}
        BillSequenceTextBox = New TextBox With {.Name = "BillSequenceTextBox"}
        BillSequenceErrorIcon = New PictureBox With {.Name = "BillSequenceErrorIcon"}
        BillSeqResetMonthlyCheck = New CheckBox With {.Name = "BillSeqResetMonthlyCheck", .Text = "Reset monthly"}
        InvoiceNoFormatCombo = New ComboBox With {.Name = "InvoiceNoFormatCombo"}
        InvoiceNoFormatErrorIcon = New PictureBox With {.Name = "InvoiceNoFormatErrorIcon"}
        InvoiceIdSampleLabel = New Label With {.Name = "InvoiceIdSampleLabel", .Text = "Sample"}
        InvoiceSeqTextBox = New TextBox With {.Name = "InvoiceSeqTextBox"}
        InvoiceSeqErrorIcon = New PictureBox With {.Name = "InvoiceSeqErrorIcon"}
        InvoiceSeqResetMonthlyCheck = New CheckBox With {.Name = "InvoiceSeqResetMonthlyCheck", .Text = "Reset monthly"}
        SaleReturnNoFormatCombo = New ComboBox With {.Name = "SaleReturnNoFormatCombo"}
        SaleReturnNoFormatErrorIcon = New PictureBox With {.Name = "SaleReturnNoFormatErrorIcon"}
        SaleReturnIdSampleLabel = New Label With {.Name = "SaleReturnIdSampleLabel", .Text = "Sample"}
        SaleReturnSeqTextBox = New TextBox With {.Name = "SaleReturnSeqTextBox"}
        SaleReturnSeqErrorIcon = New PictureBox With {.Name = "SaleReturnSeqErrorIcon"}
        SaleReturnSeqResetMonthlyCheck = New CheckBox With {.Name = "SaleReturnSeqResetMonthlyCheck", .Text = "Reset monthly"}
        QuotationNoFormatCombo = New ComboBox With {.Name = "QuotationNoFormatCombo"}
        QuotationNoFormatErrorIcon = New PictureBox With {.Name = "QuotationNoFormatErrorIcon"}
        QuotationIdSampleLabel = New Label With {.Name = "QuotationIdSampleLabel", .Text = "Sample"}
        QuotationSeqTextBox = New TextBox With {.Name = "QuotationSeqTextBox"}
        QuotationSeqErrorIcon = New PictureBox With {.Name = "QuotationSeqErrorIcon"}
        QuotationSeqResetMonthlyCheck = New CheckBox With {.Name = "QuotationSeqResetMonthlyCheck", .Text = "Reset monthly"}
        PurchaseInvoiceNoFormatCombo = New ComboBox With {.Name = "PurchaseInvoiceNoFormatCombo"}
        PurchaseInvoiceNoFormatErrorIcon = New PictureBox With {.Name = "PurchaseInvoiceNoFormatErrorIcon"}
        PurchaseInvoiceIdSampleLabel = New Label With {.Name = "PurchaseInvoiceIdSampleLabel", .Text = "Sample"}
        PurchaseInvoiceSeqTextBox = New TextBox With {.Name = "PurchaseInvoiceSeqTextBox"}
        PurchaseInvoiceSeqErrorIcon = New PictureBox With {.Name = "PurchaseInvoiceSeqErrorIcon"}
        PurchaseInvoiceSeqResetMonthlyCheck = New CheckBox With {.Name = "PurchaseInvoiceSeqResetMonthlyCheck", .Text = "Reset monthly"}
        ReceiptNoFormatCombo = New ComboBox With {.Name = "ReceiptNoFormatCombo"}
        ReceiptNoFormatErrorIcon = New PictureBox With {.Name = "ReceiptNoFormatErrorIcon"}
        ReceiptIdSampleLabel = New Label With {.Name = "ReceiptIdSampleLabel", .Text = "Sample"}
        ReceiptSeqTextBox = New TextBox With {.Name = "ReceiptSeqTextBox"}
        ReceiptSeqErrorIcon = New PictureBox With {.Name = "ReceiptSeqErrorIcon"}
        ReceiptSeqResetMonthlyCheck = New CheckBox With {.Name = "ReceiptSeqResetMonthlyCheck", .Text = "Reset monthly"}
        DeliveryChallanNoFormatCombo = New ComboBox With {.Name = "DeliveryChallanNoFormatCombo"}
        ErrorChallanNoFormatPicture = New PictureBox With {.Name = "ErrorChallanNoFormatPicture"}
        DeliveryChallanIdSampleLabel = New Label With {.Name = "DeliveryChallanIdSampleLabel", .Text = "Sample"}
        DeliveryChallanSeqTextBox = New TextBox With {.Name = "DeliveryChallanSeqTextBox"}
        ErrorDelChallanSeqPicture = New PictureBox With {.Name = "ErrorDelChallanSeqPicture"}
        ResetSeqMonthlyCheckBox = New CheckBox With {.Name = "ResetSeqMonthlyCheckBox", .Text = "Reset monthly"}
        SaleOrderFormatComboBox = New ComboBox With {.Name = "SaleOrderFormatComboBox"}
        SaleOrderNoFormatErrorPictureBox = New PictureBox With {.Name = "SaleOrderNoFormatErrorPictureBox"}
        SaleOrderIdSampleLabel = New Label With {.Name = "SaleOrderIdSampleLabel", .Text = "Sample"}
        SaleOrderSeqTextBox = New TextBox With {.Name = "SaleOrderSeqTextBox"}
        SaleOrderSeqErrorPictureBox = New PictureBox With {.Name = "SaleOrderSeqErrorPictureBox"}
        SaleOrderSeqResetMonthlyCheckBox = New CheckBox With {.Name = "SaleOrderSeqResetMonthlyCheckBox", .Text = "Reset monthly"}
        ResetSequencesLink = New LinkLabel With {.Name = "ResetSequencesLink", .Text = "Reset sequences"}

        ' Printing and its four sub-pages
        PrintingPanel = New Panel With {.Name = "PrintingPanel", .Dock = DockStyle.Fill}
        GeneralLinkLabel = New Label With {.Name = "GeneralLinkLabel", .Text = "General"}
        DocumentLinkLabel = New Label With {.Name = "DocumentLinkLabel", .Text = "Document"}
        PrintersLinkLabel = New Label With {.Name = "PrintersLinkLabel", .Text = "Printers"}
        PrintSetupLink = New Label With {.Name = "PrintSetupLink", .Text = "Print setup"}
        PrintingGeneralPanel = New Panel With {.Name = "PrintingGeneralPanel", .Dock = DockStyle.Fill}
        WatermarkTextBox = New TextBox With {.Name = "WatermarkTextBox"}
        AuthTextBox = New TextBox With {.Name = "AuthTextBox"}
        CashPrintCountTextBox = New TextBox With {.Name = "CashPrintCountTextBox"}
        ClientPrintCountTextBox = New TextBox With {.Name = "ClientPrintCountTextBox"}
        BarcodeEngineComboBox = New ComboBox With {.Name = "BarcodeEngineComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        _cmbprintinggenitemgroup = New ComboBox With {.Name = "_cmbprintinggenitemgroup", .DropDownStyle = ComboBoxStyle.DropDownList}
        DocPrintSizeLinkLabel = New LinkLabel With {.Name = "DocPrintSizeLinkLabel", .Text = "A4 Trend 1"}
        PrintPreviewButton = New Button With {.Name = "PrintPreviewButton", .Text = "Print preview"}
        PrintReceiptButton = New Button With {.Name = "PrintReceiptButton", .Text = "Print payment receipt"}
        PrintPosBillButton = New Button With {.Name = "PrintPosBillButton", .Text = "Print POS invoice"}
        MultiLanguageButton = New Button With {.Name = "MultiLanguageButton", .Text = "Multi-language item name"}
        Panel70 = New Panel With {.Name = "Panel70"}
        _chkprintinggenprinttokeno = New Button With {.Name = "_chkprintinggenprinttokeno", .Text = "Print restaurant token"}
        Panel71 = New Panel With {.Name = "Panel71"}
        _chkprintinggenprinttakeawaykot = New Button With {.Name = "_chkprintinggenprinttakeawaykot", .Text = "Print take-away KOT"}
        _btnprintingQRCodeSetup = New LinkLabel With {.Name = "_btnprintingQRCodeSetup", .Text = "QR code setup"}
        PrintingDocumentPanel = New Panel With {.Name = "PrintingDocumentPanel", .Dock = DockStyle.Fill}
        ClientBalanceButton = New Button With {.Name = "ClientBalanceButton", .Text = "Client due on invoice"}
        PrintingDocAmtPaidButton = New Button With {.Name = "PrintingDocAmtPaidButton", .Text = "Show amount paid"}
        MrpDiscountButton = New Button With {.Name = "MrpDiscountButton", .Text = "MRP discount"}
        PrintingDocStaffNameButton = New Button With {.Name = "PrintingDocStaffNameButton", .Text = "Show sold by staff"}
        MrpColumnButton = New Button With {.Name = "MrpColumnButton", .Text = "Show MRP column"}
        PrintTypeButton = New Button With {.Name = "PrintTypeButton", .Text = "Show document print type"}
        PrintDescButton = New Button With {.Name = "PrintDescButton", .Text = "Print description"}
        PrintingDocMobileButton = New Button With {.Name = "PrintingDocMobileButton", .Text = "Print mobile number"}
        PrintingDocDelSalePriceButton = New Button With {.Name = "PrintingDocDelSalePriceButton", .Text = "Show delivery price"}
        _chkprintingdocprintduedate = New Button With {.Name = "_chkprintingdocprintduedate", .Text = "Print due date"}
        PrintingPrintersPanel = New Panel With {.Name = "PrintingPrintersPanel", .Dock = DockStyle.Fill}
        PrinterA4ComboBox = New ComboBox With {.Name = "PrinterA4ComboBox"}
        PrinterPositionComboBox = New ComboBox With {.Name = "PrinterPositionComboBox"}
        BarcodeA4ComboBox = New ComboBox With {.Name = "BarcodeA4ComboBox"}
        BarcodeZplComboBox = New ComboBox With {.Name = "BarcodeZplComboBox"}
        PrintingTermsPanel = New Panel With {.Name = "PrintingTermsPanel", .Dock = DockStyle.Fill}
        PosDocumentPrintToolLink = New LinkLabel With {.Name = "PosDocumentPrintToolLink", .Text = "POS document print setup"}
        A4A5DocumentPrintToolLink = New LinkLabel With {.Name = "A4A5DocumentPrintToolLink", .Text = "A4 and A5 document print setup"}

        ' SMS and its four sub-pages
        SmsPanel = New Panel With {.Name = "SmsPanel", .Dock = DockStyle.Fill}
        SmsBalanceLabel = New Label With {.Name = "SmsBalanceLabel"}
        SmsLoadingImage = New PictureBox With {.Name = "SmsLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        RefreshCreditLink = New LinkLabel With {.Name = "RefreshCreditLink", .Text = "Refresh SMS balance"}
        CreditPurchaseCombo = New ComboBox With {.Name = "CreditPurchaseCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        SmsBuyButton = New Button With {.Name = "SmsBuyButton", .Text = "Buy"}
        SmsPreferencesLink = New LinkLabel With {.Name = "SmsPreferencesLink", .Text = "SMS preferences"}
        SmsToolLink = New LinkLabel With {.Name = "SmsToolLink", .Text = "SMS manager"}
        SmsSaleLabel = New Label With {.Name = "SmsSaleLabel", .Text = "Sale"}
        SmsStaffLabel = New Label With {.Name = "SmsStaffLabel", .Text = "Staff"}
        SmsCrmLabel = New Label With {.Name = "SmsCrmLabel", .Text = "Customer"}
        SmsMiscLabel = New Label With {.Name = "SmsMiscLabel", .Text = "Miscellaneous"}
        SmsSalePanel = New Panel With {.Name = "SmsSalePanel", .Dock = DockStyle.Fill}
        SendInvoiceCheck = New CheckBox With {.Name = "SendInvoiceCheck", .Text = "Invoice generated"}
        SendInvoiceEventLink = New LinkLabel With {.Name = "SendInvoiceEventLink", .Text = "Short Style"}
        SendInvoiceDueCheck = New CheckBox With {.Name = "SendInvoiceDueCheck", .Text = "Invoice due"}
        SendInvoiceDueEventLink = New LinkLabel With {.Name = "SendInvoiceDueEventLink", .Text = "Short Style"}
        SendCustomerBalanceCheck = New CheckBox With {.Name = "SendCustomerBalanceCheck", .Text = "Customer ledger balance"}
        SendCustomerBalanceEventLink = New LinkLabel With {.Name = "SendCustomerBalanceEventLink", .Text = "Short Style"}
        SmsMiscPanel = New Panel With {.Name = "SmsMiscPanel", .Dock = DockStyle.Fill}
        SendProformaCheck = New CheckBox With {.Name = "SendProformaCheck", .Text = "Proforma generated"}
        SendSaleOrderCheck = New CheckBox With {.Name = "SendSaleOrderCheck", .Text = "Sale order generated"}
        SendDeliveryCheck = New CheckBox With {.Name = "SendDeliveryCheck", .Text = "Delivery note generated"}
        SendQuotationCheck = New CheckBox With {.Name = "SendQuotationCheck", .Text = "Quotation generated"}
        SendPayrecCheck = New CheckBox With {.Name = "SendPayrecCheck", .Text = "Payment received"}
        SendPointsEarnedCheck = New CheckBox With {.Name = "SendPointsEarnedCheck", .Text = "Reward points earned"}
        SmsStaffPanel = New Panel With {.Name = "SmsStaffPanel", .Dock = DockStyle.Fill}
        SendStaffOnboardCheck = New CheckBox With {.Name = "SendStaffOnboardCheck", .Text = "Staff registration"}
        SendStaffSalaryCheck = New CheckBox With {.Name = "SendStaffSalaryCheck", .Text = "Staff salary generated"}
        SendAnnivCheck = New CheckBox With {.Name = "SendAnnivCheck", .Text = "Staff anniversary"}
        SendStaffBirthdayCheck = New CheckBox With {.Name = "SendStaffBirthdayCheck", .Text = "Staff birthday"}
        SmsCustomerPanel = New Panel With {.Name = "SmsCustomerPanel", .Dock = DockStyle.Fill}
        SendCustomerAnnivCheck = New CheckBox With {.Name = "SendCustomerAnnivCheck", .Text = "Customer anniversary"}
        SendCustomerBirthdayCheck = New CheckBox With {.Name = "SendCustomerBirthdayCheck", .Text = "Customer birthday"}
        SmsBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        smsTimer = New Timer(_components)

        ' Email, biometric and users: each page opens its tool window
        EmailPanel = New Panel With {.Name = "EmailPanel", .Dock = DockStyle.Fill}
        EmailToolLink = New LinkLabel With {.Name = "EmailToolLink", .Text = "Email manager"}
        BiometricPanel = New Panel With {.Name = "BiometricPanel", .Dock = DockStyle.Fill}
        BiometricToolLinkLabel = New LinkLabel With {.Name = "BiometricToolLinkLabel", .Text = "Device management"}
        UsersPanel = New Panel With {.Name = "UsersPanel", .Dock = DockStyle.Fill}
        UserToolLink = New LinkLabel With {.Name = "UserToolLink", .Text = "Users"}

        ' Backup
        BackupPanel = New Panel With {.Name = "BackupPanel", .Dock = DockStyle.Fill}
        BackupPrimaryPathBox = New TextBox With {.Name = "BackupPrimaryPathBox"}
        PrimaryBrowseLabel = New Label With {.Name = "PrimaryBrowseLabel", .Text = "Browse"}
        BackupSecondaryPathBox = New TextBox With {.Name = "BackupSecondaryPathBox"}
        SecondaryBrowseLabel = New Label With {.Name = "SecondaryBrowseLabel", .Text = "Browse"}
        BackupSmartCheck = New CheckBox With {.Name = "BackupSmartCheck", .Text = "Smart backup"}
        BackupSecureTransferCheck = New CheckBox With {.Name = "BackupSecureTransferCheck", .Text = "Secure transfer"}
        BackupRestoreLink = New LinkLabel With {.Name = "BackupRestoreLink", .Text = "Restore database"}
        GroupCloud2 = New GroupBox With {.Name = "GroupCloud2", .Text = "Cloud backup"}
        _chkbackupenablecloud = New CheckBox With {.Name = "_chkbackupenablecloud", .Text = "Cloud sync"}
        backupSyncIntervalCombo = New ComboBox With {.Name = "backupSyncIntervalCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        PrimaryFolderDialog = New FolderBrowserDialog()
        SecondaryFolderDialog = New FolderBrowserDialog()

        ' Reset: the three scopes share one parent, so only one can be chosen; the one that the reset's keep-lists
        ' start from (everything but the settings) is chosen first
        ResetPanel = New Panel With {.Name = "ResetPanel", .Dock = DockStyle.Fill}
        ResetPasswordBox = New TextBox With {.Name = "ResetPasswordBox", .UseSystemPasswordChar = True}
        ResetExceptSettingsRadio = New RadioButton With {.Name = "ResetExceptSettingsRadio", .Text = "Everything except user settings", .Checked = True}
        ResetExceptItemRadio = New RadioButton With {.Name = "ResetExceptItemRadio", .Text = "Everything except user settings and item master"}
        ResetExceptItemClientRadio = New RadioButton With {.Name = "ResetExceptItemClientRadio", .Text = "Everything except user settings, item master and customer master"}
        ResetStartButton = New Button With {.Name = "ResetStartButton", .Text = "Reset"}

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
        CreditPurchaseCombo.Items.AddRange(New Object() {"Credit purchase"})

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
        LayoutColumn(PanelCompany, LayoutField("Company name", CompanyName), LayoutField("Address", CompanyAddress), LayoutField("PIN code", CompanyZip),
            LayoutField("Country", CompanyCountry), LayoutField("Phone", CompanyPhone), LayoutField("Email", CompanyEmail), LayoutField("GSTIN", CompanyGstin),
            LayoutField("Taxation method", CompanyTaxMethod), EditLink, GstinLink, TaxLink, LogoGroup, LogoLink, SignatureGroup, SignatureLink)

        LayoutColumn(Panel11, ImgGeneralExpiryDate)
        LayoutColumn(BillingSale5DetailPanel, ImgGeneralIMEI)
        LayoutColumn(Panel72, ImgGeneralWarranty2)
        LayoutColumn(MultiCompanyPanel, GeneralMultiCompanyButton)
        LayoutColumn(PanelGeneral, LayoutField("Inventory identifier", CmbGeneralInventoryIdentifier), LayoutField("Inventory valuation", CmbGeneralInventoryVal), LayoutField("Default unit", CmbGeneralUom),
            LayoutField("Delete passcode", _txtgeneralpasscode), ImgGeneralSecureAccess, ImgGeneralVirtualAssistant, ImgGeneralPriceCatalog, Panel11,
            BillingSale5DetailPanel, Panel72, ImgGeneralNegativeStockSale, ImgGeneralMultiUnit2, GeneralManufacturingButton,
            MultiCompanyPanel, GeneralTaskConfirmationButton, ImgGeneralAndroidApp, _btnrewardprogram)

        LayoutColumn(BillingSameSerialPanel, BillingSameSerialTitleLabel, LayoutField("Same serial action", BillingSameSerialActionComboBox, BillingSameSerialNoteLabel))
        LayoutColumn(Panel67, LayoutRow(_chkbillingavailableserials, Label299), Label298)
        LayoutColumn(BillingPanel, LayoutField("Business type", EngineComboBox), LayoutField("Invoice type", BillingDocTypeComboBox), DocumentTypeCheckButton,
            LayoutField("Credit limit action", BillingCreditLimitActionComboBox), LayoutField("Product search by", BillingItemSearchComboBox), LayoutField("Sale linking", SaleLinkingComboBox),
            BillingChangeSaleLinkingButton, QuickBillingCheckButton, ItemImageCheckButton, AllowDecimalCheckButton,
            BillingSalePriceChangeButton, LayoutRow(SerialCheckButton, SettingsLabel72), SettingsLabel71, BillingRoundOffTotalButton,
            BillingExcludeTaxButton, AutoSaveDelTermsCheckButton, PurchaseSalePriceCheckButton, BillingPurchaseLastPriceButton,
            BillingPurchase5PriceButton, BillingSale5PriceButton, BillingSameSerialPanel, Panel67)

        LayoutColumn(TaxationPanel, LayoutField("Apparel GST slab limit", ApparelSlabTextBox, ApparelSignLabel), LayoutField("Apparel GST slab percent", ApparelRateTextBox),
            LayoutField("Footwear GST slab limit", FootwearSlabTextBox, FootwearSignLabel), LayoutField("Footwear GST slab percent", FootwearRateTextBox), LayoutField("Shipping cess rate", ShippingCessRateTextBox), EnableCessButton,
            TaxationChangeButton, _chktaxationenableeinvoice, LayoutRow(_chktaxationenableewaybill, LinkResetGSPDataEWay2),
            LayoutRow(_chktaxationenabletcs, LinkManageTCS2))

        LayoutColumn(SequencesPanel,
            LayoutField("GST invoice number format", GstInvoiceFormatComboBox, GstInvoiceFormatErrorIcon, LayoutField("Sample number", GstInvoiceSampleLabel)),
            LayoutField("GST invoice sequence", GstInvoiceSequenceTextBox, GstInvoiceSequenceErrorIcon, GstInvoiceResetMonthlyCheckBox),
            LayoutField("Bill of supply number format", BillFormatComboBox, BillFormatErrorIcon, LayoutField("Sample number", BillSampleLabel)),
            LayoutField("Bill of supply sequence", BillSequenceTextBox, BillSequenceErrorIcon, BillSeqResetMonthlyCheck),
            LayoutField("Invoice number format", InvoiceNoFormatCombo, InvoiceNoFormatErrorIcon, LayoutField("Sample number", InvoiceIdSampleLabel)),
            LayoutField("Invoice sequence", InvoiceSeqTextBox, InvoiceSeqErrorIcon, InvoiceSeqResetMonthlyCheck),
            LayoutField("Sale return format", SaleReturnNoFormatCombo, SaleReturnNoFormatErrorIcon, LayoutField("Sample number", SaleReturnIdSampleLabel)),
            LayoutField("Sale return sequence", SaleReturnSeqTextBox, SaleReturnSeqErrorIcon, SaleReturnSeqResetMonthlyCheck),
            LayoutField("Quotation format", QuotationNoFormatCombo, QuotationNoFormatErrorIcon, LayoutField("Sample number", QuotationIdSampleLabel)),
            LayoutField("Quotation sequence", QuotationSeqTextBox, QuotationSeqErrorIcon, QuotationSeqResetMonthlyCheck),
            LayoutField("Proforma invoice format", PurchaseInvoiceNoFormatCombo, PurchaseInvoiceNoFormatErrorIcon, LayoutField("Sample number", PurchaseInvoiceIdSampleLabel)),
            LayoutField("Proforma invoice sequence", PurchaseInvoiceSeqTextBox, PurchaseInvoiceSeqErrorIcon, PurchaseInvoiceSeqResetMonthlyCheck),
            LayoutField("Receipt format", ReceiptNoFormatCombo, ReceiptNoFormatErrorIcon, LayoutField("Sample number", ReceiptIdSampleLabel)),
            LayoutField("Receipt sequence", ReceiptSeqTextBox, ReceiptSeqErrorIcon, ReceiptSeqResetMonthlyCheck),
            LayoutField("Delivery challan format", DeliveryChallanNoFormatCombo, ErrorChallanNoFormatPicture, LayoutField("Sample number", DeliveryChallanIdSampleLabel)),
            LayoutField("Delivery challan sequence", DeliveryChallanSeqTextBox, ErrorDelChallanSeqPicture, ResetSeqMonthlyCheckBox),
            LayoutField("Sale order format", SaleOrderFormatComboBox, SaleOrderNoFormatErrorPictureBox, LayoutField("Sample number", SaleOrderIdSampleLabel)),
            LayoutField("Sale order sequence", SaleOrderSeqTextBox, SaleOrderSeqErrorPictureBox, SaleOrderSeqResetMonthlyCheckBox),
            ResetSequencesLink)

        LayoutColumn(Panel70, _chkprintinggenprinttokeno)
        LayoutColumn(Panel71, _chkprintinggenprinttakeawaykot)
        LayoutColumn(PrintingGeneralPanel, LayoutField("Watermark text", WatermarkTextBox), LayoutField("Document signatory", AuthTextBox), LayoutField("Invoice count (counter sale)", CashPrintCountTextBox),
            LayoutField("Invoice count (client)", ClientPrintCountTextBox), LayoutField("Barcode engine", BarcodeEngineComboBox), LayoutField("Invoice item group", _cmbprintinggenitemgroup), LayoutField("Invoice print template", DocPrintSizeLinkLabel),
            PrintPreviewButton, PrintReceiptButton, PrintPosBillButton, MultiLanguageButton, Panel70, Panel71, _btnprintingQRCodeSetup)
        LayoutColumn(PrintingDocumentPanel, ClientBalanceButton, PrintingDocAmtPaidButton, MrpDiscountButton, PrintingDocStaffNameButton,
            MrpColumnButton, PrintTypeButton, PrintDescButton, PrintingDocMobileButton, PrintingDocDelSalePriceButton,
            _chkprintingdocprintduedate)
        LayoutColumn(PrintingPrintersPanel, LayoutField("Printer A4", PrinterA4ComboBox), LayoutField("Printer POS", PrinterPositionComboBox), LayoutField("Printer barcode", BarcodeA4ComboBox),
            LayoutField("Printer ZPL", BarcodeZplComboBox))
        LayoutColumn(PrintingTermsPanel, PosDocumentPrintToolLink, A4A5DocumentPrintToolLink)
        PrintingPanel.Controls.AddRange(New Control() {PrintingGeneralPanel, PrintingDocumentPanel, PrintingPrintersPanel, PrintingTermsPanel})
        LayoutBar(PrintingPanel, GeneralLinkLabel, DocumentLinkLabel, PrintersLinkLabel, PrintSetupLink)

        LayoutColumn(SmsSalePanel, LayoutRow(SendInvoiceCheck, LayoutField("SMS template", SendInvoiceEventLink)), LayoutRow(SendInvoiceDueCheck, LayoutField("SMS template", SendInvoiceDueEventLink)),
            LayoutRow(SendCustomerBalanceCheck, LayoutField("SMS template", SendCustomerBalanceEventLink)))
        LayoutColumn(SmsMiscPanel, SendProformaCheck, SendQuotationCheck, SendSaleOrderCheck, SendDeliveryCheck, SendPayrecCheck,
            SendPointsEarnedCheck)
        LayoutColumn(SmsStaffPanel, SendStaffOnboardCheck, SendStaffSalaryCheck, SendStaffBirthdayCheck, SendAnnivCheck)
        LayoutColumn(SmsCustomerPanel, SendCustomerBirthdayCheck, SendCustomerAnnivCheck)
        SmsPanel.Controls.AddRange(New Control() {SmsSalePanel, SmsMiscPanel, SmsStaffPanel, SmsCustomerPanel})
        LayoutBar(SmsPanel, LayoutField("SMS balance", SmsBalanceLabel, SmsLoadingImage), RefreshCreditLink, LayoutField("SMS credits", CreditPurchaseCombo, SmsBuyButton),
            SmsPreferencesLink, SmsToolLink, SmsSaleLabel, SmsStaffLabel, SmsCrmLabel, SmsMiscLabel)

        LayoutColumn(EmailPanel, EmailToolLink)
        LayoutColumn(BiometricPanel, BiometricToolLinkLabel)
        LayoutColumn(UsersPanel, UserToolLink)

        LayoutColumn(GroupCloud2, _chkbackupenablecloud, LayoutField("Cloud sync interval", backupSyncIntervalCombo))
        LayoutColumn(BackupPanel, LayoutField("Primary backup path", BackupPrimaryPathBox, PrimaryBrowseLabel), LayoutField("Secondary backup path", BackupSecondaryPathBox, SecondaryBrowseLabel),
            BackupSmartCheck, BackupSecureTransferCheck, BackupRestoreLink, GroupCloud2)

        LayoutColumn(ResetPanel, LayoutField("Admin password", ResetPasswordBox), ResetExceptSettingsRadio, ResetExceptItemRadio, ResetExceptItemClientRadio,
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
