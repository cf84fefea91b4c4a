<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemVariantForm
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
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemVariantForm))
        Me.ItemDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.GstErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ProductTypeLabel = New System.Windows.Forms.Label()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.GstRateTextBox = New System.Windows.Forms.TextBox()
        Me.GstRateAsterisk = New System.Windows.Forms.Label()
        Me.HsnTextBox = New System.Windows.Forms.TextBox()
        Me.HsnLabel = New System.Windows.Forms.Label()
        Me.GstRateLabel = New System.Windows.Forms.Label()
        Me.GroupAsterisk = New System.Windows.Forms.Label()
        Me.GroupErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductAsterisk = New System.Windows.Forms.Label()
        Me.BrandComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupComboBox = New System.Windows.Forms.ComboBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.BrandErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ItemNameAsterisk = New System.Windows.Forms.Label()
        Me.ItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.VariantsGroup = New System.Windows.Forms.GroupBox()
        Me.PercentSignLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceSign = New System.Windows.Forms.Label()
        Me.MinSalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.MinSalePriceLabel = New System.Windows.Forms.Label()
        Me.DiscountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.MrpSignLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceSign = New System.Windows.Forms.Label()
        Me.PurchaseErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceAsterisk = New System.Windows.Forms.Label()
        Me.PurchasePriceTextBox = New System.Windows.Forms.TextBox()
        Me.PurchasePriceLabel = New System.Windows.Forms.Label()
        Me.OpeningQtyTextBox = New System.Windows.Forms.TextBox()
        Me.OpeningQtyLabel = New System.Windows.Forms.Label()
        Me.ReorderLimitTextBox = New System.Windows.Forms.TextBox()
        Me.ReorderLimitLabel = New System.Windows.Forms.Label()
        Me.SizeComboBox = New System.Windows.Forms.ComboBox()
        Me.DesignTextBox = New System.Windows.Forms.TextBox()
        Me.ColorComboBox = New System.Windows.Forms.ComboBox()
        Me.SalePriceSign = New System.Windows.Forms.Label()
        Me.SizeLabel = New System.Windows.Forms.Label()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceAsterisk = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.VariantsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DesignNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColorColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReorderLimitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpeningQtyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.DesignNoLabel = New System.Windows.Forms.Label()
        Me.ColorLabel = New System.Windows.Forms.Label()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.ProcessButton = New System.Windows.Forms.Button()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemDetailsGroup.SuspendLayout()
        CType(Me.GstErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrandErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VariantsGroup.SuspendLayout()
        CType(Me.PurchaseErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VariantsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemDetailsGroup
        '
        Me.ItemDetailsGroup.Controls.Add(Me.GstErrorIcon)
        Me.ItemDetailsGroup.Controls.Add(Me.ProductTypeComboBox)
        Me.ItemDetailsGroup.Controls.Add(Me.ProductTypeLabel)
        Me.ItemDetailsGroup.Controls.Add(Me.PercentLabel)
        Me.ItemDetailsGroup.Controls.Add(Me.GstRateTextBox)
        Me.ItemDetailsGroup.Controls.Add(Me.GstRateAsterisk)
        Me.ItemDetailsGroup.Controls.Add(Me.HsnTextBox)
        Me.ItemDetailsGroup.Controls.Add(Me.HsnLabel)
        Me.ItemDetailsGroup.Controls.Add(Me.GstRateLabel)
        Me.ItemDetailsGroup.Controls.Add(Me.GroupAsterisk)
        Me.ItemDetailsGroup.Controls.Add(Me.GroupErrorIcon)
        Me.ItemDetailsGroup.Controls.Add(Me.ProductAsterisk)
        Me.ItemDetailsGroup.Controls.Add(Me.BrandComboBox)
        Me.ItemDetailsGroup.Controls.Add(Me.GroupComboBox)
        Me.ItemDetailsGroup.Controls.Add(Me.ProductErrorIcon)
        Me.ItemDetailsGroup.Controls.Add(Me.BrandErrorIcon)
        Me.ItemDetailsGroup.Controls.Add(Me.ItemNameAsterisk)
        Me.ItemDetailsGroup.Controls.Add(Me.ItemNameTextBox)
        Me.ItemDetailsGroup.Controls.Add(Me.GroupLabel)
        Me.ItemDetailsGroup.Controls.Add(Me.ItemNameLabel)
        Me.ItemDetailsGroup.Controls.Add(Me.BrandLabel)
        Me.ItemDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemDetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.ItemDetailsGroup.Name = "GroupBox1"
        Me.ItemDetailsGroup.Size = New System.Drawing.Size(1002, 129)
        Me.ItemDetailsGroup.TabIndex = 153
        Me.ItemDetailsGroup.TabStop = False
        Me.ItemDetailsGroup.Text = "Item Details"
        '
        'GstErrorIcon
        '
        Me.GstErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.GstErrorIcon.Location = New System.Drawing.Point(934, 91)
        Me.GstErrorIcon.Name = "ErrorGST"
        Me.GstErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.GstErrorIcon.TabIndex = 159
        Me.GstErrorIcon.TabStop = False
        Me.GstErrorIcon.Visible = False
        '
        'ProductTypeComboBox
        '
        Me.ProductTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductTypeComboBox.FormattingEnabled = True
        Me.ProductTypeComboBox.Items.AddRange(New Object() {"General", "Apparel", "Footwear"})
        Me.ProductTypeComboBox.Location = New System.Drawing.Point(683, 43)
        Me.ProductTypeComboBox.MaxLength = 50
        Me.ProductTypeComboBox.Name = "cmbproducttype"
        Me.ProductTypeComboBox.Size = New System.Drawing.Size(245, 23)
        Me.ProductTypeComboBox.TabIndex = 2
        '
        'ProductTypeLabel
        '
        Me.ProductTypeLabel.AutoSize = True
        Me.ProductTypeLabel.Location = New System.Drawing.Point(680, 25)
        Me.ProductTypeLabel.Name = "Label40"
        Me.ProductTypeLabel.Size = New System.Drawing.Size(76, 15)
        Me.ProductTypeLabel.TabIndex = 158
        Me.ProductTypeLabel.Text = "Product Type"
        '
        'PercentLabel
        '
        Me.PercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentLabel.ForeColor = System.Drawing.Color.White
        Me.PercentLabel.Location = New System.Drawing.Point(898, 92)
        Me.PercentLabel.Name = "Label24"
        Me.PercentLabel.Size = New System.Drawing.Size(30, 23)
        Me.PercentLabel.TabIndex = 156
        Me.PercentLabel.Text = "%"
        Me.PercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GstRateTextBox
        '
        Me.GstRateTextBox.Location = New System.Drawing.Point(685, 92)
        Me.GstRateTextBox.MaxLength = 5
        Me.GstRateTextBox.Name = "txtigstrate"
        Me.GstRateTextBox.Size = New System.Drawing.Size(214, 23)
        Me.GstRateTextBox.TabIndex = 5
        '
        'GstRateAsterisk
        '
        Me.GstRateAsterisk.AutoSize = True
        Me.GstRateAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstRateAsterisk.ForeColor = System.Drawing.Color.Red
        Me.GstRateAsterisk.Location = New System.Drawing.Point(739, 71)
        Me.GstRateAsterisk.Name = "Label21"
        Me.GstRateAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.GstRateAsterisk.TabIndex = 154
        Me.GstRateAsterisk.Text = "*"
        '
        'HsnTextBox
        '
        Me.HsnTextBox.Location = New System.Drawing.Point(358, 92)
        Me.HsnTextBox.MaxLength = 8
        Me.HsnTextBox.Name = "txthsn"
        Me.HsnTextBox.Size = New System.Drawing.Size(244, 23)
        Me.HsnTextBox.TabIndex = 4
        '
        'HsnLabel
        '
        Me.HsnLabel.AutoSize = True
        Me.HsnLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HsnLabel.Location = New System.Drawing.Point(355, 74)
        Me.HsnLabel.Name = "Label14"
        Me.HsnLabel.Size = New System.Drawing.Size(95, 15)
        Me.HsnLabel.TabIndex = 153
        Me.HsnLabel.Text = "HSN / SAC Code"
        '
        'GstRateLabel
        '
        Me.GstRateLabel.AutoSize = True
        Me.GstRateLabel.Location = New System.Drawing.Point(682, 74)
        Me.GstRateLabel.Name = "Label17"
        Me.GstRateLabel.Size = New System.Drawing.Size(58, 15)
        Me.GstRateLabel.TabIndex = 151
        Me.GstRateLabel.Text = "GST Rates"
        '
        'GroupAsterisk
        '
        Me.GroupAsterisk.AutoSize = True
        Me.GroupAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupAsterisk.ForeColor = System.Drawing.Color.Red
        Me.GroupAsterisk.Location = New System.Drawing.Point(389, 22)
        Me.GroupAsterisk.Name = "Label22"
        Me.GroupAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.GroupAsterisk.TabIndex = 147
        Me.GroupAsterisk.Text = "*"
        '
        'GroupErrorIcon
        '
        Me.GroupErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.GroupErrorIcon.Location = New System.Drawing.Point(273, 42)
        Me.GroupErrorIcon.Name = "ErrorGroup"
        Me.GroupErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.GroupErrorIcon.TabIndex = 146
        Me.GroupErrorIcon.TabStop = False
        Me.GroupErrorIcon.Visible = False
        '
        'ProductAsterisk
        '
        Me.ProductAsterisk.AutoSize = True
        Me.ProductAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductAsterisk.ForeColor = System.Drawing.Color.Red
        Me.ProductAsterisk.Location = New System.Drawing.Point(84, 71)
        Me.ProductAsterisk.Name = "Label16"
        Me.ProductAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.ProductAsterisk.TabIndex = 145
        Me.ProductAsterisk.Text = "*"
        '
        'BrandComboBox
        '
        Me.BrandComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandComboBox.FormattingEnabled = True
        Me.BrandComboBox.Location = New System.Drawing.Point(358, 43)
        Me.BrandComboBox.MaxLength = 50
        Me.BrandComboBox.Name = "cmbbrand"
        Me.BrandComboBox.Size = New System.Drawing.Size(244, 23)
        Me.BrandComboBox.TabIndex = 1
        '
        'GroupComboBox
        '
        Me.GroupComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupComboBox.FormattingEnabled = True
        Me.GroupComboBox.Location = New System.Drawing.Point(24, 43)
        Me.GroupComboBox.MaxLength = 50
        Me.GroupComboBox.Name = "cmbgroup"
        Me.GroupComboBox.Size = New System.Drawing.Size(244, 23)
        Me.GroupComboBox.TabIndex = 0
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ProductErrorIcon.Location = New System.Drawing.Point(273, 91)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'BrandErrorIcon
        '
        Me.BrandErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.BrandErrorIcon.Location = New System.Drawing.Point(608, 42)
        Me.BrandErrorIcon.Name = "ErrorBrand"
        Me.BrandErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.BrandErrorIcon.TabIndex = 132
        Me.BrandErrorIcon.TabStop = False
        Me.BrandErrorIcon.Visible = False
        '
        'ItemNameAsterisk
        '
        Me.ItemNameAsterisk.AutoSize = True
        Me.ItemNameAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNameAsterisk.ForeColor = System.Drawing.Color.Red
        Me.ItemNameAsterisk.Location = New System.Drawing.Point(57, 23)
        Me.ItemNameAsterisk.Name = "Label6"
        Me.ItemNameAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.ItemNameAsterisk.TabIndex = 127
        Me.ItemNameAsterisk.Text = "*"
        '
        'ItemNameTextBox
        '
        Me.ItemNameTextBox.Location = New System.Drawing.Point(24, 92)
        Me.ItemNameTextBox.MaxLength = 50
        Me.ItemNameTextBox.Name = "txtprodname"
        Me.ItemNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ItemNameTextBox.TabIndex = 3
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(21, 25)
        Me.GroupLabel.Name = "Label15"
        Me.GroupLabel.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel.TabIndex = 18
        Me.GroupLabel.Text = "Group"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(21, 74)
        Me.ItemNameLabel.Name = "Label4"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 4
        Me.ItemNameLabel.Text = "Item Name"
        '
        'BrandLabel
        '
        Me.BrandLabel.AutoSize = True
        Me.BrandLabel.Location = New System.Drawing.Point(355, 25)
        Me.BrandLabel.Name = "Label1"
        Me.BrandLabel.Size = New System.Drawing.Size(38, 15)
        Me.BrandLabel.TabIndex = 0
        Me.BrandLabel.Text = "Brand"
        '
        'VariantsGroup
        '
        Me.VariantsGroup.Controls.Add(Me.PercentSignLabel)
        Me.VariantsGroup.Controls.Add(Me.MinSalePriceSign)
        Me.VariantsGroup.Controls.Add(Me.MinSalePriceTextBox)
        Me.VariantsGroup.Controls.Add(Me.MinSalePriceLabel)
        Me.VariantsGroup.Controls.Add(Me.DiscountTextBox)
        Me.VariantsGroup.Controls.Add(Me.DiscountLabel)
        Me.VariantsGroup.Controls.Add(Me.MrpSignLabel)
        Me.VariantsGroup.Controls.Add(Me.MrpTextBox)
        Me.VariantsGroup.Controls.Add(Me.MrpLabel)
        Me.VariantsGroup.Controls.Add(Me.PurchasePriceSign)
        Me.VariantsGroup.Controls.Add(Me.PurchaseErrorIcon)
        Me.VariantsGroup.Controls.Add(Me.PurchasePriceAsterisk)
        Me.VariantsGroup.Controls.Add(Me.PurchasePriceTextBox)
        Me.VariantsGroup.Controls.Add(Me.PurchasePriceLabel)
        Me.VariantsGroup.Controls.Add(Me.OpeningQtyTextBox)
        Me.VariantsGroup.Controls.Add(Me.OpeningQtyLabel)
        Me.VariantsGroup.Controls.Add(Me.ReorderLimitTextBox)
        Me.VariantsGroup.Controls.Add(Me.ReorderLimitLabel)
        Me.VariantsGroup.Controls.Add(Me.SizeComboBox)
        Me.VariantsGroup.Controls.Add(Me.DesignTextBox)
        Me.VariantsGroup.Controls.Add(Me.ColorComboBox)
        Me.VariantsGroup.Controls.Add(Me.SalePriceSign)
        Me.VariantsGroup.Controls.Add(Me.SizeLabel)
        Me.VariantsGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.VariantsGroup.Controls.Add(Me.SalePriceAsterisk)
        Me.VariantsGroup.Controls.Add(Me.AddButton)
        Me.VariantsGroup.Controls.Add(Me.VariantsGrid)
        Me.VariantsGroup.Controls.Add(Me.SalePriceTextBox)
        Me.VariantsGroup.Controls.Add(Me.SalePriceLabel)
        Me.VariantsGroup.Controls.Add(Me.DesignNoLabel)
        Me.VariantsGroup.Controls.Add(Me.ColorLabel)
        Me.VariantsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.VariantsGroup.Location = New System.Drawing.Point(12, 147)
        Me.VariantsGroup.Name = "GroupBox2"
        Me.VariantsGroup.Size = New System.Drawing.Size(1002, 336)
        Me.VariantsGroup.TabIndex = 6
        Me.VariantsGroup.TabStop = False
        Me.VariantsGroup.Text = "Variants"
        '
        'PercentSignLabel
        '
        Me.PercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.PercentSignLabel.Location = New System.Drawing.Point(925, 37)
        Me.PercentSignLabel.Name = "Label11"
        Me.PercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.PercentSignLabel.TabIndex = 304
        Me.PercentSignLabel.Text = "%"
        Me.PercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSalePriceSign
        '
        Me.MinSalePriceSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MinSalePriceSign.ForeColor = System.Drawing.Color.White
        Me.MinSalePriceSign.Location = New System.Drawing.Point(597, 37)
        Me.MinSalePriceSign.Name = "lblsign4"
        Me.MinSalePriceSign.Size = New System.Drawing.Size(30, 23)
        Me.MinSalePriceSign.TabIndex = 303
        Me.MinSalePriceSign.Text = "Rs."
        Me.MinSalePriceSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSalePriceTextBox
        '
        Me.MinSalePriceTextBox.Location = New System.Drawing.Point(626, 37)
        Me.MinSalePriceTextBox.MaxLength = 10
        Me.MinSalePriceTextBox.Name = "txtminsaleprice"
        Me.MinSalePriceTextBox.Size = New System.Drawing.Size(70, 23)
        Me.MinSalePriceTextBox.TabIndex = 13
        '
        'MinSalePriceLabel
        '
        Me.MinSalePriceLabel.AutoSize = True
        Me.MinSalePriceLabel.Location = New System.Drawing.Point(593, 19)
        Me.MinSalePriceLabel.Name = "Label25"
        Me.MinSalePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.MinSalePriceLabel.TabIndex = 302
        Me.MinSalePriceLabel.Text = "Min. Sale Price"
        '
        'DiscountTextBox
        '
        Me.DiscountTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.DiscountTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.DiscountTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountTextBox.Location = New System.Drawing.Point(874, 37)
        Me.DiscountTextBox.MaxLength = 5
        Me.DiscountTextBox.Name = "txtdiscount"
        Me.DiscountTextBox.Size = New System.Drawing.Size(80, 23)
        Me.DiscountTextBox.TabIndex = 16
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Location = New System.Drawing.Point(871, 19)
        Me.DiscountLabel.Name = "Label9"
        Me.DiscountLabel.Size = New System.Drawing.Size(32, 15)
        Me.DiscountLabel.TabIndex = 300
        Me.DiscountLabel.Text = "Disc."
        '
        'MrpSignLabel
        '
        Me.MrpSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpSignLabel.ForeColor = System.Drawing.Color.White
        Me.MrpSignLabel.Location = New System.Drawing.Point(492, 37)
        Me.MrpSignLabel.Name = "lblsign3"
        Me.MrpSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpSignLabel.TabIndex = 298
        Me.MrpSignLabel.Text = "Rs."
        Me.MrpSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(521, 37)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(70, 23)
        Me.MrpTextBox.TabIndex = 12
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Location = New System.Drawing.Point(488, 19)
        Me.MrpLabel.Name = "Label23"
        Me.MrpLabel.Size = New System.Drawing.Size(41, 15)
        Me.MrpLabel.TabIndex = 297
        Me.MrpLabel.Text = "M.R.P."
        '
        'PurchasePriceSign
        '
        Me.PurchasePriceSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PurchasePriceSign.ForeColor = System.Drawing.Color.White
        Me.PurchasePriceSign.Location = New System.Drawing.Point(277, 37)
        Me.PurchasePriceSign.Name = "lblsign2"
        Me.PurchasePriceSign.Size = New System.Drawing.Size(30, 23)
        Me.PurchasePriceSign.TabIndex = 295
        Me.PurchasePriceSign.Text = "Rs."
        Me.PurchasePriceSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PurchaseErrorIcon
        '
        Me.PurchaseErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.PurchaseErrorIcon.Location = New System.Drawing.Point(365, 19)
        Me.PurchaseErrorIcon.Name = "ErrorPurchase"
        Me.PurchaseErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchaseErrorIcon.TabIndex = 294
        Me.PurchaseErrorIcon.TabStop = False
        Me.PurchaseErrorIcon.Visible = False
        '
        'PurchasePriceAsterisk
        '
        Me.PurchasePriceAsterisk.AutoSize = True
        Me.PurchasePriceAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchasePriceAsterisk.ForeColor = System.Drawing.Color.Red
        Me.PurchasePriceAsterisk.Location = New System.Drawing.Point(354, 16)
        Me.PurchasePriceAsterisk.Name = "Label13"
        Me.PurchasePriceAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.PurchasePriceAsterisk.TabIndex = 293
        Me.PurchasePriceAsterisk.Text = "*"
        '
        'PurchasePriceTextBox
        '
        Me.PurchasePriceTextBox.Location = New System.Drawing.Point(306, 37)
        Me.PurchasePriceTextBox.MaxLength = 10
        Me.PurchasePriceTextBox.Name = "txtpurchaseprice"
        Me.PurchasePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceTextBox.TabIndex = 10
        '
        'PurchasePriceLabel
        '
        Me.PurchasePriceLabel.AutoSize = True
        Me.PurchasePriceLabel.Location = New System.Drawing.Point(273, 19)
        Me.PurchasePriceLabel.Name = "Label18"
        Me.PurchasePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.PurchasePriceLabel.TabIndex = 292
        Me.PurchasePriceLabel.Text = "Purchase Price"
        '
        'OpeningQtyTextBox
        '
        Me.OpeningQtyTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.OpeningQtyTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.OpeningQtyTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OpeningQtyTextBox.Location = New System.Drawing.Point(788, 37)
        Me.OpeningQtyTextBox.MaxLength = 10
        Me.OpeningQtyTextBox.Name = "txtopeningqty"
        Me.OpeningQtyTextBox.Size = New System.Drawing.Size(80, 23)
        Me.OpeningQtyTextBox.TabIndex = 15
        '
        'OpeningQtyLabel
        '
        Me.OpeningQtyLabel.AutoSize = True
        Me.OpeningQtyLabel.Location = New System.Drawing.Point(785, 19)
        Me.OpeningQtyLabel.Name = "Label10"
        Me.OpeningQtyLabel.Size = New System.Drawing.Size(78, 15)
        Me.OpeningQtyLabel.TabIndex = 290
        Me.OpeningQtyLabel.Text = "Opening Qty."
        '
        'ReorderLimitTextBox
        '
        Me.ReorderLimitTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReorderLimitTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ReorderLimitTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReorderLimitTextBox.Location = New System.Drawing.Point(702, 37)
        Me.ReorderLimitTextBox.MaxLength = 5
        Me.ReorderLimitTextBox.Name = "txtreorderlimit"
        Me.ReorderLimitTextBox.Size = New System.Drawing.Size(80, 23)
        Me.ReorderLimitTextBox.TabIndex = 14
        '
        'ReorderLimitLabel
        '
        Me.ReorderLimitLabel.AutoSize = True
        Me.ReorderLimitLabel.Location = New System.Drawing.Point(699, 19)
        Me.ReorderLimitLabel.Name = "Label5"
        Me.ReorderLimitLabel.Size = New System.Drawing.Size(78, 15)
        Me.ReorderLimitLabel.TabIndex = 288
        Me.ReorderLimitLabel.Text = "Reorder Limit"
        '
        'SizeComboBox
        '
        Me.SizeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SizeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SizeComboBox.FormattingEnabled = True
        Me.SizeComboBox.Location = New System.Drawing.Point(196, 37)
        Me.SizeComboBox.MaxLength = 10
        Me.SizeComboBox.Name = "cmbsize"
        Me.SizeComboBox.Size = New System.Drawing.Size(75, 23)
        Me.SizeComboBox.TabIndex = 9
        '
        'DesignTextBox
        '
        Me.DesignTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.DesignTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.DesignTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DesignTextBox.Location = New System.Drawing.Point(6, 37)
        Me.DesignTextBox.MaxLength = 25
        Me.DesignTextBox.Name = "txtdesign"
        Me.DesignTextBox.Size = New System.Drawing.Size(75, 23)
        Me.DesignTextBox.TabIndex = 7
        '
        'ColorComboBox
        '
        Me.ColorComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ColorComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ColorComboBox.FormattingEnabled = True
        Me.ColorComboBox.Location = New System.Drawing.Point(87, 37)
        Me.ColorComboBox.MaxLength = 10
        Me.ColorComboBox.Name = "cmbcolor"
        Me.ColorComboBox.Size = New System.Drawing.Size(103, 23)
        Me.ColorComboBox.TabIndex = 8
        '
        'SalePriceSign
        '
        Me.SalePriceSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceSign.ForeColor = System.Drawing.Color.White
        Me.SalePriceSign.Location = New System.Drawing.Point(387, 37)
        Me.SalePriceSign.Name = "lblsign1"
        Me.SalePriceSign.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceSign.TabIndex = 183
        Me.SalePriceSign.Text = "Rs."
        Me.SalePriceSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SizeLabel
        '
        Me.SizeLabel.AutoSize = True
        Me.SizeLabel.Location = New System.Drawing.Point(193, 19)
        Me.SizeLabel.Name = "Label2"
        Me.SizeLabel.Size = New System.Drawing.Size(27, 15)
        Me.SizeLabel.TabIndex = 139
        Me.SizeLabel.Text = "Size"
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(470, 18)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 136
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'SalePriceAsterisk
        '
        Me.SalePriceAsterisk.AutoSize = True
        Me.SalePriceAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceAsterisk.ForeColor = System.Drawing.Color.Red
        Me.SalePriceAsterisk.Location = New System.Drawing.Point(439, 16)
        Me.SalePriceAsterisk.Name = "Label12"
        Me.SalePriceAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceAsterisk.TabIndex = 133
        Me.SalePriceAsterisk.Text = "*"
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = CType(ImageResources.IconAddNew35, System.Drawing.Image)
        Me.AddButton.Location = New System.Drawing.Point(961, 30)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 17
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'VariantsGrid
        '
        Me.VariantsGrid.AllowUserToAddRows = False
        Me.VariantsGrid.AllowUserToDeleteRows = False
        Me.VariantsGrid.AllowUserToResizeColumns = False
        Me.VariantsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.VariantsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.VariantsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.VariantsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.VariantsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.VariantsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VariantsGrid.CausesValidation = False
        Me.VariantsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle26.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.VariantsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.VariantsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VariantsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DesignNoColumn, Me.ColorColumn, Me.SizeColumn, Me.PurchasePriceColumn, Me.SalePriceColumn, Me.MrpColumn, Me.MinSalePriceColumn, Me.ReorderLimitColumn, Me.OpeningQtyColumn, Me.DiscountColumn})
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VariantsGrid.DefaultCellStyle = DataGridViewCellStyle27
        Me.VariantsGrid.EnableHeadersVisualStyles = False
        Me.VariantsGrid.Location = New System.Drawing.Point(6, 70)
        Me.VariantsGrid.MultiSelect = False
        Me.VariantsGrid.Name = "DataGridView1"
        Me.VariantsGrid.ReadOnly = True
        Me.VariantsGrid.RowHeadersVisible = False
        Me.VariantsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.VariantsGrid.ShowCellErrors = False
        Me.VariantsGrid.ShowCellToolTips = False
        Me.VariantsGrid.ShowEditingIcon = False
        Me.VariantsGrid.ShowRowErrors = False
        Me.VariantsGrid.Size = New System.Drawing.Size(990, 260)
        Me.VariantsGrid.TabIndex = 13
        Me.VariantsGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 75
        '
        'DesignNoColumn
        '
        Me.DesignNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DesignNoColumn.DataPropertyName = "DesignNo"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DesignNoColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.DesignNoColumn.HeaderText = "Design No."
        Me.DesignNoColumn.Name = "DesignNo"
        Me.DesignNoColumn.ReadOnly = True
        Me.DesignNoColumn.Width = 104
        '
        'ColorColumn
        '
        Me.ColorColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColorColumn.DataPropertyName = "Color"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ColorColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.ColorColumn.HeaderText = "Color"
        Me.ColorColumn.Name = "Color"
        Me.ColorColumn.ReadOnly = True
        '
        'SizeColumn
        '
        Me.SizeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SizeColumn.DataPropertyName = "Size"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SizeColumn.DefaultCellStyle = DataGridViewCellStyle30
        Me.SizeColumn.HeaderText = "Size"
        Me.SizeColumn.Name = "Size"
        Me.SizeColumn.ReadOnly = True
        Me.SizeColumn.Width = 80
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "PurchasePrice"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle31
        Me.PurchasePriceColumn.HeaderText = "Purchase Price"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.Width = 90
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle32
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePrice"
        Me.SalePriceColumn.ReadOnly = True
        Me.SalePriceColumn.Width = 90
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle33
        Me.MrpColumn.HeaderText = "M.R.P."
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = True
        Me.MrpColumn.Width = 90
        '
        'MinSalePriceColumn
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "MinSalePrice"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MinSalePriceColumn.DefaultCellStyle = DataGridViewCellStyle34
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePrice"
        Me.MinSalePriceColumn.ReadOnly = True
        Me.MinSalePriceColumn.Width = 90
        '
        'ReorderLimitColumn
        '
        Me.ReorderLimitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReorderLimitColumn.DataPropertyName = "ReorderLimit"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ReorderLimitColumn.DefaultCellStyle = DataGridViewCellStyle35
        Me.ReorderLimitColumn.HeaderText = "Reorder Limit"
        Me.ReorderLimitColumn.Name = "ReorderLimit"
        Me.ReorderLimitColumn.ReadOnly = True
        Me.ReorderLimitColumn.Width = 90
        '
        'OpeningQtyColumn
        '
        Me.OpeningQtyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OpeningQtyColumn.DataPropertyName = "OpeningQty"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OpeningQtyColumn.DefaultCellStyle = DataGridViewCellStyle36
        Me.OpeningQtyColumn.HeaderText = "Opening Qty."
        Me.OpeningQtyColumn.Name = "OpeningQty"
        Me.OpeningQtyColumn.ReadOnly = True
        Me.OpeningQtyColumn.Width = 90
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "Discount"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle37.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle37
        Me.DiscountColumn.HeaderText = "Discount"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.Width = 90
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(416, 37)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(70, 23)
        Me.SalePriceTextBox.TabIndex = 11
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Location = New System.Drawing.Point(383, 19)
        Me.SalePriceLabel.Name = "Label8"
        Me.SalePriceLabel.Size = New System.Drawing.Size(57, 15)
        Me.SalePriceLabel.TabIndex = 47
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'DesignNoLabel
        '
        Me.DesignNoLabel.AutoSize = True
        Me.DesignNoLabel.Location = New System.Drawing.Point(3, 19)
        Me.DesignNoLabel.Name = "Label7"
        Me.DesignNoLabel.Size = New System.Drawing.Size(65, 15)
        Me.DesignNoLabel.TabIndex = 10
        Me.DesignNoLabel.Text = "Design No."
        '
        'ColorLabel
        '
        Me.ColorLabel.AutoSize = True
        Me.ColorLabel.Location = New System.Drawing.Point(84, 19)
        Me.ColorLabel.Name = "Label3"
        Me.ColorLabel.Size = New System.Drawing.Size(36, 15)
        Me.ColorLabel.TabIndex = 12
        Me.ColorLabel.Text = "Color"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.ProcessButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(850, 489)
        Me.SaveGroup.Name = "GroupBox7"
        Me.SaveGroup.Size = New System.Drawing.Size(164, 60)
        Me.SaveGroup.TabIndex = 18
        Me.SaveGroup.TabStop = False
        '
        'ProcessButton
        '
        Me.ProcessButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ProcessButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProcessButton.FlatAppearance.BorderSize = 0
        Me.ProcessButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ProcessButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ProcessButton.ForeColor = System.Drawing.Color.White
        Me.ProcessButton.Image = CType(ImageResources.IconServices24, System.Drawing.Image)
        Me.ProcessButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProcessButton.Location = New System.Drawing.Point(7, 16)
        Me.ProcessButton.Name = "btnsave"
        Me.ProcessButton.Size = New System.Drawing.Size(150, 35)
        Me.ProcessButton.TabIndex = 8
        Me.ProcessButton.Text = "Process Variants"
        Me.ProcessButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ProcessButton.UseVisualStyleBackColor = False
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(153, 48)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = CType(ImageResources.IconDelete24, System.Drawing.Image)
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteMenuItem.Text = "Remove"
        '
        'ItemVariantForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1026, 561)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.VariantsGroup)
        Me.Controls.Add(Me.ItemDetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgarmentitemcreator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Variant Creator"
        Me.ItemDetailsGroup.ResumeLayout(False)
        Me.ItemDetailsGroup.PerformLayout()
        CType(Me.GstErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrandErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VariantsGroup.ResumeLayout(False)
        Me.VariantsGroup.PerformLayout()
        CType(Me.PurchaseErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VariantsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GroupAsterisk As System.Windows.Forms.Label
    Friend WithEvents GroupErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductAsterisk As System.Windows.Forms.Label
    Friend WithEvents BrandComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents BrandErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ItemNameAsterisk As System.Windows.Forms.Label
    Friend WithEvents ItemNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents BrandLabel As System.Windows.Forms.Label
    Friend WithEvents GstRateAsterisk As System.Windows.Forms.Label
    Friend WithEvents HsnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HsnLabel As System.Windows.Forms.Label
    Friend WithEvents GstRateLabel As System.Windows.Forms.Label
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents GstRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProductTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProductTypeLabel As System.Windows.Forms.Label
    Friend WithEvents VariantsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DesignTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ColorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SalePriceSign As System.Windows.Forms.Label
    Friend WithEvents SizeLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceAsterisk As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents VariantsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents DesignNoLabel As System.Windows.Forms.Label
    Friend WithEvents ColorLabel As System.Windows.Forms.Label
    Friend WithEvents ReorderLimitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReorderLimitLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceSign As System.Windows.Forms.Label
    Friend WithEvents PurchaseErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PurchasePriceAsterisk As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PurchasePriceLabel As System.Windows.Forms.Label
    Friend WithEvents OpeningQtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OpeningQtyLabel As System.Windows.Forms.Label
    Friend WithEvents MrpSignLabel As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MrpLabel As System.Windows.Forms.Label
    Friend WithEvents MinSalePriceSign As System.Windows.Forms.Label
    Friend WithEvents MinSalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MinSalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ProcessButton As System.Windows.Forms.Button
    Friend WithEvents PercentSignLabel As System.Windows.Forms.Label
    Friend WithEvents GstErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DesignNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColorColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SizeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinSalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReorderLimitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpeningQtyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
