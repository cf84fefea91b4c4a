<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentForm))
        Me.PaymentGroup = New System.Windows.Forms.GroupBox()
        Me.IgstRequiredLabel = New System.Windows.Forms.Label()
        Me.SgstRequiredLabel = New System.Windows.Forms.Label()
        Me.SgstLabel = New System.Windows.Forms.Label()
        Me.SgstTextBox = New System.Windows.Forms.TextBox()
        Me.IgstTextBox = New System.Windows.Forms.TextBox()
        Me.IgstLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.PayModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PayModeLabel = New System.Windows.Forms.Label()
        Me.AmountRequiredLabel = New System.Windows.Forms.Label()
        Me.RefNoTextBox = New System.Windows.Forms.TextBox()
        Me.RefNoLabel = New System.Windows.Forms.Label()
        Me.CgstRequiredLabel = New System.Windows.Forms.Label()
        Me.CgstTextBox = New System.Windows.Forms.TextBox()
        Me.CgstLabel = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AmountErrorPicture = New System.Windows.Forms.PictureBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PaymentGroup.SuspendLayout()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaymentGroup
        '
        Me.PaymentGroup.Controls.Add(Me.IgstRequiredLabel)
        Me.PaymentGroup.Controls.Add(Me.SgstRequiredLabel)
        Me.PaymentGroup.Controls.Add(Me.SgstLabel)
        Me.PaymentGroup.Controls.Add(Me.SgstTextBox)
        Me.PaymentGroup.Controls.Add(Me.IgstTextBox)
        Me.PaymentGroup.Controls.Add(Me.IgstLabel)
        Me.PaymentGroup.Controls.Add(Me.RemarksTextBox)
        Me.PaymentGroup.Controls.Add(Me.RemarksLabel)
        Me.PaymentGroup.Controls.Add(Me.PayModeComboBox)
        Me.PaymentGroup.Controls.Add(Me.PayModeLabel)
        Me.PaymentGroup.Controls.Add(Me.AmountRequiredLabel)
        Me.PaymentGroup.Controls.Add(Me.RefNoTextBox)
        Me.PaymentGroup.Controls.Add(Me.RefNoLabel)
        Me.PaymentGroup.Controls.Add(Me.CgstRequiredLabel)
        Me.PaymentGroup.Controls.Add(Me.CgstTextBox)
        Me.PaymentGroup.Controls.Add(Me.CgstLabel)
        Me.PaymentGroup.Controls.Add(Me.CurrencyLabel)
        Me.PaymentGroup.Controls.Add(Me.AmountTextBox)
        Me.PaymentGroup.Controls.Add(Me.AmountLabel)
        Me.PaymentGroup.Controls.Add(Me.AmountErrorPicture)
        Me.PaymentGroup.Controls.Add(Me.DateLabel)
        Me.PaymentGroup.Controls.Add(Me.DatePicker)
        Me.PaymentGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentGroup.Location = New System.Drawing.Point(12, 12)
        Me.PaymentGroup.Name = "GroupBox1"
        Me.PaymentGroup.Size = New System.Drawing.Size(511, 213)
        Me.PaymentGroup.TabIndex = 183
        Me.PaymentGroup.TabStop = False
        Me.PaymentGroup.Text = "Payment details"
        '
        'IgstRequiredLabel
        '
        Me.IgstRequiredLabel.AutoSize = True
        Me.IgstRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IgstRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.IgstRequiredLabel.Location = New System.Drawing.Point(332, 63)
        Me.IgstRequiredLabel.Name = "Label12"
        Me.IgstRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.IgstRequiredLabel.TabIndex = 241
        Me.IgstRequiredLabel.Text = "*"
        '
        'SgstRequiredLabel
        '
        Me.SgstRequiredLabel.AutoSize = True
        Me.SgstRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SgstRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SgstRequiredLabel.Location = New System.Drawing.Point(184, 63)
        Me.SgstRequiredLabel.Name = "Label10"
        Me.SgstRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SgstRequiredLabel.TabIndex = 240
        Me.SgstRequiredLabel.Text = "*"
        '
        'SgstLabel
        '
        Me.SgstLabel.AutoSize = True
        Me.SgstLabel.Location = New System.Drawing.Point(124, 66)
        Me.SgstLabel.Name = "Label11"
        Me.SgstLabel.Size = New System.Drawing.Size(62, 15)
        Me.SgstLabel.TabIndex = 239
        Me.SgstLabel.Text = "SGST Amt."
        '
        'SgstTextBox
        '
        Me.SgstTextBox.Location = New System.Drawing.Point(127, 84)
        Me.SgstTextBox.MaxLength = 10
        Me.SgstTextBox.Name = "txtsgst"
        Me.SgstTextBox.Size = New System.Drawing.Size(100, 23)
        Me.SgstTextBox.TabIndex = 3
        '
        'IgstTextBox
        '
        Me.IgstTextBox.Location = New System.Drawing.Point(280, 84)
        Me.IgstTextBox.MaxLength = 10
        Me.IgstTextBox.Name = "txtigst"
        Me.IgstTextBox.Size = New System.Drawing.Size(210, 23)
        Me.IgstTextBox.TabIndex = 4
        '
        'IgstLabel
        '
        Me.IgstLabel.AutoSize = True
        Me.IgstLabel.Location = New System.Drawing.Point(277, 66)
        Me.IgstLabel.Name = "Label9"
        Me.IgstLabel.Size = New System.Drawing.Size(59, 15)
        Me.IgstLabel.TabIndex = 237
        Me.IgstLabel.Text = "IGST Amt."
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(17, 176)
        Me.RemarksTextBox.MaxLength = 100
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(473, 23)
        Me.RemarksTextBox.TabIndex = 7
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(14, 158)
        Me.RemarksLabel.Name = "Label5"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 235
        Me.RemarksLabel.Text = "Remarks"
        '
        'PayModeComboBox
        '
        Me.PayModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PayModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PayModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeComboBox.FormattingEnabled = True
        Me.PayModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PayModeComboBox.Location = New System.Drawing.Point(280, 130)
        Me.PayModeComboBox.MaxLength = 50
        Me.PayModeComboBox.Name = "cmbpaymode"
        Me.PayModeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.PayModeComboBox.TabIndex = 6
        '
        'PayModeLabel
        '
        Me.PayModeLabel.AutoSize = True
        Me.PayModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeLabel.Location = New System.Drawing.Point(277, 112)
        Me.PayModeLabel.Name = "Label8"
        Me.PayModeLabel.Size = New System.Drawing.Size(108, 15)
        Me.PayModeLabel.TabIndex = 233
        Me.PayModeLabel.Text = "Amount Paid From"
        '
        'AmountRequiredLabel
        '
        Me.AmountRequiredLabel.AutoSize = True
        Me.AmountRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredLabel.Location = New System.Drawing.Point(89, 110)
        Me.AmountRequiredLabel.Name = "Label3"
        Me.AmountRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredLabel.TabIndex = 230
        Me.AmountRequiredLabel.Text = "*"
        '
        'RefNoTextBox
        '
        Me.RefNoTextBox.Location = New System.Drawing.Point(280, 37)
        Me.RefNoTextBox.MaxLength = 30
        Me.RefNoTextBox.Name = "txtrefno"
        Me.RefNoTextBox.Size = New System.Drawing.Size(210, 23)
        Me.RefNoTextBox.TabIndex = 1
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
        'CgstRequiredLabel
        '
        Me.CgstRequiredLabel.AutoSize = True
        Me.CgstRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CgstRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.CgstRequiredLabel.Location = New System.Drawing.Point(74, 63)
        Me.CgstRequiredLabel.Name = "Label6"
        Me.CgstRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.CgstRequiredLabel.TabIndex = 227
        Me.CgstRequiredLabel.Text = "*"
        '
        'CgstTextBox
        '
        Me.CgstTextBox.Location = New System.Drawing.Point(17, 84)
        Me.CgstTextBox.MaxLength = 10
        Me.CgstTextBox.Name = "txtcgst"
        Me.CgstTextBox.Size = New System.Drawing.Size(100, 23)
        Me.CgstTextBox.TabIndex = 2
        '
        'CgstLabel
        '
        Me.CgstLabel.AutoSize = True
        Me.CgstLabel.Location = New System.Drawing.Point(14, 66)
        Me.CgstLabel.Name = "Label1"
        Me.CgstLabel.Size = New System.Drawing.Size(64, 15)
        Me.CgstLabel.TabIndex = 226
        Me.CgstLabel.Text = "CGST Amt."
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(18, 129)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 224
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(47, 129)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.ReadOnly = True
        Me.AmountTextBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountTextBox.TabIndex = 5
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(14, 113)
        Me.AmountLabel.Name = "Label2"
        Me.AmountLabel.Size = New System.Drawing.Size(79, 15)
        Me.AmountLabel.TabIndex = 223
        Me.AmountLabel.Text = "Total Amount"
        '
        'AmountErrorPicture
        '
        Me.AmountErrorPicture.Image = ImageResources.IconError24
        Me.AmountErrorPicture.Location = New System.Drawing.Point(231, 128)
        Me.AmountErrorPicture.Name = "ErrorAmt"
        Me.AmountErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorPicture.TabIndex = 221
        Me.AmountErrorPicture.TabStop = False
        Me.AmountErrorPicture.Visible = False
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
        Me.ButtonGroup.Location = New System.Drawing.Point(429, 231)
        Me.ButtonGroup.Name = "GroupBox7"
        Me.ButtonGroup.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroup.TabIndex = 184
        Me.ButtonGroup.TabStop = False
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
        'PaymentForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(535, 300)
        Me.Controls.Add(Me.ButtonGroup)
        Me.Controls.Add(Me.PaymentGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtaxpayaddpayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tax Payment"
        Me.PaymentGroup.ResumeLayout(False)
        Me.PaymentGroup.PerformLayout()
        CType(Me.AmountErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PaymentGroup As GroupBox
    Friend WithEvents IgstTextBox As TextBox
    Friend WithEvents IgstLabel As Label
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents PayModeComboBox As ComboBox
    Friend WithEvents PayModeLabel As Label
    Friend WithEvents AmountRequiredLabel As Label
    Friend WithEvents RefNoTextBox As TextBox
    Friend WithEvents RefNoLabel As Label
    Friend WithEvents CgstRequiredLabel As Label
    Friend WithEvents CgstTextBox As TextBox
    Friend WithEvents CgstLabel As Label
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents AmountLabel As Label
    Friend WithEvents AmountErrorPicture As PictureBox
    Friend WithEvents DateLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents IgstRequiredLabel As Label
    Friend WithEvents SgstRequiredLabel As Label
    Friend WithEvents SgstLabel As Label
    Friend WithEvents SgstTextBox As TextBox
    Friend WithEvents ButtonGroup As GroupBox
    Friend WithEvents SaveButton As Button
End Class
