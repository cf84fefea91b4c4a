<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QrCodeSetupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QrCodeSetupForm))
        Me.SetupGroupBox = New System.Windows.Forms.GroupBox()
        Me.WebLinkErrorIcon = New System.Windows.Forms.PictureBox()
        Me.WebLinkRequiredLabel = New System.Windows.Forms.Label()
        Me.WebLinkTextBox = New System.Windows.Forms.TextBox()
        Me.WebLinkLabel = New System.Windows.Forms.Label()
        Me.UpiIdRequiredLabel = New System.Windows.Forms.Label()
        Me.UpiIdErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PlaceholderLabel = New System.Windows.Forms.Label()
        Me.UpiIdTextBox = New System.Windows.Forms.TextBox()
        Me.UpiIdLabel = New System.Windows.Forms.Label()
        Me.SellerNameLabel = New System.Windows.Forms.Label()
        Me.SellerNameTextBox = New System.Windows.Forms.TextBox()
        Me.QrCodeTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ShowQrCodeCheckBox = New System.Windows.Forms.CheckBox()
        Me.SellerNameRequiredLabel = New System.Windows.Forms.Label()
        Me.SellerNameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ShowQrCodeLabel = New System.Windows.Forms.Label()
        Me.QrCodeTypeLabel = New System.Windows.Forms.Label()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LockAmountLabel = New System.Windows.Forms.Label()
        Me.LockAmountCheckBox = New System.Windows.Forms.CheckBox()
        Me.SetupGroupBox.SuspendLayout()
        CType(Me.WebLinkErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpiIdErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SellerNameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetupGroupBox
        '
        Me.SetupGroupBox.Controls.Add(Me.LockAmountCheckBox)
        Me.SetupGroupBox.Controls.Add(Me.LockAmountLabel)
        Me.SetupGroupBox.Controls.Add(Me.WebLinkErrorIcon)
        Me.SetupGroupBox.Controls.Add(Me.WebLinkRequiredLabel)
        Me.SetupGroupBox.Controls.Add(Me.WebLinkTextBox)
        Me.SetupGroupBox.Controls.Add(Me.WebLinkLabel)
        Me.SetupGroupBox.Controls.Add(Me.UpiIdRequiredLabel)
        Me.SetupGroupBox.Controls.Add(Me.UpiIdErrorIcon)
        Me.SetupGroupBox.Controls.Add(Me.PlaceholderLabel)
        Me.SetupGroupBox.Controls.Add(Me.UpiIdTextBox)
        Me.SetupGroupBox.Controls.Add(Me.UpiIdLabel)
        Me.SetupGroupBox.Controls.Add(Me.SellerNameLabel)
        Me.SetupGroupBox.Controls.Add(Me.SellerNameTextBox)
        Me.SetupGroupBox.Controls.Add(Me.QrCodeTypeComboBox)
        Me.SetupGroupBox.Controls.Add(Me.ShowQrCodeCheckBox)
        Me.SetupGroupBox.Controls.Add(Me.SellerNameRequiredLabel)
        Me.SetupGroupBox.Controls.Add(Me.SellerNameErrorIcon)
        Me.SetupGroupBox.Controls.Add(Me.ShowQrCodeLabel)
        Me.SetupGroupBox.Controls.Add(Me.QrCodeTypeLabel)
        Me.SetupGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.SetupGroupBox.Name = "GroupBox1"
        Me.SetupGroupBox.Size = New System.Drawing.Size(460, 184)
        Me.SetupGroupBox.TabIndex = 157
        Me.SetupGroupBox.TabStop = False
        Me.SetupGroupBox.Text = "Setup"
        '
        'WebLinkErrorIcon
        '
        Me.WebLinkErrorIcon.Image = ImageResources.IconError24
        Me.WebLinkErrorIcon.Location = New System.Drawing.Point(431, 88)
        Me.WebLinkErrorIcon.Name = "ErrorURL"
        Me.WebLinkErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.WebLinkErrorIcon.TabIndex = 181
        Me.WebLinkErrorIcon.TabStop = False
        Me.WebLinkErrorIcon.Visible = False
        '
        'WebLinkRequiredLabel
        '
        Me.WebLinkRequiredLabel.AutoSize = True
        Me.WebLinkRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebLinkRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.WebLinkRequiredLabel.Location = New System.Drawing.Point(73, 89)
        Me.WebLinkRequiredLabel.Name = "lblweburl"
        Me.WebLinkRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.WebLinkRequiredLabel.TabIndex = 180
        Me.WebLinkRequiredLabel.Text = "*"
        '
        'WebLinkTextBox
        '
        Me.WebLinkTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.WebLinkTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.WebLinkTextBox.Location = New System.Drawing.Point(267, 89)
        Me.WebLinkTextBox.MaxLength = 50
        Me.WebLinkTextBox.Name = "txtweblink"
        Me.WebLinkTextBox.Size = New System.Drawing.Size(158, 23)
        Me.WebLinkTextBox.TabIndex = 4
        '
        'WebLinkLabel
        '
        Me.WebLinkLabel.AutoSize = True
        Me.WebLinkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebLinkLabel.Location = New System.Drawing.Point(22, 92)
        Me.WebLinkLabel.Name = "lblurl"
        Me.WebLinkLabel.Size = New System.Drawing.Size(55, 15)
        Me.WebLinkLabel.TabIndex = 179
        Me.WebLinkLabel.Text = "Web URL"
        '
        'UpiIdRequiredLabel
        '
        Me.UpiIdRequiredLabel.AutoSize = True
        Me.UpiIdRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpiIdRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.UpiIdRequiredLabel.Location = New System.Drawing.Point(124, 123)
        Me.UpiIdRequiredLabel.Name = "lblupid"
        Me.UpiIdRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.UpiIdRequiredLabel.TabIndex = 177
        Me.UpiIdRequiredLabel.Text = "*"
        '
        'UpiIdErrorIcon
        '
        Me.UpiIdErrorIcon.Image = ImageResources.IconError24
        Me.UpiIdErrorIcon.Location = New System.Drawing.Point(431, 122)
        Me.UpiIdErrorIcon.Name = "ErrorUPI"
        Me.UpiIdErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.UpiIdErrorIcon.TabIndex = 176
        Me.UpiIdErrorIcon.TabStop = False
        Me.UpiIdErrorIcon.Visible = False
        '
        'PlaceholderLabel
        '
        Me.PlaceholderLabel.AutoSize = True
        Me.PlaceholderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlaceholderLabel.Location = New System.Drawing.Point(22, 159)
        Me.PlaceholderLabel.Name = "Label1"
        Me.PlaceholderLabel.Size = New System.Drawing.Size(0, 15)
        Me.PlaceholderLabel.TabIndex = 175
        '
        'UpiIdTextBox
        '
        Me.UpiIdTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UpiIdTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.UpiIdTextBox.Location = New System.Drawing.Point(267, 123)
        Me.UpiIdTextBox.MaxLength = 50
        Me.UpiIdTextBox.Name = "txtupid"
        Me.UpiIdTextBox.Size = New System.Drawing.Size(158, 23)
        Me.UpiIdTextBox.TabIndex = 3
        '
        'UpiIdLabel
        '
        Me.UpiIdLabel.AutoSize = True
        Me.UpiIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpiIdLabel.Location = New System.Drawing.Point(22, 126)
        Me.UpiIdLabel.Name = "Label6"
        Me.UpiIdLabel.Size = New System.Drawing.Size(106, 15)
        Me.UpiIdLabel.TabIndex = 173
        Me.UpiIdLabel.Text = "VPA Name / UPI ID"
        '
        'SellerNameLabel
        '
        Me.SellerNameLabel.AutoSize = True
        Me.SellerNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SellerNameLabel.Location = New System.Drawing.Point(22, 92)
        Me.SellerNameLabel.Name = "lblseller"
        Me.SellerNameLabel.Size = New System.Drawing.Size(70, 15)
        Me.SellerNameLabel.TabIndex = 172
        Me.SellerNameLabel.Text = "Seller Name"
        '
        'SellerNameTextBox
        '
        Me.SellerNameTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SellerNameTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.SellerNameTextBox.Location = New System.Drawing.Point(267, 89)
        Me.SellerNameTextBox.MaxLength = 100
        Me.SellerNameTextBox.Name = "txtsellername"
        Me.SellerNameTextBox.Size = New System.Drawing.Size(158, 23)
        Me.SellerNameTextBox.TabIndex = 2
        '
        'QrCodeTypeComboBox
        '
        Me.QrCodeTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.QrCodeTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.QrCodeTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QrCodeTypeComboBox.FormattingEnabled = True
        Me.QrCodeTypeComboBox.Items.AddRange(New Object() {"UPI Payment", "Web URL", "Invoice Date", "Invoice Number", "Invoice Details"})
        Me.QrCodeTypeComboBox.Location = New System.Drawing.Point(267, 55)
        Me.QrCodeTypeComboBox.MaxLength = 50
        Me.QrCodeTypeComboBox.Name = "cmbqrcodetype"
        Me.QrCodeTypeComboBox.Size = New System.Drawing.Size(158, 23)
        Me.QrCodeTypeComboBox.TabIndex = 1
        '
        'ShowQrCodeCheckBox
        '
        Me.ShowQrCodeCheckBox.AutoSize = True
        Me.ShowQrCodeCheckBox.Location = New System.Drawing.Point(267, 30)
        Me.ShowQrCodeCheckBox.Name = "chkqrcode"
        Me.ShowQrCodeCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ShowQrCodeCheckBox.TabIndex = 0
        Me.ShowQrCodeCheckBox.UseVisualStyleBackColor = True
        '
        'SellerNameRequiredLabel
        '
        Me.SellerNameRequiredLabel.AutoSize = True
        Me.SellerNameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SellerNameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SellerNameRequiredLabel.Location = New System.Drawing.Point(89, 89)
        Me.SellerNameRequiredLabel.Name = "lblsellername"
        Me.SellerNameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SellerNameRequiredLabel.TabIndex = 164
        Me.SellerNameRequiredLabel.Text = "*"
        '
        'SellerNameErrorIcon
        '
        Me.SellerNameErrorIcon.Image = ImageResources.IconError24
        Me.SellerNameErrorIcon.Location = New System.Drawing.Point(431, 88)
        Me.SellerNameErrorIcon.Name = "ErrorName"
        Me.SellerNameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SellerNameErrorIcon.TabIndex = 161
        Me.SellerNameErrorIcon.TabStop = False
        Me.SellerNameErrorIcon.Visible = False
        '
        'ShowQrCodeLabel
        '
        Me.ShowQrCodeLabel.AutoSize = True
        Me.ShowQrCodeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowQrCodeLabel.Location = New System.Drawing.Point(22, 29)
        Me.ShowQrCodeLabel.Name = "Label15"
        Me.ShowQrCodeLabel.Size = New System.Drawing.Size(202, 15)
        Me.ShowQrCodeLabel.TabIndex = 18
        Me.ShowQrCodeLabel.Text = "Show QR code on document/invoice"
        '
        'QrCodeTypeLabel
        '
        Me.QrCodeTypeLabel.AutoSize = True
        Me.QrCodeTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QrCodeTypeLabel.Location = New System.Drawing.Point(22, 58)
        Me.QrCodeTypeLabel.Name = "Label5"
        Me.QrCodeTypeLabel.Size = New System.Drawing.Size(81, 15)
        Me.QrCodeTypeLabel.TabIndex = 5
        Me.QrCodeTypeLabel.Text = "QR Code Type"
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(377, 202)
        Me.ActionGroupBox.Name = "GroupBox7"
        Me.ActionGroupBox.Size = New System.Drawing.Size(95, 60)
        Me.ActionGroupBox.TabIndex = 160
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
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'LockAmountLabel
        '
        Me.LockAmountLabel.AutoSize = True
        Me.LockAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockAmountLabel.Location = New System.Drawing.Point(22, 159)
        Me.LockAmountLabel.Name = "lbllockamt"
        Me.LockAmountLabel.Size = New System.Drawing.Size(77, 15)
        Me.LockAmountLabel.TabIndex = 182
        Me.LockAmountLabel.Text = "Lock amount"
        '
        'LockAmountCheckBox
        '
        Me.LockAmountCheckBox.AutoSize = True
        Me.LockAmountCheckBox.Location = New System.Drawing.Point(267, 160)
        Me.LockAmountCheckBox.Name = "chklockamount"
        Me.LockAmountCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.LockAmountCheckBox.TabIndex = 183
        Me.LockAmountCheckBox.UseVisualStyleBackColor = True
        '
        'QrCodeSetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 272)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.SetupGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmqrcodeconfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QR Code Setup"
        Me.SetupGroupBox.ResumeLayout(False)
        Me.SetupGroupBox.PerformLayout()
        CType(Me.WebLinkErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpiIdErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SellerNameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SetupGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SellerNameRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents SellerNameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ShowQrCodeLabel As System.Windows.Forms.Label
    Friend WithEvents QrCodeTypeLabel As System.Windows.Forms.Label
    Friend WithEvents QrCodeTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShowQrCodeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpiIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UpiIdLabel As System.Windows.Forms.Label
    Friend WithEvents SellerNameLabel As System.Windows.Forms.Label
    Friend WithEvents SellerNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UpiIdErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PlaceholderLabel As System.Windows.Forms.Label
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents UpiIdRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents WebLinkErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents WebLinkRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents WebLinkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WebLinkLabel As System.Windows.Forms.Label
    Friend WithEvents LockAmountLabel As System.Windows.Forms.Label
    Friend WithEvents LockAmountCheckBox As System.Windows.Forms.CheckBox
End Class
