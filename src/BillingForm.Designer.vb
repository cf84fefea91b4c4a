Partial Class BillingForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim TileColumnDefinition1 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition2 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileRowDefinition1 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition2 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition3 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan1 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan2 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement1 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement2 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement3 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement4 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileColumnDefinition3 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition4 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileRowDefinition4 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition5 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileViewItemElement5 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement6 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileColumnDefinition5 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition6 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition7 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition8 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition9 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition10 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition11 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileColumnDefinition12 As DevExpress.XtraEditors.TableLayout.TableColumnDefinition = New DevExpress.XtraEditors.TableLayout.TableColumnDefinition()
        Dim TileRowDefinition6 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TileRowDefinition7 As DevExpress.XtraEditors.TableLayout.TableRowDefinition = New DevExpress.XtraEditors.TableLayout.TableRowDefinition()
        Dim TableSpan3 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan4 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TableSpan5 As DevExpress.XtraEditors.TableLayout.TableSpan = New DevExpress.XtraEditors.TableLayout.TableSpan()
        Dim TileViewItemElement7 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement8 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement9 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement10 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement11 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement12 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Dim TileViewItemElement13 As DevExpress.XtraGrid.Views.Tile.TileViewItemElement = New DevExpress.XtraGrid.Views.Tile.TileViewItemElement()
        Me.OrderTileColumnThree = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.OrderTileColumnTwo = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.OrderSalePriceColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.OrderDiscountColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.ItemNameColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.ItemTotalColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartAmountColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartQuantityColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartItemNameColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartItemImageColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartRemoveImageColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartMinusImageColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartPlusImageColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.OrderMrpColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.CartSalePriceColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.ItemImageColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemsPanel = New System.Windows.Forms.Panel()
        Me.ButtonIconSix = New System.Windows.Forms.PictureBox()
        Me.ButtonIconFive = New System.Windows.Forms.PictureBox()
        Me.ButtonIconFour = New System.Windows.Forms.PictureBox()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.BannerPictureBox = New System.Windows.Forms.PictureBox()
        Me.ButtonIconOne = New System.Windows.Forms.PictureBox()
        Me.OrderPanel = New System.Windows.Forms.Panel()
        Me.ItemsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OrderLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ItemSearchBox = New System.Windows.Forms.TextBox()
        Me.SearchLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OrderGrid = New DevExpress.XtraGrid.GridControl()
        Me.OrderTileView = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.OrderTileColumnOne = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.OrderGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ItemsGrid = New DevExpress.XtraGrid.GridControl()
        Me.ItemsTileView = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.ItemIdColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.ItemsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CountPanel = New System.Windows.Forms.Panel()
        Me.SearchCountLabel = New System.Windows.Forms.Label()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.ActionLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OrderTypePanel = New System.Windows.Forms.Panel()
        Me.CustomerButton = New System.Windows.Forms.Button()
        Me.TakeAwayButton = New System.Windows.Forms.Button()
        Me.DineInButton = New System.Windows.Forms.Button()
        Me.GeneratePanel = New System.Windows.Forms.Panel()
        Me.OptionMenuImage = New System.Windows.Forms.PictureBox()
        Me.GenerateBillButton = New System.Windows.Forms.Button()
        Me.KotButton = New System.Windows.Forms.Button()
        Me.TotalsPanel = New System.Windows.Forms.Panel()
        Me.TableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TablePanel = New System.Windows.Forms.Panel()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.ServedByComboBox = New System.Windows.Forms.ComboBox()
        Me.TableComboBox = New System.Windows.Forms.ComboBox()
        Me.TableLabel = New System.Windows.Forms.Label()
        Me.ServedByLabel = New System.Windows.Forms.Label()
        Me.CartPanel = New System.Windows.Forms.Panel()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.TaxAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.SubtotalAmountLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.SubtotalLabel = New System.Windows.Forms.Label()
        Me.CartGrid = New DevExpress.XtraGrid.GridControl()
        Me.CartTileView = New DevExpress.XtraGrid.Views.Tile.TileView()
        Me.CartSerialColumn = New DevExpress.XtraGrid.Columns.TileViewColumn()
        Me.TableContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ClearTableMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwapTableMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdditionalDiscountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchToGstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchToNonGstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertToBillOfSupplyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackgroundPrintWorker = New System.ComponentModel.BackgroundWorker()
        Me.MainLayout.SuspendLayout()
        Me.ItemsPanel.SuspendLayout()
        CType(Me.ButtonIconSix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonIconFive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonIconFour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BannerPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonIconOne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OrderPanel.SuspendLayout()
        Me.ItemsLayout.SuspendLayout()
        Me.OrderLayout.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.SearchLayout.SuspendLayout()
        CType(Me.OrderGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderTileView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrderGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsTileView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CountPanel.SuspendLayout()
        Me.ActionLayout.SuspendLayout()
        Me.OrderTypePanel.SuspendLayout()
        Me.GeneratePanel.SuspendLayout()
        CType(Me.OptionMenuImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalsPanel.SuspendLayout()
        Me.TableLayout.SuspendLayout()
        Me.TablePanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.CartPanel.SuspendLayout()
        Me.SummaryPanel.SuspendLayout()
        CType(Me.CartGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CartTileView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TileViewColumn3
        '
        Me.OrderTileColumnThree.FieldName = "ItemImage"
        Me.OrderTileColumnThree.Name = "TileViewColumn3"
        Me.OrderTileColumnThree.Visible = True
        Me.OrderTileColumnThree.VisibleIndex = 3
        '
        'TileViewColumn2
        '
        Me.OrderTileColumnTwo.AppearanceCell.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrderTileColumnTwo.AppearanceCell.Options.UseFont = True
        Me.OrderTileColumnTwo.AppearanceHeader.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrderTileColumnTwo.AppearanceHeader.Options.UseFont = True
        Me.OrderTileColumnTwo.FieldName = "ProductName"
        Me.OrderTileColumnTwo.Name = "TileViewColumn2"
        Me.OrderTileColumnTwo.Visible = True
        Me.OrderTileColumnTwo.VisibleIndex = 1
        '
        'TileViewColumnSalePrice
        '
        Me.OrderSalePriceColumn.DisplayFormat.FormatString = "n2"
        Me.OrderSalePriceColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.OrderSalePriceColumn.FieldName = "SalePrice"
        Me.OrderSalePriceColumn.Name = "TileViewColumnSalePrice"
        Me.OrderSalePriceColumn.Visible = True
        Me.OrderSalePriceColumn.VisibleIndex = 2
        '
        'TileViewColumnDiscount
        '
        Me.OrderDiscountColumn.FieldName = "SaleDiscount"
        Me.OrderDiscountColumn.Name = "TileViewColumnDiscount"
        Me.OrderDiscountColumn.Visible = True
        Me.OrderDiscountColumn.VisibleIndex = 5
        '
        'TileViewColumnName
        '
        Me.ItemNameColumn.FieldName = "GroupName"
        Me.ItemNameColumn.Name = "TileViewColumnName"
        Me.ItemNameColumn.Visible = True
        Me.ItemNameColumn.VisibleIndex = 1
        '
        'TileViewColumnTotalItems
        '
        Me.ItemTotalColumn.FieldName = "TotalItems"
        Me.ItemTotalColumn.Name = "TileViewColumnTotalItems"
        Me.ItemTotalColumn.Visible = True
        Me.ItemTotalColumn.VisibleIndex = 2
        '
        'colAmount
        '
        Me.CartAmountColumn.FieldName = "TotalPrice"
        Me.CartAmountColumn.Name = "colAmount"
        Me.CartAmountColumn.Visible = True
        Me.CartAmountColumn.VisibleIndex = 4
        '
        'colQty
        '
        Me.CartQuantityColumn.FieldName = "Qty"
        Me.CartQuantityColumn.Name = "colQty"
        Me.CartQuantityColumn.Visible = True
        Me.CartQuantityColumn.VisibleIndex = 2
        '
        'colItemName
        '
        Me.CartItemNameColumn.FieldName = "ItemName"
        Me.CartItemNameColumn.Name = "colItemName"
        Me.CartItemNameColumn.Visible = True
        Me.CartItemNameColumn.VisibleIndex = 1
        '
        'colItemImage
        '
        Me.CartItemImageColumn.FieldName = "ItemImage"
        Me.CartItemImageColumn.Name = "colItemImage"
        Me.CartItemImageColumn.Visible = True
        Me.CartItemImageColumn.VisibleIndex = 5
        '
        'colRemoveImage
        '
        Me.CartRemoveImageColumn.FieldName = "RemoveImage"
        Me.CartRemoveImageColumn.Name = "colRemoveImage"
        Me.CartRemoveImageColumn.Visible = True
        Me.CartRemoveImageColumn.VisibleIndex = 6
        '
        'colMinusImage
        '
        Me.CartMinusImageColumn.FieldName = "MinusImage"
        Me.CartMinusImageColumn.Name = "colMinusImage"
        Me.CartMinusImageColumn.Visible = True
        Me.CartMinusImageColumn.VisibleIndex = 8
        '
        'colPlusImage
        '
        Me.CartPlusImageColumn.FieldName = "PlusImage"
        Me.CartPlusImageColumn.Name = "colPlusImage"
        Me.CartPlusImageColumn.Visible = True
        Me.CartPlusImageColumn.VisibleIndex = 7
        '
        'TileViewColumnMRP
        '
        Me.OrderMrpColumn.DisplayFormat.FormatString = "c2"
        Me.OrderMrpColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.OrderMrpColumn.FieldName = "MRP"
        Me.OrderMrpColumn.Name = "TileViewColumnMRP"
        Me.OrderMrpColumn.Visible = True
        Me.OrderMrpColumn.VisibleIndex = 4
        '
        'colSalePrice
        '
        Me.CartSalePriceColumn.FieldName = "SalePrice"
        Me.CartSalePriceColumn.Name = "colSalePrice"
        Me.CartSalePriceColumn.Visible = True
        Me.CartSalePriceColumn.VisibleIndex = 3
        '
        'TileViewColumnImage
        '
        Me.ItemImageColumn.FieldName = "GroupImage"
        Me.ItemImageColumn.Name = "TileViewColumnImage"
        Me.ItemImageColumn.Visible = True
        Me.ItemImageColumn.VisibleIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.MainLayout.ColumnCount = 2
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Controls.Add(Me.ItemsPanel, 0, 0)
        Me.MainLayout.Controls.Add(Me.OrderPanel, 1, 0)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 1
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 655.0!))
        Me.MainLayout.Size = New System.Drawing.Size(1232, 655)
        Me.MainLayout.TabIndex = 0
        '
        'Panel1
        '
        Me.ItemsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ItemsPanel.Controls.Add(Me.ButtonIconSix)
        Me.ItemsPanel.Controls.Add(Me.ButtonIconFive)
        Me.ItemsPanel.Controls.Add(Me.ButtonIconFour)
        Me.ItemsPanel.Controls.Add(Me.LogoPictureBox)
        Me.ItemsPanel.Controls.Add(Me.BannerPictureBox)
        Me.ItemsPanel.Controls.Add(Me.ButtonIconOne)
        Me.ItemsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsPanel.Location = New System.Drawing.Point(0, 0)
        Me.ItemsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemsPanel.Name = "Panel1"
        Me.ItemsPanel.Size = New System.Drawing.Size(50, 655)
        Me.ItemsPanel.TabIndex = 0
        '
        'PictureBox6
        '
        Me.ButtonIconSix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonIconSix.Image = ImageResources.IconExitNew30
        Me.ButtonIconSix.Location = New System.Drawing.Point(8, 614)
        Me.ButtonIconSix.Name = "PictureBox6"
        Me.ButtonIconSix.Size = New System.Drawing.Size(30, 30)
        Me.ButtonIconSix.TabIndex = 5
        Me.ButtonIconSix.TabStop = False
        '
        'PictureBox5
        '
        Me.ButtonIconFive.Image = ImageResources.IconStatisticDocumentNew30
        Me.ButtonIconFive.Location = New System.Drawing.Point(8, 264)
        Me.ButtonIconFive.Name = "PictureBox5"
        Me.ButtonIconFive.Size = New System.Drawing.Size(24, 24)
        Me.ButtonIconFive.TabIndex = 4
        Me.ButtonIconFive.TabStop = False
        '
        'PictureBox4
        '
        Me.ButtonIconFour.Image = ImageResources.IconKitchenwaresNew24
        Me.ButtonIconFour.Location = New System.Drawing.Point(8, 201)
        Me.ButtonIconFour.Name = "PictureBox4"
        Me.ButtonIconFour.Size = New System.Drawing.Size(24, 24)
        Me.ButtonIconFour.TabIndex = 3
        Me.ButtonIconFour.TabStop = False
        '
        'PictureBox3
        '
        Me.LogoPictureBox.Image = ImageResources.IconInvoiceNew24
        Me.LogoPictureBox.Location = New System.Drawing.Point(8, 140)
        Me.LogoPictureBox.Name = "PictureBox3"
        Me.LogoPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.LogoPictureBox.TabIndex = 2
        Me.LogoPictureBox.TabStop = False
        '
        'PictureBox2
        '
        Me.BannerPictureBox.Image = ImageResources.IconTableTopView24
        Me.BannerPictureBox.Location = New System.Drawing.Point(9, 89)
        Me.BannerPictureBox.Name = "PictureBox2"
        Me.BannerPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.BannerPictureBox.TabIndex = 1
        Me.BannerPictureBox.TabStop = False
        '
        'PictureBox1
        '
        Me.ButtonIconOne.Image = ImageResources.IconCloseWindow40
        Me.ButtonIconOne.Location = New System.Drawing.Point(4, 9)
        Me.ButtonIconOne.Name = "PictureBox1"
        Me.ButtonIconOne.Size = New System.Drawing.Size(40, 40)
        Me.ButtonIconOne.TabIndex = 0
        Me.ButtonIconOne.TabStop = False
        '
        'PanelOrder
        '
        Me.OrderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.OrderPanel.Controls.Add(Me.ItemsLayout)
        Me.OrderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrderPanel.Location = New System.Drawing.Point(50, 0)
        Me.OrderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.OrderPanel.Name = "PanelOrder"
        Me.OrderPanel.Size = New System.Drawing.Size(1182, 655)
        Me.OrderPanel.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.ItemsLayout.ColumnCount = 3
        Me.ItemsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 450.0!))
        Me.ItemsLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.ItemsLayout.Controls.Add(Me.OrderLayout, 0, 0)
        Me.ItemsLayout.Controls.Add(Me.ButtonPanel, 2, 0)
        Me.ItemsLayout.Controls.Add(Me.ActionLayout, 1, 0)
        Me.ItemsLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsLayout.Location = New System.Drawing.Point(0, 0)
        Me.ItemsLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemsLayout.Name = "TableLayoutPanel2"
        Me.ItemsLayout.RowCount = 1
        Me.ItemsLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemsLayout.Size = New System.Drawing.Size(1182, 655)
        Me.ItemsLayout.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.OrderLayout.ColumnCount = 1
        Me.OrderLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OrderLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.OrderLayout.Controls.Add(Me.SearchPanel, 0, 0)
        Me.OrderLayout.Controls.Add(Me.SearchLayout, 0, 1)
        Me.OrderLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrderLayout.Location = New System.Drawing.Point(0, 0)
        Me.OrderLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.OrderLayout.Name = "TableLayoutPanel3"
        Me.OrderLayout.RowCount = 2
        Me.OrderLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.OrderLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OrderLayout.Size = New System.Drawing.Size(727, 655)
        Me.OrderLayout.TabIndex = 0
        '
        'Panel2
        '
        Me.SearchPanel.Controls.Add(Me.SearchButton)
        Me.SearchPanel.Controls.Add(Me.ItemSearchBox)
        Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchPanel.Location = New System.Drawing.Point(0, 0)
        Me.SearchPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SearchPanel.Name = "Panel2"
        Me.SearchPanel.Size = New System.Drawing.Size(727, 50)
        Me.SearchPanel.TabIndex = 0
        '
        'btnsearch
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.Location = New System.Drawing.Point(444, 10)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(125, 30)
        Me.SearchButton.TabIndex = 280
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'txtitemsearch
        '
        Me.ItemSearchBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemSearchBox.Font = New System.Drawing.Font("Segoe UI", 17.0!)
        Me.ItemSearchBox.Location = New System.Drawing.Point(12, 10)
        Me.ItemSearchBox.MaxLength = 30
        Me.ItemSearchBox.Name = "txtitemsearch"
        Me.ItemSearchBox.Size = New System.Drawing.Size(562, 31)
        Me.ItemSearchBox.TabIndex = 17
        '
        'TableLayoutPanel4
        '
        Me.SearchLayout.ColumnCount = 1
        Me.SearchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SearchLayout.Controls.Add(Me.OrderGrid, 0, 2)
        Me.SearchLayout.Controls.Add(Me.ItemsGrid, 0, 0)
        Me.SearchLayout.Controls.Add(Me.CountPanel, 0, 1)
        Me.SearchLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchLayout.Location = New System.Drawing.Point(0, 50)
        Me.SearchLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.SearchLayout.Name = "TableLayoutPanel4"
        Me.SearchLayout.RowCount = 3
        Me.SearchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.SearchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.SearchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SearchLayout.Size = New System.Drawing.Size(727, 605)
        Me.SearchLayout.TabIndex = 1
        '
        'GridControl2
        '
        Me.OrderGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrderGrid.Location = New System.Drawing.Point(3, 123)
        Me.OrderGrid.MainView = Me.OrderTileView
        Me.OrderGrid.Name = "GridControl2"
        Me.OrderGrid.Size = New System.Drawing.Size(721, 479)
        Me.OrderGrid.TabIndex = 5
        Me.OrderGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.OrderTileView, Me.OrderGridView})
        '
        'TileView2
        '
        Me.OrderTileView.Appearance.EmptySpace.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.OrderTileView.Appearance.EmptySpace.Options.UseBackColor = True
        Me.OrderTileView.Appearance.ItemNormal.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.OrderTileView.Appearance.ItemNormal.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.OrderTileView.Appearance.ItemNormal.Image = ImageResources.IconItemBgRestro
        Me.OrderTileView.Appearance.ItemNormal.Options.UseBackColor = True
        Me.OrderTileView.Appearance.ItemNormal.Options.UseBorderColor = True
        Me.OrderTileView.Appearance.ItemNormal.Options.UseImage = True
        Me.OrderTileView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.OrderTileView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.OrderTileColumnOne, Me.OrderTileColumnTwo, Me.OrderSalePriceColumn, Me.OrderTileColumnThree, Me.OrderMrpColumn, Me.OrderDiscountColumn})
        Me.OrderTileView.GridControl = Me.OrderGrid
        Me.OrderTileView.Name = "TileView2"
        Me.OrderTileView.OptionsTiles.HighlightFocusedTileStyle = DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle.[Auto]
        Me.OrderTileView.OptionsTiles.IndentBetweenItems = 18
        Me.OrderTileView.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(0)
        Me.OrderTileView.OptionsTiles.ItemSize = New System.Drawing.Size(172, 172)
        Me.OrderTileView.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.OrderTileView.OptionsTiles.Padding = New System.Windows.Forms.Padding(15)
        Me.OrderTileView.OptionsTiles.RowCount = 0
        TileColumnDefinition1.Length.Value = 156.0R
        TileColumnDefinition2.Length.Value = 26.0R
        Me.OrderTileView.TileColumns.Add(TileColumnDefinition1)
        Me.OrderTileView.TileColumns.Add(TileColumnDefinition2)
        TileRowDefinition1.Length.Value = 111.0R
        TileRowDefinition2.Length.Value = 38.0R
        TileRowDefinition3.Length.Value = 43.0R
        Me.OrderTileView.TileRows.Add(TileRowDefinition1)
        Me.OrderTileView.TileRows.Add(TileRowDefinition2)
        Me.OrderTileView.TileRows.Add(TileRowDefinition3)
        TableSpan1.ColumnSpan = 2
        TableSpan1.RowIndex = 1
        TableSpan2.ColumnSpan = 2
        Me.OrderTileView.TileSpans.Add(TableSpan1)
        Me.OrderTileView.TileSpans.Add(TableSpan2)
        TileViewItemElement1.Column = Me.OrderTileColumnThree
        TileViewItemElement1.Height = 85
        TileViewItemElement1.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement1.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement1.Text = "TileViewColumn3"
        TileViewItemElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement1.TextLocation = New System.Drawing.Point(10, 10)
        TileViewItemElement1.Width = 150
        TileViewItemElement2.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement2.Appearance.Normal.ForeColor = System.Drawing.Color.Gray
        TileViewItemElement2.Appearance.Normal.Options.UseFont = True
        TileViewItemElement2.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement2.Column = Me.OrderTileColumnTwo
        TileViewItemElement2.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement2.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement2.RowIndex = 1
        TileViewItemElement2.Text = "TileViewColumn2"
        TileViewItemElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement2.TextLocation = New System.Drawing.Point(5, 5)
        TileViewItemElement3.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement3.Appearance.Normal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(241, Byte), Integer))
        TileViewItemElement3.Appearance.Normal.Options.UseFont = True
        TileViewItemElement3.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement3.Column = Me.OrderSalePriceColumn
        TileViewItemElement3.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement3.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement3.RowIndex = 2
        TileViewItemElement3.Text = "TileViewColumnSalePrice"
        TileViewItemElement3.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomLeft
        TileViewItemElement3.TextLocation = New System.Drawing.Point(5, -5)
        TileViewItemElement4.Appearance.Normal.BackColor = System.Drawing.SystemColors.Highlight
        TileViewItemElement4.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        TileViewItemElement4.Appearance.Normal.ForeColor = System.Drawing.Color.White
        TileViewItemElement4.Appearance.Normal.Options.UseBackColor = True
        TileViewItemElement4.Appearance.Normal.Options.UseFont = True
        TileViewItemElement4.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement4.Column = Me.OrderDiscountColumn
        TileViewItemElement4.Height = 20
        TileViewItemElement4.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement4.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement4.Text = "TileViewColumnDiscount"
        TileViewItemElement4.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopRight
        TileViewItemElement4.TextLocation = New System.Drawing.Point(0, 8)
        Me.OrderTileView.TileTemplate.Add(TileViewItemElement1)
        Me.OrderTileView.TileTemplate.Add(TileViewItemElement2)
        Me.OrderTileView.TileTemplate.Add(TileViewItemElement3)
        Me.OrderTileView.TileTemplate.Add(TileViewItemElement4)
        '
        'TileViewColumn1
        '
        Me.OrderTileColumnOne.FieldName = "Id"
        Me.OrderTileColumnOne.Name = "TileViewColumn1"
        Me.OrderTileColumnOne.Visible = True
        Me.OrderTileColumnOne.VisibleIndex = 0
        '
        'GridView2
        '
        Me.OrderGridView.GridControl = Me.OrderGrid
        Me.OrderGridView.Name = "GridView2"
        '
        'GridControl1
        '
        Me.ItemsGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.ItemsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsGrid.Location = New System.Drawing.Point(3, 3)
        Me.ItemsGrid.MainView = Me.ItemsTileView
        Me.ItemsGrid.Name = "GridControl1"
        Me.ItemsGrid.Size = New System.Drawing.Size(721, 84)
        Me.ItemsGrid.TabIndex = 3
        Me.ItemsGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ItemsTileView, Me.ItemsGridView})
        '
        'TileView1
        '
        Me.ItemsTileView.ActiveFilterEnabled = False
        Me.ItemsTileView.Appearance.EmptySpace.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ItemsTileView.Appearance.EmptySpace.Options.UseBackColor = True
        Me.ItemsTileView.Appearance.ItemNormal.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ItemsTileView.Appearance.ItemNormal.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ItemsTileView.Appearance.ItemNormal.Image = ImageResources.IconCategoryBgRestro
        Me.ItemsTileView.Appearance.ItemNormal.Options.UseBackColor = True
        Me.ItemsTileView.Appearance.ItemNormal.Options.UseBorderColor = True
        Me.ItemsTileView.Appearance.ItemNormal.Options.UseImage = True
        Me.ItemsTileView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ItemsTileView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ItemIdColumn, Me.ItemNameColumn, Me.ItemTotalColumn, Me.ItemImageColumn})
        Me.ItemsTileView.GridControl = Me.ItemsGrid
        Me.ItemsTileView.Name = "TileView1"
        Me.ItemsTileView.OptionsTiles.HighlightFocusedTileStyle = DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle.[Auto]
        Me.ItemsTileView.OptionsTiles.ItemBackgroundImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        Me.ItemsTileView.OptionsTiles.ItemPadding = New System.Windows.Forms.Padding(0)
        Me.ItemsTileView.OptionsTiles.ItemSize = New System.Drawing.Size(134, 50)
        Me.ItemsTileView.OptionsTiles.Padding = New System.Windows.Forms.Padding(5)
        TileColumnDefinition4.Length.Value = 119.0R
        Me.ItemsTileView.TileColumns.Add(TileColumnDefinition3)
        Me.ItemsTileView.TileColumns.Add(TileColumnDefinition4)
        TileRowDefinition4.Length.Value = 29.0R
        TileRowDefinition5.Length.Value = 21.0R
        Me.ItemsTileView.TileRows.Add(TileRowDefinition4)
        Me.ItemsTileView.TileRows.Add(TileRowDefinition5)
        TileViewItemElement5.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement5.Appearance.Normal.ForeColor = System.Drawing.Color.DimGray
        TileViewItemElement5.Appearance.Normal.Options.UseFont = True
        TileViewItemElement5.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement5.Appearance.Normal.Options.UseTextOptions = True
        TileViewItemElement5.Appearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        TileViewItemElement5.Column = Me.ItemNameColumn
        TileViewItemElement5.ColumnIndex = 1
        TileViewItemElement5.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement5.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement5.Text = "TileViewColumnName"
        TileViewItemElement5.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement5.TextLocation = New System.Drawing.Point(5, 5)
        TileViewItemElement6.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement6.Appearance.Normal.ForeColor = System.Drawing.Color.Gray
        TileViewItemElement6.Appearance.Normal.Options.UseFont = True
        TileViewItemElement6.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement6.Column = Me.ItemTotalColumn
        TileViewItemElement6.ColumnIndex = 1
        TileViewItemElement6.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement6.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement6.RowIndex = 1
        TileViewItemElement6.Text = "TileViewColumnTotalItems"
        TileViewItemElement6.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement6.TextLocation = New System.Drawing.Point(5, 0)
        Me.ItemsTileView.TileTemplate.Add(TileViewItemElement5)
        Me.ItemsTileView.TileTemplate.Add(TileViewItemElement6)
        '
        'TileViewColumnId
        '
        Me.ItemIdColumn.FieldName = "Id"
        Me.ItemIdColumn.Name = "TileViewColumnId"
        Me.ItemIdColumn.Visible = True
        Me.ItemIdColumn.VisibleIndex = 0
        '
        'GridView1
        '
        Me.ItemsGridView.GridControl = Me.ItemsGrid
        Me.ItemsGridView.Name = "GridView1"
        '
        'Panel4
        '
        Me.CountPanel.Controls.Add(Me.SearchCountLabel)
        Me.CountPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CountPanel.Location = New System.Drawing.Point(0, 90)
        Me.CountPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CountPanel.Name = "Panel4"
        Me.CountPanel.Size = New System.Drawing.Size(727, 30)
        Me.CountPanel.TabIndex = 4
        '
        'lblsearchcount
        '
        Me.SearchCountLabel.AutoSize = True
        Me.SearchCountLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchCountLabel.ForeColor = System.Drawing.Color.Gray
        Me.SearchCountLabel.Location = New System.Drawing.Point(4, 6)
        Me.SearchCountLabel.Name = "lblsearchcount"
        Me.SearchCountLabel.Size = New System.Drawing.Size(27, 20)
        Me.SearchCountLabel.TabIndex = 0
        Me.SearchCountLabel.Text = "---"
        '
        'Panel3
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPanel.Location = New System.Drawing.Point(1177, 0)
        Me.ButtonPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPanel.Name = "Panel3"
        Me.ButtonPanel.Size = New System.Drawing.Size(5, 655)
        Me.ButtonPanel.TabIndex = 1
        '
        'TableLayoutPanel5
        '
        Me.ActionLayout.ColumnCount = 1
        Me.ActionLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ActionLayout.Controls.Add(Me.OrderTypePanel, 0, 0)
        Me.ActionLayout.Controls.Add(Me.GeneratePanel, 0, 2)
        Me.ActionLayout.Controls.Add(Me.TotalsPanel, 0, 1)
        Me.ActionLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ActionLayout.Location = New System.Drawing.Point(727, 0)
        Me.ActionLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ActionLayout.Name = "TableLayoutPanel5"
        Me.ActionLayout.RowCount = 3
        Me.ActionLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.ActionLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ActionLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.ActionLayout.Size = New System.Drawing.Size(450, 655)
        Me.ActionLayout.TabIndex = 2
        '
        'Panel5
        '
        Me.OrderTypePanel.BackColor = System.Drawing.Color.White
        Me.OrderTypePanel.Controls.Add(Me.CustomerButton)
        Me.OrderTypePanel.Controls.Add(Me.TakeAwayButton)
        Me.OrderTypePanel.Controls.Add(Me.DineInButton)
        Me.OrderTypePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrderTypePanel.Location = New System.Drawing.Point(0, 0)
        Me.OrderTypePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.OrderTypePanel.Name = "Panel5"
        Me.OrderTypePanel.Size = New System.Drawing.Size(450, 50)
        Me.OrderTypePanel.TabIndex = 0
        '
        'btncustomer
        '
        Me.CustomerButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CustomerButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CustomerButton.FlatAppearance.BorderSize = 0
        Me.CustomerButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CustomerButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerButton.ForeColor = System.Drawing.Color.Black
        Me.CustomerButton.Image = ImageResources.IconDineInWhite18
        Me.CustomerButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CustomerButton.Location = New System.Drawing.Point(309, 8)
        Me.CustomerButton.Name = "btncustomer"
        Me.CustomerButton.Size = New System.Drawing.Size(127, 30)
        Me.CustomerButton.TabIndex = 5
        Me.CustomerButton.TabStop = False
        Me.CustomerButton.Text = "     Customer"
        Me.CustomerButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CustomerButton.UseVisualStyleBackColor = False
        '
        'btntakeaway
        '
        Me.TakeAwayButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.TakeAwayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TakeAwayButton.FlatAppearance.BorderSize = 0
        Me.TakeAwayButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TakeAwayButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TakeAwayButton.ForeColor = System.Drawing.Color.White
        Me.TakeAwayButton.Image = ImageResources.IconDineInWhite18
        Me.TakeAwayButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TakeAwayButton.Location = New System.Drawing.Point(163, 8)
        Me.TakeAwayButton.Name = "btntakeaway"
        Me.TakeAwayButton.Size = New System.Drawing.Size(140, 30)
        Me.TakeAwayButton.TabIndex = 4
        Me.TakeAwayButton.TabStop = False
        Me.TakeAwayButton.Text = "     Take Away"
        Me.TakeAwayButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TakeAwayButton.UseVisualStyleBackColor = False
        '
        'btndinein
        '
        Me.DineInButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.DineInButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DineInButton.FlatAppearance.BorderSize = 0
        Me.DineInButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DineInButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DineInButton.ForeColor = System.Drawing.Color.White
        Me.DineInButton.Image = ImageResources.IconDineInWhite18
        Me.DineInButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DineInButton.Location = New System.Drawing.Point(16, 8)
        Me.DineInButton.Name = "btndinein"
        Me.DineInButton.Size = New System.Drawing.Size(140, 30)
        Me.DineInButton.TabIndex = 3
        Me.DineInButton.TabStop = False
        Me.DineInButton.Text = "     Dine-in"
        Me.DineInButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.DineInButton.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.GeneratePanel.BackColor = System.Drawing.Color.White
        Me.GeneratePanel.Controls.Add(Me.OptionMenuImage)
        Me.GeneratePanel.Controls.Add(Me.GenerateBillButton)
        Me.GeneratePanel.Controls.Add(Me.KotButton)
        Me.GeneratePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneratePanel.Location = New System.Drawing.Point(0, 605)
        Me.GeneratePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.GeneratePanel.Name = "Panel6"
        Me.GeneratePanel.Size = New System.Drawing.Size(450, 50)
        Me.GeneratePanel.TabIndex = 1
        '
        'ImageOptionMenu
        '
        Me.OptionMenuImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OptionMenuImage.Image = ImageResources.IconDayAndNightGray26
        Me.OptionMenuImage.Location = New System.Drawing.Point(16, 13)
        Me.OptionMenuImage.Name = "ImageOptionMenu"
        Me.OptionMenuImage.Size = New System.Drawing.Size(26, 26)
        Me.OptionMenuImage.TabIndex = 283
        Me.OptionMenuImage.TabStop = False
        '
        'btngenerate
        '
        Me.GenerateBillButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.GenerateBillButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GenerateBillButton.FlatAppearance.BorderSize = 0
        Me.GenerateBillButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GenerateBillButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GenerateBillButton.ForeColor = System.Drawing.Color.White
        Me.GenerateBillButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GenerateBillButton.Location = New System.Drawing.Point(216, 9)
        Me.GenerateBillButton.Name = "btngenerate"
        Me.GenerateBillButton.Size = New System.Drawing.Size(220, 33)
        Me.GenerateBillButton.TabIndex = 282
        Me.GenerateBillButton.TabStop = False
        Me.GenerateBillButton.Text = "   Generate Bill"
        Me.GenerateBillButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GenerateBillButton.UseVisualStyleBackColor = False
        '
        'btnkot
        '
        Me.KotButton.BackColor = System.Drawing.Color.Gainsboro
        Me.KotButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KotButton.FlatAppearance.BorderSize = 0
        Me.KotButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KotButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KotButton.ForeColor = System.Drawing.Color.Black
        Me.KotButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.KotButton.Location = New System.Drawing.Point(64, 9)
        Me.KotButton.Name = "btnkot"
        Me.KotButton.Size = New System.Drawing.Size(125, 33)
        Me.KotButton.TabIndex = 280
        Me.KotButton.TabStop = False
        Me.KotButton.Text = "   KoT"
        Me.KotButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.KotButton.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.TotalsPanel.BackColor = System.Drawing.Color.White
        Me.TotalsPanel.Controls.Add(Me.TableLayout)
        Me.TotalsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TotalsPanel.Location = New System.Drawing.Point(0, 50)
        Me.TotalsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TotalsPanel.Name = "Panel7"
        Me.TotalsPanel.Size = New System.Drawing.Size(450, 555)
        Me.TotalsPanel.TabIndex = 2
        '
        'TableLayoutPanel6
        '
        Me.TableLayout.ColumnCount = 1
        Me.TableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout.Controls.Add(Me.TablePanel, 0, 0)
        Me.TableLayout.Controls.Add(Me.CartPanel, 0, 2)
        Me.TableLayout.Controls.Add(Me.CartGrid, 0, 1)
        Me.TableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout.Location = New System.Drawing.Point(0, 0)
        Me.TableLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayout.Name = "TableLayoutPanel6"
        Me.TableLayout.RowCount = 3
        Me.TableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 162.0!))
        Me.TableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayout.Size = New System.Drawing.Size(450, 555)
        Me.TableLayout.TabIndex = 282
        '
        'PanelTable
        '
        Me.TablePanel.Controls.Add(Me.HeaderPanel)
        Me.TablePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TablePanel.Location = New System.Drawing.Point(0, 0)
        Me.TablePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TablePanel.Name = "PanelTable"
        Me.TablePanel.Size = New System.Drawing.Size(450, 50)
        Me.TablePanel.TabIndex = 0
        '
        'Panel9
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.HeaderPanel.Controls.Add(Me.ServedByComboBox)
        Me.HeaderPanel.Controls.Add(Me.TableComboBox)
        Me.HeaderPanel.Controls.Add(Me.TableLabel)
        Me.HeaderPanel.Controls.Add(Me.ServedByLabel)
        Me.HeaderPanel.Location = New System.Drawing.Point(16, 4)
        Me.HeaderPanel.Name = "Panel9"
        Me.HeaderPanel.Size = New System.Drawing.Size(420, 46)
        Me.HeaderPanel.TabIndex = 281
        '
        'cmbservedby
        '
        Me.ServedByComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ServedByComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ServedByComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ServedByComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ServedByComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ServedByComboBox.FormattingEnabled = True
        Me.ServedByComboBox.Location = New System.Drawing.Point(292, 11)
        Me.ServedByComboBox.Name = "cmbservedby"
        Me.ServedByComboBox.Size = New System.Drawing.Size(120, 23)
        Me.ServedByComboBox.TabIndex = 287
        '
        'cmbtable
        '
        Me.TableComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TableComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TableComboBox.FormattingEnabled = True
        Me.TableComboBox.Location = New System.Drawing.Point(87, 11)
        Me.TableComboBox.Name = "cmbtable"
        Me.TableComboBox.Size = New System.Drawing.Size(120, 23)
        Me.TableComboBox.TabIndex = 286
        '
        'Label15
        '
        Me.TableLabel.AutoSize = True
        Me.TableLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TableLabel.Location = New System.Drawing.Point(213, 14)
        Me.TableLabel.Name = "Label15"
        Me.TableLabel.Size = New System.Drawing.Size(74, 20)
        Me.TableLabel.TabIndex = 274
        Me.TableLabel.Text = "Served By"
        '
        'Label16
        '
        Me.ServedByLabel.AutoSize = True
        Me.ServedByLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServedByLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ServedByLabel.Location = New System.Drawing.Point(10, 14)
        Me.ServedByLabel.Name = "Label16"
        Me.ServedByLabel.Size = New System.Drawing.Size(71, 20)
        Me.ServedByLabel.TabIndex = 273
        Me.ServedByLabel.Text = "Table No."
        '
        'Panel10
        '
        Me.CartPanel.Controls.Add(Me.SummaryPanel)
        Me.CartPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CartPanel.Location = New System.Drawing.Point(0, 393)
        Me.CartPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CartPanel.Name = "Panel10"
        Me.CartPanel.Size = New System.Drawing.Size(450, 162)
        Me.CartPanel.TabIndex = 1
        '
        'Panel8
        '
        Me.SummaryPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SummaryPanel.BackColor = System.Drawing.Color.White
        Me.SummaryPanel.BackgroundImage = ImageResources.IconRestroTotalBgGray
        Me.SummaryPanel.Controls.Add(Me.TotalAmountLabel)
        Me.SummaryPanel.Controls.Add(Me.TaxAmountLabel)
        Me.SummaryPanel.Controls.Add(Me.DiscountAmountLabel)
        Me.SummaryPanel.Controls.Add(Me.SubtotalAmountLabel)
        Me.SummaryPanel.Controls.Add(Me.FooterLabel)
        Me.SummaryPanel.Controls.Add(Me.TaxLabel)
        Me.SummaryPanel.Controls.Add(Me.DiscountLabel)
        Me.SummaryPanel.Controls.Add(Me.SubtotalLabel)
        Me.SummaryPanel.Location = New System.Drawing.Point(15, 0)
        Me.SummaryPanel.Name = "Panel8"
        Me.SummaryPanel.Size = New System.Drawing.Size(420, 161)
        Me.SummaryPanel.TabIndex = 0
        '
        'lbltotalamt
        '
        Me.TotalAmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAmountLabel.ForeColor = System.Drawing.Color.Black
        Me.TotalAmountLabel.Location = New System.Drawing.Point(184, 123)
        Me.TotalAmountLabel.Name = "lbltotalamt"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(222, 30)
        Me.TotalAmountLabel.TabIndex = 280
        Me.TotalAmountLabel.Text = "0.00"
        Me.TotalAmountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbltaxamt
        '
        Me.TaxAmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TaxAmountLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxAmountLabel.ForeColor = System.Drawing.Color.Black
        Me.TaxAmountLabel.Location = New System.Drawing.Point(247, 50)
        Me.TaxAmountLabel.Name = "lbltaxamt"
        Me.TaxAmountLabel.Size = New System.Drawing.Size(156, 20)
        Me.TaxAmountLabel.TabIndex = 279
        Me.TaxAmountLabel.Text = "0.00"
        Me.TaxAmountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbldiscountamt
        '
        Me.DiscountAmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountAmountLabel.ForeColor = System.Drawing.Color.Black
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(247, 85)
        Me.DiscountAmountLabel.Name = "lbldiscountamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(156, 20)
        Me.DiscountAmountLabel.TabIndex = 278
        Me.DiscountAmountLabel.Text = "0.00"
        Me.DiscountAmountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblsubtotalamt
        '
        Me.SubtotalAmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.SubtotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtotalAmountLabel.ForeColor = System.Drawing.Color.Black
        Me.SubtotalAmountLabel.Location = New System.Drawing.Point(243, 15)
        Me.SubtotalAmountLabel.Name = "lblsubtotalamt"
        Me.SubtotalAmountLabel.Size = New System.Drawing.Size(160, 20)
        Me.SubtotalAmountLabel.TabIndex = 277
        Me.SubtotalAmountLabel.Text = "0.00"
        Me.SubtotalAmountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.FooterLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.Black
        Me.FooterLabel.Location = New System.Drawing.Point(14, 123)
        Me.FooterLabel.Name = "Label4"
        Me.FooterLabel.Size = New System.Drawing.Size(61, 30)
        Me.FooterLabel.TabIndex = 276
        Me.FooterLabel.Text = "Total"
        '
        'lbltax
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaxLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TaxLabel.Location = New System.Drawing.Point(15, 50)
        Me.TaxLabel.Name = "lbltax"
        Me.TaxLabel.Size = New System.Drawing.Size(67, 20)
        Me.TaxLabel.TabIndex = 275
        Me.TaxLabel.Text = "Sales tax"
        '
        'lbldiscount
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DiscountLabel.Location = New System.Drawing.Point(15, 85)
        Me.DiscountLabel.Name = "lbldiscount"
        Me.DiscountLabel.Size = New System.Drawing.Size(59, 20)
        Me.DiscountLabel.TabIndex = 274
        Me.DiscountLabel.Text = "Savings"
        '
        'lblsubtotal
        '
        Me.SubtotalLabel.AutoSize = True
        Me.SubtotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.SubtotalLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubtotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.SubtotalLabel.Location = New System.Drawing.Point(15, 15)
        Me.SubtotalLabel.Name = "lblsubtotal"
        Me.SubtotalLabel.Size = New System.Drawing.Size(65, 20)
        Me.SubtotalLabel.TabIndex = 273
        Me.SubtotalLabel.Text = "Subtotal"
        '
        'GridControl3
        '
        Me.CartGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CartGrid.Location = New System.Drawing.Point(3, 53)
        Me.CartGrid.MainView = Me.CartTileView
        Me.CartGrid.Name = "GridControl3"
        Me.CartGrid.Size = New System.Drawing.Size(444, 337)
        Me.CartGrid.TabIndex = 2
        Me.CartGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.CartTileView})
        '
        'TileView3
        '
        Me.CartTileView.Appearance.EmptySpace.BorderColor = System.Drawing.Color.White
        Me.CartTileView.Appearance.EmptySpace.Options.UseBorderColor = True
        Me.CartTileView.Appearance.ItemFocused.BorderColor = System.Drawing.Color.White
        Me.CartTileView.Appearance.ItemFocused.Options.UseBorderColor = True
        Me.CartTileView.Appearance.ItemNormal.BorderColor = System.Drawing.Color.White
        Me.CartTileView.Appearance.ItemNormal.Options.UseBorderColor = True
        Me.CartTileView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.CartTileView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CartSerialColumn, Me.CartItemNameColumn, Me.CartQuantityColumn, Me.CartSalePriceColumn, Me.CartAmountColumn, Me.CartItemImageColumn, Me.CartRemoveImageColumn, Me.CartPlusImageColumn, Me.CartMinusImageColumn})
        Me.CartTileView.GridControl = Me.CartGrid
        Me.CartTileView.Name = "TileView3"
        Me.CartTileView.OptionsTiles.GroupTextPadding = New System.Windows.Forms.Padding(12, 8, 12, 8)
        Me.CartTileView.OptionsTiles.HighlightFocusedTileStyle = DevExpress.XtraGrid.Views.Tile.HighlightFocusedTileStyle.[Auto]
        Me.CartTileView.OptionsTiles.IndentBetweenGroups = 0
        Me.CartTileView.OptionsTiles.IndentBetweenItems = 0
        Me.CartTileView.OptionsTiles.ItemBorderVisibility = DevExpress.XtraEditors.TileItemBorderVisibility.Never
        Me.CartTileView.OptionsTiles.ItemSize = New System.Drawing.Size(420, 74)
        Me.CartTileView.OptionsTiles.LayoutMode = DevExpress.XtraGrid.Views.Tile.TileViewLayoutMode.List
        Me.CartTileView.OptionsTiles.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.CartTileView.OptionsTiles.Padding = New System.Windows.Forms.Padding(0)
        Me.CartTileView.OptionsTiles.RowCount = 0
        TileColumnDefinition5.Length.Value = 62.0R
        TileColumnDefinition6.Length.Value = 7.0R
        TileColumnDefinition7.Length.Value = 71.0R
        TileColumnDefinition8.Length.Value = 40.0R
        TileColumnDefinition9.Length.Value = 40.0R
        TileColumnDefinition10.Length.Value = 40.0R
        TileColumnDefinition11.Length.Value = 95.0R
        TileColumnDefinition12.Length.Value = 38.0R
        Me.CartTileView.TileColumns.Add(TileColumnDefinition5)
        Me.CartTileView.TileColumns.Add(TileColumnDefinition6)
        Me.CartTileView.TileColumns.Add(TileColumnDefinition7)
        Me.CartTileView.TileColumns.Add(TileColumnDefinition8)
        Me.CartTileView.TileColumns.Add(TileColumnDefinition9)
        Me.CartTileView.TileColumns.Add(TileColumnDefinition10)
        Me.CartTileView.TileColumns.Add(TileColumnDefinition11)
        Me.CartTileView.TileColumns.Add(TileColumnDefinition12)
        Me.CartTileView.TileRows.Add(TileRowDefinition6)
        Me.CartTileView.TileRows.Add(TileRowDefinition7)
        TableSpan3.RowSpan = 3
        TableSpan4.ColumnIndex = 6
        TableSpan4.ColumnSpan = 2
        TableSpan4.RowIndex = 1
        TableSpan5.ColumnIndex = 2
        TableSpan5.ColumnSpan = 5
        Me.CartTileView.TileSpans.Add(TableSpan3)
        Me.CartTileView.TileSpans.Add(TableSpan4)
        Me.CartTileView.TileSpans.Add(TableSpan5)
        TileViewItemElement7.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement7.Appearance.Normal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(76, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(241, Byte), Integer))
        TileViewItemElement7.Appearance.Normal.Options.UseFont = True
        TileViewItemElement7.Appearance.Normal.Options.UseForeColor = True
        TileViewItemElement7.Column = Me.CartAmountColumn
        TileViewItemElement7.ColumnIndex = 6
        TileViewItemElement7.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement7.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement7.RowIndex = 1
        TileViewItemElement7.Text = "colAmount"
        TileViewItemElement7.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleRight
        TileViewItemElement8.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement8.Appearance.Normal.Options.UseFont = True
        TileViewItemElement8.Column = Me.CartQuantityColumn
        TileViewItemElement8.ColumnIndex = 4
        TileViewItemElement8.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement8.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement8.RowIndex = 1
        TileViewItemElement8.Text = "colQty"
        TileViewItemElement8.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement9.Appearance.Normal.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TileViewItemElement9.Appearance.Normal.Options.UseFont = True
        TileViewItemElement9.Column = Me.CartItemNameColumn
        TileViewItemElement9.ColumnIndex = 2
        TileViewItemElement9.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement9.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.ZoomInside
        TileViewItemElement9.Text = "colItemName"
        TileViewItemElement9.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleLeft
        TileViewItemElement10.Column = Me.CartItemImageColumn
        TileViewItemElement10.Height = 52
        TileViewItemElement10.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement10.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.Squeeze
        TileViewItemElement10.Text = "colItemImage"
        TileViewItemElement10.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        TileViewItemElement10.TextLocation = New System.Drawing.Point(3, 3)
        TileViewItemElement10.Width = 55
        TileViewItemElement11.Column = Me.CartRemoveImageColumn
        TileViewItemElement11.ColumnIndex = 7
        TileViewItemElement11.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement11.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.NoScale
        TileViewItemElement11.Text = "colRemoveImage"
        TileViewItemElement11.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement12.Column = Me.CartMinusImageColumn
        TileViewItemElement12.ColumnIndex = 5
        TileViewItemElement12.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement12.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.NoScale
        TileViewItemElement12.RowIndex = 1
        TileViewItemElement12.Text = "colMinusImage"
        TileViewItemElement12.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement13.Column = Me.CartPlusImageColumn
        TileViewItemElement13.ColumnIndex = 3
        TileViewItemElement13.ImageOptions.ImageAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        TileViewItemElement13.ImageOptions.ImageScaleMode = DevExpress.XtraEditors.TileItemImageScaleMode.NoScale
        TileViewItemElement13.RowIndex = 1
        TileViewItemElement13.Text = "colPlusImage"
        TileViewItemElement13.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.MiddleCenter
        Me.CartTileView.TileTemplate.Add(TileViewItemElement7)
        Me.CartTileView.TileTemplate.Add(TileViewItemElement8)
        Me.CartTileView.TileTemplate.Add(TileViewItemElement9)
        Me.CartTileView.TileTemplate.Add(TileViewItemElement10)
        Me.CartTileView.TileTemplate.Add(TileViewItemElement11)
        Me.CartTileView.TileTemplate.Add(TileViewItemElement12)
        Me.CartTileView.TileTemplate.Add(TileViewItemElement13)
        '
        'colSerialNo
        '
        Me.CartSerialColumn.FieldName = "Id"
        Me.CartSerialColumn.Name = "colSerialNo"
        Me.CartSerialColumn.Visible = True
        Me.CartSerialColumn.VisibleIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.TableContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearTableMenuItem, Me.SwapTableMenuItem, Me.AdditionalDiscountMenuItem, Me.SwitchToGstMenuItem, Me.SwitchToNonGstMenuItem, Me.ConvertToBillOfSupplyMenuItem})
        Me.TableContextMenu.Name = "ContextMenuStrip1"
        Me.TableContextMenu.Size = New System.Drawing.Size(237, 154)
        '
        'ClearTableToolStripMenuItem
        '
        Me.ClearTableMenuItem.AutoSize = False
        Me.ClearTableMenuItem.BackColor = System.Drawing.Color.White
        Me.ClearTableMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearTableMenuItem.Name = "ClearTableToolStripMenuItem"
        Me.ClearTableMenuItem.Size = New System.Drawing.Size(236, 25)
        Me.ClearTableMenuItem.Text = "Clear Table"
        '
        'SwapTableToolStripMenuItem
        '
        Me.SwapTableMenuItem.AutoSize = False
        Me.SwapTableMenuItem.BackColor = System.Drawing.Color.White
        Me.SwapTableMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwapTableMenuItem.Name = "SwapTableToolStripMenuItem"
        Me.SwapTableMenuItem.Size = New System.Drawing.Size(236, 25)
        Me.SwapTableMenuItem.Text = "Swap Table"
        '
        'AdditionalDiscountToolStripMenuItem
        '
        Me.AdditionalDiscountMenuItem.AutoSize = False
        Me.AdditionalDiscountMenuItem.BackColor = System.Drawing.Color.White
        Me.AdditionalDiscountMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdditionalDiscountMenuItem.Name = "AdditionalDiscountToolStripMenuItem"
        Me.AdditionalDiscountMenuItem.Size = New System.Drawing.Size(236, 25)
        Me.AdditionalDiscountMenuItem.Text = "Additional Discount"
        '
        'SwitchToGSTToolStripMenuItem
        '
        Me.SwitchToGstMenuItem.AutoSize = False
        Me.SwitchToGstMenuItem.BackColor = System.Drawing.Color.White
        Me.SwitchToGstMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwitchToGstMenuItem.Name = "SwitchToGSTToolStripMenuItem"
        Me.SwitchToGstMenuItem.Size = New System.Drawing.Size(236, 25)
        Me.SwitchToGstMenuItem.Text = "Convert to GST Invoice"
        '
        'SwitchToNonGSTToolStripMenuItem
        '
        Me.SwitchToNonGstMenuItem.AutoSize = False
        Me.SwitchToNonGstMenuItem.BackColor = System.Drawing.Color.White
        Me.SwitchToNonGstMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SwitchToNonGstMenuItem.Name = "SwitchToNonGSTToolStripMenuItem"
        Me.SwitchToNonGstMenuItem.Size = New System.Drawing.Size(236, 25)
        Me.SwitchToNonGstMenuItem.Text = "Convert to Non GST Invoice"
        '
        'ConvertToBillOfSupplyToolStripMenuItem
        '
        Me.ConvertToBillOfSupplyMenuItem.AutoSize = False
        Me.ConvertToBillOfSupplyMenuItem.BackColor = System.Drawing.Color.White
        Me.ConvertToBillOfSupplyMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ConvertToBillOfSupplyMenuItem.Name = "ConvertToBillOfSupplyToolStripMenuItem"
        Me.ConvertToBillOfSupplyMenuItem.Size = New System.Drawing.Size(236, 25)
        Me.ConvertToBillOfSupplyMenuItem.Text = "Convert to Bill of Supply"
        '
        'BackgroundWorker1
        '
        Me.BackgroundPrintWorker.WorkerSupportsCancellation = True
        '
        'frmnewrestro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1232, 655)
        Me.Controls.Add(Me.MainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmnewrestro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmnewrestro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainLayout.ResumeLayout(False)
        Me.ItemsPanel.ResumeLayout(False)
        CType(Me.ButtonIconSix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonIconFive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonIconFour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BannerPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonIconOne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OrderPanel.ResumeLayout(False)
        Me.ItemsLayout.ResumeLayout(False)
        Me.OrderLayout.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchPanel.PerformLayout()
        Me.SearchLayout.ResumeLayout(False)
        CType(Me.OrderGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderTileView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrderGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsTileView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CountPanel.ResumeLayout(False)
        Me.CountPanel.PerformLayout()
        Me.ActionLayout.ResumeLayout(False)
        Me.OrderTypePanel.ResumeLayout(False)
        Me.GeneratePanel.ResumeLayout(False)
        CType(Me.OptionMenuImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalsPanel.ResumeLayout(False)
        Me.TableLayout.ResumeLayout(False)
        Me.TablePanel.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.CartPanel.ResumeLayout(False)
        Me.SummaryPanel.ResumeLayout(False)
        Me.SummaryPanel.PerformLayout()
        CType(Me.CartGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CartTileView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
