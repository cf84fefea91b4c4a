Partial Class BillingForm2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BillingForm2))
        Me.ParticularsGrid = New System.Windows.Forms.DataGridView()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.ClientLabel = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientSearchLabel = New System.Windows.Forms.Label()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.FooterLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.ClientInfoSecondLabel = New System.Windows.Forms.Label()
        Me.MobileBox = New System.Windows.Forms.TextBox()
        Me.ClientInfoLabel = New System.Windows.Forms.Label()
        Me.TotalsPanel = New System.Windows.Forms.Panel()
        Me.HoldButton = New System.Windows.Forms.Button()
        Me.GenerateButton = New System.Windows.Forms.Button()
        Me.DiscountPanel = New System.Windows.Forms.Panel()
        Me.TotalsPanel2 = New System.Windows.Forms.Panel()
        Me.CurrencySignLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountBox = New System.Windows.Forms.TextBox()
        Me.SummaryLabel = New System.Windows.Forms.Label()
        Me.TaxPanel = New System.Windows.Forms.Panel()
        Me.TotalQtyLabel = New System.Windows.Forms.Label()
        Me.RoundOffAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.SgstAmountLabel = New System.Windows.Forms.Label()
        Me.CgstAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.RoundOffLabel = New System.Windows.Forms.Label()
        Me.SgstLabel = New System.Windows.Forms.Label()
        Me.CgstLabel = New System.Windows.Forms.Label()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.GroupNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrinterStatusTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ImageColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ClockTimer = New System.Windows.Forms.Timer(Me._components)
        Me.CategoryGrid = New System.Windows.Forms.DataGridView()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.ProductLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ProductPanel = New System.Windows.Forms.Panel()
        Me.ProductImagePanel = New System.Windows.Forms.Panel()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.ProductCodeLabel = New System.Windows.Forms.Label()
        Me.EditLabel = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.QuantityPanel = New System.Windows.Forms.Panel()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.HsnLabel = New System.Windows.Forms.Label()
        Me.GstRateLabel = New System.Windows.Forms.Label()
        Me.GstPanel = New System.Windows.Forms.Panel()
        Me.ClientNameLabel = New System.Windows.Forms.Label()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.AddressPanel = New System.Windows.Forms.Panel()
        Me.AddressLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ContactPanel = New System.Windows.Forms.Panel()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.BackLabel = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.HeaderLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TopPanel = New System.Windows.Forms.Panel()
        Me.PrimaryActionButton = New System.Windows.Forms.Button()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.ItemSearchLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemListLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemSearchPanel = New System.Windows.Forms.Panel()
        Me.ItemSearchBox = New System.Windows.Forms.TextBox()
        Me.SearchOptionsPanel = New System.Windows.Forms.Panel()
        Me.SearchModeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ModeSelectPanel = New System.Windows.Forms.Panel()
        Me.TagRadioButton = New System.Windows.Forms.RadioButton()
        Me.TagPanel = New System.Windows.Forms.Panel()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.CodePanel = New System.Windows.Forms.Panel()
        Me.NameRadioButton = New System.Windows.Forms.RadioButton()
        Me.NamePanel = New System.Windows.Forms.Panel()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SpareTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RecommendationsPanel = New System.Windows.Forms.Panel()
        Me.RecommendationsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.RecommendationListPanel = New System.Windows.Forms.Panel()
        Me.RecommendationLabel = New System.Windows.Forms.Label()
        Me.RecommendationGridLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.RecommendationButtonsPanel = New System.Windows.Forms.Panel()
        Me.Recommend1Button = New System.Windows.Forms.Button()
        Me.Recommend2Button = New System.Windows.Forms.Button()
        Me.Recommend3Button = New System.Windows.Forms.Button()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.PrintWorker = New System.ComponentModel.BackgroundWorker()
        Me.RecommendWorker = New System.ComponentModel.BackgroundWorker()
        Me.ImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ClientPictureBox = New System.Windows.Forms.PictureBox()
        Me.RemovePictureBox = New System.Windows.Forms.PictureBox()
        Me.AddPictureBox = New System.Windows.Forms.PictureBox()
        Me.DeletePictureBox = New System.Windows.Forms.PictureBox()
        Me.ProductPictureBox = New System.Windows.Forms.PictureBox()
        Me.BackPictureBox = New System.Windows.Forms.PictureBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.NightModePicture = New System.Windows.Forms.PictureBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.GstButton = New System.Windows.Forms.Button()
        Me.NonGstButton = New System.Windows.Forms.Button()
        Me.DeleteColumn = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.ParticularsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParticularsGroupBox.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        Me.FooterLayout.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        Me.TotalsPanel.SuspendLayout()
        Me.DiscountPanel.SuspendLayout()
        Me.TotalsPanel2.SuspendLayout()
        Me.TaxPanel.SuspendLayout()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryPanel.SuspendLayout()
        Me.ProductLayout.SuspendLayout()
        Me.ProductPanel.SuspendLayout()
        Me.ProductImagePanel.SuspendLayout()
        Me.QuantityPanel.SuspendLayout()
        Me.GstPanel.SuspendLayout()
        Me.AddressPanel.SuspendLayout()
        Me.AddressLayout.SuspendLayout()
        Me.ContactPanel.SuspendLayout()
        Me.BottomPanel.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.HeaderLayout.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        Me.ItemSearchLayout.SuspendLayout()
        Me.ItemListLayout.SuspendLayout()
        Me.ItemSearchPanel.SuspendLayout()
        Me.SearchOptionsPanel.SuspendLayout()
        Me.SearchModeLayout.SuspendLayout()
        Me.ModeSelectPanel.SuspendLayout()
        Me.TagPanel.SuspendLayout()
        Me.CodePanel.SuspendLayout()
        Me.NamePanel.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecommendationsPanel.SuspendLayout()
        Me.RecommendationsLayout.SuspendLayout()
        Me.RecommendationListPanel.SuspendLayout()
        Me.RecommendationGridLayout.SuspendLayout()
        Me.RecommendationButtonsPanel.SuspendLayout()
        CType(Me.ClientPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RemovePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeletePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NightModePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ParticularsGrid
        '
        Me.ParticularsGrid.AllowUserToAddRows = False
        Me.ParticularsGrid.AllowUserToDeleteRows = False
        Me.ParticularsGrid.AllowUserToResizeColumns = False
        Me.ParticularsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParticularsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ParticularsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ParticularsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ParticularsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ParticularsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ParticularsGrid.CausesValidation = False
        Me.ParticularsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ParticularsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ParticularsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ParticularsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SessionColumn, Me.QuantityColumn, Me.PurchasePriceColumn, Me.TotalPriceColumn, Me.DeleteColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ParticularsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ParticularsGrid.EnableHeadersVisualStyles = False
        Me.ParticularsGrid.Location = New System.Drawing.Point(4, 14)
        Me.ParticularsGrid.MultiSelect = False
        Me.ParticularsGrid.Name = "DataGridViewParticulars"
        Me.ParticularsGrid.ReadOnly = True
        Me.ParticularsGrid.RowHeadersVisible = False
        Me.ParticularsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ParticularsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ParticularsGrid.ShowCellErrors = False
        Me.ParticularsGrid.ShowCellToolTips = False
        Me.ParticularsGrid.ShowEditingIcon = False
        Me.ParticularsGrid.ShowRowErrors = False
        Me.ParticularsGrid.Size = New System.Drawing.Size(470, 285)
        Me.ParticularsGrid.TabIndex = 51
        Me.ParticularsGrid.TabStop = False
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 220
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.QuantityColumn.HeaderText = "Qty"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 50
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.PurchasePriceColumn.HeaderText = "Rate"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 75
        '
        'TotalPriceColumn
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 75
        '
        'ParticularsGroupBox
        '
        Me.ParticularsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ParticularsGroupBox.Controls.Add(Me.ParticularsGrid)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(9, 2)
        Me.ParticularsGroupBox.Name = "GroupBox2"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(482, 305)
        Me.ParticularsGroupBox.TabIndex = 258
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Particulars"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.ParticularsGroupBox)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 122)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderPanel.Name = "Panel11"
        Me.HeaderPanel.Size = New System.Drawing.Size(500, 310)
        Me.HeaderPanel.TabIndex = 2
        '
        'ClientLabel
        '
        Me.ClientLabel.AutoSize = True
        Me.ClientLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientLabel.Location = New System.Drawing.Point(257, 29)
        Me.ClientLabel.Name = "Label2"
        Me.ClientLabel.Size = New System.Drawing.Size(64, 17)
        Me.ClientLabel.TabIndex = 280
        Me.ClientLabel.Text = "Customer"
        '
        'ClientComboBox
        '
        Me.ClientComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientComboBox.FormattingEnabled = True
        Me.ClientComboBox.Location = New System.Drawing.Point(324, 27)
        Me.ClientComboBox.Name = "cmbclient"
        Me.ClientComboBox.Size = New System.Drawing.Size(160, 23)
        Me.ClientComboBox.TabIndex = 2
        '
        'ClientSearchLabel
        '
        Me.ClientSearchLabel.AutoSize = True
        Me.ClientSearchLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientSearchLabel.Location = New System.Drawing.Point(10, 29)
        Me.ClientSearchLabel.Name = "Label3"
        Me.ClientSearchLabel.Size = New System.Drawing.Size(77, 17)
        Me.ClientSearchLabel.TabIndex = 278
        Me.ClientSearchLabel.Text = "Contact No."
        '
        'ActionPanel
        '
        Me.ActionPanel.Controls.Add(Me.GstButton)
        Me.ActionPanel.Controls.Add(Me.NonGstButton)
        Me.ActionPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionPanel.Location = New System.Drawing.Point(0, 0)
        Me.ActionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ActionPanel.Name = "Panel4"
        Me.ActionPanel.Size = New System.Drawing.Size(500, 47)
        Me.ActionPanel.TabIndex = 0
        '
        'FooterLayout
        '
        Me.FooterLayout.ColumnCount = 1
        Me.FooterLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FooterLayout.Controls.Add(Me.ActionPanel, 0, 0)
        Me.FooterLayout.Controls.Add(Me.FooterPanel, 0, 1)
        Me.FooterLayout.Controls.Add(Me.HeaderPanel, 0, 2)
        Me.FooterLayout.Controls.Add(Me.TotalsPanel, 0, 5)
        Me.FooterLayout.Controls.Add(Me.DiscountPanel, 0, 4)
        Me.FooterLayout.Controls.Add(Me.TaxPanel, 0, 3)
        Me.FooterLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FooterLayout.Location = New System.Drawing.Point(748, 0)
        Me.FooterLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.FooterLayout.Name = "TableLayoutPanel7"
        Me.FooterLayout.RowCount = 6
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.FooterLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.FooterLayout.Size = New System.Drawing.Size(500, 579)
        Me.FooterLayout.TabIndex = 3
        '
        'FooterPanel
        '
        Me.FooterPanel.Controls.Add(Me.ClientInfoSecondLabel)
        Me.FooterPanel.Controls.Add(Me.MobileBox)
        Me.FooterPanel.Controls.Add(Me.ClientInfoLabel)
        Me.FooterPanel.Controls.Add(Me.ClientLabel)
        Me.FooterPanel.Controls.Add(Me.ClientComboBox)
        Me.FooterPanel.Controls.Add(Me.ClientSearchLabel)
        Me.FooterPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FooterPanel.Location = New System.Drawing.Point(0, 47)
        Me.FooterPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.FooterPanel.Name = "Panel10"
        Me.FooterPanel.Size = New System.Drawing.Size(500, 75)
        Me.FooterPanel.TabIndex = 1
        '
        'ClientInfoSecondLabel
        '
        Me.ClientInfoSecondLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientInfoSecondLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientInfoSecondLabel.Location = New System.Drawing.Point(13, 54)
        Me.ClientInfoSecondLabel.Name = "lblclientinfo2"
        Me.ClientInfoSecondLabel.Size = New System.Drawing.Size(471, 20)
        Me.ClientInfoSecondLabel.TabIndex = 282
        Me.ClientInfoSecondLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientInfoSecondLabel.Visible = False
        '
        'MobileBox
        '
        Me.MobileBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MobileBox.Location = New System.Drawing.Point(92, 27)
        Me.MobileBox.MaxLength = 10
        Me.MobileBox.Name = "txtmobile"
        Me.MobileBox.Size = New System.Drawing.Size(160, 23)
        Me.MobileBox.TabIndex = 1
        '
        'ClientInfoLabel
        '
        Me.ClientInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientInfoLabel.Location = New System.Drawing.Point(13, 3)
        Me.ClientInfoLabel.Name = "lblclientinfo"
        Me.ClientInfoLabel.Size = New System.Drawing.Size(471, 20)
        Me.ClientInfoLabel.TabIndex = 281
        Me.ClientInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientInfoLabel.Visible = False
        '
        'TotalsPanel
        '
        Me.TotalsPanel.Controls.Add(Me.HoldButton)
        Me.TotalsPanel.Controls.Add(Me.GenerateButton)
        Me.TotalsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TotalsPanel.Location = New System.Drawing.Point(0, 532)
        Me.TotalsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TotalsPanel.Name = "Panel12"
        Me.TotalsPanel.Size = New System.Drawing.Size(500, 47)
        Me.TotalsPanel.TabIndex = 3
        '
        'HoldButton
        '
        Me.HoldButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.HoldButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HoldButton.FlatAppearance.BorderSize = 0
        Me.HoldButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HoldButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoldButton.ForeColor = System.Drawing.Color.White
        Me.HoldButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HoldButton.Location = New System.Drawing.Point(0, 0)
        Me.HoldButton.Name = "btnhold"
        Me.HoldButton.Size = New System.Drawing.Size(250, 47)
        Me.HoldButton.TabIndex = 280
        Me.HoldButton.Text = "   Hold"
        Me.HoldButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HoldButton.UseVisualStyleBackColor = False
        '
        'GenerateButton
        '
        Me.GenerateButton.BackColor = System.Drawing.Color.Green
        Me.GenerateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GenerateButton.FlatAppearance.BorderSize = 0
        Me.GenerateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GenerateButton.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.GenerateButton.ForeColor = System.Drawing.Color.White
        Me.GenerateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GenerateButton.Location = New System.Drawing.Point(248, 0)
        Me.GenerateButton.Name = "btngenerate"
        Me.GenerateButton.Size = New System.Drawing.Size(250, 47)
        Me.GenerateButton.TabIndex = 278
        Me.GenerateButton.Text = "   Generate Bill"
        Me.GenerateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HintToolTip.SetToolTip(Me.GenerateButton, "Ctrl+P")
        Me.GenerateButton.UseVisualStyleBackColor = False
        '
        'DiscountPanel
        '
        Me.DiscountPanel.Controls.Add(Me.TotalsPanel2)
        Me.DiscountPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DiscountPanel.Location = New System.Drawing.Point(0, 492)
        Me.DiscountPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.DiscountPanel.Name = "Panel13"
        Me.DiscountPanel.Size = New System.Drawing.Size(500, 40)
        Me.DiscountPanel.TabIndex = 4
        '
        'TotalsPanel2
        '
        Me.TotalsPanel2.BackColor = System.Drawing.Color.Gainsboro
        Me.TotalsPanel2.Controls.Add(Me.CurrencySignLabel)
        Me.TotalsPanel2.Controls.Add(Me.DiscountAmountBox)
        Me.TotalsPanel2.Controls.Add(Me.SummaryLabel)
        Me.TotalsPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TotalsPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TotalsPanel2.Name = "Panel18"
        Me.TotalsPanel2.Size = New System.Drawing.Size(500, 40)
        Me.TotalsPanel2.TabIndex = 278
        '
        'CurrencySignLabel
        '
        Me.CurrencySignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySignLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencySignLabel.Location = New System.Drawing.Point(367, 9)
        Me.CurrencySignLabel.Name = "lblsign3"
        Me.CurrencySignLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySignLabel.TabIndex = 285
        Me.CurrencySignLabel.Text = "Rs."
        Me.CurrencySignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAmountBox
        '
        Me.DiscountAmountBox.BackColor = System.Drawing.Color.Gainsboro
        Me.DiscountAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAmountBox.Location = New System.Drawing.Point(396, 9)
        Me.DiscountAmountBox.MaxLength = 10
        Me.DiscountAmountBox.Name = "txtdiscallamt"
        Me.DiscountAmountBox.Size = New System.Drawing.Size(95, 23)
        Me.DiscountAmountBox.TabIndex = 281
        '
        'SummaryLabel
        '
        Me.SummaryLabel.AutoSize = True
        Me.SummaryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SummaryLabel.Location = New System.Drawing.Point(276, 14)
        Me.SummaryLabel.Name = "Label4"
        Me.SummaryLabel.Size = New System.Drawing.Size(85, 15)
        Me.SummaryLabel.TabIndex = 283
        Me.SummaryLabel.Text = "Add'l Discount"
        '
        'TaxPanel
        '
        Me.TaxPanel.Controls.Add(Me.TotalQtyLabel)
        Me.TaxPanel.Controls.Add(Me.RoundOffAmountLabel)
        Me.TaxPanel.Controls.Add(Me.DiscountAmountLabel)
        Me.TaxPanel.Controls.Add(Me.SgstAmountLabel)
        Me.TaxPanel.Controls.Add(Me.CgstAmountLabel)
        Me.TaxPanel.Controls.Add(Me.DiscountLabel)
        Me.TaxPanel.Controls.Add(Me.RoundOffLabel)
        Me.TaxPanel.Controls.Add(Me.SgstLabel)
        Me.TaxPanel.Controls.Add(Me.CgstLabel)
        Me.TaxPanel.Controls.Add(Me.TotalAmountLabel)
        Me.TaxPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaxPanel.Location = New System.Drawing.Point(0, 432)
        Me.TaxPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TaxPanel.Name = "Panel14"
        Me.TaxPanel.Size = New System.Drawing.Size(500, 60)
        Me.TaxPanel.TabIndex = 5
        '
        'TotalQtyLabel
        '
        Me.TotalQtyLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TotalQtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TotalQtyLabel.Location = New System.Drawing.Point(272, 1)
        Me.TotalQtyLabel.Name = "lbltotalqty"
        Me.TotalQtyLabel.Size = New System.Drawing.Size(224, 23)
        Me.TotalQtyLabel.TabIndex = 308
        Me.TotalQtyLabel.Text = "Items : 0    Qty. : 0"
        Me.TotalQtyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RoundOffAmountLabel
        '
        Me.RoundOffAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RoundOffAmountLabel.Location = New System.Drawing.Point(205, 35)
        Me.RoundOffAmountLabel.Name = "lblroundoffamt"
        Me.RoundOffAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.RoundOffAmountLabel.TabIndex = 279
        Me.RoundOffAmountLabel.Text = "0.00"
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(205, 11)
        Me.DiscountAmountLabel.Name = "lbldiscountamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.DiscountAmountLabel.TabIndex = 278
        Me.DiscountAmountLabel.Text = "0.00"
        '
        'SgstAmountLabel
        '
        Me.SgstAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SgstAmountLabel.Location = New System.Drawing.Point(58, 35)
        Me.SgstAmountLabel.Name = "lblsgstamt"
        Me.SgstAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.SgstAmountLabel.TabIndex = 277
        Me.SgstAmountLabel.Text = "0.00"
        '
        'CgstAmountLabel
        '
        Me.CgstAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CgstAmountLabel.Location = New System.Drawing.Point(58, 11)
        Me.CgstAmountLabel.Name = "lblcgstamt"
        Me.CgstAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.CgstAmountLabel.TabIndex = 276
        Me.CgstAmountLabel.Text = "0.00"
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(141, 13)
        Me.DiscountLabel.Name = "lbldiscount"
        Me.DiscountLabel.Size = New System.Drawing.Size(47, 15)
        Me.DiscountLabel.TabIndex = 275
        Me.DiscountLabel.Text = "Savings"
        '
        'RoundOffLabel
        '
        Me.RoundOffLabel.AutoSize = True
        Me.RoundOffLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RoundOffLabel.Location = New System.Drawing.Point(141, 37)
        Me.RoundOffLabel.Name = "lblroundoff"
        Me.RoundOffLabel.Size = New System.Drawing.Size(62, 15)
        Me.RoundOffLabel.TabIndex = 274
        Me.RoundOffLabel.Text = "Round Off"
        '
        'SgstLabel
        '
        Me.SgstLabel.AutoSize = True
        Me.SgstLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SgstLabel.Location = New System.Drawing.Point(12, 37)
        Me.SgstLabel.Name = "lblsgst"
        Me.SgstLabel.Size = New System.Drawing.Size(33, 15)
        Me.SgstLabel.TabIndex = 273
        Me.SgstLabel.Text = "SGST"
        '
        'CgstLabel
        '
        Me.CgstLabel.AutoSize = True
        Me.CgstLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CgstLabel.Location = New System.Drawing.Point(12, 13)
        Me.CgstLabel.Name = "lblcgst"
        Me.CgstLabel.Size = New System.Drawing.Size(35, 15)
        Me.CgstLabel.TabIndex = 272
        Me.CgstLabel.Text = "CGST"
        '
        'TotalAmountLabel
        '
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.TotalAmountLabel.ForeColor = System.Drawing.Color.Green
        Me.TotalAmountLabel.Location = New System.Drawing.Point(293, 24)
        Me.TotalAmountLabel.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)
        Me.TotalAmountLabel.Name = "lbltotalamt"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(210, 36)
        Me.TotalAmountLabel.TabIndex = 271
        Me.TotalAmountLabel.Text = "0.00"
        Me.TotalAmountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.ForeColor = System.Drawing.Color.LightGray
        Me.TitleLabel.Location = New System.Drawing.Point(28, 13)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(115, 20)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "C A T E G O R Y"
        '
        'GroupNameColumn
        '
        Me.GroupNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GroupNameColumn.DataPropertyName = "GroupName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupNameColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.GroupNameColumn.HeaderText = "GroupName"
        Me.GroupNameColumn.Name = "GroupName"
        Me.GroupNameColumn.ReadOnly = True
        Me.GroupNameColumn.Width = 175
        '
        'PrinterStatusTimer
        '
        Me.PrinterStatusTimer.Enabled = True
        Me.PrinterStatusTimer.Interval = 10000
        '
        'ImageColumn
        '
        Me.ImageColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ImageColumn.HeaderText = ""
        Me.ImageColumn.Name = "DataGridViewImageColumn1"
        Me.ImageColumn.ReadOnly = True
        Me.ImageColumn.Width = 50
        '
        'ClockTimer
        '
        Me.ClockTimer.Enabled = True
        Me.ClockTimer.Interval = 1000
        '
        'CategoryGrid
        '
        Me.CategoryGrid.AllowUserToAddRows = False
        Me.CategoryGrid.AllowUserToDeleteRows = False
        Me.CategoryGrid.AllowUserToOrderColumns = True
        Me.CategoryGrid.AllowUserToResizeColumns = False
        Me.CategoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.CategoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.CategoryGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CategoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CategoryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.CategoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CategoryGrid.ColumnHeadersVisible = False
        Me.CategoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupNameColumn})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CategoryGrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.CategoryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryGrid.Location = New System.Drawing.Point(0, 0)
        Me.CategoryGrid.MultiSelect = False
        Me.CategoryGrid.Name = "DataGridViewCategory"
        Me.CategoryGrid.ReadOnly = True
        Me.CategoryGrid.RowHeadersVisible = False
        Me.CategoryGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CategoryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CategoryGrid.ShowCellErrors = False
        Me.CategoryGrid.ShowCellToolTips = False
        Me.CategoryGrid.ShowEditingIcon = False
        Me.CategoryGrid.Size = New System.Drawing.Size(175, 532)
        Me.CategoryGrid.TabIndex = 0
        Me.CategoryGrid.TabStop = False
        '
        'CategoryPanel
        '
        Me.CategoryPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CategoryPanel.Controls.Add(Me.CategoryGrid)
        Me.CategoryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryPanel.Location = New System.Drawing.Point(0, 47)
        Me.CategoryPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CategoryPanel.Name = "Panel5"
        Me.CategoryPanel.Size = New System.Drawing.Size(175, 532)
        Me.CategoryPanel.TabIndex = 1
        '
        'ProductLayout
        '
        Me.ProductLayout.ColumnCount = 1
        Me.ProductLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ProductLayout.Controls.Add(Me.CategoryPanel, 0, 1)
        Me.ProductLayout.Controls.Add(Me.ProductPanel, 0, 0)
        Me.ProductLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductLayout.Location = New System.Drawing.Point(0, 0)
        Me.ProductLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ProductLayout.Name = "TableLayoutPanel4"
        Me.ProductLayout.RowCount = 2
        Me.ProductLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.ProductLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ProductLayout.Size = New System.Drawing.Size(175, 579)
        Me.ProductLayout.TabIndex = 1
        '
        'ProductPanel
        '
        Me.ProductPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ProductPanel.Controls.Add(Me.TitleLabel)
        Me.ProductPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductPanel.Location = New System.Drawing.Point(0, 0)
        Me.ProductPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ProductPanel.Name = "Panel1"
        Me.ProductPanel.Size = New System.Drawing.Size(175, 47)
        Me.ProductPanel.TabIndex = 0
        '
        'ProductImagePanel
        '
        Me.ProductImagePanel.Controls.Add(Me.ProductPictureBox)
        Me.ProductImagePanel.Controls.Add(Me.ProductNameLabel)
        Me.ProductImagePanel.Controls.Add(Me.ProductCodeLabel)
        Me.ProductImagePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductImagePanel.Location = New System.Drawing.Point(848, 3)
        Me.ProductImagePanel.Name = "Panel26"
        Me.ProductImagePanel.Size = New System.Drawing.Size(144, 69)
        Me.ProductImagePanel.TabIndex = 4
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.AutoSize = True
        Me.ProductNameLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameLabel.Location = New System.Drawing.Point(22, 38)
        Me.ProductNameLabel.Name = "Label26"
        Me.ProductNameLabel.Size = New System.Drawing.Size(121, 17)
        Me.ProductNameLabel.TabIndex = 7
        Me.ProductNameLabel.Text = "Customer Account"
        '
        'ProductCodeLabel
        '
        Me.ProductCodeLabel.AutoSize = True
        Me.ProductCodeLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductCodeLabel.ForeColor = System.Drawing.Color.Teal
        Me.ProductCodeLabel.Location = New System.Drawing.Point(43, 12)
        Me.ProductCodeLabel.Name = "Label28"
        Me.ProductCodeLabel.Size = New System.Drawing.Size(56, 17)
        Me.ProductCodeLabel.TabIndex = 6
        Me.ProductCodeLabel.Text = "Altl + A"
        '
        'EditLabel
        '
        Me.EditLabel.AutoSize = True
        Me.EditLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EditLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditLabel.Location = New System.Drawing.Point(46, 38)
        Me.EditLabel.Name = "Label19"
        Me.EditLabel.Size = New System.Drawing.Size(92, 17)
        Me.EditLabel.TabIndex = 5
        Me.EditLabel.Text = "Cash-in-Hand"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityLabel.ForeColor = System.Drawing.Color.Teal
        Me.QuantityLabel.Location = New System.Drawing.Point(48, 12)
        Me.QuantityLabel.Name = "Label21"
        Me.QuantityLabel.Size = New System.Drawing.Size(51, 17)
        Me.QuantityLabel.TabIndex = 4
        Me.QuantityLabel.Text = "Alt + C"
        '
        'QuantityPanel
        '
        Me.QuantityPanel.Controls.Add(Me.DeletePictureBox)
        Me.QuantityPanel.Controls.Add(Me.EditLabel)
        Me.QuantityPanel.Controls.Add(Me.QuantityLabel)
        Me.QuantityPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuantityPanel.Location = New System.Drawing.Point(649, 3)
        Me.QuantityPanel.Name = "Panel25"
        Me.QuantityPanel.Size = New System.Drawing.Size(144, 69)
        Me.QuantityPanel.TabIndex = 3
        '
        'PriceLabel
        '
        Me.PriceLabel.AutoSize = True
        Me.PriceLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceLabel.Location = New System.Drawing.Point(36, 38)
        Me.PriceLabel.Name = "Label9"
        Me.PriceLabel.Size = New System.Drawing.Size(99, 17)
        Me.PriceLabel.TabIndex = 3
        Me.PriceLabel.Text = "Closing Report"
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxLabel.ForeColor = System.Drawing.Color.Teal
        Me.TaxLabel.Location = New System.Drawing.Point(49, 12)
        Me.TaxLabel.Name = "Label17"
        Me.TaxLabel.Size = New System.Drawing.Size(51, 17)
        Me.TaxLabel.TabIndex = 2
        Me.TaxLabel.Text = "Alt + R"
        '
        'HsnLabel
        '
        Me.HsnLabel.AutoSize = True
        Me.HsnLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HsnLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HsnLabel.Location = New System.Drawing.Point(64, 38)
        Me.HsnLabel.Name = "Label34"
        Me.HsnLabel.Size = New System.Drawing.Size(48, 17)
        Me.HsnLabel.TabIndex = 9
        Me.HsnLabel.Text = "Cancel"
        '
        'GstRateLabel
        '
        Me.GstRateLabel.AutoSize = True
        Me.GstRateLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstRateLabel.ForeColor = System.Drawing.Color.Teal
        Me.GstRateLabel.Location = New System.Drawing.Point(46, 12)
        Me.GstRateLabel.Name = "Label35"
        Me.GstRateLabel.Size = New System.Drawing.Size(52, 17)
        Me.GstRateLabel.TabIndex = 8
        Me.GstRateLabel.Text = "Alt + X"
        '
        'GstPanel
        '
        Me.GstPanel.Controls.Add(Me.RemovePictureBox)
        Me.GstPanel.Controls.Add(Me.HsnLabel)
        Me.GstPanel.Controls.Add(Me.GstRateLabel)
        Me.GstPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GstPanel.Location = New System.Drawing.Point(251, 3)
        Me.GstPanel.Name = "Panel23"
        Me.GstPanel.Size = New System.Drawing.Size(144, 69)
        Me.GstPanel.TabIndex = 1
        '
        'ClientNameLabel
        '
        Me.ClientNameLabel.AutoSize = True
        Me.ClientNameLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClientNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientNameLabel.Location = New System.Drawing.Point(62, 37)
        Me.ClientNameLabel.Name = "Label6"
        Me.ClientNameLabel.Size = New System.Drawing.Size(54, 17)
        Me.ClientNameLabel.TabIndex = 1
        Me.ClientNameLabel.Text = "History"
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLabel.ForeColor = System.Drawing.Color.Teal
        Me.AddressLabel.Location = New System.Drawing.Point(46, 12)
        Me.AddressLabel.Name = "Label8"
        Me.AddressLabel.Size = New System.Drawing.Size(53, 17)
        Me.AddressLabel.TabIndex = 0
        Me.AddressLabel.Text = "Alt + H"
        '
        'AddressPanel
        '
        Me.AddressPanel.Controls.Add(Me.ClientPictureBox)
        Me.AddressPanel.Controls.Add(Me.ClientNameLabel)
        Me.AddressPanel.Controls.Add(Me.AddressLabel)
        Me.AddressPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddressPanel.Location = New System.Drawing.Point(52, 3)
        Me.AddressPanel.Name = "Panel22"
        Me.AddressPanel.Size = New System.Drawing.Size(144, 69)
        Me.AddressPanel.TabIndex = 0
        '
        'AddressLayout
        '
        Me.AddressLayout.BackColor = System.Drawing.Color.Gainsboro
        Me.AddressLayout.ColumnCount = 13
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.AddressLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.AddressLayout.Controls.Add(Me.AddressPanel, 1, 0)
        Me.AddressLayout.Controls.Add(Me.GstPanel, 3, 0)
        Me.AddressLayout.Controls.Add(Me.ContactPanel, 5, 0)
        Me.AddressLayout.Controls.Add(Me.QuantityPanel, 7, 0)
        Me.AddressLayout.Controls.Add(Me.ProductImagePanel, 9, 0)
        Me.AddressLayout.Controls.Add(Me.BottomPanel, 11, 0)
        Me.AddressLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AddressLayout.Location = New System.Drawing.Point(0, 619)
        Me.AddressLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.AddressLayout.Name = "TableLayoutPanel6"
        Me.AddressLayout.RowCount = 1
        Me.AddressLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.AddressLayout.Size = New System.Drawing.Size(1248, 75)
        Me.AddressLayout.TabIndex = 9
        '
        'ContactPanel
        '
        Me.ContactPanel.Controls.Add(Me.AddPictureBox)
        Me.ContactPanel.Controls.Add(Me.PriceLabel)
        Me.ContactPanel.Controls.Add(Me.TaxLabel)
        Me.ContactPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactPanel.Location = New System.Drawing.Point(450, 3)
        Me.ContactPanel.Name = "Panel24"
        Me.ContactPanel.Size = New System.Drawing.Size(144, 69)
        Me.ContactPanel.TabIndex = 2
        '
        'BottomPanel
        '
        Me.BottomPanel.Controls.Add(Me.BackPictureBox)
        Me.BottomPanel.Controls.Add(Me.BackLabel)
        Me.BottomPanel.Controls.Add(Me.StatusLabel)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BottomPanel.Location = New System.Drawing.Point(1047, 3)
        Me.BottomPanel.Name = "Panel27"
        Me.BottomPanel.Size = New System.Drawing.Size(144, 69)
        Me.BottomPanel.TabIndex = 5
        '
        'BackLabel
        '
        Me.BackLabel.AutoSize = True
        Me.BackLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackLabel.Location = New System.Drawing.Point(53, 37)
        Me.BackLabel.Name = "Label36"
        Me.BackLabel.Size = New System.Drawing.Size(75, 17)
        Me.BackLabel.TabIndex = 11
        Me.BackLabel.Text = "Dashboard"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.Teal
        Me.StatusLabel.Location = New System.Drawing.Point(45, 12)
        Me.StatusLabel.Name = "Label37"
        Me.StatusLabel.Size = New System.Drawing.Size(57, 17)
        Me.StatusLabel.TabIndex = 10
        Me.StatusLabel.Text = "Alt + F4"
        '
        'MainLayout
        '
        Me.MainLayout.ColumnCount = 1
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Controls.Add(Me.AddressLayout, 0, 2)
        Me.MainLayout.Controls.Add(Me.HeaderLayout, 0, 0)
        Me.MainLayout.Controls.Add(Me.ItemSearchLayout, 0, 1)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 3
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.MainLayout.Size = New System.Drawing.Size(1248, 694)
        Me.MainLayout.TabIndex = 1
        '
        'HeaderLayout
        '
        Me.HeaderLayout.ColumnCount = 3
        Me.HeaderLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 225.0!))
        Me.HeaderLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.HeaderLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 500.0!))
        Me.HeaderLayout.Controls.Add(Me.TopPanel, 0, 0)
        Me.HeaderLayout.Controls.Add(Me.LeftPanel, 0, 0)
        Me.HeaderLayout.Controls.Add(Me.SidePanel, 2, 0)
        Me.HeaderLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderLayout.Location = New System.Drawing.Point(0, 0)
        Me.HeaderLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderLayout.Name = "TableLayoutPanel2"
        Me.HeaderLayout.RowCount = 1
        Me.HeaderLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.HeaderLayout.Size = New System.Drawing.Size(1248, 40)
        Me.HeaderLayout.TabIndex = 0
        '
        'TopPanel
        '
        Me.TopPanel.BackColor = System.Drawing.Color.White
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TopPanel.Location = New System.Drawing.Point(225, 0)
        Me.TopPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TopPanel.Name = "Panel2"
        Me.TopPanel.Size = New System.Drawing.Size(523, 40)
        Me.TopPanel.TabIndex = 143
        '
        'PrimaryActionButton
        '
        Me.PrimaryActionButton.Location = New System.Drawing.Point(178, 8)
        Me.PrimaryActionButton.Name = "Button1"
        Me.PrimaryActionButton.Size = New System.Drawing.Size(18, 23)
        Me.PrimaryActionButton.TabIndex = 0
        Me.PrimaryActionButton.Text = "Button1"
        Me.PrimaryActionButton.UseVisualStyleBackColor = True
        Me.PrimaryActionButton.Visible = False
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.White
        Me.LeftPanel.Controls.Add(Me.LogoPictureBox)
        Me.LeftPanel.Controls.Add(Me.PrimaryActionButton)
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LeftPanel.Name = "Panel6"
        Me.LeftPanel.Size = New System.Drawing.Size(225, 40)
        Me.LeftPanel.TabIndex = 142
        '
        'SidePanel
        '
        Me.SidePanel.BackColor = System.Drawing.Color.White
        Me.SidePanel.Controls.Add(Me.NightModePicture)
        Me.SidePanel.Controls.Add(Me.TimeLabel)
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SidePanel.Location = New System.Drawing.Point(748, 0)
        Me.SidePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SidePanel.Name = "Panel3"
        Me.SidePanel.Size = New System.Drawing.Size(500, 40)
        Me.SidePanel.TabIndex = 2
        '
        'TimeLabel
        '
        Me.TimeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TimeLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TimeLabel.ForeColor = System.Drawing.Color.Gray
        Me.TimeLabel.Location = New System.Drawing.Point(3, 8)
        Me.TimeLabel.Name = "lbltime"
        Me.TimeLabel.Size = New System.Drawing.Size(497, 25)
        Me.TimeLabel.TabIndex = 3
        Me.TimeLabel.Text = "21 January 2018          09:00:32 PM"
        Me.TimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ItemSearchLayout
        '
        Me.ItemSearchLayout.ColumnCount = 3
        Me.ItemSearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.ItemSearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemSearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 500.0!))
        Me.ItemSearchLayout.Controls.Add(Me.ItemListLayout, 1, 0)
        Me.ItemSearchLayout.Controls.Add(Me.ProductLayout, 0, 0)
        Me.ItemSearchLayout.Controls.Add(Me.FooterLayout, 2, 0)
        Me.ItemSearchLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemSearchLayout.Location = New System.Drawing.Point(0, 40)
        Me.ItemSearchLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemSearchLayout.Name = "TableLayoutPanel3"
        Me.ItemSearchLayout.RowCount = 1
        Me.ItemSearchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemSearchLayout.Size = New System.Drawing.Size(1248, 579)
        Me.ItemSearchLayout.TabIndex = 1
        '
        'ItemListLayout
        '
        Me.ItemListLayout.ColumnCount = 1
        Me.ItemListLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemListLayout.Controls.Add(Me.ItemSearchPanel, 0, 0)
        Me.ItemListLayout.Controls.Add(Me.SearchOptionsPanel, 0, 1)
        Me.ItemListLayout.Controls.Add(Me.NamePanel, 0, 3)
        Me.ItemListLayout.Controls.Add(Me.RecommendationsPanel, 0, 2)
        Me.ItemListLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemListLayout.Location = New System.Drawing.Point(175, 0)
        Me.ItemListLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemListLayout.Name = "TableLayoutPanel5"
        Me.ItemListLayout.RowCount = 4
        Me.ItemListLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.ItemListLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ItemListLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ItemListLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemListLayout.Size = New System.Drawing.Size(573, 579)
        Me.ItemListLayout.TabIndex = 2
        '
        'ItemSearchPanel
        '
        Me.ItemSearchPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ItemSearchPanel.Controls.Add(Me.SearchButton)
        Me.ItemSearchPanel.Controls.Add(Me.ItemSearchBox)
        Me.ItemSearchPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemSearchPanel.Location = New System.Drawing.Point(0, 0)
        Me.ItemSearchPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemSearchPanel.Name = "Panel8"
        Me.ItemSearchPanel.Size = New System.Drawing.Size(573, 47)
        Me.ItemSearchPanel.TabIndex = 0
        '
        'ItemSearchBox
        '
        Me.ItemSearchBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemSearchBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemSearchBox.Font = New System.Drawing.Font("Segoe UI", 23.0!)
        Me.ItemSearchBox.Location = New System.Drawing.Point(5, 3)
        Me.ItemSearchBox.MaxLength = 30
        Me.ItemSearchBox.Name = "txtitemsearch"
        Me.ItemSearchBox.Size = New System.Drawing.Size(562, 41)
        Me.ItemSearchBox.TabIndex = 0
        '
        'SearchOptionsPanel
        '
        Me.SearchOptionsPanel.Controls.Add(Me.SearchModeLayout)
        Me.SearchOptionsPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchOptionsPanel.Location = New System.Drawing.Point(3, 50)
        Me.SearchOptionsPanel.Name = "Panel7"
        Me.SearchOptionsPanel.Size = New System.Drawing.Size(534, 39)
        Me.SearchOptionsPanel.TabIndex = 1
        '
        'SearchModeLayout
        '
        Me.SearchModeLayout.ColumnCount = 7
        Me.SearchModeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SearchModeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.SearchModeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SearchModeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.SearchModeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SearchModeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.SearchModeLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.SearchModeLayout.Controls.Add(Me.ModeSelectPanel, 1, 0)
        Me.SearchModeLayout.Controls.Add(Me.TagPanel, 3, 0)
        Me.SearchModeLayout.Controls.Add(Me.CodePanel, 5, 0)
        Me.SearchModeLayout.Location = New System.Drawing.Point(0, 0)
        Me.SearchModeLayout.Name = "TableLayoutPanel8"
        Me.SearchModeLayout.RowCount = 1
        Me.SearchModeLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SearchModeLayout.Size = New System.Drawing.Size(534, 39)
        Me.SearchModeLayout.TabIndex = 0
        '
        'ModeSelectPanel
        '
        Me.ModeSelectPanel.Controls.Add(Me.TagRadioButton)
        Me.ModeSelectPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModeSelectPanel.Location = New System.Drawing.Point(24, 3)
        Me.ModeSelectPanel.Name = "Panel9"
        Me.ModeSelectPanel.Size = New System.Drawing.Size(144, 33)
        Me.ModeSelectPanel.TabIndex = 0
        '
        'TagRadioButton
        '
        Me.TagRadioButton.AutoSize = True
        Me.TagRadioButton.Checked = True
        Me.TagRadioButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TagRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagRadioButton.Location = New System.Drawing.Point(34, 4)
        Me.TagRadioButton.Name = "rbtagging"
        Me.TagRadioButton.Size = New System.Drawing.Size(86, 25)
        Me.TagRadioButton.TabIndex = 0
        Me.TagRadioButton.TabStop = True
        Me.TagRadioButton.Text = "Item Tag"
        Me.TagRadioButton.UseVisualStyleBackColor = True
        '
        'TagPanel
        '
        Me.TagPanel.Controls.Add(Me.CodeRadioButton)
        Me.TagPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TagPanel.Location = New System.Drawing.Point(195, 3)
        Me.TagPanel.Name = "Panel15"
        Me.TagPanel.Size = New System.Drawing.Size(144, 33)
        Me.TagPanel.TabIndex = 1
        '
        'CodeRadioButton
        '
        Me.CodeRadioButton.AutoSize = True
        Me.CodeRadioButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeRadioButton.Location = New System.Drawing.Point(26, 4)
        Me.CodeRadioButton.Name = "rbcode"
        Me.CodeRadioButton.Size = New System.Drawing.Size(99, 25)
        Me.CodeRadioButton.TabIndex = 1
        Me.CodeRadioButton.Text = "Item Code"
        Me.CodeRadioButton.UseVisualStyleBackColor = True
        '
        'CodePanel
        '
        Me.CodePanel.Controls.Add(Me.NameRadioButton)
        Me.CodePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CodePanel.Location = New System.Drawing.Point(366, 3)
        Me.CodePanel.Name = "Panel16"
        Me.CodePanel.Size = New System.Drawing.Size(144, 33)
        Me.CodePanel.TabIndex = 2
        '
        'NameRadioButton
        '
        Me.NameRadioButton.AutoSize = True
        Me.NameRadioButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NameRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRadioButton.Location = New System.Drawing.Point(22, 4)
        Me.NameRadioButton.Name = "rbname"
        Me.NameRadioButton.Size = New System.Drawing.Size(105, 25)
        Me.NameRadioButton.TabIndex = 0
        Me.NameRadioButton.Text = "Item Name"
        Me.NameRadioButton.UseVisualStyleBackColor = True
        '
        'NamePanel
        '
        Me.NamePanel.Controls.Add(Me.ItemsGrid)
        Me.NamePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NamePanel.Location = New System.Drawing.Point(3, 171)
        Me.NamePanel.Name = "Panel17"
        Me.NamePanel.Size = New System.Drawing.Size(567, 405)
        Me.NamePanel.TabIndex = 2
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SpareTextColumn, Me.TagColumn, Me.RateColumn, Me.MrpColumn})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle13
        Me.ItemsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(0, 0)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridViewItems"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(567, 405)
        Me.ItemsGrid.TabIndex = 54
        Me.ItemsGrid.TabStop = False
        '
        'SpareTextColumn
        '
        Me.SpareTextColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 8, 0, 8)
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SpareTextColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.SpareTextColumn.FillWeight = 97.46193!
        Me.SpareTextColumn.HeaderText = "Item Name"
        Me.SpareTextColumn.Name = "DataGridViewTextBoxColumn2"
        Me.SpareTextColumn.ReadOnly = True
        Me.SpareTextColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TagColumn
        '
        Me.TagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TagColumn.DataPropertyName = "SerialNo"
        Me.TagColumn.HeaderText = "Tag"
        Me.TagColumn.Name = "Tag"
        Me.TagColumn.ReadOnly = True
        Me.TagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TagColumn.Width = 150
        '
        'RateColumn
        '
        Me.RateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RateColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.RateColumn.HeaderText = "Sale Price"
        Me.RateColumn.Name = "Rate"
        Me.RateColumn.ReadOnly = True
        Me.RateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.MrpColumn.HeaderText = "M.R.P."
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = True
        Me.MrpColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RecommendationsPanel
        '
        Me.RecommendationsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RecommendationsPanel.Controls.Add(Me.RecommendationsLayout)
        Me.RecommendationsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecommendationsPanel.Location = New System.Drawing.Point(3, 95)
        Me.RecommendationsPanel.Name = "PanelRecommendations"
        Me.RecommendationsPanel.Size = New System.Drawing.Size(567, 70)
        Me.RecommendationsPanel.TabIndex = 3
        Me.RecommendationsPanel.Visible = False
        '
        'RecommendationsLayout
        '
        Me.RecommendationsLayout.BackColor = System.Drawing.Color.White
        Me.RecommendationsLayout.ColumnCount = 1
        Me.RecommendationsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RecommendationsLayout.Controls.Add(Me.RecommendationListPanel, 0, 0)
        Me.RecommendationsLayout.Controls.Add(Me.RecommendationGridLayout, 0, 1)
        Me.RecommendationsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecommendationsLayout.Location = New System.Drawing.Point(0, 0)
        Me.RecommendationsLayout.Name = "TableLayoutPanel9"
        Me.RecommendationsLayout.RowCount = 2
        Me.RecommendationsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.RecommendationsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RecommendationsLayout.Size = New System.Drawing.Size(567, 70)
        Me.RecommendationsLayout.TabIndex = 0
        '
        'RecommendationListPanel
        '
        Me.RecommendationListPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.RecommendationListPanel.Controls.Add(Me.RecommendationLabel)
        Me.RecommendationListPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecommendationListPanel.ForeColor = System.Drawing.Color.White
        Me.RecommendationListPanel.Location = New System.Drawing.Point(0, 0)
        Me.RecommendationListPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.RecommendationListPanel.Name = "Panel19"
        Me.RecommendationListPanel.Size = New System.Drawing.Size(567, 20)
        Me.RecommendationListPanel.TabIndex = 0
        '
        'RecommendationLabel
        '
        Me.RecommendationLabel.AutoSize = True
        Me.RecommendationLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecommendationLabel.ForeColor = System.Drawing.Color.White
        Me.RecommendationLabel.Location = New System.Drawing.Point(3, 1)
        Me.RecommendationLabel.Name = "Label5"
        Me.RecommendationLabel.Size = New System.Drawing.Size(141, 15)
        Me.RecommendationLabel.TabIndex = 0
        Me.RecommendationLabel.Text = "Smart Recommendations"
        '
        'RecommendationGridLayout
        '
        Me.RecommendationGridLayout.ColumnCount = 7
        Me.RecommendationGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.RecommendationGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.RecommendationGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.RecommendationGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.RecommendationGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.RecommendationGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.RecommendationGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.RecommendationGridLayout.Controls.Add(Me.RecommendationButtonsPanel, 1, 0)
        Me.RecommendationGridLayout.Controls.Add(Me.Recommend2Button, 3, 0)
        Me.RecommendationGridLayout.Controls.Add(Me.Recommend3Button, 5, 0)
        Me.RecommendationGridLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecommendationGridLayout.Location = New System.Drawing.Point(3, 23)
        Me.RecommendationGridLayout.Name = "TableLayoutPanel10"
        Me.RecommendationGridLayout.RowCount = 1
        Me.RecommendationGridLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RecommendationGridLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.RecommendationGridLayout.Size = New System.Drawing.Size(561, 44)
        Me.RecommendationGridLayout.TabIndex = 1
        '
        'RecommendationButtonsPanel
        '
        Me.RecommendationButtonsPanel.Controls.Add(Me.Recommend1Button)
        Me.RecommendationButtonsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecommendationButtonsPanel.Location = New System.Drawing.Point(27, 0)
        Me.RecommendationButtonsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.RecommendationButtonsPanel.Name = "Panel20"
        Me.RecommendationButtonsPanel.Size = New System.Drawing.Size(150, 44)
        Me.RecommendationButtonsPanel.TabIndex = 0
        '
        'Recommend1Button
        '
        Me.Recommend1Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Recommend1Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Recommend1Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Recommend1Button.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Recommend1Button.FlatAppearance.BorderSize = 0
        Me.Recommend1Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Recommend1Button.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Recommend1Button.Location = New System.Drawing.Point(0, 0)
        Me.Recommend1Button.Margin = New System.Windows.Forms.Padding(0)
        Me.Recommend1Button.Name = "btnr1"
        Me.Recommend1Button.Size = New System.Drawing.Size(150, 44)
        Me.Recommend1Button.TabIndex = 2
        Me.Recommend1Button.Text = "1"
        Me.Recommend1Button.UseVisualStyleBackColor = False
        '
        'Recommend2Button
        '
        Me.Recommend2Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Recommend2Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Recommend2Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Recommend2Button.FlatAppearance.BorderSize = 0
        Me.Recommend2Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Recommend2Button.Location = New System.Drawing.Point(204, 0)
        Me.Recommend2Button.Margin = New System.Windows.Forms.Padding(0)
        Me.Recommend2Button.Name = "btnr2"
        Me.Recommend2Button.Size = New System.Drawing.Size(150, 44)
        Me.Recommend2Button.TabIndex = 1
        Me.Recommend2Button.Text = "2"
        Me.Recommend2Button.UseVisualStyleBackColor = False
        '
        'Recommend3Button
        '
        Me.Recommend3Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Recommend3Button.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Recommend3Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Recommend3Button.FlatAppearance.BorderSize = 0
        Me.Recommend3Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Recommend3Button.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Recommend3Button.Location = New System.Drawing.Point(381, 0)
        Me.Recommend3Button.Margin = New System.Windows.Forms.Padding(0)
        Me.Recommend3Button.Name = "btnr3"
        Me.Recommend3Button.Size = New System.Drawing.Size(150, 44)
        Me.Recommend3Button.TabIndex = 2
        Me.Recommend3Button.Text = "3"
        Me.Recommend3Button.UseVisualStyleBackColor = False
        '
        'PrintWorker
        '
        Me.PrintWorker.WorkerSupportsCancellation = True
        '
        'RecommendWorker
        '
        Me.RecommendWorker.WorkerSupportsCancellation = True
        '
        'ImageColumn2
        '
        Me.ImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ImageColumn2.HeaderText = ""
        Me.ImageColumn2.Image = ImageResources.IconPosDelete24
        Me.ImageColumn2.Name = "DataGridViewImageColumn2"
        Me.ImageColumn2.ReadOnly = True
        Me.ImageColumn2.Width = 50
        '
        'ClientPictureBox
        '
        Me.ClientPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClientPictureBox.Image = ImageResources.IconTimeMachine18
        Me.ClientPictureBox.Location = New System.Drawing.Point(38, 37)
        Me.ClientPictureBox.Name = "PictureBox2"
        Me.ClientPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ClientPictureBox.TabIndex = 2
        Me.ClientPictureBox.TabStop = False
        '
        'RemovePictureBox
        '
        Me.RemovePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemovePictureBox.Image = ImageResources.IconPosDelete18
        Me.RemovePictureBox.Location = New System.Drawing.Point(40, 37)
        Me.RemovePictureBox.Name = "PictureBox6"
        Me.RemovePictureBox.Size = New System.Drawing.Size(18, 18)
        Me.RemovePictureBox.TabIndex = 15
        Me.RemovePictureBox.TabStop = False
        '
        'AddPictureBox
        '
        Me.AddPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddPictureBox.Image = ImageResources.IconReportCard18
        Me.AddPictureBox.Location = New System.Drawing.Point(12, 37)
        Me.AddPictureBox.Name = "PictureBox5"
        Me.AddPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.AddPictureBox.TabIndex = 14
        Me.AddPictureBox.TabStop = False
        '
        'DeletePictureBox
        '
        Me.DeletePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DeletePictureBox.Image = ImageResources.IconPosMoney18
        Me.DeletePictureBox.Location = New System.Drawing.Point(24, 37)
        Me.DeletePictureBox.Name = "PictureBox7"
        Me.DeletePictureBox.Size = New System.Drawing.Size(18, 18)
        Me.DeletePictureBox.TabIndex = 15
        Me.DeletePictureBox.TabStop = False
        '
        'ProductPictureBox
        '
        Me.ProductPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProductPictureBox.Image = ImageResources.IconPosClientAccount18
        Me.ProductPictureBox.Location = New System.Drawing.Point(3, 39)
        Me.ProductPictureBox.Name = "PictureBox4"
        Me.ProductPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ProductPictureBox.TabIndex = 13
        Me.ProductPictureBox.TabStop = False
        '
        'BackPictureBox
        '
        Me.BackPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackPictureBox.Image = ImageResources.IconBackarrow18
        Me.BackPictureBox.Location = New System.Drawing.Point(29, 37)
        Me.BackPictureBox.Name = "PictureBox3"
        Me.BackPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.BackPictureBox.TabIndex = 12
        Me.BackPictureBox.TabStop = False
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackgroundImage = ImageResources.IconNewLogo
        Me.LogoPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LogoPictureBox.Location = New System.Drawing.Point(5, 3)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(163, 33)
        Me.LogoPictureBox.TabIndex = 140
        Me.LogoPictureBox.TabStop = False
        '
        'NightModePicture
        '
        Me.NightModePicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NightModePicture.Image = ImageResources.IconDayAndNightGray26
        Me.NightModePicture.Location = New System.Drawing.Point(465, 7)
        Me.NightModePicture.Name = "PictureNightMode"
        Me.NightModePicture.Size = New System.Drawing.Size(26, 26)
        Me.NightModePicture.TabIndex = 17
        Me.NightModePicture.TabStop = False
        Me.HintToolTip.SetToolTip(Me.NightModePicture, "Dark Mode")
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.BackColor = System.Drawing.Color.White
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Image = ImageResources.IconSearchBlue30
        Me.SearchButton.Location = New System.Drawing.Point(484, 3)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(83, 41)
        Me.SearchButton.TabIndex = 16
        Me.SearchButton.TabStop = False
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'GstButton
        '
        Me.GstButton.BackColor = System.Drawing.Color.Gainsboro
        Me.GstButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GstButton.FlatAppearance.BorderSize = 0
        Me.GstButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GstButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstButton.ForeColor = System.Drawing.Color.Black
        Me.GstButton.Image = ImageResources.IconPosInvoice18Black
        Me.GstButton.Location = New System.Drawing.Point(248, 0)
        Me.GstButton.Name = "btngst"
        Me.GstButton.Size = New System.Drawing.Size(251, 47)
        Me.GstButton.TabIndex = 3
        Me.GstButton.TabStop = False
        Me.GstButton.Text = "     Tax Invoice"
        Me.GstButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GstButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GstButton.UseVisualStyleBackColor = False
        '
        'NonGstButton
        '
        Me.NonGstButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.NonGstButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NonGstButton.FlatAppearance.BorderSize = 0
        Me.NonGstButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NonGstButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonGstButton.ForeColor = System.Drawing.Color.White
        Me.NonGstButton.Image = ImageResources.IconPosBill18White
        Me.NonGstButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NonGstButton.Location = New System.Drawing.Point(0, 0)
        Me.NonGstButton.Name = "btnnongst"
        Me.NonGstButton.Size = New System.Drawing.Size(250, 47)
        Me.NonGstButton.TabIndex = 2
        Me.NonGstButton.TabStop = False
        Me.NonGstButton.Text = "     Bill"
        Me.NonGstButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.NonGstButton.UseVisualStyleBackColor = False
        '
        'DeleteColumn
        '
        Me.DeleteColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DeleteColumn.HeaderText = ""
        Me.DeleteColumn.Image = ImageResources.IconPosDelete24
        Me.DeleteColumn.Name = "Deleted"
        Me.DeleteColumn.ReadOnly = True
        Me.DeleteColumn.Width = 50
        '
        'frmpos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1248, 694)
        Me.Controls.Add(Me.MainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpos"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Point of Sale"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ParticularsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        Me.FooterLayout.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterPanel.PerformLayout()
        Me.TotalsPanel.ResumeLayout(False)
        Me.DiscountPanel.ResumeLayout(False)
        Me.TotalsPanel2.ResumeLayout(False)
        Me.TotalsPanel2.PerformLayout()
        Me.TaxPanel.ResumeLayout(False)
        Me.TaxPanel.PerformLayout()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryPanel.ResumeLayout(False)
        Me.ProductLayout.ResumeLayout(False)
        Me.ProductPanel.ResumeLayout(False)
        Me.ProductPanel.PerformLayout()
        Me.ProductImagePanel.ResumeLayout(False)
        Me.ProductImagePanel.PerformLayout()
        Me.QuantityPanel.ResumeLayout(False)
        Me.QuantityPanel.PerformLayout()
        Me.GstPanel.ResumeLayout(False)
        Me.GstPanel.PerformLayout()
        Me.AddressPanel.ResumeLayout(False)
        Me.AddressPanel.PerformLayout()
        Me.AddressLayout.ResumeLayout(False)
        Me.ContactPanel.ResumeLayout(False)
        Me.ContactPanel.PerformLayout()
        Me.BottomPanel.ResumeLayout(False)
        Me.BottomPanel.PerformLayout()
        Me.MainLayout.ResumeLayout(False)
        Me.HeaderLayout.ResumeLayout(False)
        Me.LeftPanel.ResumeLayout(False)
        Me.SidePanel.ResumeLayout(False)
        Me.ItemSearchLayout.ResumeLayout(False)
        Me.ItemListLayout.ResumeLayout(False)
        Me.ItemSearchPanel.ResumeLayout(False)
        Me.ItemSearchPanel.PerformLayout()
        Me.SearchOptionsPanel.ResumeLayout(False)
        Me.SearchModeLayout.ResumeLayout(False)
        Me.ModeSelectPanel.ResumeLayout(False)
        Me.ModeSelectPanel.PerformLayout()
        Me.TagPanel.ResumeLayout(False)
        Me.TagPanel.PerformLayout()
        Me.CodePanel.ResumeLayout(False)
        Me.CodePanel.PerformLayout()
        Me.NamePanel.ResumeLayout(False)
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecommendationsPanel.ResumeLayout(False)
        Me.RecommendationsLayout.ResumeLayout(False)
        Me.RecommendationListPanel.ResumeLayout(False)
        Me.RecommendationListPanel.PerformLayout()
        Me.RecommendationGridLayout.ResumeLayout(False)
        Me.RecommendationButtonsPanel.ResumeLayout(False)
        CType(Me.ClientPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RemovePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeletePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NightModePicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
