<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoanPaymentForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoanPaymentForm))
        Me.PaymentGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.TotalCurrencyLabel = New System.Windows.Forms.Label()
        Me.TotalTextBox = New System.Windows.Forms.TextBox()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.PrincipalCurrencyLabel = New System.Windows.Forms.Label()
        Me.PrincipalTextBox = New System.Windows.Forms.TextBox()
        Me.PrincipalAmountLabel = New System.Windows.Forms.Label()
        Me.PrincipalErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PaidFromComboBox = New System.Windows.Forms.ComboBox()
        Me.PaidFromLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.InterestCurrencyLabel = New System.Windows.Forms.Label()
        Me.InterestTextBox = New System.Windows.Forms.TextBox()
        Me.InterestAmountLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PaymentGroupBox.SuspendLayout()
        CType(Me.PrincipalErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaymentGroupBox
        '
        Me.PaymentGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.PaymentGroupBox.Controls.Add(Me.TotalCurrencyLabel)
        Me.PaymentGroupBox.Controls.Add(Me.TotalTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.TotalAmountLabel)
        Me.PaymentGroupBox.Controls.Add(Me.PrincipalCurrencyLabel)
        Me.PaymentGroupBox.Controls.Add(Me.PrincipalTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.PrincipalAmountLabel)
        Me.PaymentGroupBox.Controls.Add(Me.PrincipalErrorIcon)
        Me.PaymentGroupBox.Controls.Add(Me.PaidFromComboBox)
        Me.PaymentGroupBox.Controls.Add(Me.PaidFromLabel)
        Me.PaymentGroupBox.Controls.Add(Me.DateLabel)
        Me.PaymentGroupBox.Controls.Add(Me.DatePicker)
        Me.PaymentGroupBox.Controls.Add(Me.InterestCurrencyLabel)
        Me.PaymentGroupBox.Controls.Add(Me.InterestTextBox)
        Me.PaymentGroupBox.Controls.Add(Me.InterestAmountLabel)
        Me.PaymentGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.PaymentGroupBox.Name = "GroupBox1"
        Me.PaymentGroupBox.Size = New System.Drawing.Size(261, 252)
        Me.PaymentGroupBox.TabIndex = 176
        Me.PaymentGroupBox.TabStop = False
        Me.PaymentGroupBox.Text = "Payment details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(111, 64)
        Me.RequiredMarkLabel.Name = "Label1"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 178
        Me.RequiredMarkLabel.Text = "*"
        '
        'TotalCurrencyLabel
        '
        Me.TotalCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TotalCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.TotalCurrencyLabel.Location = New System.Drawing.Point(17, 172)
        Me.TotalCurrencyLabel.Name = "lbls3"
        Me.TotalCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.TotalCurrencyLabel.TabIndex = 227
        Me.TotalCurrencyLabel.Text = "Rs."
        Me.TotalCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalTextBox
        '
        Me.TotalTextBox.Location = New System.Drawing.Point(46, 172)
        Me.TotalTextBox.MaxLength = 10
        Me.TotalTextBox.Name = "txtamt"
        Me.TotalTextBox.ReadOnly = True
        Me.TotalTextBox.Size = New System.Drawing.Size(181, 23)
        Me.TotalTextBox.TabIndex = 3
        '
        'TotalAmountLabel
        '
        Me.TotalAmountLabel.AutoSize = True
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAmountLabel.Location = New System.Drawing.Point(14, 154)
        Me.TotalAmountLabel.Name = "Label4"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(79, 15)
        Me.TotalAmountLabel.TabIndex = 226
        Me.TotalAmountLabel.Text = "Total Amount"
        '
        'PrincipalCurrencyLabel
        '
        Me.PrincipalCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrincipalCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.PrincipalCurrencyLabel.Location = New System.Drawing.Point(17, 84)
        Me.PrincipalCurrencyLabel.Name = "lbls2"
        Me.PrincipalCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.PrincipalCurrencyLabel.TabIndex = 224
        Me.PrincipalCurrencyLabel.Text = "Rs."
        Me.PrincipalCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrincipalTextBox
        '
        Me.PrincipalTextBox.Location = New System.Drawing.Point(46, 84)
        Me.PrincipalTextBox.MaxLength = 10
        Me.PrincipalTextBox.Name = "txtprincipal"
        Me.PrincipalTextBox.Size = New System.Drawing.Size(181, 23)
        Me.PrincipalTextBox.TabIndex = 1
        '
        'PrincipalAmountLabel
        '
        Me.PrincipalAmountLabel.AutoSize = True
        Me.PrincipalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrincipalAmountLabel.Location = New System.Drawing.Point(14, 66)
        Me.PrincipalAmountLabel.Name = "Label2"
        Me.PrincipalAmountLabel.Size = New System.Drawing.Size(100, 15)
        Me.PrincipalAmountLabel.TabIndex = 223
        Me.PrincipalAmountLabel.Text = "Principal Amount"
        '
        'PrincipalErrorIcon
        '
        Me.PrincipalErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.PrincipalErrorIcon.Location = New System.Drawing.Point(231, 83)
        Me.PrincipalErrorIcon.Name = "ErrorPrincipal"
        Me.PrincipalErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PrincipalErrorIcon.TabIndex = 221
        Me.PrincipalErrorIcon.TabStop = False
        Me.PrincipalErrorIcon.Visible = False
        '
        'PaidFromComboBox
        '
        Me.PaidFromComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaidFromComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaidFromComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaidFromComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidFromComboBox.FormattingEnabled = True
        Me.PaidFromComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaidFromComboBox.Location = New System.Drawing.Point(17, 216)
        Me.PaidFromComboBox.MaxLength = 50
        Me.PaidFromComboBox.Name = "cmbloanreceivedin"
        Me.PaidFromComboBox.Size = New System.Drawing.Size(210, 23)
        Me.PaidFromComboBox.TabIndex = 4
        '
        'PaidFromLabel
        '
        Me.PaidFromLabel.AutoSize = True
        Me.PaidFromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidFromLabel.Location = New System.Drawing.Point(14, 198)
        Me.PaidFromLabel.Name = "Label8"
        Me.PaidFromLabel.Size = New System.Drawing.Size(61, 15)
        Me.PaidFromLabel.TabIndex = 211
        Me.PaidFromLabel.Text = "Paid From"
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(14, 23)
        Me.DateLabel.Name = "Label7"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(18, 41)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(209, 23)
        Me.DatePicker.TabIndex = 0
        '
        'InterestCurrencyLabel
        '
        Me.InterestCurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.InterestCurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.InterestCurrencyLabel.Location = New System.Drawing.Point(17, 128)
        Me.InterestCurrencyLabel.Name = "lbls1"
        Me.InterestCurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.InterestCurrencyLabel.TabIndex = 202
        Me.InterestCurrencyLabel.Text = "Rs."
        Me.InterestCurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InterestTextBox
        '
        Me.InterestTextBox.Location = New System.Drawing.Point(46, 128)
        Me.InterestTextBox.MaxLength = 10
        Me.InterestTextBox.Name = "txtinterest"
        Me.InterestTextBox.Size = New System.Drawing.Size(181, 23)
        Me.InterestTextBox.TabIndex = 2
        '
        'InterestAmountLabel
        '
        Me.InterestAmountLabel.AutoSize = True
        Me.InterestAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InterestAmountLabel.Location = New System.Drawing.Point(14, 110)
        Me.InterestAmountLabel.Name = "Label29"
        Me.InterestAmountLabel.Size = New System.Drawing.Size(93, 15)
        Me.InterestAmountLabel.TabIndex = 201
        Me.InterestAmountLabel.Text = "Interest Amount"
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(179, 270)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 177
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
        Me.SaveButton.Image = CType(ImageResources.IconSave24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'LoanPaymentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(284, 340)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.PaymentGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmloanaddpayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loan Payment"
        Me.PaymentGroupBox.ResumeLayout(False)
        Me.PaymentGroupBox.PerformLayout()
        CType(Me.PrincipalErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PaymentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PrincipalErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PaidFromComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PaidFromLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents InterestCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents InterestTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InterestAmountLabel As System.Windows.Forms.Label
    Friend WithEvents PrincipalCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents PrincipalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PrincipalAmountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents TotalCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents TotalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalAmountLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
End Class
