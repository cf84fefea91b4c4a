Partial Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ' Controls that the handlers in the other pieces name and that no other piece declares.
    Friend WithEvents EditCategoryMenuItem As ToolStripMenuItem
    Friend WithEvents ManageItemsMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteCategoryMenuItem As ToolStripMenuItem
    Friend WithEvents EditCollectionMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteCollectionMenuItem As ToolStripMenuItem
    Friend WithEvents EditCouponMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteCouponMenuItem As ToolStripMenuItem
    Friend WithEvents EditStoreItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents CopyUrlButton As Button
    Friend WithEvents OpenUrlButton As Button
    Friend WithEvents StoreActionButton As Button
    Friend WithEvents VisitStoreButton As Button
    Friend WithEvents ShareStoreButton As Button
    Friend WithEvents TutorialVideoButton As Button
    Friend WithEvents CopyStoreIdButton As Button
    Friend WithEvents EditItemButton As Button
    Friend WithEvents DeleteItemButton As Button
    Friend WithEvents OrderReportLink As LinkLabel
    Friend WithEvents CompanyWebsiteLink As LinkLabel

    ''' <summary>
    ''' The online-store control centre: a top line with the store, its actions and the four page
    ''' links; the pages (orders, items, coupons, configuration) fill the rest. The items and
    ''' configuration pages have their own line of links that pick a sub-page.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container()

        ' Top lines: store, actions, page links, promotion
        BusinessNameLabel = New Label With {.Name = "BusinessNameLabel", .Text = "BusinessNameLabel"}
        StoreIdLabel = New Label With {.Name = "StoreIdLabel", .Text = "StoreIdLabel"}
        CopyStoreIdButton = New Button With {.Name = "CopyStoreIdButton", .Text = "CopyStoreIdButton"}
        OnlineOrdersLink = New Label With {.Name = "OnlineOrdersLink", .Text = "OnlineOrdersLink"}
        StoreItemsLink = New Label With {.Name = "StoreItemsLink", .Text = "StoreItemsLink"}
        DiscountCouponsLink = New Label With {.Name = "DiscountCouponsLink", .Text = "DiscountCouponsLink"}
        StoreConfigLink = New Label With {.Name = "StoreConfigLink", .Text = "StoreConfigLink"}
        SyncButton = New PictureBox With {.Name = "SyncButton", .Image = ImageResources.IconSyncNotActive, .SizeMode = PictureBoxSizeMode.AutoSize}
        PublishButton = New PictureBox With {.Name = "PublishButton", .Image = ImageResources.IconStoreGrayOpen35, .SizeMode = PictureBoxSizeMode.AutoSize}
        QrCodeButton = New PictureBox With {.Name = "QrCodeButton", .Image = ImageResources.IconStoreQrCode24, .SizeMode = PictureBoxSizeMode.AutoSize}
        UpgradeButton = New PictureBox With {.Name = "UpgradeButton", .Image = ImageResources.IconUpgrade, .SizeMode = PictureBoxSizeMode.AutoSize}
        SyncPendingLabel = New Label With {.Name = "SyncPendingLabel", .Text = "SyncPendingLabel", .Visible = False}
        VisitStoreButton = New Button With {.Name = "VisitStoreButton", .Text = "VisitStoreButton"}
        ShareStoreButton = New Button With {.Name = "ShareStoreButton", .Text = "ShareStoreButton"}
        CopyUrlButton = New Button With {.Name = "CopyUrlButton", .Text = "CopyUrlButton"}
        OpenUrlButton = New Button With {.Name = "OpenUrlButton", .Text = "OpenUrlButton"}
        StoreActionButton = New Button With {.Name = "StoreActionButton", .Text = "StoreActionButton"}
        TutorialVideoButton = New Button With {.Name = "TutorialVideoButton", .Text = "TutorialVideoButton"}
        CompanyWebsiteLink = New LinkLabel With {.Name = "CompanyWebsiteLink", .Text = "CompanyWebsiteLink"}
        PromoImage = New PictureBox With {.Name = "PromoImage", .Size = New Size(150, 50), .SizeMode = PictureBoxSizeMode.Zoom}
        PromoHeadingLabel = New Label With {.Name = "PromoHeadingLabel", .Text = "PromoHeadingLabel"}
        PromoDetailLabel = New Label With {.Name = "PromoDetailLabel", .Text = "PromoDetailLabel"}
        UpgradeNowLabel = New Label With {.Name = "UpgradeNowLabel", .Text = "UpgradeNowLabel"}
        HelpToolTip = New ToolTip(_components)
        SyncWorker = New System.ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}

        ' Orders, with the store's figures for a period above them
        OnlineOrdersPanel = New Panel With {.Name = "OnlineOrdersPanel", .Dock = DockStyle.Fill}
        VitalStatsComboBox = New ComboBox With {.Name = "VitalStatsComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        StoreVisitsLabel = New Label With {.Name = "StoreVisitsLabel", .Text = "StoreVisitsLabel"}
        StoreOrdersReceivedLabel = New Label With {.Name = "StoreOrdersReceivedLabel", .Text = "StoreOrdersReceivedLabel"}
        StoreOrderAmountLabel = New Label With {.Name = "StoreOrderAmountLabel", .Text = "StoreOrderAmountLabel"}
        StorePendingOrdersLabel = New Label With {.Name = "StorePendingOrdersLabel", .Text = "StorePendingOrdersLabel"}
        StorePaidAmountLabel = New Label With {.Name = "StorePaidAmountLabel", .Text = "StorePaidAmountLabel"}
        StoreCodAmountLabel = New Label With {.Name = "StoreCodAmountLabel", .Text = "StoreCodAmountLabel"}
        StoreActiveItemsLabel = New Label With {.Name = "StoreActiveItemsLabel", .Text = "StoreActiveItemsLabel"}
        StoreTotalItemsLabel = New Label With {.Name = "StoreTotalItemsLabel", .Text = "StoreTotalItemsLabel"}
        PeriodSelectCombo = New ComboBox With {.Name = "PeriodSelectCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        FromDatePicker = New DateTimePicker With {.Name = "FromDatePicker", .Format = DateTimePickerFormat.Short}
        ToDatePicker = New DateTimePicker With {.Name = "ToDatePicker", .Format = DateTimePickerFormat.Short}
        FilterCombo = New ComboBox With {.Name = "FilterCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        KeywordBox = New TextBox With {.Name = "KeywordBox"}
        MaskLabel = New Label With {.Name = "MaskLabel", .Text = "MaskLabel"}
        SearchButton = New Button With {.Name = "SearchButton", .Text = "SearchButton"}
        ExportOrdersButton = New Button With {.Name = "ExportOrdersButton", .Text = "ExportOrdersButton"}
        OrderReportLink = New LinkLabel With {.Name = "OrderReportLink", .Text = "OrderReportLink"}
        SelectCheckBox = New CheckBox With {.Name = "SelectCheckBox", .Text = "SelectCheckBox"}
        SelectLink = New LinkLabel With {.Name = "SelectLink", .Text = "SelectLink"}
        DeleteLink = New LinkLabel With {.Name = "DeleteLink", .Text = "DeleteLink"}
        RejectLink = New LinkLabel With {.Name = "RejectLink", .Text = "RejectLink"}
        OrderAmountLabel = New Label With {.Name = "OrderAmountLabel", .Text = "OrderAmountLabel"}
        OrderPendingLabel = New Label With {.Name = "OrderPendingLabel", .Text = "OrderPendingLabel"}
        OrderRejectedLabel = New Label With {.Name = "OrderRejectedLabel", .Text = "OrderRejectedLabel"}
        OrderLoadingImage = New PictureBox With {.Name = "OrderLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        NoOrderRecordsImage = New PictureBox With {.Name = "NoOrderRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        OrdersGrid = New DataGridView With {.Name = "OrdersGrid", .Size = New Size(950, 360)}
        SelectAllColumn = New DataGridViewCheckBoxColumn With {.Name = "SelectAll", .HeaderText = "SelectAll"}
        SerialNoColumn = New DataGridViewTextBoxColumn With {.Name = "SerialNoColumn", .HeaderText = "SerialNoColumn", .ReadOnly = True}
        StatusColumn = New DataGridViewTextBoxColumn With {.Name = "StatusColumn", .DataPropertyName = "Status", .HeaderText = "Status", .ReadOnly = True}
        QuotationNoColumn = New DataGridViewTextBoxColumn With {.Name = "QuotationNoColumn", .DataPropertyName = "OrderId", .HeaderText = "OrderId", .ReadOnly = True}
        QuotationDateColumn = New DataGridViewTextBoxColumn With {.Name = "QuotationDateColumn", .DataPropertyName = "TranDate", .HeaderText = "TranDate", .ReadOnly = True}
        ClientNameColumn = New DataGridViewTextBoxColumn With {.Name = "ClientNameColumn", .DataPropertyName = "ClientName", .HeaderText = "ClientName", .ReadOnly = True}
        MobileNoColumn = New DataGridViewTextBoxColumn With {.Name = "MobileNoColumn", .DataPropertyName = "ContactNo", .HeaderText = "ContactNo", .ReadOnly = True}
        ClientGstinColumn = New DataGridViewTextBoxColumn With {.Name = "ClientGstinColumn", .DataPropertyName = "OrderAmount", .HeaderText = "OrderAmount", .ReadOnly = True}
        PaidColumn = New DataGridViewTextBoxColumn With {.Name = "PaidColumn", .DataPropertyName = "Id", .HeaderText = "Id", .ReadOnly = True}
        OrderContextMenu = New ContextMenuStrip(_components) With {.Name = "OrderContextMenu"}
        DetailsMenuItem = New ToolStripMenuItem With {.Name = "DetailsMenuItem", .Text = "Details"}
        ConvertToInvoiceMenuItem = New ToolStripMenuItem With {.Name = "ConvertToInvoiceMenuItem", .Text = "ConvertToInvoice"}
        RejectMenuItem = New ToolStripMenuItem With {.Name = "RejectMenuItem", .Text = "Reject"}
        DeleteMenuItem = New ToolStripMenuItem With {.Name = "DeleteMenuItem", .Text = "Delete"}
        OnlineOrdersWorker = New System.ComponentModel.BackgroundWorker()

        ' Items, with sub-pages for the item list, the categories and the collections
        StoreItemsPanel = New Panel With {.Name = "StoreItemsPanel", .Dock = DockStyle.Fill}
        LinkStoreItemList = New Label With {.Name = "LinkStoreItemList", .Text = "LinkStoreItemList"}
        LinkStoreItemCategoryLabel = New Label With {.Name = "LinkStoreItemCategoryLabel", .Text = "LinkStoreItemCategoryLabel"}
        LinkStoreItemCollection = New Label With {.Name = "LinkStoreItemCollection", .Text = "LinkStoreItemCollection"}
        ItemsListPanel = New Panel With {.Name = "ItemsListPanel", .Dock = DockStyle.Fill}
        ItemFilterComboBox2 = New DevExpress.XtraEditors.ComboBoxEdit With {.Name = "ItemFilterComboBox2", .DropDownStyle = ComboBoxStyle.DropDownList}
        ItemFilterComboBox = New ComboBox With {.Name = "ItemFilterComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        ParentLookUp = New DevExpress.XtraEditors.LookUpEdit With {.Name = "ParentLookUp"}
        ItemKeywordBox = New TextBox With {.Name = "ItemKeywordBox"}
        ItemMaskLabel = New Label With {.Name = "ItemMaskLabel", .Text = "ItemMaskLabel"}
        ItemSearchButton = New Button With {.Name = "ItemSearchButton", .Text = "ItemSearchButton"}
        AddItemButton = New Button With {.Name = "AddItemButton", .Text = "AddItemButton"}
        EditItemButton = New Button With {.Name = "EditItemButton", .Text = "EditItemButton"}
        DeleteItemButton = New Button With {.Name = "DeleteItemButton", .Text = "DeleteItemButton"}
        ExportItemsButton = New Button With {.Name = "ExportItemsButton", .Text = "ExportItemsButton"}
        ItemSelectCheckBox = New CheckBox With {.Name = "ItemSelectCheckBox", .Text = "ItemSelectCheckBox"}
        ItemSelectLink = New LinkLabel With {.Name = "ItemSelectLink", .Text = "ItemSelectLink"}
        ItemDeleteLink = New LinkLabel With {.Name = "ItemDeleteLink", .Text = "ItemDeleteLink"}
        LinkItemEnabled = New LinkLabel With {.Name = "LinkItemEnabled", .Text = "LinkItemEnabled"}
        ItemDisabledLink = New LinkLabel With {.Name = "ItemDisabledLink", .Text = "ItemDisabledLink"}
        ItemSyncQtyLink = New LinkLabel With {.Name = "ItemSyncQtyLink", .Text = "ItemSyncQtyLink"}
        ItemSetQtyLink = New LinkLabel With {.Name = "ItemSetQtyLink", .Text = "ItemSetQtyLink"}
        ItemEnabledLabel = New Label With {.Name = "ItemEnabledLabel", .Text = "ItemEnabledLabel"}
        ItemDisabledLabel = New Label With {.Name = "ItemDisabledLabel", .Text = "ItemDisabledLabel"}
        ItemLoadingImage = New PictureBox With {.Name = "ItemLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        NoItemRecordsImage = New PictureBox With {.Name = "NoItemRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        ItemsGrid = New DataGridView With {.Name = "ItemsGrid", .Size = New Size(950, 360)}
        SelectAllColumn2 = New DataGridViewCheckBoxColumn With {.Name = "SelectAllItems", .HeaderText = "SelectAllItems"}
        GridTextColumn1 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn1", .HeaderText = "GridTextColumn1", .ReadOnly = True}
        GridTextColumn2 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn2", .DataPropertyName = "ItemCode", .HeaderText = "ItemCode", .ReadOnly = True}
        GridTextColumn3 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn3", .DataPropertyName = "ItemName", .HeaderText = "ItemName", .ReadOnly = True}
        ImageCountColumn = New DataGridViewTextBoxColumn With {.Name = "ImageCountColumn", .DataPropertyName = "ImageCount", .HeaderText = "ImageCount", .ReadOnly = True}
        SalePriceColumn = New DataGridViewTextBoxColumn With {.Name = "SalePriceColumn", .DataPropertyName = "SalePrice", .HeaderText = "SalePrice"}
        GridTextColumn7 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn7", .DataPropertyName = "MRP", .HeaderText = "MRP", .ReadOnly = True}
        EnabledColumn = New DataGridViewTextBoxColumn With {.Name = "EnabledColumn", .DataPropertyName = "Id", .HeaderText = "Id", .ReadOnly = True}
        ItemMenuStrip = New ContextMenuStrip(_components) With {.Name = "ItemMenuStrip"}
        EditStoreItemToolStripMenuItem = New ToolStripMenuItem With {.Name = "EditStoreItemToolStripMenuItem", .Text = "EditStoreItem"}
        MarkHotDealMenuItem = New ToolStripMenuItem With {.Name = "MarkHotDealMenuItem", .Text = "MarkHotDeal"}
        MarkOutOfStockMenuItem = New ToolStripMenuItem With {.Name = "MarkOutOfStockMenuItem", .Text = "MarkOutOfStock"}
        StoreItemsWorker = New System.ComponentModel.BackgroundWorker()
        ItemCategoriesPanel = New Panel With {.Name = "ItemCategoriesPanel", .Dock = DockStyle.Fill}
        AddCategoryLink = New LinkLabel With {.Name = "AddCategoryLink", .Text = "AddCategoryLink"}
        NoRecordsImage = New PictureBox With {.Name = "NoRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CategoryTreeList = New DevExpress.XtraTreeList.TreeList With {.Name = "CategoryTreeList", .Size = New Size(950, 400)}
        CategoryContextMenu = New ContextMenuStrip(_components) With {.Name = "CategoryContextMenu"}
        EditCategoryMenuItem = New ToolStripMenuItem With {.Name = "EditCategoryMenuItem", .Text = "EditCategory"}
        ManageItemsMenuItem = New ToolStripMenuItem With {.Name = "ManageItemsMenuItem", .Text = "ManageItems"}
        DeleteCategoryMenuItem = New ToolStripMenuItem With {.Name = "DeleteCategoryMenuItem", .Text = "DeleteCategory"}
        CollectionItemsPanel = New Panel With {.Name = "CollectionItemsPanel", .Dock = DockStyle.Fill}
        AddCollectionLink = New LinkLabel With {.Name = "AddCollectionLink", .Text = "AddCollectionLink"}
        CollectionsLoadingImage = New PictureBox With {.Name = "CollectionsLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CollectionsNoRecordsImage = New PictureBox With {.Name = "CollectionsNoRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CollectionsGrid = New DataGridView With {.Name = "CollectionsGrid", .Size = New Size(950, 400), .ReadOnly = True}
        GridTextColumn5 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn5", .HeaderText = "GridTextColumn5"}
        GridTextColumn10 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn10", .DataPropertyName = "CollectionName", .HeaderText = "CollectionName"}
        GridTextColumn11 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn11", .DataPropertyName = "Id", .HeaderText = "Id"}
        ItemCountColumn = New DataGridViewTextBoxColumn With {.Name = "ItemCountColumn", .DataPropertyName = "ItemCount", .HeaderText = "ItemCount"}
        GridTextColumn13 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn13", .DataPropertyName = "PageName", .HeaderText = "PageName"}
        CollectionContextMenu = New ContextMenuStrip(_components) With {.Name = "CollectionContextMenu"}
        EditCollectionMenuItem = New ToolStripMenuItem With {.Name = "EditCollectionMenuItem", .Text = "EditCollection"}
        DeleteCollectionMenuItem = New ToolStripMenuItem With {.Name = "DeleteCollectionMenuItem", .Text = "DeleteCollection"}
        BackgroundLoader = New System.ComponentModel.BackgroundWorker()

        ' Discount coupons
        DiscountCouponsPanel = New Panel With {.Name = "DiscountCouponsPanel", .Dock = DockStyle.Fill}
        CouponFilterCombo = New ComboBox With {.Name = "CouponFilterCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        CouponKeywordTextBox = New TextBox With {.Name = "CouponKeywordTextBox"}
        CouponMaskLabel = New Label With {.Name = "CouponMaskLabel", .Text = "CouponMaskLabel"}
        CouponSearchButton = New Button With {.Name = "CouponSearchButton", .Text = "CouponSearchButton"}
        AddCouponButton = New Button With {.Name = "AddCouponButton", .Text = "AddCouponButton"}
        ExportCouponsButton = New Button With {.Name = "ExportCouponsButton", .Text = "ExportCouponsButton"}
        CouponSelectCheckBox = New CheckBox With {.Name = "CouponSelectCheckBox", .Text = "CouponSelectCheckBox"}
        CouponSelectLink = New LinkLabel With {.Name = "CouponSelectLink", .Text = "CouponSelectLink"}
        CouponDeleteLink = New LinkLabel With {.Name = "CouponDeleteLink", .Text = "CouponDeleteLink"}
        CouponEnabledLink = New LinkLabel With {.Name = "CouponEnabledLink", .Text = "CouponEnabledLink"}
        CouponDisabledLink = New LinkLabel With {.Name = "CouponDisabledLink", .Text = "CouponDisabledLink"}
        CouponAllLabel = New Label With {.Name = "CouponAllLabel", .Text = "CouponAllLabel"}
        CouponEnabledLabel = New Label With {.Name = "CouponEnabledLabel", .Text = "CouponEnabledLabel"}
        CouponDisabledLabel = New Label With {.Name = "CouponDisabledLabel", .Text = "CouponDisabledLabel"}
        CouponLoadingImage = New PictureBox With {.Name = "CouponLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        NoCouponRecordsImage = New PictureBox With {.Name = "NoCouponRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CouponsGrid = New DataGridView With {.Name = "CouponsGrid", .Size = New Size(950, 400)}
        SelectAllCouponColumn = New DataGridViewCheckBoxColumn With {.Name = "SelectAllCoupon", .HeaderText = "SelectAllCoupon"}
        CouponTextColumnFour = New DataGridViewTextBoxColumn With {.Name = "CouponTextColumnFour", .HeaderText = "CouponTextColumnFour", .ReadOnly = True}
        CouponTextColumnEight = New DataGridViewTextBoxColumn With {.Name = "CouponTextColumnEight", .DataPropertyName = "CouponCode", .HeaderText = "CouponCode", .ReadOnly = True}
        UsageLimitColumn = New DataGridViewTextBoxColumn With {.Name = "UsageLimitColumn", .DataPropertyName = "UseFreq", .HeaderText = "UseFreq", .ReadOnly = True}
        TypeColumn = New DataGridViewTextBoxColumn With {.Name = "TypeColumn", .DataPropertyName = "DiscountType", .HeaderText = "DiscountType", .ReadOnly = True}
        DiscountValueColumn = New DataGridViewTextBoxColumn With {.Name = "DiscountValueColumn", .DataPropertyName = "DiscountValue", .HeaderText = "DiscountValue", .ReadOnly = True}
        MinOrderValueColumn = New DataGridViewTextBoxColumn With {.Name = "MinOrderValueColumn", .DataPropertyName = "MinOrderValue", .HeaderText = "MinOrderValue", .ReadOnly = True}
        MaxDiscountColumn = New DataGridViewTextBoxColumn With {.Name = "MaxDiscountColumn", .DataPropertyName = "MaxDiscount", .HeaderText = "MaxDiscount", .ReadOnly = True}
        CodeStatusColumn = New DataGridViewTextBoxColumn With {.Name = "CodeStatusColumn", .DataPropertyName = "Status", .HeaderText = "Status", .ReadOnly = True}
        CouponContextMenu = New ContextMenuStrip(_components) With {.Name = "CouponContextMenu"}
        EditCouponMenuItem = New ToolStripMenuItem With {.Name = "EditCouponMenuItem", .Text = "EditCoupon"}
        DeleteCouponMenuItem = New ToolStripMenuItem With {.Name = "DeleteCouponMenuItem", .Text = "DeleteCoupon"}
        CouponWorker = New System.ComponentModel.BackgroundWorker()

        ' Configuration, with sub-pages for the store details, SEO, policies and live settings
        ConfigurationPanel = New Panel With {.Name = "ConfigurationPanel", .Dock = DockStyle.Fill}
        ConfigStoreInfoLink = New Label With {.Name = "ConfigStoreInfoLink", .Text = "ConfigStoreInfoLink"}
        ConfigSeoLink = New Label With {.Name = "ConfigSeoLink", .Text = "ConfigSeoLink"}
        ConfigSettingsLink = New Label With {.Name = "ConfigSettingsLink", .Text = "ConfigSettingsLink"}
        PictureBox1 = New PictureBox With {.Name = "PictureBox1", .Image = ImageResources.IconSettings24Blue, .SizeMode = PictureBoxSizeMode.AutoSize}
        StoreInformationPanel = New Panel With {.Name = "StoreInformationPanel", .Dock = DockStyle.Fill}
        StoreNameTextBox = New TextBox With {.Name = "StoreNameTextBox"}
        StoreNameErrorIcon = New PictureBox With {.Name = "StoreNameErrorIcon"}
        StoreGstinTextBox = New TextBox With {.Name = "StoreGstinTextBox"}
        StoreAddressTextBox = New TextBox With {.Name = "StoreAddressTextBox"}
        StoreAddressErrorIcon = New PictureBox With {.Name = "StoreAddressErrorIcon"}
        StoreCityTextBox = New TextBox With {.Name = "StoreCityTextBox"}
        StoreCityErrorIcon = New PictureBox With {.Name = "StoreCityErrorIcon"}
        StoreStateComboBox = New ComboBox With {.Name = "StoreStateComboBox"}
        StoreStateErrorIcon = New PictureBox With {.Name = "StoreStateErrorIcon"}
        StoreCountryTextBox = New TextBox With {.Name = "StoreCountryTextBox"}
        StorePinTextBox = New TextBox With {.Name = "StorePinTextBox"}
        StorePinErrorIcon = New PictureBox With {.Name = "StorePinErrorIcon"}
        StoreContactTextBox = New TextBox With {.Name = "StoreContactTextBox"}
        StoreContactErrorIcon = New PictureBox With {.Name = "StoreContactErrorIcon"}
        StoreEmailTextBox = New TextBox With {.Name = "StoreEmailTextBox"}
        StoreEmailErrorIcon = New PictureBox With {.Name = "StoreEmailErrorIcon"}
        LogoPictureBox = New PictureBox With {.Name = "LogoPictureBox", .Size = New Size(160, 100), .SizeMode = PictureBoxSizeMode.Zoom}
        NoLogoLabel = New Label With {.Name = "NoLogoLabel", .Text = "NoLogoLabel"}
        SelectLogoButton = New Button With {.Name = "SelectLogoButton", .Text = "SelectLogoButton"}
        RemoveLogoButton = New Button With {.Name = "RemoveLogoButton", .Text = "RemoveLogoButton"}
        BannerPictureBox = New PictureBox With {.Name = "BannerPictureBox", .Size = New Size(320, 100), .SizeMode = PictureBoxSizeMode.Zoom}
        NoBannerLabel = New Label With {.Name = "NoBannerLabel", .Text = "NoBannerLabel"}
        SelectBannerButton = New Button With {.Name = "SelectBannerButton", .Text = "SelectBannerButton"}
        RemoveBannerButton = New Button With {.Name = "RemoveBannerButton", .Text = "RemoveBannerButton"}
        StoreInfoSaveButton = New Button With {.Name = "StoreInfoSaveButton", .Text = "StoreInfoSaveButton"}
        SeoPanel = New Panel With {.Name = "SeoPanel", .Dock = DockStyle.Fill}
        SeoTitleTextBox = New TextBox With {.Name = "SeoTitleTextBox"}
        SeoKeywordsTextBox = New TextBox With {.Name = "SeoKeywordsTextBox"}
        SeoDescriptionTextBox = New TextBox With {.Name = "SeoDescriptionTextBox", .Multiline = True, .Height = 60}
        StoreFacebookTextBox = New TextBox With {.Name = "StoreFacebookTextBox"}
        InstagramTextBox = New TextBox With {.Name = "InstagramTextBox"}
        TwitterTextBox = New TextBox With {.Name = "TwitterTextBox"}
        YouTubeTextBox = New TextBox With {.Name = "YouTubeTextBox"}
        StoreSeoButton = New Button With {.Name = "StoreSeoButton", .Text = "StoreSeoButton"}
        StoreSettingsPanel = New Panel With {.Name = "StoreSettingsPanel", .Dock = DockStyle.Fill}
        AboutRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "AboutRichText", .Size = New Size(500, 90)}
        UpgradeTermsLabel = New Label With {.Name = "UpgradeTermsLabel", .Text = "UpgradeTermsLabel"}
        TermsRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "TermsRichText", .Size = New Size(500, 90)}
        UpgradeRefundLabel = New Label With {.Name = "UpgradeRefundLabel", .Text = "UpgradeRefundLabel"}
        RefundPolicyRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "RefundPolicyRichText", .Size = New Size(500, 90)}
        UpgradePrivacyLabel = New Label With {.Name = "UpgradePrivacyLabel", .Text = "UpgradePrivacyLabel"}
        PrivacyRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "PrivacyRichText", .Size = New Size(500, 90)}
        UpgradeShippingLabel = New Label With {.Name = "UpgradeShippingLabel", .Text = "UpgradeShippingLabel"}
        ShippingPolicyEditor = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "ShippingPolicyEditor", .Size = New Size(500, 90)}
        StoreConfigButton = New Button With {.Name = "StoreConfigButton", .Text = "StoreConfigButton"}
        StoreLiveSettingsPanel = New Panel With {.Name = "StoreLiveSettingsPanel", .Dock = DockStyle.Fill}
        LivePaymentGatewayLink = New LinkLabel With {.Name = "LivePaymentGatewayLink", .Text = "LivePaymentGatewayLink"}
        ActivateRazorpayLink = New LinkLabel With {.Name = "ActivateRazorpayLink", .Text = "ActivateRazorpayLink"}
        LiveEmailGatewayLink = New LinkLabel With {.Name = "LiveEmailGatewayLink", .Text = "LiveEmailGatewayLink"}
        LiveChatWidgetLink = New LinkLabel With {.Name = "LiveChatWidgetLink", .Text = "LiveChatWidgetLink"}
        LiveBannerLink = New LinkLabel With {.Name = "LiveBannerLink", .Text = "LiveBannerLink"}
        LiveDeliveryLink = New LinkLabel With {.Name = "LiveDeliveryLink", .Text = "LiveDeliveryLink"}
        LiveLocationLink = New LinkLabel With {.Name = "LiveLocationLink", .Text = "LiveLocationLink"}
        LiveLogoLink = New LinkLabel With {.Name = "LiveLogoLink", .Text = "LiveLogoLink"}
        LiveMiscLink = New LinkLabel With {.Name = "LiveMiscLink", .Text = "LiveMiscLink"}

        ' The lists the code selects from by position or by value
        Dim periods As Object() = {"Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year"}
        VitalStatsComboBox.Items.AddRange(periods)
        VitalStatsComboBox.Items.Add("All time")
        PeriodSelectCombo.Items.AddRange(periods)
        PeriodSelectCombo.Items.Add("Custom")
        FilterCombo.Items.AddRange(New Object() {"All", "Open", "Accepted", "Shipped", "Delivered", "Cancelled", "Closed", "Rejected"})
        CouponFilterCombo.Items.AddRange(New Object() {"All", "Enabled", "Disabled"})
        ItemFilterComboBox.Items.AddRange(New Object() {"All", "Enabled", "Disabled", "Hot Deals", "Featured", "On Sale"})
        ItemFilterComboBox2.Items.AddRange(New Object() {"All", "Enabled", "Disabled", "Hot Deals", "Featured", "On Sale"})
        For Each errorIcon As PictureBox In New PictureBox() {StoreNameErrorIcon, StoreAddressErrorIcon, StoreCityErrorIcon,
                StoreStateErrorIcon, StorePinErrorIcon, StoreContactErrorIcon, StoreEmailErrorIcon}
            errorIcon.Image = ImageResources.IconError16
            errorIcon.SizeMode = PictureBoxSizeMode.AutoSize
            errorIcon.Visible = False
        Next
        ' A grid shows its own columns first; the loaded table's other columns follow them.
        For Each grid As DataGridView In New DataGridView() {OrdersGrid, ItemsGrid, CollectionsGrid, CouponsGrid}
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
        Next
        OrdersGrid.Columns.AddRange(New DataGridViewColumn() {SelectAllColumn, SerialNoColumn, StatusColumn, QuotationNoColumn,
            QuotationDateColumn, ClientNameColumn, MobileNoColumn, ClientGstinColumn, PaidColumn})
        ItemsGrid.Columns.AddRange(New DataGridViewColumn() {SelectAllColumn2, GridTextColumn1, GridTextColumn2, GridTextColumn3,
            ImageCountColumn, SalePriceColumn, GridTextColumn7, EnabledColumn})
        CollectionsGrid.Columns.AddRange(New DataGridViewColumn() {GridTextColumn5, GridTextColumn10, GridTextColumn11,
            ItemCountColumn, GridTextColumn13})
        CouponsGrid.Columns.AddRange(New DataGridViewColumn() {SelectAllCouponColumn, CouponTextColumnFour, CouponTextColumnEight,
            UsageLimitColumn, TypeColumn, DiscountValueColumn, MinOrderValueColumn, MaxDiscountColumn, CodeStatusColumn})
        OrderContextMenu.Items.AddRange(New ToolStripItem() {DetailsMenuItem, ConvertToInvoiceMenuItem, RejectMenuItem, DeleteMenuItem})
        ItemMenuStrip.Items.AddRange(New ToolStripItem() {EditStoreItemToolStripMenuItem, MarkHotDealMenuItem, MarkOutOfStockMenuItem})
        CategoryContextMenu.Items.AddRange(New ToolStripItem() {EditCategoryMenuItem, ManageItemsMenuItem, DeleteCategoryMenuItem})
        CollectionContextMenu.Items.AddRange(New ToolStripItem() {EditCollectionMenuItem, DeleteCollectionMenuItem})
        CouponContextMenu.Items.AddRange(New ToolStripItem() {EditCouponMenuItem, DeleteCouponMenuItem})

        SuspendLayout()
        LayoutColumn(OnlineOrdersPanel, LayoutField(VitalStatsComboBox),
            LayoutRow(StoreVisitsLabel, StoreOrdersReceivedLabel, StoreOrderAmountLabel, StorePendingOrdersLabel),
            LayoutRow(StorePaidAmountLabel, StoreCodAmountLabel, StoreActiveItemsLabel, StoreTotalItemsLabel),
            LayoutField(PeriodSelectCombo), LayoutField(FromDatePicker), LayoutField(ToDatePicker), LayoutField(FilterCombo),
            LayoutField(KeywordBox, MaskLabel, SearchButton, ExportOrdersButton, OrderReportLink),
            LayoutRow(SelectCheckBox, SelectLink, DeleteLink, RejectLink, OrderAmountLabel, OrderPendingLabel, OrderRejectedLabel),
            OrderLoadingImage, NoOrderRecordsImage, OrdersGrid)

        LayoutColumn(ItemsListPanel,
            LayoutField(ItemFilterComboBox2), LayoutField(ParentLookUp), LayoutField(ItemFilterComboBox),
            LayoutField(ItemKeywordBox, ItemMaskLabel, ItemSearchButton),
            LayoutRow(AddItemButton, EditItemButton, DeleteItemButton, ExportItemsButton),
            LayoutRow(ItemSelectCheckBox, ItemSelectLink, ItemDeleteLink, LinkItemEnabled, ItemDisabledLink, ItemSyncQtyLink, ItemSetQtyLink,
                ItemEnabledLabel, ItemDisabledLabel),
            ItemLoadingImage, NoItemRecordsImage, ItemsGrid)
        LayoutColumn(ItemCategoriesPanel, AddCategoryLink, NoRecordsImage, CategoryTreeList)
        LayoutColumn(CollectionItemsPanel, AddCollectionLink, CollectionsLoadingImage, CollectionsNoRecordsImage, CollectionsGrid)
        StoreItemsPanel.Controls.AddRange(New Control() {ItemsListPanel, ItemCategoriesPanel, CollectionItemsPanel})
        LayoutBar(StoreItemsPanel, LinkStoreItemList, LinkStoreItemCategoryLabel, LinkStoreItemCollection)

        LayoutColumn(DiscountCouponsPanel,
            LayoutField(CouponFilterCombo), LayoutField(CouponKeywordTextBox, CouponMaskLabel, CouponSearchButton),
            LayoutRow(AddCouponButton, ExportCouponsButton),
            LayoutRow(CouponSelectCheckBox, CouponSelectLink, CouponDeleteLink, CouponEnabledLink, CouponDisabledLink, CouponAllLabel,
                CouponEnabledLabel, CouponDisabledLabel),
            CouponLoadingImage, NoCouponRecordsImage, CouponsGrid)

        LayoutColumn(StoreInformationPanel, LayoutField(StoreNameTextBox, StoreNameErrorIcon), LayoutField(StoreGstinTextBox),
            LayoutField(StoreAddressTextBox, StoreAddressErrorIcon), LayoutField(StoreCityTextBox, StoreCityErrorIcon),
            LayoutField(StoreStateComboBox, StoreStateErrorIcon), LayoutField(StoreCountryTextBox), LayoutField(StorePinTextBox, StorePinErrorIcon),
            LayoutField(StoreContactTextBox, StoreContactErrorIcon), LayoutField(StoreEmailTextBox, StoreEmailErrorIcon),
            LayoutRow(LogoPictureBox, NoLogoLabel, SelectLogoButton, RemoveLogoButton),
            LayoutRow(BannerPictureBox, NoBannerLabel, SelectBannerButton, RemoveBannerButton), StoreInfoSaveButton)
        LayoutColumn(SeoPanel, LayoutField(SeoTitleTextBox), LayoutField(SeoKeywordsTextBox), LayoutField(SeoDescriptionTextBox), LayoutField(StoreFacebookTextBox),
            LayoutField(InstagramTextBox), LayoutField(TwitterTextBox), LayoutField(YouTubeTextBox), StoreSeoButton)
        LayoutColumn(StoreSettingsPanel, LayoutField(AboutRichText), UpgradeTermsLabel, LayoutField(TermsRichText), UpgradeRefundLabel,
            LayoutField(RefundPolicyRichText), UpgradePrivacyLabel, LayoutField(PrivacyRichText), UpgradeShippingLabel, LayoutField(ShippingPolicyEditor),
            StoreConfigButton)
        LayoutColumn(StoreLiveSettingsPanel, LayoutRow(LivePaymentGatewayLink, ActivateRazorpayLink), LiveEmailGatewayLink, LiveChatWidgetLink,
            LiveBannerLink, LiveDeliveryLink, LiveLocationLink, LiveLogoLink, LiveMiscLink)
        ConfigurationPanel.Controls.AddRange(New Control() {StoreInformationPanel, SeoPanel, StoreSettingsPanel, StoreLiveSettingsPanel})
        LayoutBar(ConfigurationPanel, ConfigStoreInfoLink, ConfigSeoLink, ConfigSettingsLink, PictureBox1)

        Controls.AddRange(New Control() {OnlineOrdersPanel, StoreItemsPanel, DiscountCouponsPanel, ConfigurationPanel})
        LayoutBar(Me, PromoImage, PromoHeadingLabel, PromoDetailLabel, UpgradeNowLabel)
        LayoutBar(Me, BusinessNameLabel, StoreIdLabel, CopyStoreIdButton, OnlineOrdersLink, StoreItemsLink, DiscountCouponsLink, StoreConfigLink,
            SyncButton, PublishButton, QrCodeButton, UpgradeButton, SyncPendingLabel, VisitStoreButton, ShareStoreButton, CopyUrlButton,
            OpenUrlButton, StoreActionButton, TutorialVideoButton, CompanyWebsiteLink)
        ClientSize = New Size(1000, 700)
        Name = "OnlineStoreForm"
        Text = "Online Store Control Center"
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
