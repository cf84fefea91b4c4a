<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShippingAddressForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShippingAddressForm))
        Me.ShippingDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.StateRequiredMark = New System.Windows.Forms.Label()
        Me.StateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.PinCodeTextBox = New System.Windows.Forms.TextBox()
        Me.PinCodeLabel = New System.Windows.Forms.Label()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.ContactErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AddressErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ContactRequiredMark = New System.Windows.Forms.Label()
        Me.AddressRequiredMark = New System.Windows.Forms.Label()
        Me.NameRequiredMark = New System.Windows.Forms.Label()
        Me.ContactLabel = New System.Windows.Forms.Label()
        Me.ContactTextBox = New System.Windows.Forms.TextBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.FullNameLabel = New System.Windows.Forms.Label()
        Me.ButtonsGroup = New System.Windows.Forms.GroupBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ClearLink = New System.Windows.Forms.LinkLabel()
        Me.ExistingAddressComboBox = New System.Windows.Forms.ComboBox()
        Me.ExistingAddressLabel = New System.Windows.Forms.Label()
        Me.ShippingDetailsGroup.SuspendLayout()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShippingDetailsGroup
        '
        Me.ShippingDetailsGroup.Controls.Add(Me.StateRequiredMark)
        Me.ShippingDetailsGroup.Controls.Add(Me.StateErrorIcon)
        Me.ShippingDetailsGroup.Controls.Add(Me.StateComboBox)
        Me.ShippingDetailsGroup.Controls.Add(Me.PinCodeTextBox)
        Me.ShippingDetailsGroup.Controls.Add(Me.PinCodeLabel)
        Me.ShippingDetailsGroup.Controls.Add(Me.StateLabel)
        Me.ShippingDetailsGroup.Controls.Add(Me.CityTextBox)
        Me.ShippingDetailsGroup.Controls.Add(Me.CityLabel)
        Me.ShippingDetailsGroup.Controls.Add(Me.ContactErrorIcon)
        Me.ShippingDetailsGroup.Controls.Add(Me.AddressErrorIcon)
        Me.ShippingDetailsGroup.Controls.Add(Me.NameErrorIcon)
        Me.ShippingDetailsGroup.Controls.Add(Me.ContactRequiredMark)
        Me.ShippingDetailsGroup.Controls.Add(Me.AddressRequiredMark)
        Me.ShippingDetailsGroup.Controls.Add(Me.NameRequiredMark)
        Me.ShippingDetailsGroup.Controls.Add(Me.ContactLabel)
        Me.ShippingDetailsGroup.Controls.Add(Me.ContactTextBox)
        Me.ShippingDetailsGroup.Controls.Add(Me.AddressTextBox)
        Me.ShippingDetailsGroup.Controls.Add(Me.NameTextBox)
        Me.ShippingDetailsGroup.Controls.Add(Me.AddressLabel)
        Me.ShippingDetailsGroup.Controls.Add(Me.FullNameLabel)
        Me.ShippingDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingDetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.ShippingDetailsGroup.Name = "GroupBox8"
        Me.ShippingDetailsGroup.Size = New System.Drawing.Size(384, 256)
        Me.ShippingDetailsGroup.TabIndex = 123
        Me.ShippingDetailsGroup.TabStop = False
        Me.ShippingDetailsGroup.Text = "Shipping Details"
        '
        'StateRequiredMark
        '
        Me.StateRequiredMark.AutoSize = True
        Me.StateRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.StateRequiredMark.Location = New System.Drawing.Point(51, 151)
        Me.StateRequiredMark.Name = "Label24"
        Me.StateRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.StateRequiredMark.TabIndex = 161
        Me.StateRequiredMark.Text = "*"
        '
        'StateErrorIcon
        '
        Me.StateErrorIcon.Image = ImageResources.IconError24
        Me.StateErrorIcon.Location = New System.Drawing.Point(357, 150)
        Me.StateErrorIcon.Name = "ErrorState"
        Me.StateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorIcon.TabIndex = 160
        Me.StateErrorIcon.TabStop = False
        Me.StateErrorIcon.Visible = False
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Items.AddRange(New Object() {"Andaman and Nicobar", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chhattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Ladakh", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Puducherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.StateComboBox.Location = New System.Drawing.Point(107, 151)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(244, 23)
        Me.StateComboBox.TabIndex = 5
        '
        'PinCodeTextBox
        '
        Me.PinCodeTextBox.Location = New System.Drawing.Point(107, 185)
        Me.PinCodeTextBox.MaxLength = 6
        Me.PinCodeTextBox.Name = "txtpincode"
        Me.PinCodeTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PinCodeTextBox.TabIndex = 6
        '
        'PinCodeLabel
        '
        Me.PinCodeLabel.AutoSize = True
        Me.PinCodeLabel.Location = New System.Drawing.Point(22, 188)
        Me.PinCodeLabel.Name = "Label5"
        Me.PinCodeLabel.Size = New System.Drawing.Size(57, 15)
        Me.PinCodeLabel.TabIndex = 156
        Me.PinCodeLabel.Text = "PIN Code"
        '
        'StateLabel
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Location = New System.Drawing.Point(22, 154)
        Me.StateLabel.Name = "Label4"
        Me.StateLabel.Size = New System.Drawing.Size(33, 15)
        Me.StateLabel.TabIndex = 154
        Me.StateLabel.Text = "State"
        '
        'CityTextBox
        '
        Me.CityTextBox.Location = New System.Drawing.Point(107, 117)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "txtcity"
        Me.CityTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CityTextBox.TabIndex = 4
        '
        'CityLabel
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Location = New System.Drawing.Point(22, 120)
        Me.CityLabel.Name = "Label1"
        Me.CityLabel.Size = New System.Drawing.Size(28, 15)
        Me.CityLabel.TabIndex = 152
        Me.CityLabel.Text = "City"
        '
        'ContactErrorIcon
        '
        Me.ContactErrorIcon.Image = ImageResources.IconError24
        Me.ContactErrorIcon.Location = New System.Drawing.Point(357, 218)
        Me.ContactErrorIcon.Name = "ErrorMobile"
        Me.ContactErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ContactErrorIcon.TabIndex = 150
        Me.ContactErrorIcon.TabStop = False
        Me.ContactErrorIcon.Visible = False
        '
        'AddressErrorIcon
        '
        Me.AddressErrorIcon.Image = ImageResources.IconError24
        Me.AddressErrorIcon.Location = New System.Drawing.Point(357, 55)
        Me.AddressErrorIcon.Name = "ErrorAddress"
        Me.AddressErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AddressErrorIcon.TabIndex = 149
        Me.AddressErrorIcon.TabStop = False
        Me.AddressErrorIcon.Visible = False
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(357, 21)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 148
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'ContactRequiredMark
        '
        Me.ContactRequiredMark.AutoSize = True
        Me.ContactRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ContactRequiredMark.Location = New System.Drawing.Point(86, 219)
        Me.ContactRequiredMark.Name = "Label15"
        Me.ContactRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ContactRequiredMark.TabIndex = 54
        Me.ContactRequiredMark.Text = "*"
        '
        'AddressRequiredMark
        '
        Me.AddressRequiredMark.AutoSize = True
        Me.AddressRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AddressRequiredMark.Location = New System.Drawing.Point(67, 56)
        Me.AddressRequiredMark.Name = "Label14"
        Me.AddressRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AddressRequiredMark.TabIndex = 53
        Me.AddressRequiredMark.Text = "*"
        '
        'NameRequiredMark
        '
        Me.NameRequiredMark.AutoSize = True
        Me.NameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.NameRequiredMark.Location = New System.Drawing.Point(79, 22)
        Me.NameRequiredMark.Name = "Label17"
        Me.NameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.NameRequiredMark.TabIndex = 52
        Me.NameRequiredMark.Text = "*"
        '
        'ContactLabel
        '
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Location = New System.Drawing.Point(22, 222)
        Me.ContactLabel.Name = "Label10"
        Me.ContactLabel.Size = New System.Drawing.Size(68, 15)
        Me.ContactLabel.TabIndex = 51
        Me.ContactLabel.Text = "Contact No"
        '
        'ContactTextBox
        '
        Me.ContactTextBox.Location = New System.Drawing.Point(107, 219)
        Me.ContactTextBox.MaxLength = 10
        Me.ContactTextBox.Name = "txtcontact"
        Me.ContactTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ContactTextBox.TabIndex = 10
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(107, 56)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressTextBox.Size = New System.Drawing.Size(244, 50)
        Me.AddressTextBox.TabIndex = 3
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(107, 22)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "txtname"
        Me.NameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.NameTextBox.TabIndex = 2
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Location = New System.Drawing.Point(22, 59)
        Me.AddressLabel.Name = "Label3"
        Me.AddressLabel.Size = New System.Drawing.Size(49, 15)
        Me.AddressLabel.TabIndex = 39
        Me.AddressLabel.Text = "Address"
        '
        'FullNameLabel
        '
        Me.FullNameLabel.AutoSize = True
        Me.FullNameLabel.Location = New System.Drawing.Point(22, 25)
        Me.FullNameLabel.Name = "Label2"
        Me.FullNameLabel.Size = New System.Drawing.Size(61, 15)
        Me.FullNameLabel.TabIndex = 38
        Me.FullNameLabel.Text = "Full Name"
        '
        'ButtonsGroup
        '
        Me.ButtonsGroup.Controls.Add(Me.AddButton)
        Me.ButtonsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonsGroup.Location = New System.Drawing.Point(302, 274)
        Me.ButtonsGroup.Name = "GroupBox7"
        Me.ButtonsGroup.Size = New System.Drawing.Size(94, 60)
        Me.ButtonsGroup.TabIndex = 173
        Me.ButtonsGroup.TabStop = False
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddButton.ForeColor = System.Drawing.Color.White
        Me.AddButton.Image = ImageResources.IconAddPlus24
        Me.AddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddButton.Location = New System.Drawing.Point(7, 16)
        Me.AddButton.Name = "btnsave"
        Me.AddButton.Size = New System.Drawing.Size(80, 35)
        Me.AddButton.TabIndex = 9
        Me.AddButton.Text = "Add"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'ClearLink
        '
        Me.ClearLink.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ClearLink.Location = New System.Drawing.Point(361, -1)
        Me.ClearLink.Name = "LinkClear"
        Me.ClearLink.Size = New System.Drawing.Size(38, 20)
        Me.ClearLink.TabIndex = 270
        Me.ClearLink.TabStop = True
        Me.ClearLink.Text = "Clear"
        Me.ClearLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ExistingAddressComboBox
        '
        Me.ExistingAddressComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ExistingAddressComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ExistingAddressComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExistingAddressComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExistingAddressComboBox.FormattingEnabled = True
        Me.ExistingAddressComboBox.Location = New System.Drawing.Point(12, 302)
        Me.ExistingAddressComboBox.MaxLength = 200
        Me.ExistingAddressComboBox.Name = "cmbselectadd"
        Me.ExistingAddressComboBox.Size = New System.Drawing.Size(250, 23)
        Me.ExistingAddressComboBox.TabIndex = 0
        Me.ExistingAddressComboBox.Visible = False
        '
        'ExistingAddressLabel
        '
        Me.ExistingAddressLabel.AutoSize = True
        Me.ExistingAddressLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingAddressLabel.Location = New System.Drawing.Point(9, 284)
        Me.ExistingAddressLabel.Name = "lblselectaddress"
        Me.ExistingAddressLabel.Size = New System.Drawing.Size(127, 15)
        Me.ExistingAddressLabel.TabIndex = 163
        Me.ExistingAddressLabel.Text = "Select Existing Address"
        Me.ExistingAddressLabel.Visible = False
        '
        'ShippingAddressForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(406, 343)
        Me.Controls.Add(Me.ClearLink)
        Me.Controls.Add(Me.ExistingAddressComboBox)
        Me.Controls.Add(Me.ExistingAddressLabel)
        Me.Controls.Add(Me.ButtonsGroup)
        Me.Controls.Add(Me.ShippingDetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmshippingaddress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shipping Address"
        Me.ShippingDetailsGroup.ResumeLayout(False)
        Me.ShippingDetailsGroup.PerformLayout()
        CType(Me.StateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ShippingDetailsGroup As GroupBox
    Friend WithEvents StateRequiredMark As Label
    Friend WithEvents StateErrorIcon As PictureBox
    Friend WithEvents StateComboBox As ComboBox
    Friend WithEvents PinCodeTextBox As TextBox
    Friend WithEvents PinCodeLabel As Label
    Friend WithEvents StateLabel As Label
    Friend WithEvents CityTextBox As TextBox
    Friend WithEvents CityLabel As Label
    Friend WithEvents ContactErrorIcon As PictureBox
    Friend WithEvents AddressErrorIcon As PictureBox
    Friend WithEvents NameErrorIcon As PictureBox
    Friend WithEvents ContactRequiredMark As Label
    Friend WithEvents AddressRequiredMark As Label
    Friend WithEvents NameRequiredMark As Label
    Friend WithEvents ContactLabel As Label
    Friend WithEvents ContactTextBox As TextBox
    Friend WithEvents AddressTextBox As TextBox
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents AddressLabel As Label
    Friend WithEvents FullNameLabel As Label
    Friend WithEvents ButtonsGroup As GroupBox
    Friend WithEvents AddButton As Button
    Friend WithEvents ClearLink As LinkLabel
    Friend WithEvents ExistingAddressComboBox As ComboBox
    Friend WithEvents ExistingAddressLabel As Label
End Class
