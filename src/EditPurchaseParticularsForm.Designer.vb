<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditPurchaseParticularsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditPurchaseParticularsForm))
        Me.AmountSignLabel = New System.Windows.Forms.Label()
        Me.PriceSignLabel = New System.Windows.Forms.Label()
        Me.AmountRequiredMark = New System.Windows.Forms.Label()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceRequiredMark = New System.Windows.Forms.Label()
        Me.ProductRequiredMark = New System.Windows.Forms.Label()
        Me.QuantityRequiredMark = New System.Windows.Forms.Label()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.PurchasePriceBox = New System.Windows.Forms.TextBox()
        Me.PurchasePriceLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PurchaseGroupBox = New System.Windows.Forms.GroupBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionBox = New System.Windows.Forms.TextBox()
        Me.TaxComboBox = New System.Windows.Forms.ComboBox()
        Me.TaxLabel = New System.Windows.Forms.Label()
        Me.ProductNameLabel = New System.Windows.Forms.Label()
        Me.CessComboBox = New System.Windows.Forms.ComboBox()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.PercentSignLabel = New System.Windows.Forms.Label()
        Me.DiscountBox = New System.Windows.Forms.TextBox()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PurchasePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UnitErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UnitRequiredMark = New System.Windows.Forms.Label()
        Me.ActionGroupBox.SuspendLayout()
        Me.PurchaseGroupBox.SuspendLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AmountSignLabel
        '
        Me.AmountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountSignLabel.ForeColor = System.Drawing.Color.White
        Me.AmountSignLabel.Location = New System.Drawing.Point(797, 49)
        Me.AmountSignLabel.Name = "lblsign2"
        Me.AmountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountSignLabel.TabIndex = 185
        Me.AmountSignLabel.Text = "Rs."
        Me.AmountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PriceSignLabel
        '
        Me.PriceSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PriceSignLabel.ForeColor = System.Drawing.Color.White
        Me.PriceSignLabel.Location = New System.Drawing.Point(434, 49)
        Me.PriceSignLabel.Name = "lblsign1"
        Me.PriceSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.PriceSignLabel.TabIndex = 184
        Me.PriceSignLabel.Text = "Rs."
        Me.PriceSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountRequiredMark
        '
        Me.AmountRequiredMark.AutoSize = True
        Me.AmountRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredMark.Location = New System.Drawing.Point(844, 27)
        Me.AmountRequiredMark.Name = "Label19"
        Me.AmountRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredMark.TabIndex = 144
        Me.AmountRequiredMark.Text = "*"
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
        Me.PurchasePriceRequiredMark.Location = New System.Drawing.Point(512, 27)
        Me.PurchasePriceRequiredMark.Name = "Label12"
        Me.PurchasePriceRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PurchasePriceRequiredMark.TabIndex = 133
        Me.PurchasePriceRequiredMark.Text = "*"
        '
        'ProductRequiredMark
        '
        Me.ProductRequiredMark.AutoSize = True
        Me.ProductRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ProductRequiredMark.Location = New System.Drawing.Point(296, 160)
        Me.ProductRequiredMark.Name = "Label10"
        Me.ProductRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ProductRequiredMark.TabIndex = 131
        Me.ProductRequiredMark.Text = "*"
        Me.ProductRequiredMark.Visible = False
        '
        'QuantityRequiredMark
        '
        Me.QuantityRequiredMark.AutoSize = True
        Me.QuantityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredMark.Location = New System.Drawing.Point(394, 27)
        Me.QuantityRequiredMark.Name = "Label11"
        Me.QuantityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QuantityRequiredMark.TabIndex = 132
        Me.QuantityRequiredMark.Text = "*"
        '
        'TotalPriceBox
        '
        Me.TotalPriceBox.Location = New System.Drawing.Point(826, 49)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(75, 23)
        Me.TotalPriceBox.TabIndex = 4
        Me.TotalPriceBox.TabStop = False
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(797, 30)
        Me.AmountLabel.Name = "Label9"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 49
        Me.AmountLabel.Text = "Amount"
        '
        'PurchasePriceBox
        '
        Me.PurchasePriceBox.Location = New System.Drawing.Point(463, 49)
        Me.PurchasePriceBox.MaxLength = 10
        Me.PurchasePriceBox.Name = "txtpurchaseprice"
        Me.PurchasePriceBox.Size = New System.Drawing.Size(75, 23)
        Me.PurchasePriceBox.TabIndex = 2
        '
        'PurchasePriceLabel
        '
        Me.PurchasePriceLabel.AutoSize = True
        Me.PurchasePriceLabel.Location = New System.Drawing.Point(432, 30)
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
        'QuantityBox
        '
        Me.QuantityBox.Location = New System.Drawing.Point(348, 49)
        Me.QuantityBox.MaxLength = 5
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(75, 23)
        Me.QuantityBox.TabIndex = 1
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
        'ProductComboBox
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.FormattingEnabled = True
        Me.ProductComboBox.Location = New System.Drawing.Point(35, 158)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbproductname"
        Me.ProductComboBox.Size = New System.Drawing.Size(225, 21)
        Me.ProductComboBox.TabIndex = 0
        Me.ProductComboBox.Visible = False
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(830, 141)
        Me.ActionGroupBox.Name = "GroupBox3"
        Me.ActionGroupBox.Size = New System.Drawing.Size(93, 61)
        Me.ActionGroupBox.TabIndex = 147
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
        Me.SaveButton.Image = Global.ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PurchaseGroupBox
        '
        Me.PurchaseGroupBox.Controls.Add(Me.UnitErrorIcon)
        Me.PurchaseGroupBox.Controls.Add(Me.UnitRequiredMark)
        Me.PurchaseGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.DescriptionBox)
        Me.PurchaseGroupBox.Controls.Add(Me.TaxComboBox)
        Me.PurchaseGroupBox.Controls.Add(Me.TaxLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.ProductNameLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.CessComboBox)
        Me.PurchaseGroupBox.Controls.Add(Me.CessLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.PercentSignLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.DiscountBox)
        Me.PurchaseGroupBox.Controls.Add(Me.DiscountLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.UnitComboBox)
        Me.PurchaseGroupBox.Controls.Add(Me.AmountSignLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.QuantityBox)
        Me.PurchaseGroupBox.Controls.Add(Me.UnitLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.PriceSignLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.QuantityRequiredMark)
        Me.PurchaseGroupBox.Controls.Add(Me.AmountRequiredMark)
        Me.PurchaseGroupBox.Controls.Add(Me.QuantityErrorIcon)
        Me.PurchaseGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.PurchaseGroupBox.Controls.Add(Me.QuantityLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.PurchasePriceErrorIcon)
        Me.PurchaseGroupBox.Controls.Add(Me.PurchasePriceRequiredMark)
        Me.PurchaseGroupBox.Controls.Add(Me.TotalPriceBox)
        Me.PurchaseGroupBox.Controls.Add(Me.AmountLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.PurchasePriceBox)
        Me.PurchaseGroupBox.Controls.Add(Me.PurchasePriceLabel)
        Me.PurchaseGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.PurchaseGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PurchaseGroupBox.Location = New System.Drawing.Point(11, 11)
        Me.PurchaseGroupBox.Name = "GroupBox1"
        Me.PurchaseGroupBox.Size = New System.Drawing.Size(912, 124)
        Me.PurchaseGroupBox.TabIndex = 146
        Me.PurchaseGroupBox.TabStop = False
        Me.PurchaseGroupBox.Text = "Edit Purchase Particulars"
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(9, 83)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 226
        Me.DescriptionLabel.Text = "Item Description"
        '
        'DescriptionBox
        '
        Me.DescriptionBox.AcceptsReturn = True
        Me.DescriptionBox.Location = New System.Drawing.Point(6, 78)
        Me.DescriptionBox.MaxLength = 1000
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "txtproddesc"
        Me.DescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionBox.Size = New System.Drawing.Size(895, 36)
        Me.DescriptionBox.TabIndex = 6
        '
        'TaxComboBox
        '
        Me.TaxComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TaxComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TaxComboBox.FormattingEnabled = True
        Me.TaxComboBox.Location = New System.Drawing.Point(630, 49)
        Me.TaxComboBox.MaxLength = 10
        Me.TaxComboBox.Name = "cmbitemtax"
        Me.TaxComboBox.Size = New System.Drawing.Size(75, 23)
        Me.TaxComboBox.TabIndex = 4
        '
        'TaxLabel
        '
        Me.TaxLabel.AutoSize = True
        Me.TaxLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TaxLabel.Location = New System.Drawing.Point(627, 31)
        Me.TaxLabel.Name = "Label31"
        Me.TaxLabel.Size = New System.Drawing.Size(41, 13)
        Me.TaxLabel.TabIndex = 215
        Me.TaxLabel.Text = "Tax (%)"
        '
        'ProductNameLabel
        '
        Me.ProductNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic)
        Me.ProductNameLabel.Location = New System.Drawing.Point(3, 53)
        Me.ProductNameLabel.Name = "lblproductname"
        Me.ProductNameLabel.Size = New System.Drawing.Size(246, 30)
        Me.ProductNameLabel.TabIndex = 219
        Me.ProductNameLabel.Text = "---"
        '
        'CessComboBox
        '
        Me.CessComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessComboBox.FormattingEnabled = True
        Me.CessComboBox.Location = New System.Drawing.Point(711, 49)
        Me.CessComboBox.MaxLength = 10
        Me.CessComboBox.Name = "cmbcess"
        Me.CessComboBox.Size = New System.Drawing.Size(75, 23)
        Me.CessComboBox.TabIndex = 5
        '
        'CessLabel
        '
        Me.CessLabel.AutoSize = True
        Me.CessLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.CessLabel.Location = New System.Drawing.Point(708, 31)
        Me.CessLabel.Name = "Label38"
        Me.CessLabel.Size = New System.Drawing.Size(48, 13)
        Me.CessLabel.TabIndex = 218
        Me.CessLabel.Text = "Cess (%)"
        '
        'PercentSignLabel
        '
        Me.PercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.PercentSignLabel.Location = New System.Drawing.Point(594, 49)
        Me.PercentSignLabel.Name = "Label35"
        Me.PercentSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.PercentSignLabel.TabIndex = 217
        Me.PercentSignLabel.Text = "%"
        Me.PercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountBox
        '
        Me.DiscountBox.Location = New System.Drawing.Point(549, 49)
        Me.DiscountBox.MaxLength = 5
        Me.DiscountBox.Name = "txtproddisc"
        Me.DiscountBox.Size = New System.Drawing.Size(49, 23)
        Me.DiscountBox.TabIndex = 3
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(546, 31)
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
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = Global.ImageResources.IconError16
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(407, 29)
        Me.QuantityErrorIcon.Name = "ErrorQuantity"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.QuantityErrorIcon.TabIndex = 135
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = Global.ImageResources.IconError16
        Me.AmountErrorIcon.Location = New System.Drawing.Point(885, 29)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountErrorIcon.TabIndex = 143
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'PurchasePriceErrorIcon
        '
        Me.PurchasePriceErrorIcon.Image = Global.ImageResources.IconError16
        Me.PurchasePriceErrorIcon.Location = New System.Drawing.Point(522, 29)
        Me.PurchasePriceErrorIcon.Name = "ErrorPurchasePrice"
        Me.PurchasePriceErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.PurchasePriceErrorIcon.TabIndex = 136
        Me.PurchasePriceErrorIcon.TabStop = False
        Me.PurchasePriceErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = Global.ImageResources.IconError24
        Me.ProductErrorIcon.Location = New System.Drawing.Point(266, 157)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ProductErrorIcon.TabIndex = 134
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'UnitErrorIcon
        '
        Me.UnitErrorIcon.Image = Global.ImageResources.IconError16
        Me.UnitErrorIcon.Location = New System.Drawing.Point(326, 29)
        Me.UnitErrorIcon.Name = "ErrorUoM"
        Me.UnitErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.UnitErrorIcon.TabIndex = 291
        Me.UnitErrorIcon.TabStop = False
        Me.UnitErrorIcon.Visible = False
        '
        'UnitRequiredMark
        '
        Me.UnitRequiredMark.AutoSize = True
        Me.UnitRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UnitRequiredMark.Location = New System.Drawing.Point(291, 27)
        Me.UnitRequiredMark.Name = "Label40"
        Me.UnitRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UnitRequiredMark.TabIndex = 290
        Me.UnitRequiredMark.Text = "*"
        '
        'EditPurchaseParticularsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(934, 212)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.PurchaseGroupBox)
        Me.Controls.Add(Me.ProductComboBox)
        Me.Controls.Add(Me.ProductErrorIcon)
        Me.Controls.Add(Me.ProductRequiredMark)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditpurchaseparticulars"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Purchase Particular"
        Me.ActionGroupBox.ResumeLayout(False)
        Me.PurchaseGroupBox.ResumeLayout(False)
        Me.PurchaseGroupBox.PerformLayout()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchasePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents AmountSignLabel As System.Windows.Forms.Label
    Friend WithEvents PriceSignLabel As System.Windows.Forms.Label
    Friend WithEvents AmountRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PurchasePriceRequiredMark As System.Windows.Forms.Label
    Friend WithEvents ProductRequiredMark As System.Windows.Forms.Label
    Friend WithEvents QuantityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents TotalPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents PurchasePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PurchaseGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents PercentSignLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents ProductNameLabel As System.Windows.Forms.Label
    Friend WithEvents TaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UnitRequiredMark As System.Windows.Forms.Label
End Class
