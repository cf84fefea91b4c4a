<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SerialEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SerialEditForm))
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.Imei2Box = New System.Windows.Forms.TextBox()
        Me.Imei2Label = New System.Windows.Forms.Label()
        Me.Imei1Box = New System.Windows.Forms.TextBox()
        Me.Imei1Label = New System.Windows.Forms.Label()
        Me.SerialFocusLabel = New System.Windows.Forms.Label()
        Me.ExpiryButton = New System.Windows.Forms.Button()
        Me.CatalogButton = New System.Windows.Forms.PictureBox()
        Me.MinPriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.MinSalePriceBox = New System.Windows.Forms.TextBox()
        Me.MinSalePriceLabel = New System.Windows.Forms.Label()
        Me.SalePriceCurrencyLabel = New System.Windows.Forms.Label()
        Me.SalePriceBox = New System.Windows.Forms.TextBox()
        Me.SalePriceLabel = New System.Windows.Forms.Label()
        Me.MrpCurrencyLabel = New System.Windows.Forms.Label()
        Me.MrpBox = New System.Windows.Forms.TextBox()
        Me.MrpLabel = New System.Windows.Forms.Label()
        Me.SerialNoError = New System.Windows.Forms.PictureBox()
        Me.ProductError = New System.Windows.Forms.PictureBox()
        Me.ProductCombo = New System.Windows.Forms.ComboBox()
        Me.SerialNoBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabelText = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ActionGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ExpiryPicker = New System.Windows.Forms.DateTimePicker()
        Me.DetailsGroup.SuspendLayout()
        CType(Me.CatalogButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialNoError, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.Imei2Box)
        Me.DetailsGroup.Controls.Add(Me.Imei2Label)
        Me.DetailsGroup.Controls.Add(Me.Imei1Box)
        Me.DetailsGroup.Controls.Add(Me.Imei1Label)
        Me.DetailsGroup.Controls.Add(Me.SerialFocusLabel)
        Me.DetailsGroup.Controls.Add(Me.ExpiryButton)
        Me.DetailsGroup.Controls.Add(Me.CatalogButton)
        Me.DetailsGroup.Controls.Add(Me.MinPriceCurrencyLabel)
        Me.DetailsGroup.Controls.Add(Me.MinSalePriceBox)
        Me.DetailsGroup.Controls.Add(Me.MinSalePriceLabel)
        Me.DetailsGroup.Controls.Add(Me.SalePriceCurrencyLabel)
        Me.DetailsGroup.Controls.Add(Me.SalePriceBox)
        Me.DetailsGroup.Controls.Add(Me.SalePriceLabel)
        Me.DetailsGroup.Controls.Add(Me.MrpCurrencyLabel)
        Me.DetailsGroup.Controls.Add(Me.MrpBox)
        Me.DetailsGroup.Controls.Add(Me.MrpLabel)
        Me.DetailsGroup.Controls.Add(Me.SerialNoError)
        Me.DetailsGroup.Controls.Add(Me.ProductError)
        Me.DetailsGroup.Controls.Add(Me.ProductCombo)
        Me.DetailsGroup.Controls.Add(Me.SerialNoBox)
        Me.DetailsGroup.Controls.Add(Me.SerialNoLabelText)
        Me.DetailsGroup.Controls.Add(Me.ItemNameLabel)
        Me.DetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.DetailsGroup.Name = "GroupBox4"
        Me.DetailsGroup.Size = New System.Drawing.Size(943, 137)
        Me.DetailsGroup.TabIndex = 135
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Modify details"
        '
        'Imei2Box
        '
        Me.Imei2Box.Location = New System.Drawing.Point(489, 89)
        Me.Imei2Box.MaxLength = 15
        Me.Imei2Box.Name = "txtimei2"
        Me.Imei2Box.Size = New System.Drawing.Size(199, 23)
        Me.Imei2Box.TabIndex = 6
        Me.Imei2Box.Visible = False
        '
        'Imei2Label
        '
        Me.Imei2Label.AutoSize = True
        Me.Imei2Label.Location = New System.Drawing.Point(486, 72)
        Me.Imei2Label.Name = "lblimei2"
        Me.Imei2Label.Size = New System.Drawing.Size(36, 15)
        Me.Imei2Label.TabIndex = 216
        Me.Imei2Label.Text = "IMEI2"
        Me.Imei2Label.Visible = False
        '
        'Imei1Box
        '
        Me.Imei1Box.Location = New System.Drawing.Point(255, 88)
        Me.Imei1Box.MaxLength = 15
        Me.Imei1Box.Name = "txtimei1"
        Me.Imei1Box.Size = New System.Drawing.Size(199, 23)
        Me.Imei1Box.TabIndex = 5
        Me.Imei1Box.Visible = False
        '
        'Imei1Label
        '
        Me.Imei1Label.AutoSize = True
        Me.Imei1Label.Location = New System.Drawing.Point(252, 71)
        Me.Imei1Label.Name = "lblimei1"
        Me.Imei1Label.Size = New System.Drawing.Size(36, 15)
        Me.Imei1Label.TabIndex = 214
        Me.Imei1Label.Text = "IMEI1"
        Me.Imei1Label.Visible = False
        '
        'SerialFocusLabel
        '
        Me.SerialFocusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SerialFocusLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SerialFocusLabel.ForeColor = System.Drawing.Color.White
        Me.SerialFocusLabel.Location = New System.Drawing.Point(19, 88)
        Me.SerialFocusLabel.Name = "Label29"
        Me.SerialFocusLabel.Size = New System.Drawing.Size(30, 23)
        Me.SerialFocusLabel.TabIndex = 213
        Me.SerialFocusLabel.Text = "lllllll"
        Me.SerialFocusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExpiryButton
        '
        Me.ExpiryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpiryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExpiryButton.Enabled = False
        Me.ExpiryButton.FlatAppearance.BorderSize = 0
        Me.ExpiryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExpiryButton.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExpiryButton.ForeColor = System.Drawing.Color.Blue
        Me.ExpiryButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExpiryButton.Location = New System.Drawing.Point(19, 111)
        Me.ExpiryButton.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.ExpiryButton.Name = "btnexpiry"
        Me.ExpiryButton.Size = New System.Drawing.Size(200, 23)
        Me.ExpiryButton.TabIndex = 176
        Me.ExpiryButton.TabStop = False
        Me.ExpiryButton.Text = "Set Expiry Date"
        Me.ExpiryButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ExpiryButton.UseVisualStyleBackColor = False
        Me.ExpiryButton.Visible = False
        '
        'CatalogButton
        '
        Me.CatalogButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CatalogButton.Image = Global.ImageResources.IconList24
        Me.CatalogButton.Location = New System.Drawing.Point(666, 43)
        Me.CatalogButton.Name = "ImageCatalog"
        Me.CatalogButton.Size = New System.Drawing.Size(23, 23)
        Me.CatalogButton.TabIndex = 169
        Me.CatalogButton.TabStop = False
        Me.CatalogButton.Visible = False
        '
        'MinPriceCurrencyLabel
        '
        Me.MinPriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MinPriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MinPriceCurrencyLabel.Location = New System.Drawing.Point(725, 44)
        Me.MinPriceCurrencyLabel.Name = "Label30"
        Me.MinPriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MinPriceCurrencyLabel.TabIndex = 175
        Me.MinPriceCurrencyLabel.Text = "Rs."
        Me.MinPriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSalePriceBox
        '
        Me.MinSalePriceBox.Location = New System.Drawing.Point(754, 44)
        Me.MinSalePriceBox.MaxLength = 10
        Me.MinSalePriceBox.Name = "txtminsaleprice"
        Me.MinSalePriceBox.Size = New System.Drawing.Size(170, 23)
        Me.MinSalePriceBox.TabIndex = 3
        '
        'MinSalePriceLabel
        '
        Me.MinSalePriceLabel.AutoSize = True
        Me.MinSalePriceLabel.Location = New System.Drawing.Point(722, 26)
        Me.MinSalePriceLabel.Name = "Label32"
        Me.MinSalePriceLabel.Size = New System.Drawing.Size(84, 15)
        Me.MinSalePriceLabel.TabIndex = 174
        Me.MinSalePriceLabel.Text = "Min. Sale Price"
        '
        'SalePriceCurrencyLabel
        '
        Me.SalePriceCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SalePriceCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.SalePriceCurrencyLabel.Location = New System.Drawing.Point(490, 43)
        Me.SalePriceCurrencyLabel.Name = "Label5"
        Me.SalePriceCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.SalePriceCurrencyLabel.TabIndex = 173
        Me.SalePriceCurrencyLabel.Text = "Rs."
        Me.SalePriceCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePriceBox
        '
        Me.SalePriceBox.Location = New System.Drawing.Point(519, 43)
        Me.SalePriceBox.MaxLength = 10
        Me.SalePriceBox.Name = "txtsaleprice"
        Me.SalePriceBox.Size = New System.Drawing.Size(170, 23)
        Me.SalePriceBox.TabIndex = 2
        '
        'SalePriceLabel
        '
        Me.SalePriceLabel.AutoSize = True
        Me.SalePriceLabel.Location = New System.Drawing.Point(486, 25)
        Me.SalePriceLabel.Name = "Label21"
        Me.SalePriceLabel.Size = New System.Drawing.Size(57, 15)
        Me.SalePriceLabel.TabIndex = 172
        Me.SalePriceLabel.Text = "Sale Price"
        '
        'MrpCurrencyLabel
        '
        Me.MrpCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.MrpCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.MrpCurrencyLabel.Location = New System.Drawing.Point(255, 43)
        Me.MrpCurrencyLabel.Name = "lblsign5"
        Me.MrpCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.MrpCurrencyLabel.TabIndex = 171
        Me.MrpCurrencyLabel.Text = "Rs."
        Me.MrpCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrpBox
        '
        Me.MrpBox.Location = New System.Drawing.Point(284, 43)
        Me.MrpBox.MaxLength = 10
        Me.MrpBox.Name = "txtmrp"
        Me.MrpBox.Size = New System.Drawing.Size(170, 23)
        Me.MrpBox.TabIndex = 1
        '
        'MrpLabel
        '
        Me.MrpLabel.AutoSize = True
        Me.MrpLabel.Location = New System.Drawing.Point(251, 25)
        Me.MrpLabel.Name = "Label13"
        Me.MrpLabel.Size = New System.Drawing.Size(41, 15)
        Me.MrpLabel.TabIndex = 170
        Me.MrpLabel.Text = "M.R.P."
        '
        'SerialNoError
        '
        Me.SerialNoError.Image = Global.ImageResources.IconError24
        Me.SerialNoError.Location = New System.Drawing.Point(225, 87)
        Me.SerialNoError.Name = "ErrorSerialNo"
        Me.SerialNoError.Size = New System.Drawing.Size(24, 24)
        Me.SerialNoError.TabIndex = 148
        Me.SerialNoError.TabStop = False
        Me.SerialNoError.Visible = False
        '
        'ProductError
        '
        Me.ProductError.Image = Global.ImageResources.IconError24
        Me.ProductError.Location = New System.Drawing.Point(225, 42)
        Me.ProductError.Name = "ErrorSerialProduct"
        Me.ProductError.Size = New System.Drawing.Size(24, 24)
        Me.ProductError.TabIndex = 147
        Me.ProductError.TabStop = False
        Me.ProductError.Visible = False
        '
        'ProductCombo
        '
        Me.ProductCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductCombo.Enabled = False
        Me.ProductCombo.FormattingEnabled = True
        Me.ProductCombo.Location = New System.Drawing.Point(19, 43)
        Me.ProductCombo.MaxLength = 50
        Me.ProductCombo.Name = "cmbserialproduct"
        Me.ProductCombo.Size = New System.Drawing.Size(200, 23)
        Me.ProductCombo.TabIndex = 0
        '
        'SerialNoBox
        '
        Me.SerialNoBox.Enabled = False
        Me.SerialNoBox.Location = New System.Drawing.Point(47, 88)
        Me.SerialNoBox.MaxLength = 30
        Me.SerialNoBox.Name = "txtserialno"
        Me.SerialNoBox.Size = New System.Drawing.Size(172, 23)
        Me.SerialNoBox.TabIndex = 4
        '
        'SerialNoLabelText
        '
        Me.SerialNoLabelText.AutoSize = True
        Me.SerialNoLabelText.Location = New System.Drawing.Point(16, 71)
        Me.SerialNoLabelText.Name = "Label17"
        Me.SerialNoLabelText.Size = New System.Drawing.Size(57, 15)
        Me.SerialNoLabelText.TabIndex = 4
        Me.SerialNoLabelText.Text = "Serial No."
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(16, 25)
        Me.ItemNameLabel.Name = "Label20"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 2
        Me.ItemNameLabel.Text = "Item Name"
        '
        'ActionGroup
        '
        Me.ActionGroup.Controls.Add(Me.SaveButton)
        Me.ActionGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroup.Location = New System.Drawing.Point(861, 155)
        Me.ActionGroup.Name = "GroupBox3"
        Me.ActionGroup.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroup.TabIndex = 136
        Me.ActionGroup.TabStop = False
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ExpiryPicker
        '
        Me.ExpiryPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ExpiryPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ExpiryPicker.Location = New System.Drawing.Point(34, 171)
        Me.ExpiryPicker.Name = "dtpdate"
        Me.ExpiryPicker.Size = New System.Drawing.Size(200, 20)
        Me.ExpiryPicker.TabIndex = 137
        Me.ExpiryPicker.Visible = False
        '
        'SerialEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(966, 224)
        Me.Controls.Add(Me.ExpiryPicker)
        Me.Controls.Add(Me.ActionGroup)
        Me.Controls.Add(Me.DetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditproductpurchaseserial"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Product Serial"
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        CType(Me.CatalogButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialNoError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DetailsGroup As GroupBox
    Friend WithEvents SerialNoError As PictureBox
    Friend WithEvents ProductError As PictureBox
    Friend WithEvents ProductCombo As ComboBox
    Friend WithEvents SerialNoBox As TextBox
    Friend WithEvents SerialNoLabelText As Label
    Friend WithEvents ItemNameLabel As Label
    Friend WithEvents ActionGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents MinPriceCurrencyLabel As Label
    Friend WithEvents MinSalePriceBox As TextBox
    Friend WithEvents MinSalePriceLabel As Label
    Friend WithEvents SalePriceCurrencyLabel As Label
    Friend WithEvents SalePriceBox As TextBox
    Friend WithEvents SalePriceLabel As Label
    Friend WithEvents MrpCurrencyLabel As Label
    Friend WithEvents MrpBox As TextBox
    Friend WithEvents MrpLabel As Label
    Friend WithEvents CatalogButton As PictureBox
    Friend WithEvents ExpiryButton As Button
    Friend WithEvents ExpiryPicker As DateTimePicker
    Friend WithEvents SerialFocusLabel As Label
    Friend WithEvents Imei1Box As TextBox
    Friend WithEvents Imei1Label As Label
    Friend WithEvents Imei2Box As TextBox
    Friend WithEvents Imei2Label As Label
End Class
