<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProformaParticularForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProformaParticularForm))
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.TotalCurrencyLabel = New System.Windows.Forms.Label()
        Me.DiscountTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountCaptionLabel = New System.Windows.Forms.Label()
        Me.UnitCaptionLabel = New System.Windows.Forms.Label()
        Me.SalePriceRequiredLabel = New System.Windows.Forms.Label()
        Me.QtyRequiredLabel = New System.Windows.Forms.Label()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.TotalCaptionLabel = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.SalePriceCaptionLabel = New System.Windows.Forms.Label()
        Me.ItemNameCaptionLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyCaptionLabel = New System.Windows.Forms.Label()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ParticularsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UnitErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.UnitRequiredLabel = New System.Windows.Forms.Label()
        Me.MrpCurrencyLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.ItemTaxComboBox = New System.Windows.Forms.ComboBox()
        Me.MrpCaptionLabel = New System.Windows.Forms.Label()
        Me.TaxCaptionLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessCaptionLabel = New System.Windows.Forms.Label()
        Me.DiscountCalcButton = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ActionGroupBox.SuspendLayout()
        Me.ParticularsGroupBox.SuspendLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Location = New System.Drawing.Point(258, 39)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "UnitComboBox"
        Me.UnitComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UnitComboBox.TabIndex = 198
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(29, 77)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 220
        Me.DescriptionLabel.Text = "Item Description"
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.AcceptsReturn = True
        Me.DescriptionTextBox.Location = New System.Drawing.Point(17, 72)
        Me.DescriptionTextBox.MaxLength = 1000
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(954, 36)
        Me.DescriptionTextBox.TabIndex = 206
        '
        'SalePriceCurrencyLabel
        '
        Me.SalePriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceCurrencyLabel.Location = New System.Drawing.Point(420, 39)
        Me.SalePriceCurrencyLabel.Name = "SalePriceCurrencyLabel"
        Me.SalePriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceCurrencyLabel.TabIndex = 216
        Me.SalePriceCurrencyLabel.Text = "Rs."
        Me.SalePriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountPercentLabel
        '
        Me.DiscountPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountPercentLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(694, 39)
        Me.DiscountPercentLabel.Name = "DiscountPercentLabel"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountPercentLabel.TabIndex = 215
        Me.DiscountPercentLabel.Text = "%"
        Me.DiscountPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalCurrencyLabel
        '
        Me.TotalCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.TotalCurrencyLabel.Location = New System.Drawing.Point(867, 39)
        Me.TotalCurrencyLabel.Name = "TotalCurrencyLabel"
        Me.TotalCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.TotalCurrencyLabel.TabIndex = 214
        Me.TotalCurrencyLabel.Text = "Rs."
        Me.TotalCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountTextBox
        '
        Me.DiscountTextBox.Location = New System.Drawing.Point(645, 39)
        Me.DiscountTextBox.MaxLength = 5
        Me.DiscountTextBox.Name = "DiscountTextBox"
        Me.DiscountTextBox.Size = New System.Drawing.Size(50, 23)
        Me.DiscountTextBox.TabIndex = 203
        '
        'DiscountCaptionLabel
        '
        Me.DiscountCaptionLabel.AutoSize = True
        Me.DiscountCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountCaptionLabel.Location = New System.Drawing.Point(642, 23)
        Me.DiscountCaptionLabel.Name = "DiscountCaptionLabel"
        Me.DiscountCaptionLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountCaptionLabel.TabIndex = 212
        Me.DiscountCaptionLabel.Text = "Disc. (%)"
        '
        'UnitCaptionLabel
        '
        Me.UnitCaptionLabel.AutoSize = True
        Me.UnitCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitCaptionLabel.Location = New System.Drawing.Point(254, 23)
        Me.UnitCaptionLabel.Name = "UnitCaptionLabel"
        Me.UnitCaptionLabel.Size = New System.Drawing.Size(29, 13)
        Me.UnitCaptionLabel.TabIndex = 210
        Me.UnitCaptionLabel.Text = "Unit"
        '
        'SalePriceRequiredLabel
        '
        Me.SalePriceRequiredLabel.AutoSize = True
        Me.SalePriceRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredLabel.Location = New System.Drawing.Point(469, 18)
        Me.SalePriceRequiredLabel.Name = "SalePriceRequiredLabel"
        Me.SalePriceRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredLabel.TabIndex = 209
        Me.SalePriceRequiredLabel.Text = "*"
        '
        'QtyRequiredLabel
        '
        Me.QtyRequiredLabel.AutoSize = True
        Me.QtyRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredLabel.Location = New System.Drawing.Point(360, 19)
        Me.QtyRequiredLabel.Name = "QtyRequiredLabel"
        Me.QtyRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.QtyRequiredLabel.TabIndex = 208
        Me.QtyRequiredLabel.Text = "*"
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(896, 39)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "TotalPriceTextBox"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceTextBox.TabIndex = 203
        Me.TotalPriceTextBox.TabStop = False
        '
        'TotalCaptionLabel
        '
        Me.TotalCaptionLabel.AutoSize = True
        Me.TotalCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TotalCaptionLabel.Location = New System.Drawing.Point(865, 23)
        Me.TotalCaptionLabel.Name = "TotalCaptionLabel"
        Me.TotalCaptionLabel.Size = New System.Drawing.Size(48, 13)
        Me.TotalCaptionLabel.TabIndex = 206
        Me.TotalCaptionLabel.Text = "Amount"
        '
        'SalePriceTextBox
        '
        Me.SalePriceTextBox.Location = New System.Drawing.Point(449, 39)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "SalePriceTextBox"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(75, 23)
        Me.SalePriceTextBox.TabIndex = 201
        '
        'SalePriceCaptionLabel
        '
        Me.SalePriceCaptionLabel.AutoSize = True
        Me.SalePriceCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.SalePriceCaptionLabel.Location = New System.Drawing.Point(418, 23)
        Me.SalePriceCaptionLabel.Name = "SalePriceCaptionLabel"
        Me.SalePriceCaptionLabel.Size = New System.Drawing.Size(55, 13)
        Me.SalePriceCaptionLabel.TabIndex = 205
        Me.SalePriceCaptionLabel.Text = "Sale Price"
        '
        'ItemNameCaptionLabel
        '
        Me.ItemNameCaptionLabel.AutoSize = True
        Me.ItemNameCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameCaptionLabel.Location = New System.Drawing.Point(14, 23)
        Me.ItemNameCaptionLabel.Name = "ItemNameCaptionLabel"
        Me.ItemNameCaptionLabel.Size = New System.Drawing.Size(61, 13)
        Me.ItemNameCaptionLabel.TabIndex = 196
        Me.ItemNameCaptionLabel.Text = "Item Name"
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(339, 39)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "QtyTextBox"
        Me.QtyTextBox.Size = New System.Drawing.Size(75, 23)
        Me.QtyTextBox.TabIndex = 200
        '
        'QtyCaptionLabel
        '
        Me.QtyCaptionLabel.AutoSize = True
        Me.QtyCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QtyCaptionLabel.Location = New System.Drawing.Point(337, 23)
        Me.QtyCaptionLabel.Name = "QtyCaptionLabel"
        Me.QtyCaptionLabel.Size = New System.Drawing.Size(27, 13)
        Me.QtyCaptionLabel.TabIndex = 199
        Me.QtyCaptionLabel.Text = "Qty."
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(897, 135)
        Me.ActionGroupBox.Name = "ActionGroupBox"
        Me.ActionGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroupBox.TabIndex = 153
        Me.ActionGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = CType(ImageResources.IconSave24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ParticularsGroupBox
        '
        Me.ParticularsGroupBox.Controls.Add(Me.UnitErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.AreaCalculatorLink)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpCurrencyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemTaxComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.MrpCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TaxCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.CessComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.CessCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountCalcButton)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceCalcButton)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitComboBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyErrorIcon)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceCurrencyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountPercentLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalCurrencyLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.DiscountCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.UnitCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyRequiredLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalPriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.TotalCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.SalePriceCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.ItemNameCaptionLabel)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyTextBox)
        Me.ParticularsGroupBox.Controls.Add(Me.QtyCaptionLabel)
        Me.ParticularsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ParticularsGroupBox.Name = "ParticularsGroupBox"
        Me.ParticularsGroupBox.Size = New System.Drawing.Size(979, 120)
        Me.ParticularsGroupBox.TabIndex = 152
        Me.ParticularsGroupBox.TabStop = False
        Me.ParticularsGroupBox.Text = "Particulars"
        '
        'UnitErrorIcon
        '
        Me.UnitErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.UnitErrorIcon.Location = New System.Drawing.Point(288, 22)
        Me.UnitErrorIcon.Name = "UnitErrorIcon"
        Me.UnitErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UnitErrorIcon.TabIndex = 326
        Me.UnitErrorIcon.TabStop = False
        Me.UnitErrorIcon.Visible = False
        '
        'AreaCalculatorLink
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(301, 19)
        Me.AreaCalculatorLink.Name = "AreaCalculatorLink"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 336
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'UnitRequiredLabel
        '
        Me.UnitRequiredLabel.AutoSize = True
        Me.UnitRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.UnitRequiredLabel.Location = New System.Drawing.Point(279, 19)
        Me.UnitRequiredLabel.Name = "UnitRequiredLabel"
        Me.UnitRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.UnitRequiredLabel.TabIndex = 327
        Me.UnitRequiredLabel.Text = "*"
        '
        'MrpCurrencyLabel
        '
        Me.MrpCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MrpCurrencyLabel.Location = New System.Drawing.Point(530, 39)
        Me.MrpCurrencyLabel.Name = "MrpCurrencyLabel"
        Me.MrpCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpCurrencyLabel.TabIndex = 327
        Me.MrpCurrencyLabel.Text = "Rs."
        Me.MrpCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Location = New System.Drawing.Point(559, 39)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "MrpTextBox"
        Me.MrpTextBox.Size = New System.Drawing.Size(75, 23)
        Me.MrpTextBox.TabIndex = 202
        '
        'ItemTaxComboBox
        '
        Me.ItemTaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxComboBox.FormattingEnabled = True
        Me.ItemTaxComboBox.Location = New System.Drawing.Point(730, 39)
        Me.ItemTaxComboBox.MaxLength = 10
        Me.ItemTaxComboBox.Name = "ItemTaxComboBox"
        Me.ItemTaxComboBox.Size = New System.Drawing.Size(60, 23)
        Me.ItemTaxComboBox.TabIndex = 204
        '
        'MrpCaptionLabel
        '
        Me.MrpCaptionLabel.AutoSize = True
        Me.MrpCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MrpCaptionLabel.Location = New System.Drawing.Point(528, 23)
        Me.MrpCaptionLabel.Name = "MrpCaptionLabel"
        Me.MrpCaptionLabel.Size = New System.Drawing.Size(39, 13)
        Me.MrpCaptionLabel.TabIndex = 326
        Me.MrpCaptionLabel.Text = "M.R.P."
        '
        'TaxCaptionLabel
        '
        Me.TaxCaptionLabel.AutoSize = True
        Me.TaxCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxCaptionLabel.Location = New System.Drawing.Point(727, 21)
        Me.TaxCaptionLabel.Name = "TaxCaptionLabel"
        Me.TaxCaptionLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxCaptionLabel.TabIndex = 234
        Me.TaxCaptionLabel.Text = "Tax (%)"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(14, 42)
        Me.ProductNameLabel.Name = "ProductNameLabel"
        Me.ProductNameLabel.Size = New System.Drawing.Size(238, 30)
        Me.ProductNameLabel.TabIndex = 229
        Me.ProductNameLabel.Text = "---"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(796, 39)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "CessComboBox"
        Me.CessComboBox.Size = New System.Drawing.Size(60, 23)
        Me.CessComboBox.TabIndex = 205
        '
        'CessCaptionLabel
        '
        Me.CessCaptionLabel.AutoSize = True
        Me.CessCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessCaptionLabel.Location = New System.Drawing.Point(794, 23)
        Me.CessCaptionLabel.Name = "CessCaptionLabel"
        Me.CessCaptionLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessCaptionLabel.TabIndex = 227
        Me.CessCaptionLabel.Text = "Cess (%)"
        '
        'DiscountCalcButton
        '
        Me.DiscountCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DiscountCalcButton.Image = CType(ImageResources.IconCalculatorBlue18, System.Drawing.Image)
        Me.DiscountCalcButton.Location = New System.Drawing.Point(706, 20)
        Me.DiscountCalcButton.Name = "DiscountCalcButton"
        Me.DiscountCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.DiscountCalcButton.TabIndex = 224
        Me.DiscountCalcButton.TabStop = False
        '
        'SalePriceCalcButton
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = CType(ImageResources.IconCalculatorBlue18, System.Drawing.Image)
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(506, 20)
        Me.SalePriceCalcButton.Name = "SalePriceCalcButton"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 223
        Me.SalePriceCalcButton.TabStop = False
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.AmountErrorIcon.Location = New System.Drawing.Point(955, 22)
        Me.AmountErrorIcon.Name = "AmountErrorIcon"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon.TabIndex = 219
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(479, 22)
        Me.SalePriceErrorIcon.Name = "SalePriceErrorIcon"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.SalePriceErrorIcon.TabIndex = 218
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = CType(ImageResources.IconError16, System.Drawing.Image)
        Me.QtyErrorIcon.Location = New System.Drawing.Point(398, 22)
        Me.QtyErrorIcon.Name = "QtyErrorIcon"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QtyErrorIcon.TabIndex = 217
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'ProformaParticularForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1003, 207)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.ParticularsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProformaParticularForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Proforma Invoice Particulars"
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.ResumeLayout(False)
        Me.ParticularsGroupBox.PerformLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents UnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountPercentLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents UnitCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents QtyRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ParticularsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SalePriceCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents DiscountCalcButton As System.Windows.Forms.PictureBox
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents ItemTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents MrpCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MrpCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents UnitRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents UnitErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AreaCalculatorLink As System.Windows.Forms.LinkLabel
End Class
