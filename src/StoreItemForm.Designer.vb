<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StoreItemForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StoreItemForm))
        Me.ListItems = New System.Windows.Forms.ListBox()
        Me.ItemNameBox = New System.Windows.Forms.TextBox()
        Me.StoreCategoryLabel = New System.Windows.Forms.Label()
        Me.ProductCodeBox = New System.Windows.Forms.TextBox()
        Me.ItemSkuLabel = New System.Windows.Forms.Label()
        Me.DisplayNameRequiredMark = New System.Windows.Forms.Label()
        Me.ItemNameRequiredMark = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.StoreItemNameBox = New System.Windows.Forms.TextBox()
        Me.StoreItemNameLabel = New System.Windows.Forms.Label()
        Me.ItemSettingsGroup = New System.Windows.Forms.GroupBox()
        Me.OnSaleHintLabel = New System.Windows.Forms.Label()
        Me.OnSaleCheckBox = New System.Windows.Forms.CheckBox()
        Me.VisibleHintLabel = New System.Windows.Forms.Label()
        Me.FeaturedHintLabel = New System.Windows.Forms.Label()
        Me.PriceHiddenHintLabel = New System.Windows.Forms.Label()
        Me.HotDealHintLabel = New System.Windows.Forms.Label()
        Me.FeaturedCheckBox = New System.Windows.Forms.CheckBox()
        Me.AskPriceCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.HotDealCheckBox = New System.Windows.Forms.CheckBox()
        Me.DiscountInfoLabel = New System.Windows.Forms.Label()
        Me.SalePriceRequiredMark = New System.Windows.Forms.Label()
        Me.ShowDiscountComboBox = New System.Windows.Forms.ComboBox()
        Me.ShowDiscountLabel = New System.Windows.Forms.Label()
        Me.MrpBox = New System.Windows.Forms.TextBox()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.MsrpLabel = New System.Windows.Forms.Label()
        Me.ItemTooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.TagsButton = New System.Windows.Forms.Button()
        Me.ImagesButton = New System.Windows.Forms.Button()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.StockQuantityBox = New System.Windows.Forms.TextBox()
        Me.BrandComboBox = New System.Windows.Forms.ComboBox()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.DetailsTabControl = New System.Windows.Forms.TabControl()
        Me.DescriptionTab = New System.Windows.Forms.TabPage()
        Me.DescriptionEditor = New DevExpress.XtraRichEdit.RichEditControl()
        Me.AdditionalInfoTab = New System.Windows.Forms.TabPage()
        Me.AdditionalInfoEditor = New DevExpress.XtraRichEdit.RichEditControl()
        Me.ReturnPolicyTab = New System.Windows.Forms.TabPage()
        Me.ReturnPolicyEditor = New DevExpress.XtraRichEdit.RichEditControl()
        Me.InstructionsTab = New System.Windows.Forms.TabPage()
        Me.InstructionsEditor = New DevExpress.XtraRichEdit.RichEditControl()
        Me.ShortDescriptionBox = New System.Windows.Forms.TextBox()
        Me.ShortDescriptionLabel = New System.Windows.Forms.Label()
        Me.StockBalanceLabel = New System.Windows.Forms.Label()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CollectionButton = New System.Windows.Forms.Button()
        Me.CategoriesTokenEdit = New DevExpress.XtraEditors.TokenEdit()
        Me.StoreNameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ItemSearchButton = New System.Windows.Forms.PictureBox()
        Me.ItemNameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.GroupRequiredMark = New System.Windows.Forms.Label()
        Me.GroupErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ReturnPolicyUpgradeLabel = New System.Windows.Forms.Label()
        Me.InstructionsUpgradeLabel = New System.Windows.Forms.Label()
        Me.AdditionalInfoUpgradeLabel = New System.Windows.Forms.Label()
        Me.ItemSettingsGroup.SuspendLayout()
        Me.DetailsTabControl.SuspendLayout()
        Me.DescriptionTab.SuspendLayout()
        Me.AdditionalInfoTab.SuspendLayout()
        Me.ReturnPolicyTab.SuspendLayout()
        Me.InstructionsTab.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        CType(Me.CategoriesTokenEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StoreNameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemSearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemNameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListItems
        '
        Me.ListItems.CausesValidation = False
        Me.ListItems.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ListItems.ItemHeight = 15
        Me.ListItems.Location = New System.Drawing.Point(15, 54)
        Me.ListItems.Name = "listitems"
        Me.ListItems.Size = New System.Drawing.Size(244, 199)
        Me.ListItems.TabIndex = 277
        Me.ListItems.TabStop = False
        Me.ListItems.UseTabStops = False
        Me.ListItems.Visible = False
        '
        'ItemNameBox
        '
        Me.ItemNameBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemNameBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemNameBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemNameBox.Location = New System.Drawing.Point(15, 30)
        Me.ItemNameBox.MaxLength = 50
        Me.ItemNameBox.Name = "txtitem"
        Me.ItemNameBox.Size = New System.Drawing.Size(222, 23)
        Me.ItemNameBox.TabIndex = 0
        '
        'StoreCategoryLabel
        '
        Me.StoreCategoryLabel.AutoSize = True
        Me.StoreCategoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StoreCategoryLabel.Location = New System.Drawing.Point(296, 12)
        Me.StoreCategoryLabel.Name = "Label7"
        Me.StoreCategoryLabel.Size = New System.Drawing.Size(85, 15)
        Me.StoreCategoryLabel.TabIndex = 167
        Me.StoreCategoryLabel.Text = "Store Category"
        '
        'ProductCodeBox
        '
        Me.ProductCodeBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProductCodeBox.Location = New System.Drawing.Point(15, 79)
        Me.ProductCodeBox.MaxLength = 50
        Me.ProductCodeBox.Name = "txtproductcode"
        Me.ProductCodeBox.Size = New System.Drawing.Size(244, 23)
        Me.ProductCodeBox.TabIndex = 4
        '
        'ItemSkuLabel
        '
        Me.ItemSkuLabel.AutoSize = True
        Me.ItemSkuLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemSkuLabel.Location = New System.Drawing.Point(14, 61)
        Me.ItemSkuLabel.Name = "Label37"
        Me.ItemSkuLabel.Size = New System.Drawing.Size(55, 15)
        Me.ItemSkuLabel.TabIndex = 164
        Me.ItemSkuLabel.Text = "Item SKU"
        '
        'DisplayNameRequiredMark
        '
        Me.DisplayNameRequiredMark.AutoSize = True
        Me.DisplayNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.DisplayNameRequiredMark.Location = New System.Drawing.Point(432, 58)
        Me.DisplayNameRequiredMark.Name = "Label1"
        Me.DisplayNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.DisplayNameRequiredMark.TabIndex = 151
        Me.DisplayNameRequiredMark.Text = "*"
        '
        'ItemNameRequiredMark
        '
        Me.ItemNameRequiredMark.AutoSize = True
        Me.ItemNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ItemNameRequiredMark.Location = New System.Drawing.Point(74, 9)
        Me.ItemNameRequiredMark.Name = "Label6"
        Me.ItemNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ItemNameRequiredMark.TabIndex = 149
        Me.ItemNameRequiredMark.Text = "*"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNameLabel.Location = New System.Drawing.Point(12, 12)
        Me.ItemNameLabel.Name = "Label15"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 148
        Me.ItemNameLabel.Text = "Item Name"
        '
        'StoreItemNameBox
        '
        Me.StoreItemNameBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StoreItemNameBox.Location = New System.Drawing.Point(299, 79)
        Me.StoreItemNameBox.MaxLength = 100
        Me.StoreItemNameBox.Name = "txtstorename"
        Me.StoreItemNameBox.Size = New System.Drawing.Size(244, 23)
        Me.StoreItemNameBox.TabIndex = 5
        '
        'StoreItemNameLabel
        '
        Me.StoreItemNameLabel.AutoSize = True
        Me.StoreItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StoreItemNameLabel.Location = New System.Drawing.Point(298, 61)
        Me.StoreItemNameLabel.Name = "Label4"
        Me.StoreItemNameLabel.Size = New System.Drawing.Size(137, 15)
        Me.StoreItemNameLabel.TabIndex = 4
        Me.StoreItemNameLabel.Text = "Store Item Display Name"
        '
        'ItemSettingsGroup
        '
        Me.ItemSettingsGroup.Controls.Add(Me.OnSaleHintLabel)
        Me.ItemSettingsGroup.Controls.Add(Me.OnSaleCheckBox)
        Me.ItemSettingsGroup.Controls.Add(Me.VisibleHintLabel)
        Me.ItemSettingsGroup.Controls.Add(Me.FeaturedHintLabel)
        Me.ItemSettingsGroup.Controls.Add(Me.PriceHiddenHintLabel)
        Me.ItemSettingsGroup.Controls.Add(Me.HotDealHintLabel)
        Me.ItemSettingsGroup.Controls.Add(Me.FeaturedCheckBox)
        Me.ItemSettingsGroup.Controls.Add(Me.AskPriceCheckBox)
        Me.ItemSettingsGroup.Controls.Add(Me.EnabledCheckBox)
        Me.ItemSettingsGroup.Controls.Add(Me.HotDealCheckBox)
        Me.ItemSettingsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemSettingsGroup.Location = New System.Drawing.Point(870, 164)
        Me.ItemSettingsGroup.Name = "GroupBox8"
        Me.ItemSettingsGroup.Size = New System.Drawing.Size(244, 256)
        Me.ItemSettingsGroup.TabIndex = 12
        Me.ItemSettingsGroup.TabStop = False
        Me.ItemSettingsGroup.Text = "Item Settings"
        '
        'OnSaleHintLabel
        '
        Me.OnSaleHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OnSaleHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.OnSaleHintLabel.Location = New System.Drawing.Point(9, 135)
        Me.OnSaleHintLabel.Name = "Label18"
        Me.OnSaleHintLabel.Size = New System.Drawing.Size(229, 15)
        Me.OnSaleHintLabel.TabIndex = 343
        Me.OnSaleHintLabel.Text = "List item as on sale item in search"
        '
        'OnSaleCheckBox
        '
        Me.OnSaleCheckBox.AutoSize = True
        Me.OnSaleCheckBox.Location = New System.Drawing.Point(12, 113)
        Me.OnSaleCheckBox.Name = "chkonsale"
        Me.OnSaleCheckBox.Size = New System.Drawing.Size(143, 19)
        Me.OnSaleCheckBox.TabIndex = 342
        Me.OnSaleCheckBox.Text = "Mark as 'On Sale' item"
        Me.ItemTooltips.SetToolTip(Me.OnSaleCheckBox, "Don't show price of item to visitor")
        Me.OnSaleCheckBox.UseVisualStyleBackColor = True
        '
        'VisibleHintLabel
        '
        Me.VisibleHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisibleHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.VisibleHintLabel.Location = New System.Drawing.Point(9, 223)
        Me.VisibleHintLabel.Name = "Label17"
        Me.VisibleHintLabel.Size = New System.Drawing.Size(229, 15)
        Me.VisibleHintLabel.TabIndex = 341
        Me.VisibleHintLabel.Text = "Show item to the visitor"
        '
        'FeaturedHintLabel
        '
        Me.FeaturedHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeaturedHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.FeaturedHintLabel.Location = New System.Drawing.Point(9, 180)
        Me.FeaturedHintLabel.Name = "Label16"
        Me.FeaturedHintLabel.Size = New System.Drawing.Size(229, 15)
        Me.FeaturedHintLabel.TabIndex = 340
        Me.FeaturedHintLabel.Text = "List item as featured item in search"
        '
        'PriceHiddenHintLabel
        '
        Me.PriceHiddenHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceHiddenHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.PriceHiddenHintLabel.Location = New System.Drawing.Point(9, 90)
        Me.PriceHiddenHintLabel.Name = "Label14"
        Me.PriceHiddenHintLabel.Size = New System.Drawing.Size(229, 15)
        Me.PriceHiddenHintLabel.TabIndex = 339
        Me.PriceHiddenHintLabel.Text = "Do not show price and allow item to be added in cart"
        '
        'HotDealHintLabel
        '
        Me.HotDealHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HotDealHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HotDealHintLabel.Location = New System.Drawing.Point(9, 45)
        Me.HotDealHintLabel.Name = "Label8"
        Me.HotDealHintLabel.Size = New System.Drawing.Size(229, 15)
        Me.HotDealHintLabel.TabIndex = 338
        Me.HotDealHintLabel.Text = "Boost conversion by tagging item as 'Hot Deal'"
        '
        'FeaturedCheckBox
        '
        Me.FeaturedCheckBox.AutoSize = True
        Me.FeaturedCheckBox.Location = New System.Drawing.Point(12, 158)
        Me.FeaturedCheckBox.Name = "chkfeatured"
        Me.FeaturedCheckBox.Size = New System.Drawing.Size(122, 19)
        Me.FeaturedCheckBox.TabIndex = 1
        Me.FeaturedCheckBox.Text = "Mark as 'Featured'"
        Me.ItemTooltips.SetToolTip(Me.FeaturedCheckBox, "Mark item as out of stock")
        Me.FeaturedCheckBox.UseVisualStyleBackColor = True
        '
        'AskPriceCheckBox
        '
        Me.AskPriceCheckBox.AutoSize = True
        Me.AskPriceCheckBox.Location = New System.Drawing.Point(12, 68)
        Me.AskPriceCheckBox.Name = "chkask"
        Me.AskPriceCheckBox.Size = New System.Drawing.Size(201, 19)
        Me.AskPriceCheckBox.TabIndex = 2
        Me.AskPriceCheckBox.Text = "Hide price and show ask for price"
        Me.ItemTooltips.SetToolTip(Me.AskPriceCheckBox, "Don't show price of item to visitor")
        Me.AskPriceCheckBox.UseVisualStyleBackColor = True
        '
        'EnabledCheckBox
        '
        Me.EnabledCheckBox.AutoSize = True
        Me.EnabledCheckBox.Checked = True
        Me.EnabledCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnabledCheckBox.Location = New System.Drawing.Point(12, 203)
        Me.EnabledCheckBox.Name = "chkenabled"
        Me.EnabledCheckBox.Size = New System.Drawing.Size(68, 19)
        Me.EnabledCheckBox.TabIndex = 3
        Me.EnabledCheckBox.Text = "Enabled"
        Me.EnabledCheckBox.UseVisualStyleBackColor = True
        '
        'HotDealCheckBox
        '
        Me.HotDealCheckBox.AutoSize = True
        Me.HotDealCheckBox.Location = New System.Drawing.Point(12, 23)
        Me.HotDealCheckBox.Name = "chkhotdeal"
        Me.HotDealCheckBox.Size = New System.Drawing.Size(122, 19)
        Me.HotDealCheckBox.TabIndex = 0
        Me.HotDealCheckBox.Text = "Mark as 'Hot Deal'"
        Me.ItemTooltips.SetToolTip(Me.HotDealCheckBox, "Mark item as hot deal")
        Me.HotDealCheckBox.UseVisualStyleBackColor = True
        '
        'DiscountInfoLabel
        '
        Me.DiscountInfoLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DiscountInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.DiscountInfoLabel.ForeColor = System.Drawing.Color.Gray
        Me.DiscountInfoLabel.Location = New System.Drawing.Point(673, 107)
        Me.DiscountInfoLabel.Name = "lbldiscountinfo"
        Me.DiscountInfoLabel.Size = New System.Drawing.Size(155, 20)
        Me.DiscountInfoLabel.TabIndex = 197
        Me.DiscountInfoLabel.Text = "--"
        Me.DiscountInfoLabel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.DiscountInfoLabel.Visible = False
        '
        'SalePriceRequiredMark
        '
        Me.SalePriceRequiredMark.AutoSize = True
        Me.SalePriceRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredMark.Location = New System.Drawing.Point(65, 107)
        Me.SalePriceRequiredMark.Name = "Label3"
        Me.SalePriceRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredMark.TabIndex = 182
        Me.SalePriceRequiredMark.Text = "*"
        '
        'ShowDiscountComboBox
        '
        Me.ShowDiscountComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShowDiscountComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShowDiscountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShowDiscountComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShowDiscountComboBox.FormattingEnabled = True
        Me.ShowDiscountComboBox.Items.AddRange(New Object() {"Don't show", "Show in amount", "Show in percent"})
        Me.ShowDiscountComboBox.Location = New System.Drawing.Point(584, 128)
        Me.ShowDiscountComboBox.MaxLength = 50
        Me.ShowDiscountComboBox.Name = "cmbshowdiscin"
        Me.ShowDiscountComboBox.Size = New System.Drawing.Size(244, 23)
        Me.ShowDiscountComboBox.TabIndex = 10
        '
        'ShowDiscountLabel
        '
        Me.ShowDiscountLabel.AutoSize = True
        Me.ShowDiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowDiscountLabel.Location = New System.Drawing.Point(581, 112)
        Me.ShowDiscountLabel.Name = "Label2"
        Me.ShowDiscountLabel.Size = New System.Drawing.Size(86, 15)
        Me.ShowDiscountLabel.TabIndex = 167
        Me.ShowDiscountLabel.Text = "Show Discount"
        '
        'MrpBox
        '
        Me.MrpBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MrpBox.Location = New System.Drawing.Point(299, 128)
        Me.MrpBox.MaxLength = 10
        Me.MrpBox.Name = "txtmrp"
        Me.MrpBox.Size = New System.Drawing.Size(244, 23)
        Me.MrpBox.TabIndex = 9
        '
        'SalePriceBox
        '
        Me.SalePriceBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SalePriceBox.Location = New System.Drawing.Point(15, 128)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.Size = New System.Drawing.Size(244, 23)
        Me.SalePriceBox.TabIndex = 8
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SalePriceLabel.Location = New System.Drawing.Point(12, 110)
        Me.SalePriceLabel.Name = "Label11"
        Me.SalePriceLabel.Size = New System.Drawing.Size(57, 15)
        Me.SalePriceLabel.TabIndex = 4
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'MsrpLabel
        '
        Me.MsrpLabel.AutoSize = True
        Me.MsrpLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MsrpLabel.Location = New System.Drawing.Point(296, 110)
        Me.MsrpLabel.Name = "Label12"
        Me.MsrpLabel.Size = New System.Drawing.Size(50, 15)
        Me.MsrpLabel.TabIndex = 0
        Me.MsrpLabel.Text = "M.S.R.P."
        '
        'TagsButton
        '
        Me.TagsButton.BackColor = System.Drawing.Color.Gainsboro
        Me.TagsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TagsButton.FlatAppearance.BorderSize = 0
        Me.TagsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TagsButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TagsButton.ForeColor = System.Drawing.Color.White
        Me.TagsButton.Image = ImageResources.IconStoreTagsBlue22
        Me.TagsButton.Location = New System.Drawing.Point(112, 0)
        Me.TagsButton.Name = "btnmoreoptions"
        Me.TagsButton.Size = New System.Drawing.Size(50, 35)
        Me.TagsButton.TabIndex = 309
        Me.TagsButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemTooltips.SetToolTip(Me.TagsButton, "Tags")
        Me.TagsButton.UseVisualStyleBackColor = False
        Me.TagsButton.Visible = False
        '
        'ImagesButton
        '
        Me.ImagesButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ImagesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImagesButton.FlatAppearance.BorderSize = 0
        Me.ImagesButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImagesButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ImagesButton.ForeColor = System.Drawing.Color.White
        Me.ImagesButton.Image = ImageResources.IconBlueCamera24
        Me.ImagesButton.Location = New System.Drawing.Point(0, 0)
        Me.ImagesButton.Name = "btnimages"
        Me.ImagesButton.Size = New System.Drawing.Size(50, 35)
        Me.ImagesButton.TabIndex = 298
        Me.ImagesButton.TabStop = False
        Me.ImagesButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ItemTooltips.SetToolTip(Me.ImagesButton, "Images")
        Me.ImagesButton.UseVisualStyleBackColor = False
        Me.ImagesButton.Visible = False
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityLabel.Location = New System.Drawing.Point(867, 61)
        Me.QuantityLabel.Name = "Label5"
        Me.QuantityLabel.Size = New System.Drawing.Size(53, 15)
        Me.QuantityLabel.TabIndex = 167
        Me.QuantityLabel.Text = "Quantity"
        '
        'StockQuantityBox
        '
        Me.StockQuantityBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StockQuantityBox.Location = New System.Drawing.Point(869, 79)
        Me.StockQuantityBox.MaxLength = 10
        Me.StockQuantityBox.Name = "txtstock"
        Me.StockQuantityBox.Size = New System.Drawing.Size(244, 23)
        Me.StockQuantityBox.TabIndex = 7
        '
        'BrandComboBox
        '
        Me.BrandComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandComboBox.FormattingEnabled = True
        Me.BrandComboBox.Location = New System.Drawing.Point(869, 30)
        Me.BrandComboBox.MaxLength = 50
        Me.BrandComboBox.Name = "cmbbrand"
        Me.BrandComboBox.Size = New System.Drawing.Size(244, 23)
        Me.BrandComboBox.TabIndex = 3
        '
        'BrandLabel
        '
        Me.BrandLabel.AutoSize = True
        Me.BrandLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrandLabel.Location = New System.Drawing.Point(866, 12)
        Me.BrandLabel.Name = "Label13"
        Me.BrandLabel.Size = New System.Drawing.Size(38, 15)
        Me.BrandLabel.TabIndex = 335
        Me.BrandLabel.Text = "Brand"
        '
        'DetailsTabControl
        '
        Me.DetailsTabControl.Controls.Add(Me.DescriptionTab)
        Me.DetailsTabControl.Controls.Add(Me.AdditionalInfoTab)
        Me.DetailsTabControl.Controls.Add(Me.ReturnPolicyTab)
        Me.DetailsTabControl.Controls.Add(Me.InstructionsTab)
        Me.DetailsTabControl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsTabControl.Location = New System.Drawing.Point(15, 164)
        Me.DetailsTabControl.Name = "TabControl1"
        Me.DetailsTabControl.SelectedIndex = 0
        Me.DetailsTabControl.Size = New System.Drawing.Size(817, 256)
        Me.DetailsTabControl.TabIndex = 11
        '
        'DescriptionTab
        '
        Me.DescriptionTab.Controls.Add(Me.DescriptionEditor)
        Me.DescriptionTab.Location = New System.Drawing.Point(4, 24)
        Me.DescriptionTab.Name = "TabPage1"
        Me.DescriptionTab.Padding = New System.Windows.Forms.Padding(3)
        Me.DescriptionTab.Size = New System.Drawing.Size(809, 228)
        Me.DescriptionTab.TabIndex = 0
        Me.DescriptionTab.Text = "Item Description"
        Me.DescriptionTab.UseVisualStyleBackColor = True
        '
        'DescriptionEditor
        '
        Me.DescriptionEditor.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.DescriptionEditor.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.DescriptionEditor.Location = New System.Drawing.Point(6, 5)
        Me.DescriptionEditor.Name = "rtfdesc"
        Me.DescriptionEditor.Size = New System.Drawing.Size(797, 219)
        Me.DescriptionEditor.TabIndex = 317
        '
        'AdditionalInfoTab
        '
        Me.AdditionalInfoTab.Controls.Add(Me.AdditionalInfoUpgradeLabel)
        Me.AdditionalInfoTab.Controls.Add(Me.AdditionalInfoEditor)
        Me.AdditionalInfoTab.Location = New System.Drawing.Point(4, 24)
        Me.AdditionalInfoTab.Name = "TabPage2"
        Me.AdditionalInfoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.AdditionalInfoTab.Size = New System.Drawing.Size(809, 228)
        Me.AdditionalInfoTab.TabIndex = 1
        Me.AdditionalInfoTab.Text = "Additional Information"
        Me.AdditionalInfoTab.UseVisualStyleBackColor = True
        '
        'AdditionalInfoEditor
        '
        Me.AdditionalInfoEditor.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.AdditionalInfoEditor.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.AdditionalInfoEditor.Location = New System.Drawing.Point(7, 6)
        Me.AdditionalInfoEditor.Name = "rtfaddinfo"
        Me.AdditionalInfoEditor.Size = New System.Drawing.Size(796, 218)
        Me.AdditionalInfoEditor.TabIndex = 318
        '
        'ReturnPolicyTab
        '
        Me.ReturnPolicyTab.Controls.Add(Me.ReturnPolicyUpgradeLabel)
        Me.ReturnPolicyTab.Controls.Add(Me.ReturnPolicyEditor)
        Me.ReturnPolicyTab.Location = New System.Drawing.Point(4, 24)
        Me.ReturnPolicyTab.Name = "TabPage3"
        Me.ReturnPolicyTab.Size = New System.Drawing.Size(809, 228)
        Me.ReturnPolicyTab.TabIndex = 2
        Me.ReturnPolicyTab.Text = "Return and Shipping Policy"
        Me.ReturnPolicyTab.UseVisualStyleBackColor = True
        '
        'ReturnPolicyEditor
        '
        Me.ReturnPolicyEditor.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.ReturnPolicyEditor.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.ReturnPolicyEditor.Location = New System.Drawing.Point(7, 6)
        Me.ReturnPolicyEditor.Name = "rtfreturnpolicy"
        Me.ReturnPolicyEditor.Size = New System.Drawing.Size(799, 218)
        Me.ReturnPolicyEditor.TabIndex = 320
        '
        'InstructionsTab
        '
        Me.InstructionsTab.Controls.Add(Me.InstructionsUpgradeLabel)
        Me.InstructionsTab.Controls.Add(Me.InstructionsEditor)
        Me.InstructionsTab.Location = New System.Drawing.Point(4, 24)
        Me.InstructionsTab.Name = "TabPage4"
        Me.InstructionsTab.Size = New System.Drawing.Size(809, 228)
        Me.InstructionsTab.TabIndex = 3
        Me.InstructionsTab.Text = "Instructions"
        Me.InstructionsTab.UseVisualStyleBackColor = True
        '
        'InstructionsEditor
        '
        Me.InstructionsEditor.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.InstructionsEditor.LayoutUnit = DevExpress.XtraRichEdit.DocumentLayoutUnit.Pixel
        Me.InstructionsEditor.Location = New System.Drawing.Point(7, 6)
        Me.InstructionsEditor.Name = "rtfinstructions"
        Me.InstructionsEditor.Options.AutoCorrect.CorrectTwoInitialCapitals = True
        Me.InstructionsEditor.Options.AutoCorrect.UseSpellCheckerSuggestions = True
        Me.InstructionsEditor.Size = New System.Drawing.Size(799, 218)
        Me.InstructionsEditor.TabIndex = 320
        '
        'ShortDescriptionBox
        '
        Me.ShortDescriptionBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShortDescriptionBox.Location = New System.Drawing.Point(584, 79)
        Me.ShortDescriptionBox.MaxLength = 200
        Me.ShortDescriptionBox.Name = "txtshortdesc"
        Me.ShortDescriptionBox.Size = New System.Drawing.Size(244, 23)
        Me.ShortDescriptionBox.TabIndex = 6
        '
        'ShortDescriptionLabel
        '
        Me.ShortDescriptionLabel.AutoSize = True
        Me.ShortDescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShortDescriptionLabel.Location = New System.Drawing.Point(581, 61)
        Me.ShortDescriptionLabel.Name = "Label9"
        Me.ShortDescriptionLabel.Size = New System.Drawing.Size(125, 15)
        Me.ShortDescriptionLabel.TabIndex = 337
        Me.ShortDescriptionLabel.Text = "Item Short Description"
        '
        'StockBalanceLabel
        '
        Me.StockBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StockBalanceLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.StockBalanceLabel.Location = New System.Drawing.Point(168, 8)
        Me.StockBalanceLabel.Name = "lblbalance"
        Me.StockBalanceLabel.Size = New System.Drawing.Size(811, 20)
        Me.StockBalanceLabel.TabIndex = 313
        Me.StockBalanceLabel.Text = "App Stock Balance : 0"
        Me.StockBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.FooterPanel.Controls.Add(Me.SaveButton)
        Me.FooterPanel.Controls.Add(Me.StockBalanceLabel)
        Me.FooterPanel.Controls.Add(Me.TagsButton)
        Me.FooterPanel.Controls.Add(Me.CollectionButton)
        Me.FooterPanel.Controls.Add(Me.ImagesButton)
        Me.FooterPanel.Location = New System.Drawing.Point(0, 434)
        Me.FooterPanel.Name = "Panel1"
        Me.FooterPanel.Size = New System.Drawing.Size(1136, 35)
        Me.FooterPanel.TabIndex = 338
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.Location = New System.Drawing.Point(985, 1)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 13
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'CollectionButton
        '
        Me.CollectionButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CollectionButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CollectionButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CollectionButton.FlatAppearance.BorderSize = 0
        Me.CollectionButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CollectionButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CollectionButton.ForeColor = System.Drawing.Color.White
        Me.CollectionButton.Image = ImageResources.IconStoreCollectionBlue22
        Me.CollectionButton.Location = New System.Drawing.Point(56, 0)
        Me.CollectionButton.Name = "btncollection"
        Me.CollectionButton.Size = New System.Drawing.Size(50, 35)
        Me.CollectionButton.TabIndex = 304
        Me.CollectionButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CollectionButton.UseVisualStyleBackColor = False
        Me.CollectionButton.Visible = False
        '
        'CategoriesTokenEdit
        '
        Me.CategoriesTokenEdit.Location = New System.Drawing.Point(299, 30)
        Me.CategoriesTokenEdit.Name = "TokenCategories"
        Me.CategoriesTokenEdit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.35!)
        Me.CategoriesTokenEdit.Properties.Appearance.Options.UseFont = True
        Me.CategoriesTokenEdit.Properties.AutoHeightMode = CType(2, DevExpress.XtraEditors.TokenEditAutoHeightMode)
        Me.CategoriesTokenEdit.Properties.PopupFilterMode = CType(1, DevExpress.XtraEditors.TokenEditPopupFilterMode)
        Me.CategoriesTokenEdit.Properties.Separators.AddRange(New String() {","})
        Me.CategoriesTokenEdit.Size = New System.Drawing.Size(529, 22)
        Me.CategoriesTokenEdit.TabIndex = 343
        '
        'StoreNameErrorIcon
        '
        Me.StoreNameErrorIcon.Image = ImageResources.IconError24
        Me.StoreNameErrorIcon.Location = New System.Drawing.Point(549, 78)
        Me.StoreNameErrorIcon.Name = "ErrorStoreName"
        Me.StoreNameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StoreNameErrorIcon.TabIndex = 134
        Me.StoreNameErrorIcon.TabStop = False
        Me.StoreNameErrorIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError24
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(265, 127)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SalePriceErrorIcon.TabIndex = 132
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'ItemSearchButton
        '
        Me.ItemSearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemSearchButton.Image = ImageResources.IconStoreItemSearchBlue23
        Me.ItemSearchButton.Location = New System.Drawing.Point(236, 30)
        Me.ItemSearchButton.Name = "btnitemsearch"
        Me.ItemSearchButton.Size = New System.Drawing.Size(23, 23)
        Me.ItemSearchButton.TabIndex = 331
        Me.ItemSearchButton.TabStop = False
        '
        'ItemNameErrorIcon
        '
        Me.ItemNameErrorIcon.Image = ImageResources.IconError24
        Me.ItemNameErrorIcon.Location = New System.Drawing.Point(265, 29)
        Me.ItemNameErrorIcon.Name = "ErrorItem"
        Me.ItemNameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ItemNameErrorIcon.TabIndex = 150
        Me.ItemNameErrorIcon.TabStop = False
        Me.ItemNameErrorIcon.Visible = False
        '
        'GroupRequiredMark
        '
        Me.GroupRequiredMark.AutoSize = True
        Me.GroupRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.GroupRequiredMark.Location = New System.Drawing.Point(378, 9)
        Me.GroupRequiredMark.Name = "Label10"
        Me.GroupRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.GroupRequiredMark.TabIndex = 344
        Me.GroupRequiredMark.Text = "*"
        '
        'GroupErrorIcon
        '
        Me.GroupErrorIcon.Image = ImageResources.IconError24
        Me.GroupErrorIcon.Location = New System.Drawing.Point(834, 28)
        Me.GroupErrorIcon.Name = "ErrorGroup"
        Me.GroupErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.GroupErrorIcon.TabIndex = 345
        Me.GroupErrorIcon.TabStop = False
        Me.GroupErrorIcon.Visible = False
        '
        'ReturnPolicyUpgradeLabel
        '
        Me.ReturnPolicyUpgradeLabel.AutoSize = True
        Me.ReturnPolicyUpgradeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnPolicyUpgradeLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.ReturnPolicyUpgradeLabel.Location = New System.Drawing.Point(258, 104)
        Me.ReturnPolicyUpgradeLabel.Name = "lblupgraderereturn"
        Me.ReturnPolicyUpgradeLabel.Size = New System.Drawing.Size(293, 21)
        Me.ReturnPolicyUpgradeLabel.TabIndex = 321
        Me.ReturnPolicyUpgradeLabel.Text = "Upgrade your store to access this feature"
        '
        'InstructionsUpgradeLabel
        '
        Me.InstructionsUpgradeLabel.AutoSize = True
        Me.InstructionsUpgradeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructionsUpgradeLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.InstructionsUpgradeLabel.Location = New System.Drawing.Point(258, 104)
        Me.InstructionsUpgradeLabel.Name = "lblupgradeinstructions"
        Me.InstructionsUpgradeLabel.Size = New System.Drawing.Size(293, 21)
        Me.InstructionsUpgradeLabel.TabIndex = 321
        Me.InstructionsUpgradeLabel.Text = "Upgrade your store to access this feature"
        '
        'AdditionalInfoUpgradeLabel
        '
        Me.AdditionalInfoUpgradeLabel.AutoSize = True
        Me.AdditionalInfoUpgradeLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdditionalInfoUpgradeLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.AdditionalInfoUpgradeLabel.Location = New System.Drawing.Point(258, 104)
        Me.AdditionalInfoUpgradeLabel.Name = "lblupgradeaddinfo"
        Me.AdditionalInfoUpgradeLabel.Size = New System.Drawing.Size(293, 21)
        Me.AdditionalInfoUpgradeLabel.TabIndex = 319
        Me.AdditionalInfoUpgradeLabel.Text = "Upgrade your store to access this feature"
        '
        'StoreItemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1127, 469)
        Me.Controls.Add(Me.GroupErrorIcon)
        Me.Controls.Add(Me.GroupRequiredMark)
        Me.Controls.Add(Me.CategoriesTokenEdit)
        Me.Controls.Add(Me.ListItems)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.DiscountInfoLabel)
        Me.Controls.Add(Me.ShortDescriptionBox)
        Me.Controls.Add(Me.ShowDiscountComboBox)
        Me.Controls.Add(Me.SalePriceRequiredMark)
        Me.Controls.Add(Me.ShowDiscountLabel)
        Me.Controls.Add(Me.ShortDescriptionLabel)
        Me.Controls.Add(Me.DisplayNameRequiredMark)
        Me.Controls.Add(Me.MrpBox)
        Me.Controls.Add(Me.MsrpLabel)
        Me.Controls.Add(Me.QuantityLabel)
        Me.Controls.Add(Me.ProductCodeBox)
        Me.Controls.Add(Me.StockQuantityBox)
        Me.Controls.Add(Me.StoreNameErrorIcon)
        Me.Controls.Add(Me.SalePriceErrorIcon)
        Me.Controls.Add(Me.ItemSkuLabel)
        Me.Controls.Add(Me.SalePriceBox)
        Me.Controls.Add(Me.SalePriceLabel)
        Me.Controls.Add(Me.StoreItemNameBox)
        Me.Controls.Add(Me.StoreItemNameLabel)
        Me.Controls.Add(Me.DetailsTabControl)
        Me.Controls.Add(Me.BrandComboBox)
        Me.Controls.Add(Me.BrandLabel)
        Me.Controls.Add(Me.ItemSearchButton)
        Me.Controls.Add(Me.ItemNameBox)
        Me.Controls.Add(Me.StoreCategoryLabel)
        Me.Controls.Add(Me.ItemSettingsGroup)
        Me.Controls.Add(Me.ItemNameLabel)
        Me.Controls.Add(Me.ItemNameErrorIcon)
        Me.Controls.Add(Me.ItemNameRequiredMark)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoreitem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Store Item"
        Me.ItemSettingsGroup.ResumeLayout(False)
        Me.ItemSettingsGroup.PerformLayout()
        Me.DetailsTabControl.ResumeLayout(False)
        Me.DescriptionTab.ResumeLayout(False)
        Me.AdditionalInfoTab.ResumeLayout(False)
        Me.AdditionalInfoTab.PerformLayout()
        Me.ReturnPolicyTab.ResumeLayout(False)
        Me.ReturnPolicyTab.PerformLayout()
        Me.InstructionsTab.ResumeLayout(False)
        Me.InstructionsTab.PerformLayout()
        Me.FooterPanel.ResumeLayout(False)
        CType(Me.CategoriesTokenEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StoreNameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemSearchButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemNameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProductCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemSkuLabel As System.Windows.Forms.Label
    Friend WithEvents DisplayNameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents ItemNameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ItemNameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents StoreNameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents StoreItemNameBox As System.Windows.Forms.TextBox
    Friend WithEvents StoreItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents ItemSettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FeaturedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HotDealCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MrpBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents MsrpLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ShowDiscountComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShowDiscountLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceRequiredMark As System.Windows.Forms.Label
    Friend WithEvents StoreCategoryLabel As System.Windows.Forms.Label
    Friend WithEvents ListItems As System.Windows.Forms.ListBox
    Friend WithEvents ItemNameBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountInfoLabel As System.Windows.Forms.Label
    Friend WithEvents ItemSearchButton As System.Windows.Forms.PictureBox
    Friend WithEvents AskPriceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ItemTooltips As System.Windows.Forms.ToolTip
    Friend WithEvents BrandComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BrandLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents StockQuantityBox As System.Windows.Forms.TextBox
    Friend WithEvents DetailsTabControl As System.Windows.Forms.TabControl
    Friend WithEvents DescriptionTab As System.Windows.Forms.TabPage
    Friend WithEvents DescriptionEditor As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents AdditionalInfoTab As System.Windows.Forms.TabPage
    Friend WithEvents AdditionalInfoEditor As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents ReturnPolicyTab As System.Windows.Forms.TabPage
    Friend WithEvents ReturnPolicyEditor As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents InstructionsTab As System.Windows.Forms.TabPage
    Friend WithEvents InstructionsEditor As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents ShortDescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents ShortDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents VisibleHintLabel As System.Windows.Forms.Label
    Friend WithEvents FeaturedHintLabel As System.Windows.Forms.Label
    Friend WithEvents PriceHiddenHintLabel As System.Windows.Forms.Label
    Friend WithEvents HotDealHintLabel As System.Windows.Forms.Label
    Friend WithEvents StockBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents ImagesButton As System.Windows.Forms.Button
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents TagsButton As System.Windows.Forms.Button
    Friend WithEvents CollectionButton As System.Windows.Forms.Button
    Friend WithEvents OnSaleHintLabel As Label
    Friend WithEvents OnSaleCheckBox As CheckBox
    Friend WithEvents CategoriesTokenEdit As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents GroupRequiredMark As Label
    Friend WithEvents GroupErrorIcon As PictureBox
    Friend WithEvents AdditionalInfoUpgradeLabel As Label
    Friend WithEvents ReturnPolicyUpgradeLabel As Label
    Friend WithEvents InstructionsUpgradeLabel As Label
End Class
