<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AssetSaleForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssetSaleForm))
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SaleDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PayModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PayModeLabel = New System.Windows.Forms.Label()
        Me.CustomerErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountStarLabel = New System.Windows.Forms.Label()
        Me.RefNoTextBox = New System.Windows.Forms.TextBox()
        Me.RefNoLabel = New System.Windows.Forms.Label()
        Me.CustomerStarLabel = New System.Windows.Forms.Label()
        Me.CustomerNameTextBox = New System.Windows.Forms.TextBox()
        Me.CustomerNameLabel = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ActionGroupBox.SuspendLayout()
        Me.SaleDetailsGroupBox.SuspendLayout()
        CType(Me.CustomerErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(179, 270)
        Me.ActionGroupBox.Name = "GroupBox7"
        Me.ActionGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroupBox.TabIndex = 181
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
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'SaleDetailsGroupBox
        '
        Me.SaleDetailsGroupBox.Controls.Add(Me.PayModeComboBox)
        Me.SaleDetailsGroupBox.Controls.Add(Me.PayModeLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.CustomerErrorIcon)
        Me.SaleDetailsGroupBox.Controls.Add(Me.AmountStarLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.RefNoTextBox)
        Me.SaleDetailsGroupBox.Controls.Add(Me.RefNoLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.CustomerStarLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.CustomerNameTextBox)
        Me.SaleDetailsGroupBox.Controls.Add(Me.CustomerNameLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.AmountTextBox)
        Me.SaleDetailsGroupBox.Controls.Add(Me.AmountLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.SaleDetailsGroupBox.Controls.Add(Me.DateLabel)
        Me.SaleDetailsGroupBox.Controls.Add(Me.DatePicker)
        Me.SaleDetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaleDetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.SaleDetailsGroupBox.Name = "GroupBox1"
        Me.SaleDetailsGroupBox.Size = New System.Drawing.Size(261, 252)
        Me.SaleDetailsGroupBox.TabIndex = 180
        Me.SaleDetailsGroupBox.TabStop = False
        Me.SaleDetailsGroupBox.Text = "Sale details"
        '
        'PayModeComboBox
        '
        Me.PayModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PayModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PayModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeComboBox.FormattingEnabled = True
        Me.PayModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PayModeComboBox.Location = New System.Drawing.Point(17, 217)
        Me.PayModeComboBox.MaxLength = 50
        Me.PayModeComboBox.Name = "cmbpaymode"
        Me.PayModeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.PayModeComboBox.TabIndex = 4
        '
        'PayModeLabel
        '
        Me.PayModeLabel.AutoSize = True
        Me.PayModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeLabel.Location = New System.Drawing.Point(14, 199)
        Me.PayModeLabel.Name = "Label8"
        Me.PayModeLabel.Size = New System.Drawing.Size(114, 15)
        Me.PayModeLabel.TabIndex = 233
        Me.PayModeLabel.Text = "Amount Received In"
        '
        'CustomerErrorIcon
        '
        Me.CustomerErrorIcon.Image = ImageResources.IconError24
        Me.CustomerErrorIcon.Location = New System.Drawing.Point(231, 126)
        Me.CustomerErrorIcon.Name = "ErrorCustomer"
        Me.CustomerErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CustomerErrorIcon.TabIndex = 231
        Me.CustomerErrorIcon.TabStop = False
        Me.CustomerErrorIcon.Visible = False
        '
        'AmountStarLabel
        '
        Me.AmountStarLabel.AutoSize = True
        Me.AmountStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountStarLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountStarLabel.Location = New System.Drawing.Point(62, 151)
        Me.AmountStarLabel.Name = "Label3"
        Me.AmountStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountStarLabel.TabIndex = 230
        Me.AmountStarLabel.Text = "*"
        '
        'RefNoTextBox
        '
        Me.RefNoTextBox.Location = New System.Drawing.Point(17, 81)
        Me.RefNoTextBox.MaxLength = 30
        Me.RefNoTextBox.Name = "txtrefno"
        Me.RefNoTextBox.Size = New System.Drawing.Size(210, 23)
        Me.RefNoTextBox.TabIndex = 1
        '
        'RefNoLabel
        '
        Me.RefNoLabel.AutoSize = True
        Me.RefNoLabel.Location = New System.Drawing.Point(14, 63)
        Me.RefNoLabel.Name = "Label4"
        Me.RefNoLabel.Size = New System.Drawing.Size(52, 15)
        Me.RefNoLabel.TabIndex = 229
        Me.RefNoLabel.Text = "Ref . No."
        '
        'CustomerStarLabel
        '
        Me.CustomerStarLabel.AutoSize = True
        Me.CustomerStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerStarLabel.ForeColor = System.Drawing.Color.Red
        Me.CustomerStarLabel.Location = New System.Drawing.Point(104, 106)
        Me.CustomerStarLabel.Name = "Label6"
        Me.CustomerStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.CustomerStarLabel.TabIndex = 227
        Me.CustomerStarLabel.Text = "*"
        '
        'CustomerNameTextBox
        '
        Me.CustomerNameTextBox.Location = New System.Drawing.Point(17, 127)
        Me.CustomerNameTextBox.MaxLength = 75
        Me.CustomerNameTextBox.Name = "txtcustomer"
        Me.CustomerNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.CustomerNameTextBox.TabIndex = 2
        '
        'CustomerNameLabel
        '
        Me.CustomerNameLabel.AutoSize = True
        Me.CustomerNameLabel.Location = New System.Drawing.Point(14, 109)
        Me.CustomerNameLabel.Name = "Label1"
        Me.CustomerNameLabel.Size = New System.Drawing.Size(94, 15)
        Me.CustomerNameLabel.TabIndex = 226
        Me.CustomerNameLabel.Text = "Customer Name"
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(18, 170)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 224
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(47, 170)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountTextBox.TabIndex = 3
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(14, 154)
        Me.AmountLabel.Name = "Label2"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 223
        Me.AmountLabel.Text = "Amount"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(231, 169)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 221
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(14, 19)
        Me.DateLabel.Name = "Label7"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(18, 37)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(209, 23)
        Me.DatePicker.TabIndex = 0
        '
        'AssetSaleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(284, 340)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.SaleDetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmassetsale"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asset Sale"
        Me.ActionGroupBox.ResumeLayout(False)
        Me.SaleDetailsGroupBox.ResumeLayout(False)
        Me.SaleDetailsGroupBox.PerformLayout()
        CType(Me.CustomerErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaleDetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents RefNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RefNoLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerStarLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CustomerNameLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AmountStarLabel As System.Windows.Forms.Label
    Friend WithEvents PayModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PayModeLabel As System.Windows.Forms.Label
End Class
