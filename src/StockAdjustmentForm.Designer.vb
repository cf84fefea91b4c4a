<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StockAdjustmentForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StockAdjustmentForm))
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.SerialsTab = New System.Windows.Forms.TabPage()
        Me.ExistingSerialsGroup = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.SerialsGrid = New System.Windows.Forms.DataGridView()
        Me.SequenceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SerialSaveButton = New System.Windows.Forms.Button()
        Me.AddSerialGroup = New System.Windows.Forms.GroupBox()
        Me.Imei2TextBox = New System.Windows.Forms.TextBox()
        Me.Imei2Label = New System.Windows.Forms.Label()
        Me.Imei1TextBox = New System.Windows.Forms.TextBox()
        Me.Imei1Label = New System.Windows.Forms.Label()
        Me.SerialNoFocusLabel = New System.Windows.Forms.Label()
        Me.ExpiryButton = New System.Windows.Forms.Button()
        Me.CatalogImage = New System.Windows.Forms.PictureBox()
        Me.MinSalePriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.MinSalePriceLabel = New System.Windows.Forms.Label()
        Me.SalePriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.MrpCurrencyLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.SerialRequiredMark = New System.Windows.Forms.Label()
        Me.SerialNoErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SerialNoTextBox = New System.Windows.Forms.TextBox()
        Me.ItemInfoTab = New System.Windows.Forms.TabPage()
        Me.BalancePanel = New System.Windows.Forms.Panel()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.ItemInfoGroup = New System.Windows.Forms.GroupBox()
        Me.ItemSuggestionList = New System.Windows.Forms.ListBox()
        Me.ItemPriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.PriceRequiredMark = New System.Windows.Forms.Label()
        Me.PriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UnitPriceLabel = New System.Windows.Forms.Label()
        Me.UnitPriceTextBox = New System.Windows.Forms.TextBox()
        Me.AddItemLink = New System.Windows.Forms.LinkLabel()
        Me.ItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.ItemCodeTextBox = New System.Windows.Forms.TextBox()
        Me.ItemCodeLabel = New System.Windows.Forms.Label()
        Me.AdjustmentDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AdjustmentDateLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.AdjustmentReasonComboBox = New System.Windows.Forms.ComboBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AdjustmentReasonLabel = New System.Windows.Forms.Label()
        Me.CreditRadioButton = New System.Windows.Forms.RadioButton()
        Me.DebitRadioButton = New System.Windows.Forms.RadioButton()
        Me.AdjustmentTypeLabel = New System.Windows.Forms.Label()
        Me.AmountCurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountRequiredMark = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductRequiredMark = New System.Windows.Forms.Label()
        Me.QuantityRequiredMark = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.SaveButtonsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveNewButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ProductNameComboBox = New System.Windows.Forms.ComboBox()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TooltipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.SerialsTab.SuspendLayout()
        Me.ExistingSerialsGroup.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        Me.AddSerialGroup.SuspendLayout()
        CType(Me.CatalogImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialNoErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemInfoTab.SuspendLayout()
        Me.BalancePanel.SuspendLayout()
        Me.ItemInfoGroup.SuspendLayout()
        CType(Me.PriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveButtonsGroup.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = True
        Me.SerialNoLabel.Location = New System.Drawing.Point(35, 81)
        Me.SerialNoLabel.Name = "Label17"
        Me.SerialNoLabel.Size = New System.Drawing.Size(57, 15)
        Me.SerialNoLabel.TabIndex = 4
        Me.SerialNoLabel.Text = "Serial No."
        '
        'SerialsTab
        '
        Me.SerialsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SerialsTab.Controls.Add(Me.ExistingSerialsGroup)
        Me.SerialsTab.Controls.Add(Me.SaveGroup)
        Me.SerialsTab.Controls.Add(Me.AddSerialGroup)
        Me.SerialsTab.Location = New System.Drawing.Point(4, 22)
        Me.SerialsTab.Name = "TabSerials"
        Me.SerialsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SerialsTab.Size = New System.Drawing.Size(567, 486)
        Me.SerialsTab.TabIndex = 1
        Me.SerialsTab.Text = "Serials"
        '
        'ExistingSerialsGroup
        '
        Me.ExistingSerialsGroup.Controls.Add(Me.NoRecordsImage)
        Me.ExistingSerialsGroup.Controls.Add(Me.SerialsGrid)
        Me.ExistingSerialsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingSerialsGroup.Location = New System.Drawing.Point(16, 224)
        Me.ExistingSerialsGroup.Name = "GroupBox5"
        Me.ExistingSerialsGroup.Size = New System.Drawing.Size(536, 256)
        Me.ExistingSerialsGroup.TabIndex = 195
        Me.ExistingSerialsGroup.TabStop = False
        Me.ExistingSerialsGroup.Text = "Existing Serial(s)"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResultSmall
        Me.NoRecordsImage.Location = New System.Drawing.Point(218, 98)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(100, 60)
        Me.NoRecordsImage.TabIndex = 146
        Me.NoRecordsImage.TabStop = False
        '
        'SerialsGrid
        '
        Me.SerialsGrid.AllowUserToAddRows = False
        Me.SerialsGrid.AllowUserToDeleteRows = False
        Me.SerialsGrid.AllowUserToResizeColumns = False
        Me.SerialsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SerialsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SerialsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.SerialsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SerialsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SerialsGrid.CausesValidation = False
        Me.SerialsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SerialsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.SerialsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SerialsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SequenceColumn, Me.SerialNumberColumn, Me.SalePriceColumn, Me.MinSalePriceColumn, Me.MrpColumn})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialsGrid.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialsGrid.EnableHeadersVisualStyles = False
        Me.SerialsGrid.Location = New System.Drawing.Point(6, 22)
        Me.SerialsGrid.MultiSelect = False
        Me.SerialsGrid.Name = "DataGridViewSerials"
        Me.SerialsGrid.ReadOnly = True
        Me.SerialsGrid.RowHeadersVisible = False
        Me.SerialsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SerialsGrid.ShowCellErrors = False
        Me.SerialsGrid.ShowCellToolTips = False
        Me.SerialsGrid.ShowEditingIcon = False
        Me.SerialsGrid.ShowRowErrors = False
        Me.SerialsGrid.Size = New System.Drawing.Size(523, 228)
        Me.SerialsGrid.TabIndex = 1
        Me.SerialsGrid.TabStop = False
        '
        'SequenceColumn
        '
        Me.SequenceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SequenceColumn.HeaderText = "S.No."
        Me.SequenceColumn.Name = "SNo"
        Me.SequenceColumn.ReadOnly = True
        Me.SequenceColumn.Width = 65
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNumberColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNumberColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SerialNumberColumn.HeaderText = "Serial Number"
        Me.SerialNumberColumn.Name = "SerialNumber"
        Me.SerialNumberColumn.ReadOnly = True
        Me.SerialNumberColumn.Width = 150
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "saleprice"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePrice"
        Me.SalePriceColumn.ReadOnly = True
        Me.SalePriceColumn.Width = 125
        '
        'MinSalePriceColumn
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "minsaleprice"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MinSalePriceColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePrice"
        Me.MinSalePriceColumn.ReadOnly = True
        Me.MinSalePriceColumn.Width = 125
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "mrp"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.MrpColumn.HeaderText = "M.R.P."
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = True
        Me.MrpColumn.Width = 125
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SerialSaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(458, 163)
        Me.SaveGroup.Name = "GroupBox2"
        Me.SaveGroup.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroup.TabIndex = 194
        Me.SaveGroup.TabStop = False
        '
        'SerialSaveButton
        '
        Me.SerialSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SerialSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialSaveButton.FlatAppearance.BorderSize = 0
        Me.SerialSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SerialSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SerialSaveButton.ForeColor = System.Drawing.Color.White
        Me.SerialSaveButton.Image = ImageResources.IconSave24
        Me.SerialSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SerialSaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SerialSaveButton.Name = "btnserialsave"
        Me.SerialSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SerialSaveButton.TabIndex = 1
        Me.SerialSaveButton.Text = "Save"
        Me.SerialSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TooltipHelper.SetToolTip(Me.SerialSaveButton, "Ctrl + S")
        Me.SerialSaveButton.UseVisualStyleBackColor = False
        '
        'AddSerialGroup
        '
        Me.AddSerialGroup.Controls.Add(Me.Imei2TextBox)
        Me.AddSerialGroup.Controls.Add(Me.Imei2Label)
        Me.AddSerialGroup.Controls.Add(Me.Imei1TextBox)
        Me.AddSerialGroup.Controls.Add(Me.Imei1Label)
        Me.AddSerialGroup.Controls.Add(Me.SerialNoFocusLabel)
        Me.AddSerialGroup.Controls.Add(Me.ExpiryButton)
        Me.AddSerialGroup.Controls.Add(Me.CatalogImage)
        Me.AddSerialGroup.Controls.Add(Me.MinSalePriceCurrencyLabel)
        Me.AddSerialGroup.Controls.Add(Me.MinSalePriceTextBox)
        Me.AddSerialGroup.Controls.Add(Me.MinSalePriceLabel)
        Me.AddSerialGroup.Controls.Add(Me.SalePriceCurrencyLabel)
        Me.AddSerialGroup.Controls.Add(Me.SalePriceTextBox)
        Me.AddSerialGroup.Controls.Add(Me.SalePriceLabel)
        Me.AddSerialGroup.Controls.Add(Me.MrpCurrencyLabel)
        Me.AddSerialGroup.Controls.Add(Me.MrpTextBox)
        Me.AddSerialGroup.Controls.Add(Me.MrpLabel)
        Me.AddSerialGroup.Controls.Add(Me.SerialRequiredMark)
        Me.AddSerialGroup.Controls.Add(Me.SerialNoErrorIcon)
        Me.AddSerialGroup.Controls.Add(Me.SerialNoTextBox)
        Me.AddSerialGroup.Controls.Add(Me.SerialNoLabel)
        Me.AddSerialGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddSerialGroup.Location = New System.Drawing.Point(16, 12)
        Me.AddSerialGroup.Name = "GroupBox4"
        Me.AddSerialGroup.Size = New System.Drawing.Size(536, 148)
        Me.AddSerialGroup.TabIndex = 135
        Me.AddSerialGroup.TabStop = False
        Me.AddSerialGroup.Text = "Add Serial Number"
        '
        'Imei2TextBox
        '
        Me.Imei2TextBox.Location = New System.Drawing.Point(369, 98)
        Me.Imei2TextBox.MaxLength = 15
        Me.Imei2TextBox.Name = "txtimei2"
        Me.Imei2TextBox.Size = New System.Drawing.Size(130, 23)
        Me.Imei2TextBox.TabIndex = 5
        Me.Imei2TextBox.Visible = False
        '
        'Imei2Label
        '
        Me.Imei2Label.AutoSize = True
        Me.Imei2Label.Location = New System.Drawing.Point(366, 81)
        Me.Imei2Label.Name = "lblimei2"
        Me.Imei2Label.Size = New System.Drawing.Size(36, 15)
        Me.Imei2Label.TabIndex = 217
        Me.Imei2Label.Text = "IMEI2"
        Me.Imei2Label.Visible = False
        '
        'Imei1TextBox
        '
        Me.Imei1TextBox.Location = New System.Drawing.Point(203, 98)
        Me.Imei1TextBox.MaxLength = 15
        Me.Imei1TextBox.Name = "txtimei1"
        Me.Imei1TextBox.Size = New System.Drawing.Size(130, 23)
        Me.Imei1TextBox.TabIndex = 4
        Me.Imei1TextBox.Visible = False
        '
        'Imei1Label
        '
        Me.Imei1Label.AutoSize = True
        Me.Imei1Label.Location = New System.Drawing.Point(200, 81)
        Me.Imei1Label.Name = "lblimei1"
        Me.Imei1Label.Size = New System.Drawing.Size(36, 15)
        Me.Imei1Label.TabIndex = 215
        Me.Imei1Label.Text = "IMEI1"
        Me.Imei1Label.Visible = False
        '
        'SerialNoFocusLabel
        '
        Me.SerialNoFocusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SerialNoFocusLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialNoFocusLabel.ForeColor = System.Drawing.Color.White
        Me.SerialNoFocusLabel.Location = New System.Drawing.Point(38, 98)
        Me.SerialNoFocusLabel.Name = "Label29"
        Me.SerialNoFocusLabel.Size = New System.Drawing.Size(30, 23)
        Me.SerialNoFocusLabel.TabIndex = 214
        Me.SerialNoFocusLabel.Text = "lllllll"
        Me.SerialNoFocusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExpiryButton
        '
        Me.ExpiryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpiryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExpiryButton.FlatAppearance.BorderSize = 0
        Me.ExpiryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExpiryButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExpiryButton.ForeColor = System.Drawing.Color.Blue
        Me.ExpiryButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExpiryButton.Location = New System.Drawing.Point(38, 121)
        Me.ExpiryButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.ExpiryButton.Name = "btnexpiry"
        Me.ExpiryButton.Size = New System.Drawing.Size(130, 23)
        Me.ExpiryButton.TabIndex = 197
        Me.ExpiryButton.TabStop = False
        Me.ExpiryButton.Text = "Set Expiry Date"
        Me.ExpiryButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ExpiryButton.UseVisualStyleBackColor = False
        Me.ExpiryButton.Visible = False
        '
        'CatalogImage
        '
        Me.CatalogImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CatalogImage.Image = ImageResources.IconList24
        Me.CatalogImage.Location = New System.Drawing.Point(310, 45)
        Me.CatalogImage.Name = "ImageCatalog"
        Me.CatalogImage.Size = New System.Drawing.Size(23, 23)
        Me.CatalogImage.TabIndex = 196
        Me.CatalogImage.TabStop = False
        Me.CatalogImage.Visible = False
        '
        'MinSalePriceCurrencyLabel
        '
        Me.MinSalePriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MinSalePriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MinSalePriceCurrencyLabel.Location = New System.Drawing.Point(370, 45)
        Me.MinSalePriceCurrencyLabel.Name = "lblsign3"
        Me.MinSalePriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MinSalePriceCurrencyLabel.TabIndex = 175
        Me.MinSalePriceCurrencyLabel.Text = "Rs."
        Me.MinSalePriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSalePriceTextBox
        '
        Me.MinSalePriceTextBox.Location = New System.Drawing.Point(399, 45)
        Me.MinSalePriceTextBox.MaxLength = 10
        Me.MinSalePriceTextBox.Name = "txtminsaleprice"
        Me.MinSalePriceTextBox.Size = New System.Drawing.Size(100, 23)
        Me.MinSalePriceTextBox.TabIndex = 2
        '
        'MinSalePriceLabel
        '
        Me.MinSalePriceLabel.AutoSize = True
        Me.MinSalePriceLabel.Location = New System.Drawing.Point(367, 27)
        Me.MinSalePriceLabel.Name = "Label32"
        Me.MinSalePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.MinSalePriceLabel.TabIndex = 174
        Me.MinSalePriceLabel.Text = "Min. Sale Price"
        '
        'SalePriceCurrencyLabel
        '
        Me.SalePriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceCurrencyLabel.Location = New System.Drawing.Point(204, 45)
        Me.SalePriceCurrencyLabel.Name = "lblsign4"
        Me.SalePriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceCurrencyLabel.TabIndex = 173
        Me.SalePriceCurrencyLabel.Text = "Rs."
        Me.SalePriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(233, 45)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(100, 23)
        Me.SalePriceTextBox.TabIndex = 1
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Location = New System.Drawing.Point(200, 27)
        Me.SalePriceLabel.Name = "Label21"
        Me.SalePriceLabel.Size = New System.Drawing.Size(57, 15)
        Me.SalePriceLabel.TabIndex = 172
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'MrpCurrencyLabel
        '
        Me.MrpCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MrpCurrencyLabel.Location = New System.Drawing.Point(39, 45)
        Me.MrpCurrencyLabel.Name = "lblsign5"
        Me.MrpCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpCurrencyLabel.TabIndex = 171
        Me.MrpCurrencyLabel.Text = "Rs."
        Me.MrpCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(68, 45)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(100, 23)
        Me.MrpTextBox.TabIndex = 0
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Location = New System.Drawing.Point(35, 27)
        Me.MrpLabel.Name = "Label13"
        Me.MrpLabel.Size = New System.Drawing.Size(41, 15)
        Me.MrpLabel.TabIndex = 170
        Me.MrpLabel.Text = "M.R.P."
        '
        'SerialRequiredMark
        '
        Me.SerialRequiredMark.AutoSize = True
        Me.SerialRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.SerialRequiredMark.Location = New System.Drawing.Point(88, 78)
        Me.SerialRequiredMark.Name = "Label4"
        Me.SerialRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.SerialRequiredMark.TabIndex = 149
        Me.SerialRequiredMark.Text = "*"
        '
        'SerialNoErrorIcon
        '
        Me.SerialNoErrorIcon.Image = ImageResources.IconError24
        Me.SerialNoErrorIcon.Location = New System.Drawing.Point(174, 97)
        Me.SerialNoErrorIcon.Name = "ErrorSerialNo"
        Me.SerialNoErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SerialNoErrorIcon.TabIndex = 148
        Me.SerialNoErrorIcon.TabStop = False
        Me.SerialNoErrorIcon.Visible = False
        '
        'SerialNoTextBox
        '
        Me.SerialNoTextBox.Location = New System.Drawing.Point(68, 98)
        Me.SerialNoTextBox.MaxLength = 30
        Me.SerialNoTextBox.Name = "txtserialno"
        Me.SerialNoTextBox.Size = New System.Drawing.Size(100, 23)
        Me.SerialNoTextBox.TabIndex = 3
        '
        'ItemInfoTab
        '
        Me.ItemInfoTab.AccessibleName = ""
        Me.ItemInfoTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemInfoTab.Controls.Add(Me.BalancePanel)
        Me.ItemInfoTab.Controls.Add(Me.ItemInfoGroup)
        Me.ItemInfoTab.Controls.Add(Me.SaveButtonsGroup)
        Me.ItemInfoTab.Controls.Add(Me.ProductNameComboBox)
        Me.ItemInfoTab.Location = New System.Drawing.Point(4, 22)
        Me.ItemInfoTab.Name = "TabPage1"
        Me.ItemInfoTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ItemInfoTab.Size = New System.Drawing.Size(567, 486)
        Me.ItemInfoTab.TabIndex = 0
        Me.ItemInfoTab.Text = "Item Info"
        '
        'BalancePanel
        '
        Me.BalancePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BalancePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BalancePanel.Controls.Add(Me.BalanceLabel)
        Me.BalancePanel.Location = New System.Drawing.Point(16, 436)
        Me.BalancePanel.Name = "PanelBalance"
        Me.BalancePanel.Size = New System.Drawing.Size(264, 35)
        Me.BalancePanel.TabIndex = 194
        Me.BalancePanel.Visible = False
        '
        'BalanceLabel
        '
        Me.BalanceLabel.AutoSize = True
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BalanceLabel.Location = New System.Drawing.Point(3, 7)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(162, 19)
        Me.BalanceLabel.TabIndex = 193
        Me.BalanceLabel.Text = "Current Stock Balance : 0"
        '
        'ItemInfoGroup
        '
        Me.ItemInfoGroup.Controls.Add(Me.ItemSuggestionList)
        Me.ItemInfoGroup.Controls.Add(Me.ItemPriceCurrencyLabel)
        Me.ItemInfoGroup.Controls.Add(Me.PriceRequiredMark)
        Me.ItemInfoGroup.Controls.Add(Me.PriceErrorIcon)
        Me.ItemInfoGroup.Controls.Add(Me.UnitPriceLabel)
        Me.ItemInfoGroup.Controls.Add(Me.UnitPriceTextBox)
        Me.ItemInfoGroup.Controls.Add(Me.AddItemLink)
        Me.ItemInfoGroup.Controls.Add(Me.ItemNameTextBox)
        Me.ItemInfoGroup.Controls.Add(Me.ItemCodeTextBox)
        Me.ItemInfoGroup.Controls.Add(Me.ItemCodeLabel)
        Me.ItemInfoGroup.Controls.Add(Me.AdjustmentDatePicker)
        Me.ItemInfoGroup.Controls.Add(Me.AdjustmentDateLabel)
        Me.ItemInfoGroup.Controls.Add(Me.UnitLabel)
        Me.ItemInfoGroup.Controls.Add(Me.AdjustmentReasonComboBox)
        Me.ItemInfoGroup.Controls.Add(Me.RemarksTextBox)
        Me.ItemInfoGroup.Controls.Add(Me.RemarksLabel)
        Me.ItemInfoGroup.Controls.Add(Me.AdjustmentReasonLabel)
        Me.ItemInfoGroup.Controls.Add(Me.CreditRadioButton)
        Me.ItemInfoGroup.Controls.Add(Me.DebitRadioButton)
        Me.ItemInfoGroup.Controls.Add(Me.AdjustmentTypeLabel)
        Me.ItemInfoGroup.Controls.Add(Me.AmountCurrencyLabel)
        Me.ItemInfoGroup.Controls.Add(Me.AmountRequiredMark)
        Me.ItemInfoGroup.Controls.Add(Me.AmountErrorIcon)
        Me.ItemInfoGroup.Controls.Add(Me.QuantityErrorIcon)
        Me.ItemInfoGroup.Controls.Add(Me.ProductErrorIcon)
        Me.ItemInfoGroup.Controls.Add(Me.ProductRequiredMark)
        Me.ItemInfoGroup.Controls.Add(Me.QuantityRequiredMark)
        Me.ItemInfoGroup.Controls.Add(Me.AmountLabel)
        Me.ItemInfoGroup.Controls.Add(Me.AmountTextBox)
        Me.ItemInfoGroup.Controls.Add(Me.ItemNameLabel)
        Me.ItemInfoGroup.Controls.Add(Me.QuantityTextBox)
        Me.ItemInfoGroup.Controls.Add(Me.QuantityLabel)
        Me.ItemInfoGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemInfoGroup.Location = New System.Drawing.Point(16, 12)
        Me.ItemInfoGroup.Name = "GroupBox1"
        Me.ItemInfoGroup.Size = New System.Drawing.Size(535, 402)
        Me.ItemInfoGroup.TabIndex = 192
        Me.ItemInfoGroup.TabStop = False
        Me.ItemInfoGroup.Text = "Item information"
        '
        'ItemSuggestionList
        '
        Me.ItemSuggestionList.BackColor = System.Drawing.SystemColors.Info
        Me.ItemSuggestionList.CausesValidation = False
        Me.ItemSuggestionList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemSuggestionList.ItemHeight = 15
        Me.ItemSuggestionList.Location = New System.Drawing.Point(195, 208)
        Me.ItemSuggestionList.Name = "listitems"
        Me.ItemSuggestionList.Size = New System.Drawing.Size(244, 184)
        Me.ItemSuggestionList.TabIndex = 273
        Me.ItemSuggestionList.TabStop = False
        Me.ItemSuggestionList.UseTabStops = False
        Me.ItemSuggestionList.Visible = False
        '
        'ItemPriceCurrencyLabel
        '
        Me.ItemPriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ItemPriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.ItemPriceCurrencyLabel.Location = New System.Drawing.Point(196, 263)
        Me.ItemPriceCurrencyLabel.Name = "lblsign2"
        Me.ItemPriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.ItemPriceCurrencyLabel.TabIndex = 279
        Me.ItemPriceCurrencyLabel.Text = "Rs."
        Me.ItemPriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PriceRequiredMark
        '
        Me.PriceRequiredMark.AutoSize = True
        Me.PriceRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PriceRequiredMark.Location = New System.Drawing.Point(111, 264)
        Me.PriceRequiredMark.Name = "Label14"
        Me.PriceRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PriceRequiredMark.TabIndex = 278
        Me.PriceRequiredMark.Text = "*"
        '
        'PriceErrorIcon
        '
        Me.PriceErrorIcon.Image = ImageResources.IconError24
        Me.PriceErrorIcon.Location = New System.Drawing.Point(445, 262)
        Me.PriceErrorIcon.Name = "ErrorPrice"
        Me.PriceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PriceErrorIcon.TabIndex = 277
        Me.PriceErrorIcon.TabStop = False
        Me.PriceErrorIcon.Visible = False
        '
        'UnitPriceLabel
        '
        Me.UnitPriceLabel.AutoSize = True
        Me.UnitPriceLabel.Location = New System.Drawing.Point(57, 267)
        Me.UnitPriceLabel.Name = "Label15"
        Me.UnitPriceLabel.Size = New System.Drawing.Size(58, 15)
        Me.UnitPriceLabel.TabIndex = 276
        Me.UnitPriceLabel.Text = "Unit Price"
        '
        'UnitPriceTextBox
        '
        Me.UnitPriceTextBox.Location = New System.Drawing.Point(225, 263)
        Me.UnitPriceTextBox.MaxLength = 10
        Me.UnitPriceTextBox.Name = "txtprice"
        Me.UnitPriceTextBox.Size = New System.Drawing.Size(214, 23)
        Me.UnitPriceTextBox.TabIndex = 6
        '
        'AddItemLink
        '
        Me.AddItemLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddItemLink.Location = New System.Drawing.Point(475, 186)
        Me.AddItemLink.Name = "LinkItemAdd"
        Me.AddItemLink.Size = New System.Drawing.Size(56, 20)
        Me.AddItemLink.TabIndex = 274
        Me.AddItemLink.TabStop = True
        Me.AddItemLink.Text = "Add Item"
        Me.AddItemLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ItemNameTextBox
        '
        Me.ItemNameTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemNameTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemNameTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemNameTextBox.Location = New System.Drawing.Point(195, 185)
        Me.ItemNameTextBox.MaxLength = 50
        Me.ItemNameTextBox.Name = "txtitem"
        Me.ItemNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ItemNameTextBox.TabIndex = 4
        '
        'ItemCodeTextBox
        '
        Me.ItemCodeTextBox.Location = New System.Drawing.Point(195, 146)
        Me.ItemCodeTextBox.MaxLength = 50
        Me.ItemCodeTextBox.Name = "txtcode"
        Me.ItemCodeTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ItemCodeTextBox.TabIndex = 3
        '
        'ItemCodeLabel
        '
        Me.ItemCodeLabel.AutoSize = True
        Me.ItemCodeLabel.Location = New System.Drawing.Point(57, 149)
        Me.ItemCodeLabel.Name = "Label12"
        Me.ItemCodeLabel.Size = New System.Drawing.Size(62, 15)
        Me.ItemCodeLabel.TabIndex = 196
        Me.ItemCodeLabel.Text = "Item Code"
        '
        'AdjustmentDatePicker
        '
        Me.AdjustmentDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.AdjustmentDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AdjustmentDatePicker.Location = New System.Drawing.Point(195, 35)
        Me.AdjustmentDatePicker.Name = "dtpdate"
        Me.AdjustmentDatePicker.Size = New System.Drawing.Size(244, 23)
        Me.AdjustmentDatePicker.TabIndex = 0
        '
        'AdjustmentDateLabel
        '
        Me.AdjustmentDateLabel.AutoSize = True
        Me.AdjustmentDateLabel.Location = New System.Drawing.Point(57, 41)
        Me.AdjustmentDateLabel.Name = "Label5"
        Me.AdjustmentDateLabel.Size = New System.Drawing.Size(96, 15)
        Me.AdjustmentDateLabel.TabIndex = 194
        Me.AdjustmentDateLabel.Text = "Adjustment Date"
        '
        'UnitLabel
        '
        Me.UnitLabel.BackColor = System.Drawing.Color.White
        Me.UnitLabel.ForeColor = System.Drawing.Color.DimGray
        Me.UnitLabel.Location = New System.Drawing.Point(327, 228)
        Me.UnitLabel.Name = "lblunit"
        Me.UnitLabel.Size = New System.Drawing.Size(108, 15)
        Me.UnitLabel.TabIndex = 193
        Me.UnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AdjustmentReasonComboBox
        '
        Me.AdjustmentReasonComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.AdjustmentReasonComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AdjustmentReasonComboBox.FormattingEnabled = True
        Me.AdjustmentReasonComboBox.Items.AddRange(New Object() {"Stock Takeoff", "Stock Reconcile", "Stock Verification", "Product Lost", "Product Stolen", "Donation", "Write-Off", "Others"})
        Me.AdjustmentReasonComboBox.Location = New System.Drawing.Point(195, 107)
        Me.AdjustmentReasonComboBox.MaxLength = 50
        Me.AdjustmentReasonComboBox.Name = "cmbreason"
        Me.AdjustmentReasonComboBox.Size = New System.Drawing.Size(244, 23)
        Me.AdjustmentReasonComboBox.TabIndex = 2
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(195, 341)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksTextBox.Size = New System.Drawing.Size(244, 45)
        Me.RemarksTextBox.TabIndex = 8
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(57, 346)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 190
        Me.RemarksLabel.Text = "Remarks"
        '
        'AdjustmentReasonLabel
        '
        Me.AdjustmentReasonLabel.AutoSize = True
        Me.AdjustmentReasonLabel.Location = New System.Drawing.Point(57, 110)
        Me.AdjustmentReasonLabel.Name = "Label2"
        Me.AdjustmentReasonLabel.Size = New System.Drawing.Size(110, 15)
        Me.AdjustmentReasonLabel.TabIndex = 188
        Me.AdjustmentReasonLabel.Text = "Adjustment Reason"
        '
        'CreditRadioButton
        '
        Me.CreditRadioButton.AutoSize = True
        Me.CreditRadioButton.Checked = True
        Me.CreditRadioButton.Location = New System.Drawing.Point(195, 74)
        Me.CreditRadioButton.Name = "rbcredit"
        Me.CreditRadioButton.Size = New System.Drawing.Size(76, 19)
        Me.CreditRadioButton.TabIndex = 1
        Me.CreditRadioButton.TabStop = True
        Me.CreditRadioButton.Text = "Credit (+)"
        Me.CreditRadioButton.UseVisualStyleBackColor = True
        '
        'DebitRadioButton
        '
        Me.DebitRadioButton.AutoSize = True
        Me.DebitRadioButton.Location = New System.Drawing.Point(275, 74)
        Me.DebitRadioButton.Name = "rbdebit"
        Me.DebitRadioButton.Size = New System.Drawing.Size(69, 19)
        Me.DebitRadioButton.TabIndex = 1
        Me.DebitRadioButton.Text = "Debit (-)"
        Me.DebitRadioButton.UseVisualStyleBackColor = True
        '
        'AdjustmentTypeLabel
        '
        Me.AdjustmentTypeLabel.AutoSize = True
        Me.AdjustmentTypeLabel.Location = New System.Drawing.Point(57, 76)
        Me.AdjustmentTypeLabel.Name = "Label1"
        Me.AdjustmentTypeLabel.Size = New System.Drawing.Size(96, 15)
        Me.AdjustmentTypeLabel.TabIndex = 185
        Me.AdjustmentTypeLabel.Text = "Adjustment Type"
        '
        'AmountCurrencyLabel
        '
        Me.AmountCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.AmountCurrencyLabel.Location = New System.Drawing.Point(196, 302)
        Me.AmountCurrencyLabel.Name = "lblsign1"
        Me.AmountCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountCurrencyLabel.TabIndex = 183
        Me.AmountCurrencyLabel.Text = "Rs."
        Me.AmountCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountRequiredMark
        '
        Me.AmountRequiredMark.AutoSize = True
        Me.AmountRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredMark.Location = New System.Drawing.Point(104, 303)
        Me.AmountRequiredMark.Name = "Label19"
        Me.AmountRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredMark.TabIndex = 144
        Me.AmountRequiredMark.Text = "*"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(445, 301)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 136
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError24
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(445, 223)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError24
        Me.ProductErrorIcon.Location = New System.Drawing.Point(445, 184)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'ProductRequiredMark
        '
        Me.ProductRequiredMark.AutoSize = True
        Me.ProductRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ProductRequiredMark.Location = New System.Drawing.Point(119, 185)
        Me.ProductRequiredMark.Name = "Label10"
        Me.ProductRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ProductRequiredMark.TabIndex = 131
        Me.ProductRequiredMark.Text = "*"
        '
        'QuantityRequiredMark
        '
        Me.QuantityRequiredMark.AutoSize = True
        Me.QuantityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredMark.Location = New System.Drawing.Point(106, 223)
        Me.QuantityRequiredMark.Name = "Label11"
        Me.QuantityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QuantityRequiredMark.TabIndex = 132
        Me.QuantityRequiredMark.Text = "*"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(57, 306)
        Me.AmountLabel.Name = "Label9"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 49
        Me.AmountLabel.Text = "Amount"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(225, 302)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 7
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(57, 188)
        Me.ItemNameLabel.Name = "Label7"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(195, 224)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(244, 23)
        Me.QuantityTextBox.TabIndex = 5
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(57, 227)
        Me.QuantityLabel.Name = "Label6"
        Me.QuantityLabel.Size = New System.Drawing.Size(53, 15)
        Me.QuantityLabel.TabIndex = 12
        Me.QuantityLabel.Text = "Quantity"
        '
        'SaveButtonsGroup
        '
        Me.SaveButtonsGroup.Controls.Add(Me.SaveNewButton)
        Me.SaveButtonsGroup.Controls.Add(Me.SaveButton)
        Me.SaveButtonsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveButtonsGroup.Location = New System.Drawing.Point(310, 420)
        Me.SaveButtonsGroup.Name = "GroupBox7"
        Me.SaveButtonsGroup.Size = New System.Drawing.Size(241, 60)
        Me.SaveButtonsGroup.TabIndex = 193
        Me.SaveButtonsGroup.TabStop = False
        '
        'SaveNewButton
        '
        Me.SaveNewButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveNewButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveNewButton.FlatAppearance.BorderSize = 0
        Me.SaveNewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveNewButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveNewButton.ForeColor = System.Drawing.Color.White
        Me.SaveNewButton.Image = ImageResources.IconSave24
        Me.SaveNewButton.Location = New System.Drawing.Point(103, 16)
        Me.SaveNewButton.Name = "btnsavenew"
        Me.SaveNewButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveNewButton.TabIndex = 40
        Me.SaveNewButton.Text = "  Save N New"
        Me.SaveNewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveNewButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveNewButton.UseVisualStyleBackColor = False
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
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(8, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 7
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ProductNameComboBox
        '
        Me.ProductNameComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductNameComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductNameComboBox.FormattingEnabled = True
        Me.ProductNameComboBox.Location = New System.Drawing.Point(51, 420)
        Me.ProductNameComboBox.MaxLength = 50
        Me.ProductNameComboBox.Name = "cmbproductname"
        Me.ProductNameComboBox.Size = New System.Drawing.Size(244, 21)
        Me.ProductNameComboBox.TabIndex = 4
        Me.ProductNameComboBox.Visible = False
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.ItemInfoTab)
        Me.MainTabControl.Controls.Add(Me.SerialsTab)
        Me.MainTabControl.Location = New System.Drawing.Point(11, 12)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(575, 512)
        Me.MainTabControl.TabIndex = 195
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(108, 26)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'StockAdjustmentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(596, 536)
        Me.Controls.Add(Me.MainTabControl)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstockadjustment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Stock Adjustment"
        Me.SerialsTab.ResumeLayout(False)
        Me.ExistingSerialsGroup.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        Me.AddSerialGroup.ResumeLayout(False)
        Me.AddSerialGroup.PerformLayout()
        CType(Me.CatalogImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialNoErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemInfoTab.ResumeLayout(False)
        Me.BalancePanel.ResumeLayout(False)
        Me.BalancePanel.PerformLayout()
        Me.ItemInfoGroup.ResumeLayout(False)
        Me.ItemInfoGroup.PerformLayout()
        CType(Me.PriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveButtonsGroup.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SerialNoLabel As Label
    Friend WithEvents SerialsTab As TabPage
    Friend WithEvents ExistingSerialsGroup As GroupBox
    Friend WithEvents SerialsGrid As DataGridView
    Friend WithEvents SaveGroup As GroupBox
    Friend WithEvents SerialSaveButton As Button
    Friend WithEvents AddSerialGroup As GroupBox
    Friend WithEvents SerialNoErrorIcon As PictureBox
    Friend WithEvents SerialNoTextBox As TextBox
    Friend WithEvents ItemInfoTab As TabPage
    Friend WithEvents ItemInfoGroup As GroupBox
    Friend WithEvents AmountCurrencyLabel As Label
    Friend WithEvents AmountRequiredMark As Label
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents QuantityErrorIcon As PictureBox
    Friend WithEvents ProductErrorIcon As PictureBox
    Friend WithEvents ProductRequiredMark As Label
    Friend WithEvents QuantityRequiredMark As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents ItemNameLabel As Label
    Friend WithEvents QuantityTextBox As TextBox
    Friend WithEvents QuantityLabel As Label
    Friend WithEvents ProductNameComboBox As ComboBox
    Friend WithEvents SaveButtonsGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents MainTabControl As TabControl
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents AdjustmentReasonLabel As Label
    Friend WithEvents CreditRadioButton As RadioButton
    Friend WithEvents DebitRadioButton As RadioButton
    Friend WithEvents AdjustmentTypeLabel As Label
    Friend WithEvents AdjustmentReasonComboBox As ComboBox
    Friend WithEvents BalancePanel As Panel
    Friend WithEvents BalanceLabel As Label
    Friend WithEvents UnitLabel As Label
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents SerialRequiredMark As Label
    Friend WithEvents AdjustmentDateLabel As Label
    Friend WithEvents AdjustmentDatePicker As DateTimePicker
    Friend WithEvents MinSalePriceCurrencyLabel As Label
    Friend WithEvents MinSalePriceTextBox As TextBox
    Friend WithEvents MinSalePriceLabel As Label
    Friend WithEvents SalePriceCurrencyLabel As Label
    Friend WithEvents SalePriceTextBox As TextBox
    Friend WithEvents SalePriceLabel As Label
    Friend WithEvents MrpCurrencyLabel As Label
    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents MrpLabel As Label
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents ItemCodeTextBox As TextBox
    Friend WithEvents ItemCodeLabel As Label
    Friend WithEvents TooltipHelper As ToolTip
    Friend WithEvents CatalogImage As PictureBox
    Friend WithEvents ExpiryButton As Button
    Friend WithEvents SerialNoFocusLabel As Label
    Friend WithEvents ItemSuggestionList As ListBox
    Friend WithEvents ItemNameTextBox As TextBox
    Friend WithEvents AddItemLink As LinkLabel
    Friend WithEvents Imei1TextBox As TextBox
    Friend WithEvents Imei1Label As Label
    Friend WithEvents Imei2TextBox As TextBox
    Friend WithEvents Imei2Label As Label
    Friend WithEvents SequenceColumn As DataGridViewTextBoxColumn
    Friend WithEvents SerialNumberColumn As DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents MinSalePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As DataGridViewTextBoxColumn
    Friend WithEvents ItemPriceCurrencyLabel As Label
    Friend WithEvents PriceRequiredMark As Label
    Friend WithEvents PriceErrorIcon As PictureBox
    Friend WithEvents UnitPriceLabel As Label
    Friend WithEvents UnitPriceTextBox As TextBox
    Friend WithEvents SaveNewButton As Button
End Class
