<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoanChargeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoanChargeForm))
        Me.TopUpGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.ChargeTypeCombo = New System.Windows.Forms.ComboBox()
        Me.ChargeTypeLabel = New System.Windows.Forms.Label()
        Me.ErrorAmountPicture = New System.Windows.Forms.PictureBox()
        Me.LoanReceivedInCombo = New System.Windows.Forms.ComboBox()
        Me.PaidFromLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.TopUpGroupBox.SuspendLayout()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopUpGroupBox
        '
        Me.TopUpGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.TopUpGroupBox.Controls.Add(Me.ChargeTypeCombo)
        Me.TopUpGroupBox.Controls.Add(Me.ChargeTypeLabel)
        Me.TopUpGroupBox.Controls.Add(Me.ErrorAmountPicture)
        Me.TopUpGroupBox.Controls.Add(Me.LoanReceivedInCombo)
        Me.TopUpGroupBox.Controls.Add(Me.PaidFromLabel)
        Me.TopUpGroupBox.Controls.Add(Me.DateLabel)
        Me.TopUpGroupBox.Controls.Add(Me.DatePicker)
        Me.TopUpGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.TopUpGroupBox.Controls.Add(Me.AmountTextBox)
        Me.TopUpGroupBox.Controls.Add(Me.AmountLabel)
        Me.TopUpGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TopUpGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.TopUpGroupBox.Name = "TopUpGroupBox"
        Me.TopUpGroupBox.Size = New System.Drawing.Size(261, 207)
        Me.TopUpGroupBox.TabIndex = 175
        Me.TopUpGroupBox.TabStop = False
        Me.TopUpGroupBox.Text = "Top up details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(61, 109)
        Me.RequiredMarkLabel.Name = "RequiredMarkLabel"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 177
        Me.RequiredMarkLabel.Text = "*"
        '
        'ChargeTypeCombo
        '
        Me.ChargeTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ChargeTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ChargeTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChargeTypeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChargeTypeCombo.FormattingEnabled = True
        Me.ChargeTypeCombo.Items.AddRange(New Object() {"EMI Default Charge", "Late Payment Charge", "Processing Charge", "Verification Charge", "Prepayment Charge", "Foreclosure Charge", "Duplicate Statement Fee"})
        Me.ChargeTypeCombo.Location = New System.Drawing.Point(17, 85)
        Me.ChargeTypeCombo.MaxLength = 50
        Me.ChargeTypeCombo.Name = "ChargeTypeCombo"
        Me.ChargeTypeCombo.Size = New System.Drawing.Size(210, 23)
        Me.ChargeTypeCombo.TabIndex = 1
        '
        'ChargeTypeLabel
        '
        Me.ChargeTypeLabel.AutoSize = True
        Me.ChargeTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChargeTypeLabel.Location = New System.Drawing.Point(14, 67)
        Me.ChargeTypeLabel.Name = "ChargeTypeLabel"
        Me.ChargeTypeLabel.Size = New System.Drawing.Size(72, 15)
        Me.ChargeTypeLabel.TabIndex = 1
        Me.ChargeTypeLabel.Text = "Charge Type"
        '
        'ErrorAmountPicture
        '
        Me.ErrorAmountPicture.Image = ImageResources.IconError24
        Me.ErrorAmountPicture.Location = New System.Drawing.Point(233, 127)
        Me.ErrorAmountPicture.Name = "ErrorAmountPicture"
        Me.ErrorAmountPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountPicture.TabIndex = 221
        Me.ErrorAmountPicture.TabStop = False
        Me.ErrorAmountPicture.Visible = False
        '
        'LoanReceivedInCombo
        '
        Me.LoanReceivedInCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.LoanReceivedInCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LoanReceivedInCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoanReceivedInCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanReceivedInCombo.FormattingEnabled = True
        Me.LoanReceivedInCombo.Items.AddRange(New Object() {"Cash"})
        Me.LoanReceivedInCombo.Location = New System.Drawing.Point(17, 172)
        Me.LoanReceivedInCombo.MaxLength = 50
        Me.LoanReceivedInCombo.Name = "LoanReceivedInCombo"
        Me.LoanReceivedInCombo.Size = New System.Drawing.Size(210, 23)
        Me.LoanReceivedInCombo.TabIndex = 3
        '
        'PaidFromLabel
        '
        Me.PaidFromLabel.AutoSize = True
        Me.PaidFromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidFromLabel.Location = New System.Drawing.Point(14, 154)
        Me.PaidFromLabel.Name = "PaidFromLabel"
        Me.PaidFromLabel.Size = New System.Drawing.Size(61, 15)
        Me.PaidFromLabel.TabIndex = 211
        Me.PaidFromLabel.Text = "Paid From"
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(14, 23)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(18, 41)
        Me.DatePicker.Name = "DatePicker"
        Me.DatePicker.Size = New System.Drawing.Size(209, 23)
        Me.DatePicker.TabIndex = 0
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(17, 128)
        Me.CurrencyLabel.Name = "CurrencyLabel"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 202
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(46, 128)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "AmountTextBox"
        Me.AmountTextBox.Size = New System.Drawing.Size(181, 23)
        Me.AmountTextBox.TabIndex = 2
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(14, 110)
        Me.AmountLabel.Name = "AmountLabel"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 201
        Me.AmountLabel.Text = "Amount"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(179, 225)
        Me.ButtonGroupBox.Name = "ButtonGroupBox"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroupBox.TabIndex = 176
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
        'LoanChargeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(283, 293)
        Me.Controls.Add(Me.TopUpGroupBox)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoanChargeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loan Charges"
        Me.TopUpGroupBox.ResumeLayout(False)
        Me.TopUpGroupBox.PerformLayout()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopUpGroupBox As GroupBox
    Friend WithEvents ErrorAmountPicture As PictureBox
    Friend WithEvents LoanReceivedInCombo As ComboBox
    Friend WithEvents PaidFromLabel As Label
    Friend WithEvents DateLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents AmountLabel As Label
    Friend WithEvents ButtonGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents ChargeTypeCombo As ComboBox
    Friend WithEvents ChargeTypeLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
End Class
