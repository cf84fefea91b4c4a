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
        BusinessNameLabel = New Label With {.Name = "BusinessNameLabel", .Text = "Business name"}
        StoreIdLabel = New Label With {.Name = "StoreIdLabel", .Text = "Store ID"}
        CopyStoreIdButton = New Button With {.Name = "CopyStoreIdButton", .Text = "Copy store ID"}
        OnlineOrdersLink = New Label With {.Name = "OnlineOrdersLink", .Text = "Online orders"}
        StoreItemsLink = New Label With {.Name = "StoreItemsLink", .Text = "Store items"}
        DiscountCouponsLink = New Label With {.Name = "DiscountCouponsLink", .Text = "Discount coupons"}
        StoreConfigLink = New Label With {.Name = "StoreConfigLink", .Text = "Store configuration"}
        SyncButton = New PictureBox With {.Name = "SyncButton", .Image = ImageResources.IconSyncNotActive, .SizeMode = PictureBoxSizeMode.AutoSize}
        PublishButton = New PictureBox With {.Name = "PublishButton", .Image = ImageResources.IconStoreGrayOpen35, .SizeMode = PictureBoxSizeMode.AutoSize}
        QrCodeButton = New PictureBox With {.Name = "QrCodeButton", .Image = ImageResources.IconStoreQrCode24, .SizeMode = PictureBoxSizeMode.AutoSize}
        UpgradeButton = New PictureBox With {.Name = "UpgradeButton", .Image = ImageResources.IconUpgrade, .SizeMode = PictureBoxSizeMode.AutoSize}
        SyncPendingLabel = New Label With {.Name = "SyncPendingLabel", .Text = "Sync pending", .Visible = False}
        VisitStoreButton = New Button With {.Name = "VisitStoreButton", .Text = "Visit store"}
        ShareStoreButton = New Button With {.Name = "ShareStoreButton", .Text = "Share store"}
        CopyUrlButton = New Button With {.Name = "CopyUrlButton", .Text = "Copy store URL"}
        OpenUrlButton = New Button With {.Name = "OpenUrlButton", .Text = "Open store URL"}
        StoreActionButton = New Button With {.Name = "StoreActionButton", .Text = "Store action"}
        TutorialVideoButton = New Button With {.Name = "TutorialVideoButton", .Text = "Tutorial video"}
        CompanyWebsiteLink = New LinkLabel With {.Name = "CompanyWebsiteLink", .Text = "Company website"}
        PromoImage = New PictureBox With {.Name = "PromoImage", .Size = New Size(150, 50), .SizeMode = PictureBoxSizeMode.Zoom}
        PromoHeadingLabel = New Label With {.Name = "PromoHeadingLabel", .Text = "Start store to doorstep shipping"}
        PromoDetailLabel = New Label With {.Name = "PromoDetailLabel", .Text = "Revamp the workflow of your online store's order management, covering everything from shipping to returns."}
        UpgradeNowLabel = New Label With {.Name = "UpgradeNowLabel", .Text = "Upgrade now"}
        HelpToolTip = New ToolTip(_components)
        SyncWorker = New System.ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}

        ' Orders, with the store's figures for a period above them
        OnlineOrdersPanel = New Panel With {.Name = "OnlineOrdersPanel", .Dock = DockStyle.Fill}
        VitalStatsComboBox = New ComboBox With {.Name = "VitalStatsComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        StoreVisitsLabel = New Label With {.Name = "StoreVisitsLabel", .Text = "Store visits"}
        StoreOrdersReceivedLabel = New Label With {.Name = "StoreOrdersReceivedLabel", .Text = "Orders received"}
        StoreOrderAmountLabel = New Label With {.Name = "StoreOrderAmountLabel", .Text = "Order amount"}
        StorePendingOrdersLabel = New Label With {.Name = "StorePendingOrdersLabel", .Text = "Pending orders"}
        StorePaidAmountLabel = New Label With {.Name = "StorePaidAmountLabel", .Text = "Paid amount"}
        StoreCodAmountLabel = New Label With {.Name = "StoreCodAmountLabel", .Text = "COD amount"}
        StoreActiveItemsLabel = New Label With {.Name = "StoreActiveItemsLabel", .Text = "Active items"}
        StoreTotalItemsLabel = New Label With {.Name = "StoreTotalItemsLabel", .Text = "Total items"}
        PeriodSelectCombo = New ComboBox With {.Name = "PeriodSelectCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        FromDatePicker = New DateTimePicker With {.Name = "FromDatePicker", .Format = DateTimePickerFormat.Short}
        ToDatePicker = New DateTimePicker With {.Name = "ToDatePicker", .Format = DateTimePickerFormat.Short}
        FilterCombo = New ComboBox With {.Name = "FilterCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        KeywordBox = New TextBox With {.Name = "KeywordBox"}
        MaskLabel = New Label With {.Name = "MaskLabel", .Text = "Search keyword"}
        SearchButton = New Button With {.Name = "SearchButton", .Text = "Search"}
        ExportOrdersButton = New Button With {.Name = "ExportOrdersButton", .Text = "Export orders"}
        OrderReportLink = New LinkLabel With {.Name = "OrderReportLink", .Text = "Order report"}
        SelectCheckBox = New CheckBox With {.Name = "SelectCheckBox", .Text = "Select all"}
        SelectLink = New LinkLabel With {.Name = "SelectLink", .Text = "Select all"}
        DeleteLink = New LinkLabel With {.Name = "DeleteLink", .Text = "Delete"}
        RejectLink = New LinkLabel With {.Name = "RejectLink", .Text = "Reject"}
        OrderAmountLabel = New Label With {.Name = "OrderAmountLabel", .Text = "Amount"}
        OrderPendingLabel = New Label With {.Name = "OrderPendingLabel", .Text = "Pending"}
        OrderRejectedLabel = New Label With {.Name = "OrderRejectedLabel", .Text = "Rejected"}
        OrderLoadingImage = New PictureBox With {.Name = "OrderLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        NoOrderRecordsImage = New PictureBox With {.Name = "NoOrderRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        OrdersGrid = New DataGridView With {.Name = "OrdersGrid", .Size = New Size(950, 360)}
        SelectAllColumn = New DataGridViewCheckBoxColumn With {.Name = "SelectAll", .HeaderText = "Select"}
        SerialNoColumn = New DataGridViewTextBoxColumn With {.Name = "SerialNoColumn", .HeaderText = "Serial no", .ReadOnly = True}
        StatusColumn = New DataGridViewTextBoxColumn With {.Name = "StatusColumn", .DataPropertyName = "Status", .HeaderText = "Status", .ReadOnly = True}
        QuotationNoColumn = New DataGridViewTextBoxColumn With {.Name = "QuotationNoColumn", .DataPropertyName = "OrderId", .HeaderText = "Order ID", .ReadOnly = True}
        QuotationDateColumn = New DataGridViewTextBoxColumn With {.Name = "QuotationDateColumn", .DataPropertyName = "TranDate", .HeaderText = "Date", .ReadOnly = True}
        ClientNameColumn = New DataGridViewTextBoxColumn With {.Name = "ClientNameColumn", .DataPropertyName = "ClientName", .HeaderText = "Client name", .ReadOnly = True}
        MobileNoColumn = New DataGridViewTextBoxColumn With {.Name = "MobileNoColumn", .DataPropertyName = "ContactNo", .HeaderText = "Contact no", .ReadOnly = True}
        ClientGstinColumn = New DataGridViewTextBoxColumn With {.Name = "ClientGstinColumn", .DataPropertyName = "OrderAmount", .HeaderText = "Order amount", .ReadOnly = True}
        PaidColumn = New DataGridViewTextBoxColumn With {.Name = "PaidColumn", .DataPropertyName = "Id", .HeaderText = "Id", .ReadOnly = True}
        Dim paymentColumn As New DataGridViewTextBoxColumn With {.Name = "PaymentGatewayColumn", .DataPropertyName = "PaymentGateway", .HeaderText = "Payment status", .ReadOnly = True}
        OrderContextMenu = New ContextMenuStrip(_components) With {.Name = "OrderContextMenu"}
        DetailsMenuItem = New ToolStripMenuItem With {.Name = "DetailsMenuItem", .Text = "Details"}
        ConvertToInvoiceMenuItem = New ToolStripMenuItem With {.Name = "ConvertToInvoiceMenuItem", .Text = "Convert to invoice"}
        RejectMenuItem = New ToolStripMenuItem With {.Name = "RejectMenuItem", .Text = "Reject"}
        DeleteMenuItem = New ToolStripMenuItem With {.Name = "DeleteMenuItem", .Text = "Delete"}
        OnlineOrdersWorker = New System.ComponentModel.BackgroundWorker()

        ' Items, with sub-pages for the item list, the categories and the collections
        StoreItemsPanel = New Panel With {.Name = "StoreItemsPanel", .Dock = DockStyle.Fill}
        LinkStoreItemList = New Label With {.Name = "LinkStoreItemList", .Text = "Item list"}
        LinkStoreItemCategoryLabel = New Label With {.Name = "LinkStoreItemCategoryLabel", .Text = "Categories"}
        LinkStoreItemCollection = New Label With {.Name = "LinkStoreItemCollection", .Text = "Collections"}
        ItemsListPanel = New Panel With {.Name = "ItemsListPanel", .Dock = DockStyle.Fill}
        ItemFilterComboBox2 = New DevExpress.XtraEditors.ComboBoxEdit With {.Name = "ItemFilterComboBox2", .DropDownStyle = ComboBoxStyle.DropDownList}
        ParentLookUp = New DevExpress.XtraEditors.LookUpEdit With {.Name = "ParentLookUp"}
        ItemKeywordBox = New TextBox With {.Name = "ItemKeywordBox"}
        ItemMaskLabel = New Label With {.Name = "ItemMaskLabel", .Text = "Search keyword"}
        ItemSearchButton = New Button With {.Name = "ItemSearchButton", .Text = "Search"}
        AddItemButton = New Button With {.Name = "AddItemButton", .Text = "Add item"}
        EditItemButton = New Button With {.Name = "EditItemButton", .Text = "Edit item"}
        DeleteItemButton = New Button With {.Name = "DeleteItemButton", .Text = "Delete item"}
        ExportItemsButton = New Button With {.Name = "ExportItemsButton", .Text = "Export items"}
        ItemSelectCheckBox = New CheckBox With {.Name = "ItemSelectCheckBox", .Text = "Select all"}
        ItemSelectLink = New LinkLabel With {.Name = "ItemSelectLink", .Text = "Select all"}
        ItemDeleteLink = New LinkLabel With {.Name = "ItemDeleteLink", .Text = "Delete"}
        LinkItemEnabled = New LinkLabel With {.Name = "LinkItemEnabled", .Text = "Enable"}
        ItemDisabledLink = New LinkLabel With {.Name = "ItemDisabledLink", .Text = "Disable"}
        ItemSyncQtyLink = New LinkLabel With {.Name = "ItemSyncQtyLink", .Text = "Sync stock"}
        ItemSetQtyLink = New LinkLabel With {.Name = "ItemSetQtyLink", .Text = "Set stock"}
        ItemEnabledLabel = New Label With {.Name = "ItemEnabledLabel", .Text = "Enabled"}
        ItemDisabledLabel = New Label With {.Name = "ItemDisabledLabel", .Text = "Disabled"}
        ItemLoadingImage = New PictureBox With {.Name = "ItemLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        NoItemRecordsImage = New PictureBox With {.Name = "NoItemRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        ItemsGrid = New DataGridView With {.Name = "ItemsGrid", .Size = New Size(950, 360)}
        SelectAllColumn2 = New DataGridViewCheckBoxColumn With {.Name = "SelectAllItems", .HeaderText = "Select"}
        GridTextColumn1 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn1", .HeaderText = "Serial no", .ReadOnly = True}
        GridTextColumn2 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn2", .DataPropertyName = "ItemCode", .HeaderText = "Item code", .ReadOnly = True}
        GridTextColumn3 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn3", .DataPropertyName = "ItemName", .HeaderText = "Item name", .ReadOnly = True}
        ImageCountColumn = New DataGridViewTextBoxColumn With {.Name = "ImageCountColumn", .DataPropertyName = "ImageCount", .HeaderText = "Image count", .ReadOnly = True}
        SalePriceColumn = New DataGridViewTextBoxColumn With {.Name = "SalePriceColumn", .DataPropertyName = "SalePrice", .HeaderText = "Sale price"}
        GridTextColumn7 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn7", .DataPropertyName = "MRP", .HeaderText = "MRP", .ReadOnly = True}
        EnabledColumn = New DataGridViewTextBoxColumn With {.Name = "EnabledColumn", .DataPropertyName = "Id", .HeaderText = "Id", .ReadOnly = True}
        Dim itemEnabledColumn As New DataGridViewTextBoxColumn With {.Name = "ItemIsEnabledColumn", .DataPropertyName = "IsEnabled", .HeaderText = "Enabled", .ReadOnly = True}
        ItemMenuStrip = New ContextMenuStrip(_components) With {.Name = "ItemMenuStrip"}
        EditStoreItemToolStripMenuItem = New ToolStripMenuItem With {.Name = "EditStoreItemToolStripMenuItem", .Text = "Edit store item"}
        MarkHotDealMenuItem = New ToolStripMenuItem With {.Name = "MarkHotDealMenuItem", .Text = "Mark as hot deal"}
        MarkOutOfStockMenuItem = New ToolStripMenuItem With {.Name = "MarkOutOfStockMenuItem", .Text = "Mark as out of stock"}
        StoreItemsWorker = New System.ComponentModel.BackgroundWorker()
        ItemCategoriesPanel = New Panel With {.Name = "ItemCategoriesPanel", .Dock = DockStyle.Fill}
        AddCategoryLink = New LinkLabel With {.Name = "AddCategoryLink", .Text = "Add category"}
        NoRecordsImage = New PictureBox With {.Name = "NoRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CategoryTreeList = New DevExpress.XtraTreeList.TreeList With {.Name = "CategoryTreeList", .Size = New Size(950, 400)}
        CategoryContextMenu = New ContextMenuStrip(_components) With {.Name = "CategoryContextMenu"}
        EditCategoryMenuItem = New ToolStripMenuItem With {.Name = "EditCategoryMenuItem", .Text = "Edit category"}
        ManageItemsMenuItem = New ToolStripMenuItem With {.Name = "ManageItemsMenuItem", .Text = "Manage items"}
        DeleteCategoryMenuItem = New ToolStripMenuItem With {.Name = "DeleteCategoryMenuItem", .Text = "Delete category"}
        CollectionItemsPanel = New Panel With {.Name = "CollectionItemsPanel", .Dock = DockStyle.Fill}
        AddCollectionLink = New LinkLabel With {.Name = "AddCollectionLink", .Text = "Add collection"}
        CollectionsLoadingImage = New PictureBox With {.Name = "CollectionsLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CollectionsNoRecordsImage = New PictureBox With {.Name = "CollectionsNoRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CollectionsGrid = New DataGridView With {.Name = "CollectionsGrid", .Size = New Size(950, 400), .ReadOnly = True}
        GridTextColumn5 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn5", .HeaderText = "Serial no"}
        GridTextColumn10 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn10", .DataPropertyName = "CollectionName", .HeaderText = "Collection name"}
        GridTextColumn11 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn11", .DataPropertyName = "Id", .HeaderText = "Id"}
        ItemCountColumn = New DataGridViewTextBoxColumn With {.Name = "ItemCountColumn", .DataPropertyName = "ItemCount", .HeaderText = "Item count"}
        GridTextColumn13 = New DataGridViewTextBoxColumn With {.Name = "GridTextColumn13", .DataPropertyName = "PageName", .HeaderText = "Page name"}
        Dim collectionEnabledColumn As New DataGridViewTextBoxColumn With {.Name = "CollectionIsEnabledColumn", .DataPropertyName = "IsEnabled", .HeaderText = "Enabled"}
        CollectionContextMenu = New ContextMenuStrip(_components) With {.Name = "CollectionContextMenu"}
        EditCollectionMenuItem = New ToolStripMenuItem With {.Name = "EditCollectionMenuItem", .Text = "Edit collection"}
        DeleteCollectionMenuItem = New ToolStripMenuItem With {.Name = "DeleteCollectionMenuItem", .Text = "Delete collection"}
        BackgroundLoader = New System.ComponentModel.BackgroundWorker()

        ' Discount coupons
        DiscountCouponsPanel = New Panel With {.Name = "DiscountCouponsPanel", .Dock = DockStyle.Fill}
        CouponFilterCombo = New ComboBox With {.Name = "CouponFilterCombo", .DropDownStyle = ComboBoxStyle.DropDownList}
        CouponKeywordTextBox = New TextBox With {.Name = "CouponKeywordTextBox"}
        CouponMaskLabel = New Label With {.Name = "CouponMaskLabel", .Text = "Search keyword"}
        CouponSearchButton = New Button With {.Name = "CouponSearchButton", .Text = "Search"}
        AddCouponButton = New Button With {.Name = "AddCouponButton", .Text = "Add coupon"}
        ExportCouponsButton = New Button With {.Name = "ExportCouponsButton", .Text = "Export coupons"}
        CouponSelectCheckBox = New CheckBox With {.Name = "CouponSelectCheckBox", .Text = "Select all"}
        CouponSelectLink = New LinkLabel With {.Name = "CouponSelectLink", .Text = "Select all"}
        CouponDeleteLink = New LinkLabel With {.Name = "CouponDeleteLink", .Text = "Delete"}
        CouponEnabledLink = New LinkLabel With {.Name = "CouponEnabledLink", .Text = "Enable"}
        CouponDisabledLink = New LinkLabel With {.Name = "CouponDisabledLink", .Text = "Disable"}
        CouponAllLabel = New Label With {.Name = "CouponAllLabel", .Text = "All"}
        CouponEnabledLabel = New Label With {.Name = "CouponEnabledLabel", .Text = "Enabled"}
        CouponDisabledLabel = New Label With {.Name = "CouponDisabledLabel", .Text = "Disabled"}
        CouponLoadingImage = New PictureBox With {.Name = "CouponLoadingImage", .Image = ImageResources.IconLoading, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        NoCouponRecordsImage = New PictureBox With {.Name = "NoCouponRecordsImage", .Image = ImageResources.IconNoResult, .SizeMode = PictureBoxSizeMode.AutoSize, .Visible = False}
        CouponsGrid = New DataGridView With {.Name = "CouponsGrid", .Size = New Size(950, 400)}
        SelectAllCouponColumn = New DataGridViewCheckBoxColumn With {.Name = "SelectAllCoupon", .HeaderText = "Select"}
        CouponTextColumnFour = New DataGridViewTextBoxColumn With {.Name = "CouponTextColumnFour", .HeaderText = "Serial no", .ReadOnly = True}
        CouponTextColumnEight = New DataGridViewTextBoxColumn With {.Name = "CouponTextColumnEight", .DataPropertyName = "CouponCode", .HeaderText = "Coupon code", .ReadOnly = True}
        UsageLimitColumn = New DataGridViewTextBoxColumn With {.Name = "UsageLimitColumn", .DataPropertyName = "UseFreq", .HeaderText = "Usage limit", .ReadOnly = True}
        TypeColumn = New DataGridViewTextBoxColumn With {.Name = "TypeColumn", .DataPropertyName = "DiscountType", .HeaderText = "Discount type", .ReadOnly = True}
        DiscountValueColumn = New DataGridViewTextBoxColumn With {.Name = "DiscountValueColumn", .DataPropertyName = "DiscountValue", .HeaderText = "Discount value", .ReadOnly = True}
        MinOrderValueColumn = New DataGridViewTextBoxColumn With {.Name = "MinOrderValueColumn", .DataPropertyName = "MinOrderValue", .HeaderText = "Min order value", .ReadOnly = True}
        MaxDiscountColumn = New DataGridViewTextBoxColumn With {.Name = "MaxDiscountColumn", .DataPropertyName = "MaxDiscount", .HeaderText = "Max discount", .ReadOnly = True}
        CodeStatusColumn = New DataGridViewTextBoxColumn With {.Name = "CodeStatusColumn", .DataPropertyName = "Status", .HeaderText = "Status", .ReadOnly = True}
        CouponContextMenu = New ContextMenuStrip(_components) With {.Name = "CouponContextMenu"}
        EditCouponMenuItem = New ToolStripMenuItem With {.Name = "EditCouponMenuItem", .Text = "Edit coupon"}
        DeleteCouponMenuItem = New ToolStripMenuItem With {.Name = "DeleteCouponMenuItem", .Text = "Delete coupon"}
        CouponWorker = New System.ComponentModel.BackgroundWorker()

        ' Configuration, with sub-pages for the store details, SEO, policies and live settings
        ConfigurationPanel = New Panel With {.Name = "ConfigurationPanel", .Dock = DockStyle.Fill}
        ConfigStoreInfoLink = New Label With {.Name = "ConfigStoreInfoLink", .Text = "Store information"}
        ConfigSeoLink = New Label With {.Name = "ConfigSeoLink", .Text = "Social media and SEO"}
        ConfigSettingsLink = New Label With {.Name = "ConfigSettingsLink", .Text = "Store settings"}
        PictureBox1 = New PictureBox With {.Name = "PictureBox1", .Image = ImageResources.IconSettings24Blue, .SizeMode = PictureBoxSizeMode.AutoSize}
        ConfigLiveSettingsLabel = New Label With {.Name = "ConfigLiveSettingsLabel", .Text = "Live settings"}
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
        NoLogoLabel = New Label With {.Name = "NoLogoLabel", .Text = "No logo"}
        SelectLogoButton = New Button With {.Name = "SelectLogoButton", .Text = "Select logo"}
        RemoveLogoButton = New Button With {.Name = "RemoveLogoButton", .Text = "Remove logo"}
        BannerPictureBox = New PictureBox With {.Name = "BannerPictureBox", .Size = New Size(320, 100), .SizeMode = PictureBoxSizeMode.Zoom}
        NoBannerLabel = New Label With {.Name = "NoBannerLabel", .Text = "No banner"}
        SelectBannerButton = New Button With {.Name = "SelectBannerButton", .Text = "Select banner"}
        RemoveBannerButton = New Button With {.Name = "RemoveBannerButton", .Text = "Remove banner"}
        StoreInfoSaveButton = New Button With {.Name = "StoreInfoSaveButton", .Text = "Save"}
        SeoPanel = New Panel With {.Name = "SeoPanel", .Dock = DockStyle.Fill}
        SeoTitleTextBox = New TextBox With {.Name = "SeoTitleTextBox"}
        SeoKeywordsTextBox = New TextBox With {.Name = "SeoKeywordsTextBox"}
        SeoDescriptionTextBox = New TextBox With {.Name = "SeoDescriptionTextBox", .Multiline = True, .Height = 60}
        StoreFacebookTextBox = New TextBox With {.Name = "StoreFacebookTextBox"}
        InstagramTextBox = New TextBox With {.Name = "InstagramTextBox"}
        TwitterTextBox = New TextBox With {.Name = "TwitterTextBox"}
        YouTubeTextBox = New TextBox With {.Name = "YouTubeTextBox"}
        StoreSeoButton = New Button With {.Name = "StoreSeoButton", .Text = "Save"}
        StoreSettingsPanel = New Panel With {.Name = "StoreSettingsPanel", .Dock = DockStyle.Fill}
        AboutRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "AboutRichText", .Size = New Size(500, 90)}
        UpgradeTermsLabel = New Label With {.Name = "UpgradeTermsLabel", .Text = "Upgrade terms"}
        TermsRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "TermsRichText", .Size = New Size(500, 90)}
        UpgradeRefundLabel = New Label With {.Name = "UpgradeRefundLabel", .Text = "Upgrade refund"}
        RefundPolicyRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "RefundPolicyRichText", .Size = New Size(500, 90)}
        UpgradePrivacyLabel = New Label With {.Name = "UpgradePrivacyLabel", .Text = "Upgrade privacy"}
        PrivacyRichText = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "PrivacyRichText", .Size = New Size(500, 90)}
        UpgradeShippingLabel = New Label With {.Name = "UpgradeShippingLabel", .Text = "Upgrade shipping"}
        ShippingPolicyEditor = New DevExpress.XtraRichEdit.RichEditControl With {.Name = "ShippingPolicyEditor", .Size = New Size(500, 90)}
        StoreConfigButton = New Button With {.Name = "StoreConfigButton", .Text = "Save"}
        StoreLiveSettingsPanel = New Panel With {.Name = "StoreLiveSettingsPanel", .Dock = DockStyle.Fill}
        LivePaymentGatewayLink = New LinkLabel With {.Name = "LivePaymentGatewayLink", .Text = "Payment gateway"}
        ActivateRazorpayLink = New LinkLabel With {.Name = "ActivateRazorpayLink", .Text = "Activate Razorpay"}
        LiveEmailGatewayLink = New LinkLabel With {.Name = "LiveEmailGatewayLink", .Text = "Email gateway"}
        LiveChatWidgetLink = New LinkLabel With {.Name = "LiveChatWidgetLink", .Text = "WhatsApp chat widget"}
        LiveBannerLink = New LinkLabel With {.Name = "LiveBannerLink", .Text = "Banners"}
        LiveDeliveryLink = New LinkLabel With {.Name = "LiveDeliveryLink", .Text = "Delivery settings"}
        LiveLocationLink = New LinkLabel With {.Name = "LiveLocationLink", .Text = "Store location"}
        LiveLogoLink = New LinkLabel With {.Name = "LiveLogoLink", .Text = "Logo"}
        LiveMiscLink = New LinkLabel With {.Name = "LiveMiscLink", .Text = "Miscellaneous settings"}

        ' The lists the code selects from by position or by value
        Dim periods As Object() = {"Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year"}
        VitalStatsComboBox.Items.AddRange(periods)
        VitalStatsComboBox.Items.Add("All time")
        PeriodSelectCombo.Items.AddRange(periods)
        PeriodSelectCombo.Items.Add("Custom")
        FilterCombo.Items.AddRange(New Object() {"All", "Open", "Accepted", "Shipped", "Delivered", "Cancelled", "Closed", "Rejected"})
        CouponFilterCombo.Items.AddRange(New Object() {"All", "Enabled", "Disabled"})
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
            QuotationDateColumn, ClientNameColumn, MobileNoColumn, ClientGstinColumn, PaidColumn, paymentColumn})
        ItemsGrid.Columns.AddRange(New DataGridViewColumn() {SelectAllColumn2, GridTextColumn1, GridTextColumn2, GridTextColumn3,
            ImageCountColumn, SalePriceColumn, GridTextColumn7, EnabledColumn, itemEnabledColumn})
        CollectionsGrid.Columns.AddRange(New DataGridViewColumn() {GridTextColumn5, GridTextColumn10, GridTextColumn11,
            ItemCountColumn, GridTextColumn13, collectionEnabledColumn})
        CouponsGrid.Columns.AddRange(New DataGridViewColumn() {SelectAllCouponColumn, CouponTextColumnFour, CouponTextColumnEight,
            UsageLimitColumn, TypeColumn, DiscountValueColumn, MinOrderValueColumn, MaxDiscountColumn, CodeStatusColumn})
        OrderContextMenu.Items.AddRange(New ToolStripItem() {DetailsMenuItem, ConvertToInvoiceMenuItem, RejectMenuItem, DeleteMenuItem})
        ItemMenuStrip.Items.AddRange(New ToolStripItem() {EditStoreItemToolStripMenuItem, MarkHotDealMenuItem, MarkOutOfStockMenuItem})
        CategoryContextMenu.Items.AddRange(New ToolStripItem() {EditCategoryMenuItem, ManageItemsMenuItem, DeleteCategoryMenuItem})
        CollectionContextMenu.Items.AddRange(New ToolStripItem() {EditCollectionMenuItem, DeleteCollectionMenuItem})
        CouponContextMenu.Items.AddRange(New ToolStripItem() {EditCouponMenuItem, DeleteCouponMenuItem})

        SuspendLayout()
        Dim statsLeft As New Panel, statsRight As New Panel
        LayoutColumn(statsLeft, LayoutField("Store visits", StoreVisitsLabel), LayoutField("Order amount", StoreOrderAmountLabel),
            LayoutField("Paid amount", StorePaidAmountLabel), LayoutField("Active items", StoreActiveItemsLabel))
        LayoutColumn(statsRight, LayoutField("Orders received", StoreOrdersReceivedLabel), LayoutField("Pending orders", StorePendingOrdersLabel),
            LayoutField("COD amount", StoreCodAmountLabel), LayoutField("Total items", StoreTotalItemsLabel))
        LayoutColumn(OnlineOrdersPanel, LayoutField(VitalStatsComboBox), LayoutRow(statsLeft, statsRight),
            LayoutField("Period", PeriodSelectCombo), LayoutField(FromDatePicker), LayoutField(ToDatePicker), LayoutField("Order status", FilterCombo),
            LayoutField(KeywordBox, MaskLabel, SearchButton, ExportOrdersButton, OrderReportLink),
            LayoutRow(SelectCheckBox, SelectLink, DeleteLink, RejectLink, OrderAmountLabel, OrderPendingLabel, OrderRejectedLabel),
            OrderLoadingImage, NoOrderRecordsImage, OrdersGrid)

        LayoutColumn(ItemsListPanel,
            LayoutField(ItemFilterComboBox2), LayoutField("Category", ParentLookUp),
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

        LayoutColumn(StoreInformationPanel, LayoutField(StoreNameTextBox, StoreNameErrorIcon), LayoutField("GSTIN", StoreGstinTextBox),
            LayoutField(StoreAddressTextBox, StoreAddressErrorIcon), LayoutField(StoreCityTextBox, StoreCityErrorIcon),
            LayoutField("State", StoreStateComboBox, StoreStateErrorIcon), LayoutField(StoreCountryTextBox), LayoutField("Pin code", StorePinTextBox, StorePinErrorIcon),
            LayoutField(StoreContactTextBox, StoreContactErrorIcon), LayoutField("Email address", StoreEmailTextBox, StoreEmailErrorIcon),
            LayoutRow(LogoPictureBox, NoLogoLabel, SelectLogoButton, RemoveLogoButton),
            LayoutRow(BannerPictureBox, NoBannerLabel, SelectBannerButton, RemoveBannerButton), StoreInfoSaveButton)
        LayoutColumn(SeoPanel, LayoutField("SEO title", SeoTitleTextBox), LayoutField("SEO keywords", SeoKeywordsTextBox), LayoutField("SEO description", SeoDescriptionTextBox), LayoutField("Facebook", StoreFacebookTextBox),
            LayoutField(InstagramTextBox), LayoutField(TwitterTextBox), LayoutField("YouTube", YouTubeTextBox), StoreSeoButton)
        LayoutColumn(StoreSettingsPanel, LayoutField("About Us", AboutRichText), UpgradeTermsLabel, LayoutField("Terms and Conditions", TermsRichText), UpgradeRefundLabel,
            LayoutField("Refund Policy", RefundPolicyRichText), UpgradePrivacyLabel, LayoutField("Privacy Policy", PrivacyRichText), UpgradeShippingLabel, LayoutField("Shipping Policy", ShippingPolicyEditor),
            StoreConfigButton)
        LayoutColumn(StoreLiveSettingsPanel, LayoutRow(LivePaymentGatewayLink, ActivateRazorpayLink), LiveEmailGatewayLink, LiveChatWidgetLink,
            LiveBannerLink, LiveDeliveryLink, LiveLocationLink, LiveLogoLink, LiveMiscLink)
        ConfigurationPanel.Controls.AddRange(New Control() {StoreInformationPanel, SeoPanel, StoreSettingsPanel, StoreLiveSettingsPanel})
        LayoutBar(ConfigurationPanel, ConfigStoreInfoLink, ConfigSeoLink, ConfigSettingsLink, PictureBox1, ConfigLiveSettingsLabel)
        AddHandler ConfigLiveSettingsLabel.Click, AddressOf ShowSubPanelFour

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
