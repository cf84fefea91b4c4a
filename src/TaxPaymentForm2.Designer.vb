<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxPaymentForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaxPaymentForm2))
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.PayModeCombo = New System.Windows.Forms.ComboBox()
        Me.PayModeLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.RefNoBox = New System.Windows.Forms.TextBox()
        Me.RefNoLabel = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.PaymentGroup = New System.Windows.Forms.GroupBox()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroup.SuspendLayout()
        Me.PaymentGroup.SuspendLayout()
        Me.SuspendLayout()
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
        'RemarksBox
        '
        Me.RemarksBox.Location = New System.Drawing.Point(17, 132)
        Me.RemarksBox.MaxLength = 100
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(473, 23)
        Me.RemarksBox.TabIndex = 4
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(14, 114)
        Me.RemarksLabel.Name = "Label5"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 235
        Me.RemarksLabel.Text = "Remarks"
        '
        'PayModeCombo
        '
        Me.PayModeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PayModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PayModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayModeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeCombo.FormattingEnabled = True
        Me.PayModeCombo.Items.AddRange(New Object() {"Cash"})
        Me.PayModeCombo.Location = New System.Drawing.Point(280, 86)
        Me.PayModeCombo.MaxLength = 50
        Me.PayModeCombo.Name = "cmbpaymode"
        Me.PayModeCombo.Size = New System.Drawing.Size(210, 23)
        Me.PayModeCombo.TabIndex = 3
        '
        'PayModeLabel
        '
        Me.PayModeLabel.AutoSize = True
        Me.PayModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeLabel.Location = New System.Drawing.Point(277, 68)
        Me.PayModeLabel.Name = "Label8"
        Me.PayModeLabel.Size = New System.Drawing.Size(108, 15)
        Me.PayModeLabel.TabIndex = 233
        Me.PayModeLabel.Text = "Amount Paid From"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(89, 66)
        Me.RequiredMarkLabel.Name = "Label3"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 230
        Me.RequiredMarkLabel.Text = "*"
        '
        'RefNoBox
        '
        Me.RefNoBox.Location = New System.Drawing.Point(280, 37)
        Me.RefNoBox.MaxLength = 30
        Me.RefNoBox.Name = "txtrefno"
        Me.RefNoBox.Size = New System.Drawing.Size(210, 23)
        Me.RefNoBox.TabIndex = 1
        '
        'RefNoLabel
        '
        Me.RefNoLabel.AutoSize = True
        Me.RefNoLabel.Location = New System.Drawing.Point(277, 19)
        Me.RefNoLabel.Name = "Label4"
        Me.RefNoLabel.Size = New System.Drawing.Size(52, 15)
        Me.RefNoLabel.TabIndex = 229
        Me.RefNoLabel.Text = "Ref . No."
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(18, 85)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 224
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(47, 85)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "txtamt"
        Me.AmountBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountBox.TabIndex = 2
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(14, 69)
        Me.AmountLabel.Name = "Label2"
        Me.AmountLabel.Size = New System.Drawing.Size(79, 15)
        Me.AmountLabel.TabIndex = 223
        Me.AmountLabel.Text = "Total Amount"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(231, 84)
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
        'ButtonGroup
        '
        Me.ButtonGroup.Controls.Add(Me.SaveButton)
        Me.ButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroup.Location = New System.Drawing.Point(429, 188)
        Me.ButtonGroup.Name = "GroupBox7"
        Me.ButtonGroup.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroup.TabIndex = 186
        Me.ButtonGroup.TabStop = False
        '
        'PaymentGroup
        '
        Me.PaymentGroup.Controls.Add(Me.RemarksBox)
        Me.PaymentGroup.Controls.Add(Me.RemarksLabel)
        Me.PaymentGroup.Controls.Add(Me.PayModeCombo)
        Me.PaymentGroup.Controls.Add(Me.PayModeLabel)
        Me.PaymentGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.PaymentGroup.Controls.Add(Me.RefNoBox)
        Me.PaymentGroup.Controls.Add(Me.RefNoLabel)
        Me.PaymentGroup.Controls.Add(Me.CurrencyLabel)
        Me.PaymentGroup.Controls.Add(Me.AmountBox)
        Me.PaymentGroup.Controls.Add(Me.AmountLabel)
        Me.PaymentGroup.Controls.Add(Me.AmountErrorIcon)
        Me.PaymentGroup.Controls.Add(Me.DateLabel)
        Me.PaymentGroup.Controls.Add(Me.DatePicker)
        Me.PaymentGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentGroup.Location = New System.Drawing.Point(12, 12)
        Me.PaymentGroup.Name = "GroupBox1"
        Me.PaymentGroup.Size = New System.Drawing.Size(511, 170)
        Me.PaymentGroup.TabIndex = 185
        Me.PaymentGroup.TabStop = False
        Me.PaymentGroup.Text = "Payment details"
        '
        'TaxPaymentForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(535, 258)
        Me.Controls.Add(Me.ButtonGroup)
        Me.Controls.Add(Me.PaymentGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtaxpayaddotherpayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tax Payment"
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroup.ResumeLayout(False)
        Me.PaymentGroup.ResumeLayout(False)
        Me.PaymentGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SaveButton As Button
    Friend WithEvents RemarksBox As TextBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents PayModeCombo As ComboBox
    Friend WithEvents PayModeLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents RefNoBox As TextBox
    Friend WithEvents RefNoLabel As Label
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents AmountBox As TextBox
    Friend WithEvents AmountLabel As Label
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents DateLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents ButtonGroup As GroupBox
    Friend WithEvents PaymentGroup As GroupBox
End Class
