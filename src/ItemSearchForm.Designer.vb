<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemSearchForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemSearchForm))
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LoadItemsWorker = New System.ComponentModel.BackgroundWorker()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.AddToStoreLink = New System.Windows.Forms.LinkLabel()
        Me.SelectCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectLink = New System.Windows.Forms.LinkLabel()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.DisableLink = New System.Windows.Forms.LinkLabel()
        Me.EnableLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.ItemGrid = New System.Windows.Forms.DataGridView()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrandColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HsnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaleDiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReorderLevelColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.TopBarPanel = New System.Windows.Forms.Panel()
        Me.SearchMaskLabel = New System.Windows.Forms.Label()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.BarcodeButton = New System.Windows.Forms.Button()
        Me.ExcelButton = New System.Windows.Forms.Button()
        Me.AddServiceButton = New System.Windows.Forms.Button()
        Me.AddProductButton = New System.Windows.Forms.Button()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.ItemsCountLabel = New System.Windows.Forms.Label()
        Me.EnabledLabel = New System.Windows.Forms.Label()
        Me.DisabledLabel = New System.Windows.Forms.Label()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.ServiceLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ContextMenu.SuspendLayout()
        Me.MessagePanel.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(138, 48)
        Me.ContextMenu.Text = "Manage Subscription"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = CType(ImageResources.IconInfoPopup24, System.Drawing.Image)
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DetailsMenuItem.Text = "View Details"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = CType(ImageResources.IconDelete24, System.Drawing.Image)
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'LoadItemsWorker
        '
        Me.LoadItemsWorker.WorkerSupportsCancellation = True
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'MessagePanel
        '
        Me.MessagePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessagePanel.Controls.Add(Me.MessageLabel)
        Me.MessagePanel.Location = New System.Drawing.Point(-2, -1)
        Me.MessagePanel.Name = "PanelMessage"
        Me.MessagePanel.Size = New System.Drawing.Size(1154, 30)
        Me.MessagePanel.TabIndex = 45
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(12, 4)
        Me.MessageLabel.Name = "lblmsg"
        Me.MessageLabel.Size = New System.Drawing.Size(22, 21)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "--"
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(11, 25)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(935, 33)
        Me.KeywordTextBox.TabIndex = 135
        Me.ToolTipHelper.SetToolTip(Me.KeywordTextBox, "Search in Group, Brand, Item Code, Item Name, HSN, Description and Location Rack")
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.AddToStoreLink)
        Me.DataGroupBox.Controls.Add(Me.SelectCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectLink)
        Me.DataGroupBox.Controls.Add(Me.FilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.DisableLink)
        Me.DataGroupBox.Controls.Add(Me.EnableLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.ItemGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 82)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 565)
        Me.DataGroupBox.TabIndex = 44
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Item(s)"
        '
        'AddToStoreLink
        '
        Me.AddToStoreLink.AutoSize = True
        Me.AddToStoreLink.Location = New System.Drawing.Point(242, 21)
        Me.AddToStoreLink.Name = "LinkAdd2Store"
        Me.AddToStoreLink.Size = New System.Drawing.Size(115, 15)
        Me.AddToStoreLink.TabIndex = 156
        Me.AddToStoreLink.TabStop = True
        Me.AddToStoreLink.Text = "Add To Online Store "
        '
        'SelectCheckBox
        '
        Me.SelectCheckBox.AutoSize = True
        Me.SelectCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectCheckBox.Name = "chkselect"
        Me.SelectCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectCheckBox.TabIndex = 155
        Me.SelectCheckBox.TabStop = False
        Me.SelectCheckBox.UseVisualStyleBackColor = True
        '
        'SelectLink
        '
        Me.SelectLink.AutoSize = True
        Me.SelectLink.Location = New System.Drawing.Point(36, 21)
        Me.SelectLink.Name = "LinkSelect"
        Me.SelectLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectLink.TabIndex = 154
        Me.SelectLink.TabStop = True
        Me.SelectLink.Text = "Select All"
        '
        'FilterComboBox
        '
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Items.AddRange(New Object() {"All", "Service", "Product", "Enabled", "Disabled", "Published", "Unpublished"})
        Me.FilterComboBox.Location = New System.Drawing.Point(1015, 15)
        Me.FilterComboBox.Name = "cmbfilter"
        Me.FilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.FilterComboBox.TabIndex = 153
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(538, 256)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 152
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 227)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 151
        Me.NoRecordsImage.TabStop = False
        '
        'DisableLink
        '
        Me.DisableLink.AutoSize = True
        Me.DisableLink.LinkColor = System.Drawing.Color.OrangeRed
        Me.DisableLink.Location = New System.Drawing.Point(191, 21)
        Me.DisableLink.Name = "LinkDisable"
        Me.DisableLink.Size = New System.Drawing.Size(45, 15)
        Me.DisableLink.TabIndex = 150
        Me.DisableLink.TabStop = True
        Me.DisableLink.Text = "Disable"
        Me.ToolTipHelper.SetToolTip(Me.DisableLink, "Disable selected item(s)")
        '
        'EnableLink
        '
        Me.EnableLink.AutoSize = True
        Me.EnableLink.LinkColor = System.Drawing.Color.Green
        Me.EnableLink.Location = New System.Drawing.Point(143, 21)
        Me.EnableLink.Name = "LinkEnable"
        Me.EnableLink.Size = New System.Drawing.Size(42, 15)
        Me.EnableLink.TabIndex = 149
        Me.EnableLink.TabStop = True
        Me.EnableLink.Text = "Enable"
        Me.ToolTipHelper.SetToolTip(Me.EnableLink, "Enable selected item(s)")
        '
        'DeleteLink
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(97, 21)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 148
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.ToolTipHelper.SetToolTip(Me.DeleteLink, "Delete selected item(s)")
        '
        'ItemGrid
        '
        Me.ItemGrid.AllowUserToAddRows = False
        Me.ItemGrid.AllowUserToDeleteRows = False
        Me.ItemGrid.AllowUserToResizeColumns = False
        Me.ItemGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemGrid.CausesValidation = False
        Me.ItemGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ItemGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ItemGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.TypeColumn, Me.GroupColumn, Me.BrandColumn, Me.ProductNameColumn, Me.PrintNameColumn, Me.UomColumn, Me.PurchasePriceColumn, Me.SalePriceColumn, Me.MinSalePriceColumn, Me.MrpColumn, Me.HsnColumn, Me.GstRateColumn, Me.SgstColumn, Me.IgstColumn, Me.SaleDiscountColumn, Me.ReorderLevelColumn, Me.StatusColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.ItemGrid.EnableHeadersVisualStyles = False
        Me.ItemGrid.Location = New System.Drawing.Point(6, 41)
        Me.ItemGrid.Name = "DataGridView1"
        Me.ItemGrid.RowHeadersVisible = False
        Me.ItemGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ItemGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ItemGrid.ShowCellErrors = False
        Me.ItemGrid.ShowCellToolTips = False
        Me.ItemGrid.ShowEditingIcon = False
        Me.ItemGrid.ShowRowErrors = False
        Me.ItemGrid.Size = New System.Drawing.Size(1118, 518)
        Me.ItemGrid.TabIndex = 1
        Me.ItemGrid.TabStop = False
        '
        'SelectAllColumn
        '
        Me.SelectAllColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectAllColumn.HeaderText = ""
        Me.SelectAllColumn.Name = "SelectAll"
        Me.SelectAllColumn.Width = 40
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "Type"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        '
        'GroupColumn
        '
        Me.GroupColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GroupColumn.DataPropertyName = "GroupName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GroupColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.GroupColumn.HeaderText = "Group"
        Me.GroupColumn.Name = "Group"
        Me.GroupColumn.ReadOnly = True
        '
        'BrandColumn
        '
        Me.BrandColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BrandColumn.DataPropertyName = "BrandName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BrandColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.BrandColumn.HeaderText = "Brand"
        Me.BrandColumn.Name = "Brand"
        Me.BrandColumn.ReadOnly = True
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 200
        '
        'PrintNameColumn
        '
        Me.PrintNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrintNameColumn.DataPropertyName = "PrintName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PrintNameColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PrintNameColumn.HeaderText = "Print Name"
        Me.PrintNameColumn.Name = "PrintName"
        Me.PrintNameColumn.ReadOnly = True
        Me.PrintNameColumn.Width = 200
        '
        'UomColumn
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.UomColumn.HeaderText = "UoM"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.Width = 75
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PurchasePriceColumn.HeaderText = "Purchase Price"
        Me.PurchasePriceColumn.Name = "Purchaseprice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.Width = 110
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.Format = "c"
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePrice"
        '
        'MinSalePriceColumn
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "MinSalePrice"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "c"
        Me.MinSalePriceColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePrice"
        Me.MinSalePriceColumn.ReadOnly = True
        Me.MinSalePriceColumn.Width = 110
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "c"
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.MrpColumn.HeaderText = "M.R.P."
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = True
        '
        'HsnColumn
        '
        Me.HsnColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.HsnColumn.DataPropertyName = "HSN"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.HsnColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.HsnColumn.HeaderText = "HSN"
        Me.HsnColumn.Name = "HSN"
        Me.HsnColumn.ReadOnly = True
        '
        'GstRateColumn
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "CGSTRate"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.GstRateColumn.HeaderText = "CGST (%)"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = True
        Me.GstRateColumn.Width = 80
        '
        'SgstColumn
        '
        Me.SgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SgstColumn.DataPropertyName = "SGSTRate"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SgstColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.SgstColumn.HeaderText = "SGST (%)"
        Me.SgstColumn.Name = "SGST"
        Me.SgstColumn.ReadOnly = True
        Me.SgstColumn.Width = 80
        '
        'IgstColumn
        '
        Me.IgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IgstColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IgstColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.IgstColumn.HeaderText = "IGST (%)"
        Me.IgstColumn.Name = "IGST"
        Me.IgstColumn.ReadOnly = True
        Me.IgstColumn.Width = 80
        '
        'SaleDiscountColumn
        '
        Me.SaleDiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SaleDiscountColumn.DataPropertyName = "SaleDiscount"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SaleDiscountColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.SaleDiscountColumn.HeaderText = "Sale Discount (%)"
        Me.SaleDiscountColumn.Name = "SaleDiscount"
        Me.SaleDiscountColumn.ReadOnly = True
        Me.SaleDiscountColumn.Width = 125
        '
        'ReorderLevelColumn
        '
        Me.ReorderLevelColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReorderLevelColumn.DataPropertyName = "ReorderingLevel"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ReorderLevelColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.ReorderLevelColumn.HeaderText = "Reorder Level"
        Me.ReorderLevelColumn.Name = "ReorderingLevel"
        Me.ReorderLevelColumn.ReadOnly = True
        Me.ReorderLevelColumn.Width = 110
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        '
        'TotalLabel
        '
        Me.TotalLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.Location = New System.Drawing.Point(8, 2)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(187, 20)
        Me.TotalLabel.TabIndex = 9
        Me.TotalLabel.Text = "Available Stock : 0"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoPanel
        '
        Me.InfoPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.InfoPanel.Controls.Add(Me.TotalLabel)
        Me.InfoPanel.Location = New System.Drawing.Point(739, 61)
        Me.InfoPanel.Name = "PanelInfobar"
        Me.InfoPanel.Size = New System.Drawing.Size(207, 25)
        Me.InfoPanel.TabIndex = 163
        Me.InfoPanel.Visible = False
        '
        'TopBarPanel
        '
        Me.TopBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopBarPanel.Location = New System.Drawing.Point(-15, 0)
        Me.TopBarPanel.Name = "Panel2"
        Me.TopBarPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopBarPanel.TabIndex = 258
        '
        'SearchMaskLabel
        '
        Me.SearchMaskLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchMaskLabel.AutoSize = True
        Me.SearchMaskLabel.BackColor = System.Drawing.Color.White
        Me.SearchMaskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SearchMaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchMaskLabel.Location = New System.Drawing.Point(20, 33)
        Me.SearchMaskLabel.Name = "lblmask"
        Me.SearchMaskLabel.Size = New System.Drawing.Size(133, 17)
        Me.SearchMaskLabel.TabIndex = 262
        Me.SearchMaskLabel.Text = "Search keyword . . ."
        '
        'BarcodeButton
        '
        Me.BarcodeButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BarcodeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeButton.FlatAppearance.BorderSize = 0
        Me.BarcodeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BarcodeButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BarcodeButton.ForeColor = System.Drawing.Color.DimGray
        Me.BarcodeButton.Image = CType(ImageResources.IconBlueBarcode26, System.Drawing.Image)
        Me.BarcodeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BarcodeButton.Location = New System.Drawing.Point(884, 649)
        Me.BarcodeButton.Name = "btngeneratebarcode"
        Me.BarcodeButton.Size = New System.Drawing.Size(125, 25)
        Me.BarcodeButton.TabIndex = 8
        Me.BarcodeButton.TabStop = False
        Me.BarcodeButton.Text = "Barcode (A4)"
        Me.BarcodeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.BarcodeButton, "Generate barcodes")
        Me.BarcodeButton.UseVisualStyleBackColor = False
        '
        'ExcelButton
        '
        Me.ExcelButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelButton.FlatAppearance.BorderSize = 0
        Me.ExcelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExcelButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExcelButton.ForeColor = System.Drawing.Color.DimGray
        Me.ExcelButton.Image = CType(ImageResources.IconBlueExcel22, System.Drawing.Image)
        Me.ExcelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExcelButton.Location = New System.Drawing.Point(1015, 649)
        Me.ExcelButton.Name = "btnexcel"
        Me.ExcelButton.Size = New System.Drawing.Size(125, 25)
        Me.ExcelButton.TabIndex = 9
        Me.ExcelButton.TabStop = False
        Me.ExcelButton.Text = "Export 2 Excel"
        Me.ExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.ExcelButton, "Export product showing in Excel format")
        Me.ExcelButton.UseVisualStyleBackColor = False
        '
        'AddServiceButton
        '
        Me.AddServiceButton.BackColor = System.Drawing.Color.White
        Me.AddServiceButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddServiceButton.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.AddServiceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddServiceButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddServiceButton.ForeColor = System.Drawing.Color.Black
        Me.AddServiceButton.Image = CType(ImageResources.IconBlackNew2Plus24, System.Drawing.Image)
        Me.AddServiceButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddServiceButton.Location = New System.Drawing.Point(983, 36)
        Me.AddServiceButton.Name = "btnaddservice"
        Me.AddServiceButton.Size = New System.Drawing.Size(168, 30)
        Me.AddServiceButton.TabIndex = 7
        Me.AddServiceButton.Text = "Add New Service"
        Me.AddServiceButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.AddServiceButton, "Add new service")
        Me.AddServiceButton.UseVisualStyleBackColor = False
        '
        'AddProductButton
        '
        Me.AddProductButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddProductButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddProductButton.FlatAppearance.BorderSize = 0
        Me.AddProductButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddProductButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddProductButton.ForeColor = System.Drawing.Color.White
        Me.AddProductButton.Image = CType(ImageResources.IconAddPlus24, System.Drawing.Image)
        Me.AddProductButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddProductButton.Location = New System.Drawing.Point(983, 0)
        Me.AddProductButton.Name = "btnadd"
        Me.AddProductButton.Size = New System.Drawing.Size(168, 30)
        Me.AddProductButton.TabIndex = 7
        Me.AddProductButton.Text = "Add New Product"
        Me.AddProductButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.AddProductButton, "Add new product")
        Me.AddProductButton.UseVisualStyleBackColor = False
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomPanel.Location = New System.Drawing.Point(-23, 676)
        Me.BottomPanel.Name = "Panel5"
        Me.BottomPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomPanel.TabIndex = 264
        '
        'ItemsCountLabel
        '
        Me.ItemsCountLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ItemsCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ItemsCountLabel.Location = New System.Drawing.Point(7, 653)
        Me.ItemsCountLabel.Name = "lblitemscount"
        Me.ItemsCountLabel.Size = New System.Drawing.Size(188, 19)
        Me.ItemsCountLabel.TabIndex = 266
        Me.ItemsCountLabel.Text = "Items Count : 0"
        Me.ItemsCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EnabledLabel
        '
        Me.EnabledLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EnabledLabel.ForeColor = System.Drawing.Color.DimGray
        Me.EnabledLabel.Location = New System.Drawing.Point(201, 653)
        Me.EnabledLabel.Name = "lblenabled"
        Me.EnabledLabel.Size = New System.Drawing.Size(117, 19)
        Me.EnabledLabel.TabIndex = 265
        Me.EnabledLabel.Text = "Enabled : 0"
        Me.EnabledLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DisabledLabel
        '
        Me.DisabledLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DisabledLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DisabledLabel.Location = New System.Drawing.Point(324, 653)
        Me.DisabledLabel.Name = "lbldisabled"
        Me.DisabledLabel.Size = New System.Drawing.Size(117, 19)
        Me.DisabledLabel.TabIndex = 267
        Me.DisabledLabel.Text = "Disabled : 0"
        Me.DisabledLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProductLabel
        '
        Me.ProductLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProductLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ProductLabel.Location = New System.Drawing.Point(447, 653)
        Me.ProductLabel.Name = "lblproduct"
        Me.ProductLabel.Size = New System.Drawing.Size(117, 19)
        Me.ProductLabel.TabIndex = 268
        Me.ProductLabel.Text = "Product : 0"
        Me.ProductLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ServiceLabel
        '
        Me.ServiceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ServiceLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ServiceLabel.Location = New System.Drawing.Point(570, 653)
        Me.ServiceLabel.Name = "lblservice"
        Me.ServiceLabel.Size = New System.Drawing.Size(117, 19)
        Me.ServiceLabel.TabIndex = 269
        Me.ServiceLabel.Text = "Service : 0"
        Me.ServiceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = CType(ImageResources.IconSearch24, System.Drawing.Image)
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(910, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 263
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ItemSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ServiceLabel)
        Me.Controls.Add(Me.ProductLabel)
        Me.Controls.Add(Me.DisabledLabel)
        Me.Controls.Add(Me.ItemsCountLabel)
        Me.Controls.Add(Me.EnabledLabel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.BarcodeButton)
        Me.Controls.Add(Me.ExcelButton)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.SearchMaskLabel)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.AddServiceButton)
        Me.Controls.Add(Me.AddProductButton)
        Me.Controls.Add(Me.TopBarPanel)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchproduct"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Items"
        Me.ContextMenu.ResumeLayout(False)
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AddServiceButton As System.Windows.Forms.Button
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents LoadItemsWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddProductButton As System.Windows.Forms.Button
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ItemGrid As System.Windows.Forms.DataGridView
    Friend WithEvents BarcodeButton As System.Windows.Forms.Button
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelButton As System.Windows.Forms.Button
    Friend WithEvents TopBarPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchMaskLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents DisableLink As System.Windows.Forms.LinkLabel
    Friend WithEvents EnableLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents ItemsCountLabel As System.Windows.Forms.Label
    Friend WithEvents EnabledLabel As System.Windows.Forms.Label
    Friend WithEvents DisabledLabel As System.Windows.Forms.Label
    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents ServiceLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SelectLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SelectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrandColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinSalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HsnColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IgstColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SaleDiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReorderLevelColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddToStoreLink As System.Windows.Forms.LinkLabel
End Class
