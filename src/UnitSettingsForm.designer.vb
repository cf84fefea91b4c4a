<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UnitSettingsForm))
        Me.ConversionFactorTextBox = New System.Windows.Forms.TextBox()
        Me.InventoryBaseLabel = New System.Windows.Forms.Label()
        Me.BaseUnitLabel = New System.Windows.Forms.Label()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.SecondaryUnitLabel = New System.Windows.Forms.Label()
        Me.BaseUnitTextBox = New System.Windows.Forms.TextBox()
        Me.UnitGroupBox = New System.Windows.Forms.GroupBox()
        Me.SetButton = New System.Windows.Forms.Button()
        Me.OneClickCheckBox = New System.Windows.Forms.CheckBox()
        Me.ConversionFactorLabel = New System.Windows.Forms.Label()
        Me.PriceFactorLabel = New System.Windows.Forms.Label()
        Me.PriceFactorTextBox = New System.Windows.Forms.TextBox()
        Me.PriceLabel = New System.Windows.Forms.Label()
        Me.SalePriceGroupBox = New System.Windows.Forms.GroupBox()
        Me.OrLabel = New System.Windows.Forms.Label()
        Me.MarginPercentCurrencyLabel = New System.Windows.Forms.Label()
        Me.MarginPercentTextBox = New System.Windows.Forms.TextBox()
        Me.MarginPercentLabel = New System.Windows.Forms.Label()
        Me.MarginAmountCurrencyLabel = New System.Windows.Forms.Label()
        Me.MarginAmountTextBox = New System.Windows.Forms.TextBox()
        Me.MarginAmountLabel = New System.Windows.Forms.Label()
        Me.FixedPriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.FixedPriceTextBox = New System.Windows.Forms.TextBox()
        Me.MarginPerUnitRadio = New System.Windows.Forms.RadioButton()
        Me.FixedPerUnitRadio = New System.Windows.Forms.RadioButton()
        Me.ConversionRequiredLabel = New System.Windows.Forms.Label()
        Me.SalePriceRequiredLabel = New System.Windows.Forms.Label()
        Me.MrpCurrencyLabel = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.MinSalePriceLabel = New System.Windows.Forms.Label()
        Me.DefaultSalesUnitCheckBox = New System.Windows.Forms.CheckBox()
        Me.UnitGroupBox.SuspendLayout()
        Me.SalePriceGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ConversionFactorTextBox
        '
        Me.ConversionFactorTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ConversionFactorTextBox.Location = New System.Drawing.Point(15, 74)
        Me.ConversionFactorTextBox.MaxLength = 4
        Me.ConversionFactorTextBox.Name = "txtconversionfactor"
        Me.ConversionFactorTextBox.Size = New System.Drawing.Size(264, 23)
        Me.ConversionFactorTextBox.TabIndex = 1
        '
        'InventoryBaseLabel
        '
        Me.InventoryBaseLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InventoryBaseLabel.ForeColor = System.Drawing.Color.DimGray
        Me.InventoryBaseLabel.Location = New System.Drawing.Point(156, 99)
        Me.InventoryBaseLabel.Name = "lblinventorybase"
        Me.InventoryBaseLabel.Size = New System.Drawing.Size(123, 15)
        Me.InventoryBaseLabel.TabIndex = 0
        Me.InventoryBaseLabel.Text = "1 PACKS   ="
        Me.InventoryBaseLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BaseUnitLabel
        '
        Me.BaseUnitLabel.AutoSize = True
        Me.BaseUnitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaseUnitLabel.Location = New System.Drawing.Point(12, 9)
        Me.BaseUnitLabel.Name = "Label3"
        Me.BaseUnitLabel.Size = New System.Drawing.Size(56, 15)
        Me.BaseUnitLabel.TabIndex = 18
        Me.BaseUnitLabel.Text = "Base Unit"
        '
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Location = New System.Drawing.Point(154, 27)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "cmbuom"
        Me.UnitComboBox.Size = New System.Drawing.Size(125, 23)
        Me.UnitComboBox.TabIndex = 0
        '
        'SecondaryUnitLabel
        '
        Me.SecondaryUnitLabel.AutoSize = True
        Me.SecondaryUnitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondaryUnitLabel.Location = New System.Drawing.Point(151, 9)
        Me.SecondaryUnitLabel.Name = "Label1"
        Me.SecondaryUnitLabel.Size = New System.Drawing.Size(87, 15)
        Me.SecondaryUnitLabel.TabIndex = 157
        Me.SecondaryUnitLabel.Text = "Secondary Unit"
        '
        'BaseUnitTextBox
        '
        Me.BaseUnitTextBox.Enabled = False
        Me.BaseUnitTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BaseUnitTextBox.Location = New System.Drawing.Point(15, 27)
        Me.BaseUnitTextBox.MaxLength = 10
        Me.BaseUnitTextBox.Name = "txtbase"
        Me.BaseUnitTextBox.ReadOnly = True
        Me.BaseUnitTextBox.Size = New System.Drawing.Size(125, 23)
        Me.BaseUnitTextBox.TabIndex = 158
        '
        'UnitGroupBox
        '
        Me.UnitGroupBox.Controls.Add(Me.SetButton)
        Me.UnitGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UnitGroupBox.Location = New System.Drawing.Point(185, 351)
        Me.UnitGroupBox.Name = "GroupBox7"
        Me.UnitGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.UnitGroupBox.TabIndex = 8
        Me.UnitGroupBox.TabStop = False
        '
        'SetButton
        '
        Me.SetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SetButton.FlatAppearance.BorderSize = 0
        Me.SetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SetButton.ForeColor = System.Drawing.Color.White
        Me.SetButton.Image = ImageResources.IconAddPlus24
        Me.SetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SetButton.Location = New System.Drawing.Point(7, 16)
        Me.SetButton.Name = "btnsave"
        Me.SetButton.Size = New System.Drawing.Size(80, 35)
        Me.SetButton.TabIndex = 9
        Me.SetButton.Text = "Set"
        Me.SetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SetButton.UseVisualStyleBackColor = False
        '
        'OneClickCheckBox
        '
        Me.OneClickCheckBox.AutoSize = True
        Me.OneClickCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OneClickCheckBox.Location = New System.Drawing.Point(33, 447)
        Me.OneClickCheckBox.Name = "chkoneclick"
        Me.OneClickCheckBox.Size = New System.Drawing.Size(222, 19)
        Me.OneClickCheckBox.TabIndex = 3
        Me.OneClickCheckBox.Text = "Make secondary unit default for sales"
        Me.OneClickCheckBox.UseVisualStyleBackColor = True
        Me.OneClickCheckBox.Visible = False
        '
        'ConversionFactorLabel
        '
        Me.ConversionFactorLabel.AutoSize = True
        Me.ConversionFactorLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ConversionFactorLabel.Location = New System.Drawing.Point(12, 54)
        Me.ConversionFactorLabel.Name = "Label43"
        Me.ConversionFactorLabel.Size = New System.Drawing.Size(156, 15)
        Me.ConversionFactorLabel.TabIndex = 176
        Me.ConversionFactorLabel.Text = "Inventory Conversion Factor"
        '
        'PriceFactorLabel
        '
        Me.PriceFactorLabel.AutoSize = True
        Me.PriceFactorLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PriceFactorLabel.Location = New System.Drawing.Point(30, 425)
        Me.PriceFactorLabel.Name = "Label2"
        Me.PriceFactorLabel.Size = New System.Drawing.Size(69, 15)
        Me.PriceFactorLabel.TabIndex = 178
        Me.PriceFactorLabel.Text = "Price Factor"
        Me.PriceFactorLabel.Visible = False
        '
        'PriceFactorTextBox
        '
        Me.PriceFactorTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PriceFactorTextBox.Location = New System.Drawing.Point(33, 445)
        Me.PriceFactorTextBox.MaxLength = 4
        Me.PriceFactorTextBox.Name = "txtpricefactor"
        Me.PriceFactorTextBox.Size = New System.Drawing.Size(123, 25)
        Me.PriceFactorTextBox.TabIndex = 2
        Me.PriceFactorTextBox.Visible = False
        '
        'PriceLabel
        '
        Me.PriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PriceLabel.ForeColor = System.Drawing.Color.DimGray
        Me.PriceLabel.Location = New System.Drawing.Point(33, 449)
        Me.PriceLabel.Name = "lblprice"
        Me.PriceLabel.Size = New System.Drawing.Size(125, 15)
        Me.PriceLabel.TabIndex = 179
        Me.PriceLabel.Text = "1 PACKS   ="
        Me.PriceLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.PriceLabel.Visible = False
        '
        'SalePriceGroupBox
        '
        Me.SalePriceGroupBox.Controls.Add(Me.OrLabel)
        Me.SalePriceGroupBox.Controls.Add(Me.MarginPercentCurrencyLabel)
        Me.SalePriceGroupBox.Controls.Add(Me.MarginPercentTextBox)
        Me.SalePriceGroupBox.Controls.Add(Me.MarginPercentLabel)
        Me.SalePriceGroupBox.Controls.Add(Me.MarginAmountCurrencyLabel)
        Me.SalePriceGroupBox.Controls.Add(Me.MarginAmountTextBox)
        Me.SalePriceGroupBox.Controls.Add(Me.MarginAmountLabel)
        Me.SalePriceGroupBox.Controls.Add(Me.FixedPriceCurrencyLabel)
        Me.SalePriceGroupBox.Controls.Add(Me.FixedPriceTextBox)
        Me.SalePriceGroupBox.Controls.Add(Me.MarginPerUnitRadio)
        Me.SalePriceGroupBox.Controls.Add(Me.FixedPerUnitRadio)
        Me.SalePriceGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceGroupBox.Location = New System.Drawing.Point(15, 117)
        Me.SalePriceGroupBox.Name = "GroupBox1"
        Me.SalePriceGroupBox.Size = New System.Drawing.Size(264, 113)
        Me.SalePriceGroupBox.TabIndex = 2
        Me.SalePriceGroupBox.TabStop = False
        Me.SalePriceGroupBox.Text = "Sale Price"
        '
        'OrLabel
        '
        Me.OrLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.OrLabel.ForeColor = System.Drawing.Color.DimGray
        Me.OrLabel.Location = New System.Drawing.Point(109, 70)
        Me.OrLabel.Name = "lblor"
        Me.OrLabel.Size = New System.Drawing.Size(44, 23)
        Me.OrLabel.TabIndex = 185
        Me.OrLabel.Text = "or"
        Me.OrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MarginPercentCurrencyLabel
        '
        Me.MarginPercentCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MarginPercentCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MarginPercentCurrencyLabel.Location = New System.Drawing.Point(222, 70)
        Me.MarginPercentCurrencyLabel.Name = "lblmaginpercent2"
        Me.MarginPercentCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MarginPercentCurrencyLabel.TabIndex = 184
        Me.MarginPercentCurrencyLabel.Text = "%"
        Me.MarginPercentCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MarginPercentCurrencyLabel.Visible = False
        '
        'MarginPercentTextBox
        '
        Me.MarginPercentTextBox.Location = New System.Drawing.Point(154, 70)
        Me.MarginPercentTextBox.MaxLength = 5
        Me.MarginPercentTextBox.Name = "txtmarginpercent"
        Me.MarginPercentTextBox.Size = New System.Drawing.Size(69, 23)
        Me.MarginPercentTextBox.TabIndex = 5
        Me.MarginPercentTextBox.Visible = False
        '
        'MarginPercentLabel
        '
        Me.MarginPercentLabel.AutoSize = True
        Me.MarginPercentLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MarginPercentLabel.ForeColor = System.Drawing.Color.DimGray
        Me.MarginPercentLabel.Location = New System.Drawing.Point(151, 52)
        Me.MarginPercentLabel.Name = "lbladdpercent"
        Me.MarginPercentLabel.Size = New System.Drawing.Size(47, 15)
        Me.MarginPercentLabel.TabIndex = 182
        Me.MarginPercentLabel.Text = "Percent"
        Me.MarginPercentLabel.Visible = False
        '
        'MarginAmountCurrencyLabel
        '
        Me.MarginAmountCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MarginAmountCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MarginAmountCurrencyLabel.Location = New System.Drawing.Point(12, 70)
        Me.MarginAmountCurrencyLabel.Name = "lbladdmargincurrsign"
        Me.MarginAmountCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MarginAmountCurrencyLabel.TabIndex = 181
        Me.MarginAmountCurrencyLabel.Text = "Rs."
        Me.MarginAmountCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.MarginAmountCurrencyLabel.Visible = False
        '
        'MarginAmountTextBox
        '
        Me.MarginAmountTextBox.Location = New System.Drawing.Point(40, 70)
        Me.MarginAmountTextBox.MaxLength = 10
        Me.MarginAmountTextBox.Name = "txtmarginamount"
        Me.MarginAmountTextBox.ShortcutsEnabled = False
        Me.MarginAmountTextBox.Size = New System.Drawing.Size(69, 23)
        Me.MarginAmountTextBox.TabIndex = 4
        Me.MarginAmountTextBox.Visible = False
        '
        'MarginAmountLabel
        '
        Me.MarginAmountLabel.AutoSize = True
        Me.MarginAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MarginAmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.MarginAmountLabel.Location = New System.Drawing.Point(8, 52)
        Me.MarginAmountLabel.Name = "lbladdamount"
        Me.MarginAmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.MarginAmountLabel.TabIndex = 179
        Me.MarginAmountLabel.Text = "Amount"
        Me.MarginAmountLabel.Visible = False
        '
        'FixedPriceCurrencyLabel
        '
        Me.FixedPriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FixedPriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.FixedPriceCurrencyLabel.Location = New System.Drawing.Point(12, 52)
        Me.FixedPriceCurrencyLabel.Name = "lblfixedpricecurrsign"
        Me.FixedPriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.FixedPriceCurrencyLabel.TabIndex = 157
        Me.FixedPriceCurrencyLabel.Text = "Rs."
        Me.FixedPriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.FixedPriceCurrencyLabel.Visible = False
        '
        'FixedPriceTextBox
        '
        Me.FixedPriceTextBox.Location = New System.Drawing.Point(40, 52)
        Me.FixedPriceTextBox.MaxLength = 10
        Me.FixedPriceTextBox.Name = "txtfixedprice"
        Me.FixedPriceTextBox.ShortcutsEnabled = False
        Me.FixedPriceTextBox.Size = New System.Drawing.Size(212, 23)
        Me.FixedPriceTextBox.TabIndex = 3
        Me.FixedPriceTextBox.Visible = False
        '
        'MarginPerUnitRadio
        '
        Me.MarginPerUnitRadio.AutoSize = True
        Me.MarginPerUnitRadio.Location = New System.Drawing.Point(115, 22)
        Me.MarginPerUnitRadio.Name = "rbaddmargin"
        Me.MarginPerUnitRadio.Size = New System.Drawing.Size(108, 19)
        Me.MarginPerUnitRadio.TabIndex = 2
        Me.MarginPerUnitRadio.Text = "Margin Per Unit"
        Me.MarginPerUnitRadio.UseVisualStyleBackColor = True
        '
        'FixedPerUnitRadio
        '
        Me.FixedPerUnitRadio.AutoSize = True
        Me.FixedPerUnitRadio.Checked = True
        Me.FixedPerUnitRadio.Location = New System.Drawing.Point(11, 22)
        Me.FixedPerUnitRadio.Name = "rbfixedperunit"
        Me.FixedPerUnitRadio.Size = New System.Drawing.Size(98, 19)
        Me.FixedPerUnitRadio.TabIndex = 2
        Me.FixedPerUnitRadio.TabStop = True
        Me.FixedPerUnitRadio.Text = "Fixed Per Unit"
        Me.FixedPerUnitRadio.UseVisualStyleBackColor = True
        '
        'ConversionRequiredLabel
        '
        Me.ConversionRequiredLabel.AutoSize = True
        Me.ConversionRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConversionRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ConversionRequiredLabel.Location = New System.Drawing.Point(165, 51)
        Me.ConversionRequiredLabel.Name = "Label21"
        Me.ConversionRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ConversionRequiredLabel.TabIndex = 181
        Me.ConversionRequiredLabel.Text = "*"
        '
        'SalePriceRequiredLabel
        '
        Me.SalePriceRequiredLabel.AutoSize = True
        Me.SalePriceRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SalePriceRequiredLabel.Location = New System.Drawing.Point(236, 6)
        Me.SalePriceRequiredLabel.Name = "Label4"
        Me.SalePriceRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SalePriceRequiredLabel.TabIndex = 182
        Me.SalePriceRequiredLabel.Text = "*"
        '
        'MrpCurrencyLabel
        '
        Me.MrpCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpCurrencyLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.MrpCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MrpCurrencyLabel.Location = New System.Drawing.Point(15, 253)
        Me.MrpCurrencyLabel.Name = "lblsign5"
        Me.MrpCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpCurrencyLabel.TabIndex = 185
        Me.MrpCurrencyLabel.Text = "Rs."
        Me.MrpCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpTextBox
        '
        Me.MrpTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MrpTextBox.Location = New System.Drawing.Point(43, 253)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.ShortcutsEnabled = False
        Me.MrpTextBox.Size = New System.Drawing.Size(236, 23)
        Me.MrpTextBox.TabIndex = 6
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MrpLabel.Location = New System.Drawing.Point(12, 233)
        Me.MrpLabel.Name = "Label13"
        Me.MrpLabel.Size = New System.Drawing.Size(41, 15)
        Me.MrpLabel.TabIndex = 184
        Me.MrpLabel.Text = "M.R.P."
        '
        'MinSalePriceCurrencyLabel
        '
        Me.MinSalePriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MinSalePriceCurrencyLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.MinSalePriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MinSalePriceCurrencyLabel.Location = New System.Drawing.Point(15, 299)
        Me.MinSalePriceCurrencyLabel.Name = "lblsign6"
        Me.MinSalePriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MinSalePriceCurrencyLabel.TabIndex = 188
        Me.MinSalePriceCurrencyLabel.Text = "Rs."
        Me.MinSalePriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSalePriceTextBox
        '
        Me.MinSalePriceTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MinSalePriceTextBox.Location = New System.Drawing.Point(43, 299)
        Me.MinSalePriceTextBox.MaxLength = 10
        Me.MinSalePriceTextBox.Name = "txtminsaleprice"
        Me.MinSalePriceTextBox.ShortcutsEnabled = False
        Me.MinSalePriceTextBox.Size = New System.Drawing.Size(236, 23)
        Me.MinSalePriceTextBox.TabIndex = 7
        '
        'MinSalePriceLabel
        '
        Me.MinSalePriceLabel.AutoSize = True
        Me.MinSalePriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MinSalePriceLabel.Location = New System.Drawing.Point(12, 279)
        Me.MinSalePriceLabel.Name = "Label6"
        Me.MinSalePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.MinSalePriceLabel.TabIndex = 187
        Me.MinSalePriceLabel.Text = "Min. Sale Price"
        '
        'DefaultSalesUnitCheckBox
        '
        Me.DefaultSalesUnitCheckBox.AutoSize = True
        Me.DefaultSalesUnitCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DefaultSalesUnitCheckBox.Location = New System.Drawing.Point(15, 334)
        Me.DefaultSalesUnitCheckBox.Name = "chkdefsalesunit"
        Me.DefaultSalesUnitCheckBox.Size = New System.Drawing.Size(148, 19)
        Me.DefaultSalesUnitCheckBox.TabIndex = 189
        Me.DefaultSalesUnitCheckBox.Text = "Set as default sales unit"
        Me.DefaultSalesUnitCheckBox.UseVisualStyleBackColor = True
        '
        'UnitSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(291, 423)
        Me.Controls.Add(Me.DefaultSalesUnitCheckBox)
        Me.Controls.Add(Me.MinSalePriceCurrencyLabel)
        Me.Controls.Add(Me.MinSalePriceTextBox)
        Me.Controls.Add(Me.MinSalePriceLabel)
        Me.Controls.Add(Me.MrpCurrencyLabel)
        Me.Controls.Add(Me.MrpTextBox)
        Me.Controls.Add(Me.MrpLabel)
        Me.Controls.Add(Me.SalePriceRequiredLabel)
        Me.Controls.Add(Me.SalePriceGroupBox)
        Me.Controls.Add(Me.PriceLabel)
        Me.Controls.Add(Me.PriceFactorLabel)
        Me.Controls.Add(Me.PriceFactorTextBox)
        Me.Controls.Add(Me.InventoryBaseLabel)
        Me.Controls.Add(Me.ConversionFactorLabel)
        Me.Controls.Add(Me.ConversionFactorTextBox)
        Me.Controls.Add(Me.OneClickCheckBox)
        Me.Controls.Add(Me.UnitGroupBox)
        Me.Controls.Add(Me.BaseUnitTextBox)
        Me.Controls.Add(Me.SecondaryUnitLabel)
        Me.Controls.Add(Me.UnitComboBox)
        Me.Controls.Add(Me.BaseUnitLabel)
        Me.Controls.Add(Me.ConversionRequiredLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmitemmultiunitsettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unit Settings"
        Me.UnitGroupBox.ResumeLayout(False)
        Me.SalePriceGroupBox.ResumeLayout(False)
        Me.SalePriceGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BaseUnitLabel As Label
    Friend WithEvents InventoryBaseLabel As Label
    Friend WithEvents UnitComboBox As ComboBox
    Friend WithEvents SecondaryUnitLabel As Label
    Friend WithEvents BaseUnitTextBox As TextBox
    Friend WithEvents ConversionFactorTextBox As TextBox
    Friend WithEvents UnitGroupBox As GroupBox
    Friend WithEvents SetButton As Button
    Friend WithEvents OneClickCheckBox As CheckBox
    Friend WithEvents ConversionFactorLabel As Label
    Friend WithEvents PriceFactorLabel As Label
    Friend WithEvents PriceFactorTextBox As TextBox
    Friend WithEvents PriceLabel As Label
    Friend WithEvents SalePriceGroupBox As GroupBox
    Friend WithEvents MarginPerUnitRadio As RadioButton
    Friend WithEvents FixedPerUnitRadio As RadioButton
    Friend WithEvents MarginPercentLabel As Label
    Friend WithEvents MarginAmountCurrencyLabel As Label
    Friend WithEvents MarginAmountTextBox As TextBox
    Friend WithEvents MarginAmountLabel As Label
    Friend WithEvents FixedPriceCurrencyLabel As Label
    Friend WithEvents FixedPriceTextBox As TextBox
    Friend WithEvents MarginPercentCurrencyLabel As Label
    Friend WithEvents MarginPercentTextBox As TextBox
    Friend WithEvents OrLabel As Label
    Friend WithEvents ConversionRequiredLabel As Label
    Friend WithEvents SalePriceRequiredLabel As Label
    Friend WithEvents MrpCurrencyLabel As Label
    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents MrpLabel As Label
    Friend WithEvents MinSalePriceCurrencyLabel As Label
    Friend WithEvents MinSalePriceTextBox As TextBox
    Friend WithEvents MinSalePriceLabel As Label
    Friend WithEvents DefaultSalesUnitCheckBox As CheckBox
End Class
