<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentEditForm))
        Me.TranIdTextBox = New System.Windows.Forms.TextBox()
        Me.TranIdLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.EntryGroupBox = New System.Windows.Forms.GroupBox()
        Me.AdvanceCheckBox = New System.Windows.Forms.CheckBox()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ActionGroupBox.SuspendLayout()
        Me.EntryGroupBox.SuspendLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txttranid
        '
        Me.TranIdTextBox.Enabled = False
        Me.TranIdTextBox.Location = New System.Drawing.Point(152, 58)
        Me.TranIdTextBox.MaxLength = 20
        Me.TranIdTextBox.Name = "txttranid"
        Me.TranIdTextBox.Size = New System.Drawing.Size(244, 23)
        Me.TranIdTextBox.TabIndex = 1
        '
        'lbltranid
        '
        Me.TranIdLabel.AutoSize = True
        Me.TranIdLabel.Location = New System.Drawing.Point(22, 61)
        Me.TranIdLabel.Name = "lbltranid"
        Me.TranIdLabel.Size = New System.Drawing.Size(81, 15)
        Me.TranIdLabel.TabIndex = 192
        Me.TranIdLabel.Text = "Transaction ID"
        '
        'txtremarks
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(152, 161)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(605, 38)
        Me.RemarksTextBox.TabIndex = 5
        '
        'Label1
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Location = New System.Drawing.Point(22, 30)
        Me.PaymentModeLabel.Name = "Label1"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 184
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'GroupBox7
        '
        Me.ActionGroupBox.Controls.Add(Me.UpdateButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(743, 226)
        Me.ActionGroupBox.Name = "GroupBox7"
        Me.ActionGroupBox.Size = New System.Drawing.Size(100, 60)
        Me.ActionGroupBox.TabIndex = 176
        Me.ActionGroupBox.TabStop = False
        '
        'btnsave
        '
        Me.UpdateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.UpdateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpdateButton.FlatAppearance.BorderSize = 0
        Me.UpdateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpdateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UpdateButton.ForeColor = System.Drawing.Color.White
        Me.UpdateButton.Image = ImageResources.IconSave24
        Me.UpdateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UpdateButton.Location = New System.Drawing.Point(8, 16)
        Me.UpdateButton.Name = "btnsave"
        Me.UpdateButton.Size = New System.Drawing.Size(85, 35)
        Me.UpdateButton.TabIndex = 9
        Me.UpdateButton.Text = "Update"
        Me.UpdateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UpdateButton.UseVisualStyleBackColor = False
        '
        'lblsign1
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(152, 126)
        Me.CurrencyLabel.Name = "lblsign1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 181
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtamt
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(181, 126)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 3
        '
        'Label11
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(21, 164)
        Me.RemarksLabel.Name = "Label11"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 4
        Me.RemarksLabel.Text = "Remarks"
        '
        'Label12
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 130)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 0
        Me.AmountLabel.Text = "Amount"
        '
        'GroupBox3
        '
        Me.EntryGroupBox.Controls.Add(Me.AdvanceCheckBox)
        Me.EntryGroupBox.Controls.Add(Me.PaymentModeComboBox)
        Me.EntryGroupBox.Controls.Add(Me.DatePicker)
        Me.EntryGroupBox.Controls.Add(Me.DateLabel)
        Me.EntryGroupBox.Controls.Add(Me.TranIdTextBox)
        Me.EntryGroupBox.Controls.Add(Me.TranIdLabel)
        Me.EntryGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.EntryGroupBox.Controls.Add(Me.PaymentModeLabel)
        Me.EntryGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.EntryGroupBox.Controls.Add(Me.RequiredLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountTextBox)
        Me.EntryGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.EntryGroupBox.Controls.Add(Me.RemarksLabel)
        Me.EntryGroupBox.Controls.Add(Me.AmountLabel)
        Me.EntryGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryGroupBox.Location = New System.Drawing.Point(11, 11)
        Me.EntryGroupBox.Name = "GroupBox3"
        Me.EntryGroupBox.Size = New System.Drawing.Size(832, 209)
        Me.EntryGroupBox.TabIndex = 175
        Me.EntryGroupBox.TabStop = False
        Me.EntryGroupBox.Text = "Edit Payment Entry"
        '
        'chkadvance
        '
        Me.AdvanceCheckBox.AutoSize = True
        Me.AdvanceCheckBox.Location = New System.Drawing.Point(445, 128)
        Me.AdvanceCheckBox.Name = "chkadvance"
        Me.AdvanceCheckBox.Size = New System.Drawing.Size(136, 19)
        Me.AdvanceCheckBox.TabIndex = 4
        Me.AdvanceCheckBox.Text = "Is this salary advance"
        Me.AdvanceCheckBox.UseVisualStyleBackColor = True
        '
        'cmbpaymode
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.FormattingEnabled = True
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(152, 27)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(244, 23)
        Me.PaymentModeComboBox.TabIndex = 0
        '
        'dtpdate
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(153, 92)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(243, 23)
        Me.DatePicker.TabIndex = 2
        '
        'Label2
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(23, 98)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 198
        Me.DateLabel.Text = "Date"
        '
        'Label19
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(69, 128)
        Me.RequiredLabel.Name = "Label19"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 149
        Me.RequiredLabel.Text = "*"
        '
        'ErrorAmt
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(401, 125)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 132
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'frmstaffacpaymentedit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(855, 297)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.EntryGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstaffacpaymentedit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Staff Payment"
        Me.ActionGroupBox.ResumeLayout(False)
        Me.EntryGroupBox.ResumeLayout(False)
        Me.EntryGroupBox.PerformLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TranIdTextBox As TextBox
    Friend WithEvents TranIdLabel As Label
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents PaymentModeLabel As Label
    Friend WithEvents UpdateButton As Button
    Friend WithEvents ActionGroupBox As GroupBox
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents EntryGroupBox As GroupBox
    Friend WithEvents RequiredLabel As Label
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents DateLabel As Label
    Friend WithEvents PaymentModeComboBox As ComboBox
    Friend WithEvents AdvanceCheckBox As CheckBox
End Class
