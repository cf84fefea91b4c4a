<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseReturnSerialEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseReturnSerialEditForm))
        Me.ModifyGroupBox = New System.Windows.Forms.GroupBox()
        Me.ErrorQtyPicture = New System.Windows.Forms.PictureBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.ExpiryLabel = New System.Windows.Forms.Label()
        Me.ErrorSerialNoPicture = New System.Windows.Forms.PictureBox()
        Me.ErrorProductPicture = New System.Windows.Forms.PictureBox()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.SerialNoTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNoLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ModifyGroupBox.SuspendLayout()
        CType(Me.ErrorQtyPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorSerialNoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProductPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ModifyGroupBox
        '
        Me.ModifyGroupBox.Controls.Add(Me.ErrorQtyPicture)
        Me.ModifyGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.ModifyGroupBox.Controls.Add(Me.QuantityTextBox)
        Me.ModifyGroupBox.Controls.Add(Me.QuantityLabel)
        Me.ModifyGroupBox.Controls.Add(Me.ExpiryLabel)
        Me.ModifyGroupBox.Controls.Add(Me.ErrorSerialNoPicture)
        Me.ModifyGroupBox.Controls.Add(Me.ErrorProductPicture)
        Me.ModifyGroupBox.Controls.Add(Me.ProductComboBox)
        Me.ModifyGroupBox.Controls.Add(Me.SerialNoTextBox)
        Me.ModifyGroupBox.Controls.Add(Me.SerialNoLabel)
        Me.ModifyGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.ModifyGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ModifyGroupBox.Location = New System.Drawing.Point(12, 11)
        Me.ModifyGroupBox.Name = "GroupBox4"
        Me.ModifyGroupBox.Size = New System.Drawing.Size(622, 95)
        Me.ModifyGroupBox.TabIndex = 137
        Me.ModifyGroupBox.TabStop = False
        Me.ModifyGroupBox.Text = "Modify details"
        '
        'ErrorQtyPicture
        '
        Me.ErrorQtyPicture.Image = ImageResources.IconError24
        Me.ErrorQtyPicture.Location = New System.Drawing.Point(356, 42)
        Me.ErrorQtyPicture.Name = "ErrorSerialQty"
        Me.ErrorQtyPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorQtyPicture.TabIndex = 210
        Me.ErrorQtyPicture.TabStop = False
        Me.ErrorQtyPicture.Visible = False
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(310, 24)
        Me.RequiredMarkLabel.Name = "Label13"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 209
        Me.RequiredMarkLabel.Text = "*"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(265, 44)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtserialqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(85, 23)
        Me.QuantityTextBox.TabIndex = 207
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QuantityLabel.Location = New System.Drawing.Point(262, 28)
        Me.QuantityLabel.Name = "Label14"
        Me.QuantityLabel.Size = New System.Drawing.Size(51, 13)
        Me.QuantityLabel.TabIndex = 208
        Me.QuantityLabel.Text = "Quantity"
        '
        'ExpiryLabel
        '
        Me.ExpiryLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryLabel.Location = New System.Drawing.Point(384, 70)
        Me.ExpiryLabel.Name = "lblexpirydate"
        Me.ExpiryLabel.Size = New System.Drawing.Size(140, 16)
        Me.ExpiryLabel.TabIndex = 203
        Me.ExpiryLabel.Text = "----"
        Me.ExpiryLabel.Visible = False
        '
        'ErrorSerialNoPicture
        '
        Me.ErrorSerialNoPicture.Image = ImageResources.IconError24
        Me.ErrorSerialNoPicture.Location = New System.Drawing.Point(592, 43)
        Me.ErrorSerialNoPicture.Name = "ErrorSerialNo"
        Me.ErrorSerialNoPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorSerialNoPicture.TabIndex = 148
        Me.ErrorSerialNoPicture.TabStop = False
        Me.ErrorSerialNoPicture.Visible = False
        '
        'ErrorProductPicture
        '
        Me.ErrorProductPicture.Image = ImageResources.IconError24
        Me.ErrorProductPicture.Location = New System.Drawing.Point(235, 43)
        Me.ErrorProductPicture.Name = "ErrorSerialProduct"
        Me.ErrorProductPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorProductPicture.TabIndex = 147
        Me.ErrorProductPicture.TabStop = False
        Me.ErrorProductPicture.Visible = False
        '
        'ProductComboBox
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductComboBox.Enabled = False
        Me.ProductComboBox.FormattingEnabled = True
        Me.ProductComboBox.Location = New System.Drawing.Point(29, 44)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbserialproduct"
        Me.ProductComboBox.Size = New System.Drawing.Size(200, 23)
        Me.ProductComboBox.TabIndex = 0
        '
        'SerialNoTextBox
        '
        Me.SerialNoTextBox.Location = New System.Drawing.Point(386, 44)
        Me.SerialNoTextBox.MaxLength = 30
        Me.SerialNoTextBox.Name = "txtserialno"
        Me.SerialNoTextBox.Size = New System.Drawing.Size(200, 23)
        Me.SerialNoTextBox.TabIndex = 1
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.AutoSize = True
        Me.SerialNoLabel.Location = New System.Drawing.Point(383, 26)
        Me.SerialNoLabel.Name = "Label17"
        Me.SerialNoLabel.Size = New System.Drawing.Size(57, 15)
        Me.SerialNoLabel.TabIndex = 4
        Me.SerialNoLabel.Text = "Serial No."
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(26, 26)
        Me.ItemNameLabel.Name = "Label20"
        Me.ItemNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.ItemNameLabel.TabIndex = 2
        Me.ItemNameLabel.Text = "Item Name"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(540, 112)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 138
        Me.SaveGroupBox.TabStop = False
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PurchaseReturnSerialEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(645, 184)
        Me.Controls.Add(Me.ModifyGroupBox)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditproductpurchasereturnserial"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Item Serial"
        Me.ModifyGroupBox.ResumeLayout(False)
        Me.ModifyGroupBox.PerformLayout()
        CType(Me.ErrorQtyPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorSerialNoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProductPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ModifyGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorSerialNoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProductPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SerialNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNoLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ExpiryLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorQtyPicture As System.Windows.Forms.PictureBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
End Class
