<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseReturnEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseReturnEditForm))
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.TotalCurrencyLabel = New System.Windows.Forms.Label()
        Me.PurchaseCurrencyLabel = New System.Windows.Forms.Label()
        Me.TotalRequiredMark = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceRequiredMark = New System.Windows.Forms.Label()
        Me.QuantityRequiredMark = New System.Windows.Forms.Label()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.ParticularsGroup = New System.Windows.Forms.GroupBox()
        Me.DescriptionPlaceholderLabel = New System.Windows.Forms.Label()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.TaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.DiscountSignLabel = New System.Windows.Forms.Label()
        Me.DiscountBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.TotalErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.UnitErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UnitRequiredMark = New System.Windows.Forms.Label()
        Me.ParticularsGroup.SuspendLayout()
        CType(Me.TotalErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QuantityBox
        '
        Me.QuantityBox.Location = New System.Drawing.Point(348, 49)
        Me.QuantityBox.MaxLength = 5
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(91, 23)
        Me.QuantityBox.TabIndex = 1
        '
        'TotalCurrencyLabel
        '
        Me.TotalCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.TotalCurrencyLabel.Location = New System.Drawing.Point(813, 49)
        Me.TotalCurrencyLabel.Name = "Label1"
        Me.TotalCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.TotalCurrencyLabel.TabIndex = 185
        Me.TotalCurrencyLabel.Text = "Rs."
        Me.TotalCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PurchaseCurrencyLabel
        '
        Me.PurchaseCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PurchaseCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.PurchaseCurrencyLabel.Location = New System.Drawing.Point(450, 49)
        Me.PurchaseCurrencyLabel.Name = "lblsign1"
        Me.PurchaseCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.PurchaseCurrencyLabel.TabIndex = 184
        Me.PurchaseCurrencyLabel.Text = "Rs."
        Me.PurchaseCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalRequiredMark
        '
        Me.TotalRequiredMark.AutoSize = True
        Me.TotalRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.TotalRequiredMark.Location = New System.Drawing.Point(860, 27)
        Me.TotalRequiredMark.Name = "Label19"
        Me.TotalRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.TotalRequiredMark.TabIndex = 144
        Me.TotalRequiredMark.Text = "*"
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(345, 30)
        Me.QuantityLabel.Name = "Label16"
        Me.QuantityLabel.Size = New System.Drawing.Size(53, 15)
        Me.QuantityLabel.TabIndex = 139
        Me.QuantityLabel.Text = "Quantity"
        '
        'PurchasePriceRequiredMark
        '
        Me.PurchasePriceRequiredMark.AutoSize = True
        Me.PurchasePriceRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PurchasePriceRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PurchasePriceRequiredMark.Location = New System.Drawing.Point(528, 28)
        Me.PurchasePriceRequiredMark.Name = "Label12"
        Me.PurchasePriceRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PurchasePriceRequiredMark.TabIndex = 133
        Me.PurchasePriceRequiredMark.Text = "*"
        '
        'QuantityRequiredMark
        '
        Me.QuantityRequiredMark.AutoSize = True
        Me.QuantityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredMark.Location = New System.Drawing.Point(395, 27)
        Me.QuantityRequiredMark.Name = "Label11"
        Me.QuantityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QuantityRequiredMark.TabIndex = 132
        Me.QuantityRequiredMark.Text = "*"
        '
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(842, 49)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(95, 23)
        Me.TotalPriceBox.TabIndex = 6
        Me.TotalPriceBox.TabStop = False
        '
        'TotalPriceLabel
        '
        Me.TotalPriceLabel.AutoSize = True
        Me.TotalPriceLabel.Location = New System.Drawing.Point(813, 30)
        Me.TotalPriceLabel.Name = "Label9"
        Me.TotalPriceLabel.Size = New System.Drawing.Size(51, 15)
        Me.TotalPriceLabel.TabIndex = 49
        Me.TotalPriceLabel.Text = "Amount"
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(479, 49)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceBox.TabIndex = 2
        '
        'ParticularsGroup
        '
        Me.ParticularsGroup.Controls.Add(Me.UnitErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.UnitRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.DescriptionPlaceholderLabel)
        Me.ParticularsGroup.Controls.Add(Me.DescriptionBox)
        Me.ParticularsGroup.Controls.Add(Me.TaxComboBox)
        Me.ParticularsGroup.Controls.Add(Me.TaxLabel)
        Me.ParticularsGroup.Controls.Add(Me.ProductNameLabel)
        Me.ParticularsGroup.Controls.Add(Me.CessComboBox)
        Me.ParticularsGroup.Controls.Add(Me.CessLabel)
        Me.ParticularsGroup.Controls.Add(Me.DiscountSignLabel)
        Me.ParticularsGroup.Controls.Add(Me.DiscountBox)
        Me.ParticularsGroup.Controls.Add(Me.DiscountLabel)
        Me.ParticularsGroup.Controls.Add(Me.UnitComboBox)
        Me.ParticularsGroup.Controls.Add(Me.QuantityBox)
        Me.ParticularsGroup.Controls.Add(Me.TotalCurrencyLabel)
        Me.ParticularsGroup.Controls.Add(Me.PurchaseCurrencyLabel)
        Me.ParticularsGroup.Controls.Add(Me.QuantityLabel)
        Me.ParticularsGroup.Controls.Add(Me.TotalRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.TotalErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.PurchasePriceErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.QuantityErrorIcon)
        Me.ParticularsGroup.Controls.Add(Me.PurchasePriceRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.QuantityRequiredMark)
        Me.ParticularsGroup.Controls.Add(Me.TotalPriceBox)
        Me.ParticularsGroup.Controls.Add(Me.TotalPriceLabel)
        Me.ParticularsGroup.Controls.Add(Me.PurchasePriceBox)
        Me.ParticularsGroup.Controls.Add(Me.PurchasePriceLabel)
        Me.ParticularsGroup.Controls.Add(Me.ItemNameLabel)
        Me.ParticularsGroup.Controls.Add(Me.UnitLabel)
        Me.ParticularsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ParticularsGroup.Location = New System.Drawing.Point(11, 11)
        Me.ParticularsGroup.Name = "GroupBox1"
        Me.ParticularsGroup.Size = New System.Drawing.Size(946, 128)
        Me.ParticularsGroup.TabIndex = 148
        Me.ParticularsGroup.TabStop = False
        Me.ParticularsGroup.Text = "Edit Purchase Return Particulars"
        '
        'DescriptionPlaceholderLabel
        '
        Me.DescriptionPlaceholderLabel.AutoSize = True
        Me.DescriptionPlaceholderLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionPlaceholderLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionPlaceholderLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionPlaceholderLabel.Location = New System.Drawing.Point(12, 83)
        Me.DescriptionPlaceholderLabel.Name = "lbldescription"
        Me.DescriptionPlaceholderLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionPlaceholderLabel.TabIndex = 226
        Me.DescriptionPlaceholderLabel.Text = "Item Description"
        '
        'DescriptionBox
        '
        Me.DescriptionBox.AcceptsReturn = True
        Me.DescriptionBox.Location = New System.Drawing.Point(9, 78)
        Me.DescriptionBox.MaxLength = 1000
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "txtproddesc"
        Me.DescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionBox.Size = New System.Drawing.Size(928, 36)
        Me.DescriptionBox.TabIndex = 6
        '
        'TaxComboBox
        '
        Me.TaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxComboBox.FormattingEnabled = True
        Me.TaxComboBox.Location = New System.Drawing.Point(646, 49)
        Me.TaxComboBox.MaxLength = 10
        Me.TaxComboBox.Name = "cmbitemtax"
        Me.TaxComboBox.Size = New System.Drawing.Size(75, 23)
        Me.TaxComboBox.TabIndex = 4
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(643, 31)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 224
        Me.TaxLabel.Text = "Tax (%)"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(6, 53)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(246, 30)
        Me.ProductNameLabel.TabIndex = 221
        Me.ProductNameLabel.Text = "---"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(727, 49)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(75, 23)
        Me.CessComboBox.TabIndex = 5
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(724, 31)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 218
        Me.CessLabel.Text = "Cess (%)"
        '
        'DiscountSignLabel
        '
        Me.DiscountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DiscountSignLabel.ForeColor = System.Drawing.Color.White
        Me.DiscountSignLabel.Location = New System.Drawing.Point(610, 49)
        Me.DiscountSignLabel.Name = "Label35"
        Me.DiscountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.DiscountSignLabel.TabIndex = 217
        Me.DiscountSignLabel.Text = "%"
        Me.DiscountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountBox
        '
        Me.DiscountBox.Location = New System.Drawing.Point(565, 49)
        Me.DiscountBox.MaxLength = 5
        Me.DiscountBox.Name = "txtproddisc"
        Me.DiscountBox.Size = New System.Drawing.Size(49, 23)
        Me.DiscountBox.TabIndex = 3
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(562, 31)
        Me.DiscountLabel.Name = "Label36"
        Me.DiscountLabel.Size = New System.Drawing.Size(49, 13)
        Me.DiscountLabel.TabIndex = 216
        Me.DiscountLabel.Text = "Disc. (%)"
        '
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.Location = New System.Drawing.Point(267, 49)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "cmbuom"
        Me.UnitComboBox.Size = New System.Drawing.Size(75, 23)
        Me.UnitComboBox.TabIndex = 0
        '
        'TotalErrorIcon
        '
        Me.TotalErrorIcon.Image = ImageResources.IconError16
        Me.TotalErrorIcon.Location = New System.Drawing.Point(921, 31)
        Me.TotalErrorIcon.Name = "ErrorAmount"
        Me.TotalErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.TotalErrorIcon.TabIndex = 143
        Me.TotalErrorIcon.TabStop = False
        Me.TotalErrorIcon.Visible = False
        '
        'PurchasePriceErrorIcon
        '
        Me.PurchasePriceErrorIcon.Image = ImageResources.IconError16
        Me.PurchasePriceErrorIcon.Location = New System.Drawing.Point(538, 31)
        Me.PurchasePriceErrorIcon.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon.TabIndex = 136
        Me.PurchasePriceErrorIcon.TabStop = False
        Me.PurchasePriceErrorIcon.Visible = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(423, 31)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'PurchasePriceLabel
        '
        Me.PurchasePriceLabel.AutoSize = True
        Me.PurchasePriceLabel.Location = New System.Drawing.Point(448, 30)
        Me.PurchasePriceLabel.Name = "Label8"
        Me.PurchasePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.PurchasePriceLabel.TabIndex = 47
        Me.PurchasePriceLabel.Text = "Purchase Price"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(3, 30)
        Me.ItemNameLabel.Name = "Label7"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Location = New System.Drawing.Point(265, 30)
        Me.UnitLabel.Name = "Label6"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 15)
        Me.UnitLabel.TabIndex = 12
        Me.UnitLabel.Text = "Unit"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(864, 145)
        Me.SaveGroup.Name = "GroupBox3"
        Me.SaveGroup.Size = New System.Drawing.Size(93, 61)
        Me.SaveGroup.TabIndex = 149
        Me.SaveGroup.TabStop = False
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
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'UnitErrorIcon
        '
        Me.UnitErrorIcon.Image = ImageResources.IconError16
        Me.UnitErrorIcon.Location = New System.Drawing.Point(326, 31)
        Me.UnitErrorIcon.Name = "ErrorUoM"
        Me.UnitErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UnitErrorIcon.TabIndex = 293
        Me.UnitErrorIcon.TabStop = False
        Me.UnitErrorIcon.Visible = False
        '
        'UnitRequiredMark
        '
        Me.UnitRequiredMark.AutoSize = True
        Me.UnitRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UnitRequiredMark.Location = New System.Drawing.Point(291, 29)
        Me.UnitRequiredMark.Name = "Label40"
        Me.UnitRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UnitRequiredMark.TabIndex = 292
        Me.UnitRequiredMark.Text = "*"
        '
        'PurchaseReturnEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(969, 215)
        Me.Controls.Add(Me.ParticularsGroup)
        Me.Controls.Add(Me.SaveGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditpurchasereturnparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Purchase Return Particulars"
        Me.ParticularsGroup.ResumeLayout(False)
        Me.ParticularsGroup.PerformLayout()
        CType(Me.TotalErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents QuantityBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents PurchaseCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents TotalRequiredMark As System.Windows.Forms.Label
    Friend WithEvents TotalErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PurchasePriceRequiredMark As System.Windows.Forms.Label
    Friend WithEvents QuantityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents TotalPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalPriceLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents ParticularsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PurchasePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents UnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountSignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents TaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionPlaceholderLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UnitRequiredMark As System.Windows.Forms.Label
End Class
