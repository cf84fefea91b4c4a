<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddOtherIncomeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddOtherIncomeForm))
        Me.PaymodeComboBox = New System.Windows.Forms.ComboBox()
        Me.AmountReceivedLabel = New System.Windows.Forms.Label()
        Me.CustomerErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountRequiredLabel = New System.Windows.Forms.Label()
        Me.RefNoTextBox = New System.Windows.Forms.TextBox()
        Me.RefNoLabel = New System.Windows.Forms.Label()
        Me.CustomerRequiredLabel = New System.Windows.Forms.Label()
        Me.CustomerNameTextBox = New System.Windows.Forms.TextBox()
        Me.CustomerNameLabel = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.IncomeGroupBox = New System.Windows.Forms.GroupBox()
        Me.ContactNoTextBox = New System.Windows.Forms.TextBox()
        Me.ContactNoLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        CType(Me.CustomerErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.IncomeGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaymodeComboBox
        '
        Me.PaymodeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymodeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymodeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymodeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymodeComboBox.FormattingEnabled = True
        Me.PaymodeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymodeComboBox.Location = New System.Drawing.Point(280, 130)
        Me.PaymodeComboBox.MaxLength = 50
        Me.PaymodeComboBox.Name = "PaymodeComboBox"
        Me.PaymodeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.PaymodeComboBox.TabIndex = 5
        '
        'AmountReceivedLabel
        '
        Me.AmountReceivedLabel.AutoSize = True
        Me.AmountReceivedLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AmountReceivedLabel.Location = New System.Drawing.Point(277, 112)
        Me.AmountReceivedLabel.Name = "AmountReceivedLabel"
        Me.AmountReceivedLabel.Size = New System.Drawing.Size(114, 15)
        Me.AmountReceivedLabel.TabIndex = 233
        Me.AmountReceivedLabel.Text = "Amount Received In"
        '
        'CustomerErrorIcon
        '
        Me.CustomerErrorIcon.Image = ImageResources.IconError24
        Me.CustomerErrorIcon.Location = New System.Drawing.Point(231, 83)
        Me.CustomerErrorIcon.Name = "CustomerErrorIcon"
        Me.CustomerErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CustomerErrorIcon.TabIndex = 231
        Me.CustomerErrorIcon.TabStop = False
        Me.CustomerErrorIcon.Visible = False
        '
        'AmountRequiredLabel
        '
        Me.AmountRequiredLabel.AutoSize = True
        Me.AmountRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredLabel.Location = New System.Drawing.Point(62, 110)
        Me.AmountRequiredLabel.Name = "AmountRequiredLabel"
        Me.AmountRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredLabel.TabIndex = 230
        Me.AmountRequiredLabel.Text = "*"
        '
        'RefNoTextBox
        '
        Me.RefNoTextBox.Location = New System.Drawing.Point(280, 37)
        Me.RefNoTextBox.MaxLength = 30
        Me.RefNoTextBox.Name = "RefNoTextBox"
        Me.RefNoTextBox.Size = New System.Drawing.Size(210, 23)
        Me.RefNoTextBox.TabIndex = 1
        '
        'RefNoLabel
        '
        Me.RefNoLabel.AutoSize = True
        Me.RefNoLabel.Location = New System.Drawing.Point(277, 19)
        Me.RefNoLabel.Name = "RefNoLabel"
        Me.RefNoLabel.Size = New System.Drawing.Size(52, 15)
        Me.RefNoLabel.TabIndex = 229
        Me.RefNoLabel.Text = "Ref . No."
        '
        'CustomerRequiredLabel
        '
        Me.CustomerRequiredLabel.AutoSize = True
        Me.CustomerRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.CustomerRequiredLabel.Location = New System.Drawing.Point(104, 63)
        Me.CustomerRequiredLabel.Name = "CustomerRequiredLabel"
        Me.CustomerRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.CustomerRequiredLabel.TabIndex = 227
        Me.CustomerRequiredLabel.Text = "*"
        '
        'CustomerNameTextBox
        '
        Me.CustomerNameTextBox.Location = New System.Drawing.Point(17, 84)
        Me.CustomerNameTextBox.MaxLength = 75
        Me.CustomerNameTextBox.Name = "CustomerNameTextBox"
        Me.CustomerNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.CustomerNameTextBox.TabIndex = 2
        '
        'CustomerNameLabel
        '
        Me.CustomerNameLabel.AutoSize = True
        Me.CustomerNameLabel.Location = New System.Drawing.Point(14, 66)
        Me.CustomerNameLabel.Name = "CustomerNameLabel"
        Me.CustomerNameLabel.Size = New System.Drawing.Size(94, 15)
        Me.CustomerNameLabel.TabIndex = 226
        Me.CustomerNameLabel.Text = "Customer Name"
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(18, 129)
        Me.CurrencyLabel.Name = "CurrencyLabel"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 224
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(47, 129)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountTextBox.TabIndex = 4
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(14, 113)
        Me.AmountLabel.Name = "AmountLabel"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 223
        Me.AmountLabel.Text = "Amount"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(231, 128)
        Me.AmountErrorIcon.Name = "AmountErrorIcon"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 221
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(14, 19)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(18, 37)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(209, 23)
        Me.DatePicker.TabIndex = 0
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(429, 231)
        Me.ButtonGroupBox.Name = "ButtonGroupBox"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroupBox.TabIndex = 183
        Me.ButtonGroupBox.TabStop = False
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
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'IncomeGroupBox
        '
        Me.IncomeGroupBox.Controls.Add(Me.ContactNoTextBox)
        Me.IncomeGroupBox.Controls.Add(Me.ContactNoLabel)
        Me.IncomeGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.IncomeGroupBox.Controls.Add(Me.RemarksLabel)
        Me.IncomeGroupBox.Controls.Add(Me.PaymodeComboBox)
        Me.IncomeGroupBox.Controls.Add(Me.AmountReceivedLabel)
        Me.IncomeGroupBox.Controls.Add(Me.CustomerErrorIcon)
        Me.IncomeGroupBox.Controls.Add(Me.AmountRequiredLabel)
        Me.IncomeGroupBox.Controls.Add(Me.RefNoTextBox)
        Me.IncomeGroupBox.Controls.Add(Me.RefNoLabel)
        Me.IncomeGroupBox.Controls.Add(Me.CustomerRequiredLabel)
        Me.IncomeGroupBox.Controls.Add(Me.CustomerNameTextBox)
        Me.IncomeGroupBox.Controls.Add(Me.CustomerNameLabel)
        Me.IncomeGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.IncomeGroupBox.Controls.Add(Me.AmountTextBox)
        Me.IncomeGroupBox.Controls.Add(Me.AmountLabel)
        Me.IncomeGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.IncomeGroupBox.Controls.Add(Me.DateLabel)
        Me.IncomeGroupBox.Controls.Add(Me.DatePicker)
        Me.IncomeGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.IncomeGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.IncomeGroupBox.Name = "IncomeGroupBox"
        Me.IncomeGroupBox.Size = New System.Drawing.Size(511, 213)
        Me.IncomeGroupBox.TabIndex = 182
        Me.IncomeGroupBox.TabStop = False
        Me.IncomeGroupBox.Text = "Income details"
        '
        'ContactNoTextBox
        '
        Me.ContactNoTextBox.Location = New System.Drawing.Point(280, 84)
        Me.ContactNoTextBox.MaxLength = 20
        Me.ContactNoTextBox.Name = "ContactNoTextBox"
        Me.ContactNoTextBox.Size = New System.Drawing.Size(210, 23)
        Me.ContactNoTextBox.TabIndex = 3
        '
        'ContactNoLabel
        '
        Me.ContactNoLabel.AutoSize = True
        Me.ContactNoLabel.Location = New System.Drawing.Point(277, 66)
        Me.ContactNoLabel.Name = "ContactNoLabel"
        Me.ContactNoLabel.Size = New System.Drawing.Size(71, 15)
        Me.ContactNoLabel.TabIndex = 237
        Me.ContactNoLabel.Text = "Contact No."
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(17, 176)
        Me.RemarksTextBox.MaxLength = 100
        Me.RemarksTextBox.Name = "RemarksTextBox"
        Me.RemarksTextBox.Size = New System.Drawing.Size(473, 23)
        Me.RemarksTextBox.TabIndex = 6
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(14, 158)
        Me.RemarksLabel.Name = "RemarksLabel"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 235
        Me.RemarksLabel.Text = "Remarks"
        '
        'AddOtherIncomeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(534, 300)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.IncomeGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddOtherIncomeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Income"
        CType(Me.CustomerErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.IncomeGroupBox.ResumeLayout(False)
        Me.IncomeGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PaymodeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AmountReceivedLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AmountRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents RefNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RefNoLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents CustomerNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CustomerNameLabel As System.Windows.Forms.Label
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents IncomeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ContactNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactNoLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
End Class
