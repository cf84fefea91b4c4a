<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExpenseDetailsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExpenseDetailsForm))
        Me.ActionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ExpenseGroupBox = New System.Windows.Forms.GroupBox()
        Me.PaidByComboBox = New System.Windows.Forms.ComboBox()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.PaidByErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PayModeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PaidToErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ExpenseTypeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PaidByAsteriskLabel = New System.Windows.Forms.Label()
        Me.PayModeAsteriskLabel = New System.Windows.Forms.Label()
        Me.PaidToAsteriskLabel = New System.Windows.Forms.Label()
        Me.AmountAsteriskLabel = New System.Windows.Forms.Label()
        Me.ExpenseTypeAsteriskLabel = New System.Windows.Forms.Label()
        Me.PaidToTextBox = New System.Windows.Forms.TextBox()
        Me.ChequeNoTextBox = New System.Windows.Forms.TextBox()
        Me.ExpenseTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.PayModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PayModeLabel = New System.Windows.Forms.Label()
        Me.PaymentRefNoLabel = New System.Windows.Forms.Label()
        Me.PaidByLabel = New System.Windows.Forms.Label()
        Me.PaidToLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.ExpenseTypeLabel = New System.Windows.Forms.Label()
        Me.ActionsGroupBox.SuspendLayout()
        Me.ExpenseGroupBox.SuspendLayout()
        CType(Me.PaidByErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PayModeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaidToErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpenseTypeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ActionsGroupBox
        '
        Me.ActionsGroupBox.Controls.Add(Me.PrintButton)
        Me.ActionsGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroupBox.Location = New System.Drawing.Point(605, 244)
        Me.ActionsGroupBox.Name = "GroupBox3"
        Me.ActionsGroupBox.Size = New System.Drawing.Size(274, 62)
        Me.ActionsGroupBox.TabIndex = 132
        Me.ActionsGroupBox.TabStop = False
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(10, 17)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(145, 35)
        Me.PrintButton.TabIndex = 7
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintButton.UseVisualStyleBackColor = False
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
        Me.SaveButton.Location = New System.Drawing.Point(180, 17)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ExpenseGroupBox
        '
        Me.ExpenseGroupBox.Controls.Add(Me.PaidByComboBox)
        Me.ExpenseGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PaidByErrorIcon)
        Me.ExpenseGroupBox.Controls.Add(Me.PayModeErrorIcon)
        Me.ExpenseGroupBox.Controls.Add(Me.PaidToErrorIcon)
        Me.ExpenseGroupBox.Controls.Add(Me.AmountErrorIcon)
        Me.ExpenseGroupBox.Controls.Add(Me.ExpenseTypeErrorIcon)
        Me.ExpenseGroupBox.Controls.Add(Me.PaidByAsteriskLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PayModeAsteriskLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PaidToAsteriskLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.AmountAsteriskLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.ExpenseTypeAsteriskLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PaidToTextBox)
        Me.ExpenseGroupBox.Controls.Add(Me.ChequeNoTextBox)
        Me.ExpenseGroupBox.Controls.Add(Me.ExpenseTypeComboBox)
        Me.ExpenseGroupBox.Controls.Add(Me.DatePicker)
        Me.ExpenseGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.ExpenseGroupBox.Controls.Add(Me.AmountTextBox)
        Me.ExpenseGroupBox.Controls.Add(Me.DateLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PayModeComboBox)
        Me.ExpenseGroupBox.Controls.Add(Me.PayModeLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PaymentRefNoLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PaidByLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.PaidToLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.AmountLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.RemarksLabel)
        Me.ExpenseGroupBox.Controls.Add(Me.ExpenseTypeLabel)
        Me.ExpenseGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpenseGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ExpenseGroupBox.Name = "GroupBox1"
        Me.ExpenseGroupBox.Size = New System.Drawing.Size(867, 226)
        Me.ExpenseGroupBox.TabIndex = 131
        Me.ExpenseGroupBox.TabStop = False
        Me.ExpenseGroupBox.Text = "Expense Details"
        '
        'PaidByComboBox
        '
        Me.PaidByComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaidByComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaidByComboBox.FormattingEnabled = True
        Me.PaidByComboBox.Location = New System.Drawing.Point(593, 70)
        Me.PaidByComboBox.MaxLength = 50
        Me.PaidByComboBox.Name = "cmbpaidby"
        Me.PaidByComboBox.Size = New System.Drawing.Size(244, 23)
        Me.PaidByComboBox.TabIndex = 6
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(153, 109)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 184
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PaidByErrorIcon
        '
        Me.PaidByErrorIcon.Image = ImageResources.IconError24
        Me.PaidByErrorIcon.Location = New System.Drawing.Point(842, 69)
        Me.PaidByErrorIcon.Name = "ErrorPaidBy"
        Me.PaidByErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PaidByErrorIcon.TabIndex = 136
        Me.PaidByErrorIcon.TabStop = False
        Me.PaidByErrorIcon.Visible = False
        '
        'PayModeErrorIcon
        '
        Me.PayModeErrorIcon.Image = ImageResources.IconError24
        Me.PayModeErrorIcon.Location = New System.Drawing.Point(402, 186)
        Me.PayModeErrorIcon.Name = "ErrorMode"
        Me.PayModeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PayModeErrorIcon.TabIndex = 135
        Me.PayModeErrorIcon.TabStop = False
        Me.PayModeErrorIcon.Visible = False
        '
        'PaidToErrorIcon
        '
        Me.PaidToErrorIcon.Image = ImageResources.IconError24
        Me.PaidToErrorIcon.Location = New System.Drawing.Point(402, 147)
        Me.PaidToErrorIcon.Name = "ErrorPaidTo"
        Me.PaidToErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PaidToErrorIcon.TabIndex = 134
        Me.PaidToErrorIcon.TabStop = False
        Me.PaidToErrorIcon.Visible = False
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(402, 108)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 133
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'ExpenseTypeErrorIcon
        '
        Me.ExpenseTypeErrorIcon.Image = ImageResources.IconError24
        Me.ExpenseTypeErrorIcon.Location = New System.Drawing.Point(402, 69)
        Me.ExpenseTypeErrorIcon.Name = "ErrorExpenseType"
        Me.ExpenseTypeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ExpenseTypeErrorIcon.TabIndex = 132
        Me.ExpenseTypeErrorIcon.TabStop = False
        Me.ExpenseTypeErrorIcon.Visible = False
        '
        'PaidByAsteriskLabel
        '
        Me.PaidByAsteriskLabel.AutoSize = True
        Me.PaidByAsteriskLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaidByAsteriskLabel.ForeColor = System.Drawing.Color.Red
        Me.PaidByAsteriskLabel.Location = New System.Drawing.Point(504, 69)
        Me.PaidByAsteriskLabel.Name = "Label10"
        Me.PaidByAsteriskLabel.Size = New System.Drawing.Size(12, 15)
        Me.PaidByAsteriskLabel.TabIndex = 131
        Me.PaidByAsteriskLabel.Text = "*"
        '
        'PayModeAsteriskLabel
        '
        Me.PayModeAsteriskLabel.AutoSize = True
        Me.PayModeAsteriskLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PayModeAsteriskLabel.ForeColor = System.Drawing.Color.Red
        Me.PayModeAsteriskLabel.Location = New System.Drawing.Point(77, 187)
        Me.PayModeAsteriskLabel.Name = "Label8"
        Me.PayModeAsteriskLabel.Size = New System.Drawing.Size(12, 15)
        Me.PayModeAsteriskLabel.TabIndex = 130
        Me.PayModeAsteriskLabel.Text = "*"
        '
        'PaidToAsteriskLabel
        '
        Me.PaidToAsteriskLabel.AutoSize = True
        Me.PaidToAsteriskLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaidToAsteriskLabel.ForeColor = System.Drawing.Color.Red
        Me.PaidToAsteriskLabel.Location = New System.Drawing.Point(64, 148)
        Me.PaidToAsteriskLabel.Name = "Label7"
        Me.PaidToAsteriskLabel.Size = New System.Drawing.Size(12, 15)
        Me.PaidToAsteriskLabel.TabIndex = 129
        Me.PaidToAsteriskLabel.Text = "*"
        '
        'AmountAsteriskLabel
        '
        Me.AmountAsteriskLabel.AutoSize = True
        Me.AmountAsteriskLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountAsteriskLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountAsteriskLabel.Location = New System.Drawing.Point(69, 110)
        Me.AmountAsteriskLabel.Name = "Label3"
        Me.AmountAsteriskLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountAsteriskLabel.TabIndex = 128
        Me.AmountAsteriskLabel.Text = "*"
        '
        'ExpenseTypeAsteriskLabel
        '
        Me.ExpenseTypeAsteriskLabel.AutoSize = True
        Me.ExpenseTypeAsteriskLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpenseTypeAsteriskLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpenseTypeAsteriskLabel.Location = New System.Drawing.Point(94, 70)
        Me.ExpenseTypeAsteriskLabel.Name = "Label6"
        Me.ExpenseTypeAsteriskLabel.Size = New System.Drawing.Size(12, 15)
        Me.ExpenseTypeAsteriskLabel.TabIndex = 127
        Me.ExpenseTypeAsteriskLabel.Text = "*"
        '
        'PaidToTextBox
        '
        Me.PaidToTextBox.Location = New System.Drawing.Point(152, 148)
        Me.PaidToTextBox.MaxLength = 50
        Me.PaidToTextBox.Name = "txtpaidto"
        Me.PaidToTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PaidToTextBox.TabIndex = 3
        '
        'ChequeNoTextBox
        '
        Me.ChequeNoTextBox.Enabled = False
        Me.ChequeNoTextBox.Location = New System.Drawing.Point(593, 31)
        Me.ChequeNoTextBox.MaxLength = 20
        Me.ChequeNoTextBox.Name = "txtcheqno"
        Me.ChequeNoTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ChequeNoTextBox.TabIndex = 5
        '
        'ExpenseTypeComboBox
        '
        Me.ExpenseTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ExpenseTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ExpenseTypeComboBox.FormattingEnabled = True
        Me.ExpenseTypeComboBox.Location = New System.Drawing.Point(152, 70)
        Me.ExpenseTypeComboBox.Name = "cmbexptype"
        Me.ExpenseTypeComboBox.Size = New System.Drawing.Size(244, 23)
        Me.ExpenseTypeComboBox.TabIndex = 1
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 31)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(244, 23)
        Me.DatePicker.TabIndex = 0
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(593, 109)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksTextBox.Size = New System.Drawing.Size(244, 101)
        Me.RemarksTextBox.TabIndex = 7
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(182, 109)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(214, 23)
        Me.AmountTextBox.TabIndex = 2
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateLabel.Location = New System.Drawing.Point(22, 34)
        Me.DateLabel.Name = "Label15"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 18
        Me.DateLabel.Text = "Date"
        '
        'PayModeComboBox
        '
        Me.PayModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayModeComboBox.FormattingEnabled = True
        Me.PayModeComboBox.Items.AddRange(New Object() {"Select", "Cash"})
        Me.PayModeComboBox.Location = New System.Drawing.Point(152, 187)
        Me.PayModeComboBox.Name = "cmbpaymode"
        Me.PayModeComboBox.Size = New System.Drawing.Size(244, 23)
        Me.PayModeComboBox.TabIndex = 4
        '
        'PayModeLabel
        '
        Me.PayModeLabel.AutoSize = True
        Me.PayModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PayModeLabel.Location = New System.Drawing.Point(21, 190)
        Me.PayModeLabel.Name = "Label13"
        Me.PayModeLabel.Size = New System.Drawing.Size(60, 15)
        Me.PayModeLabel.TabIndex = 14
        Me.PayModeLabel.Text = "Pay Mode"
        '
        'PaymentRefNoLabel
        '
        Me.PaymentRefNoLabel.AutoSize = True
        Me.PaymentRefNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentRefNoLabel.Location = New System.Drawing.Point(462, 34)
        Me.PaymentRefNoLabel.Name = "lblno"
        Me.PaymentRefNoLabel.Size = New System.Drawing.Size(99, 15)
        Me.PaymentRefNoLabel.TabIndex = 11
        Me.PaymentRefNoLabel.Text = "Payment Ref. No."
        '
        'PaidByLabel
        '
        Me.PaidByLabel.AutoSize = True
        Me.PaidByLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaidByLabel.Location = New System.Drawing.Point(462, 73)
        Me.PaidByLabel.Name = "Label9"
        Me.PaidByLabel.Size = New System.Drawing.Size(46, 15)
        Me.PaidByLabel.TabIndex = 9
        Me.PaidByLabel.Text = "Paid By"
        '
        'PaidToLabel
        '
        Me.PaidToLabel.AutoSize = True
        Me.PaidToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaidToLabel.Location = New System.Drawing.Point(21, 151)
        Me.PaidToLabel.Name = "Label5"
        Me.PaidToLabel.Size = New System.Drawing.Size(45, 15)
        Me.PaidToLabel.TabIndex = 5
        Me.PaidToLabel.Text = "Paid To"
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(22, 113)
        Me.AmountLabel.Name = "Label4"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 4
        Me.AmountLabel.Text = "Amount"
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(462, 113)
        Me.RemarksLabel.Name = "Label2"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 2
        Me.RemarksLabel.Text = "Remarks"
        '
        'ExpenseTypeLabel
        '
        Me.ExpenseTypeLabel.AutoSize = True
        Me.ExpenseTypeLabel.Location = New System.Drawing.Point(21, 73)
        Me.ExpenseTypeLabel.Name = "Label1"
        Me.ExpenseTypeLabel.Size = New System.Drawing.Size(77, 15)
        Me.ExpenseTypeLabel.TabIndex = 0
        Me.ExpenseTypeLabel.Text = "Expense Type"
        '
        'ExpenseDetailsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(890, 315)
        Me.Controls.Add(Me.ActionsGroupBox)
        Me.Controls.Add(Me.ExpenseGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmexpense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Expense"
        Me.ActionsGroupBox.ResumeLayout(False)
        Me.ExpenseGroupBox.ResumeLayout(False)
        Me.ExpenseGroupBox.PerformLayout()
        CType(Me.PaidByErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PayModeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaidToErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpenseTypeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ActionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ExpenseGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents PaidByErrorIcon As PictureBox
    Friend WithEvents PayModeErrorIcon As PictureBox
    Friend WithEvents PaidToErrorIcon As PictureBox
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents ExpenseTypeErrorIcon As PictureBox
    Friend WithEvents PaidByAsteriskLabel As Label
    Friend WithEvents PayModeAsteriskLabel As Label
    Friend WithEvents PaidToAsteriskLabel As Label
    Friend WithEvents AmountAsteriskLabel As Label
    Friend WithEvents ExpenseTypeAsteriskLabel As Label
    Friend WithEvents PaidToTextBox As TextBox
    Friend WithEvents ChequeNoTextBox As TextBox
    Friend WithEvents ExpenseTypeComboBox As ComboBox
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents DateLabel As Label
    Friend WithEvents PayModeComboBox As ComboBox
    Friend WithEvents PayModeLabel As Label
    Friend WithEvents PaymentRefNoLabel As Label
    Friend WithEvents PaidByLabel As Label
    Friend WithEvents PaidToLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents ExpenseTypeLabel As Label
    Friend WithEvents PrintButton As Button
    Friend WithEvents PaidByComboBox As ComboBox
End Class
