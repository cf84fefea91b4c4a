<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlertEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlertEditForm))
        Me.AlertDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.SendSmsCheckBox = New System.Windows.Forms.CheckBox()
        Me.ChequeNoTextBox = New System.Windows.Forms.TextBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AlertDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ChequeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ChequeMandatoryLabel = New System.Windows.Forms.Label()
        Me.PayTypeMandatoryLabel = New System.Windows.Forms.Label()
        Me.AmountMandatoryLabel = New System.Windows.Forms.Label()
        Me.AlertDateMandatoryLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.PayTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.ChequeNoLabel = New System.Windows.Forms.Label()
        Me.PayTypeLabel = New System.Windows.Forms.Label()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.AlertDateLabel = New System.Windows.Forms.Label()
        Me.SaveButtonGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AlertDetailsGroup.SuspendLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChequeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveButtonGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox25
        '
        Me.AlertDetailsGroup.Controls.Add(Me.SendSmsCheckBox)
        Me.AlertDetailsGroup.Controls.Add(Me.ChequeNoTextBox)
        Me.AlertDetailsGroup.Controls.Add(Me.AmountErrorIcon)
        Me.AlertDetailsGroup.Controls.Add(Me.AlertDatePicker)
        Me.AlertDetailsGroup.Controls.Add(Me.ChequeErrorIcon)
        Me.AlertDetailsGroup.Controls.Add(Me.ChequeMandatoryLabel)
        Me.AlertDetailsGroup.Controls.Add(Me.PayTypeMandatoryLabel)
        Me.AlertDetailsGroup.Controls.Add(Me.AmountMandatoryLabel)
        Me.AlertDetailsGroup.Controls.Add(Me.AlertDateMandatoryLabel)
        Me.AlertDetailsGroup.Controls.Add(Me.AmountTextBox)
        Me.AlertDetailsGroup.Controls.Add(Me.PayTypeComboBox)
        Me.AlertDetailsGroup.Controls.Add(Me.ChequeNoLabel)
        Me.AlertDetailsGroup.Controls.Add(Me.PayTypeLabel)
        Me.AlertDetailsGroup.Controls.Add(Me.AmountLabel)
        Me.AlertDetailsGroup.Controls.Add(Me.AlertDateLabel)
        Me.AlertDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlertDetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.AlertDetailsGroup.Name = "GroupBox25"
        Me.AlertDetailsGroup.Size = New System.Drawing.Size(879, 99)
        Me.AlertDetailsGroup.TabIndex = 125
        Me.AlertDetailsGroup.TabStop = False
        Me.AlertDetailsGroup.Text = "Cheque / cash / payment due alert details"
        '
        'chkalertsendsms
        '
        Me.SendSmsCheckBox.AutoSize = True
        Me.SendSmsCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SendSmsCheckBox.Location = New System.Drawing.Point(706, 60)
        Me.SendSmsCheckBox.Name = "chkalertsendsms"
        Me.SendSmsCheckBox.Size = New System.Drawing.Size(166, 19)
        Me.SendSmsCheckBox.TabIndex = 4
        Me.SendSmsCheckBox.Text = "Send due sms to customer"
        Me.SendSmsCheckBox.UseVisualStyleBackColor = True
        '
        'txtalertcheqno
        '
        Me.ChequeNoTextBox.Location = New System.Drawing.Point(553, 58)
        Me.ChequeNoTextBox.MaxLength = 10
        Me.ChequeNoTextBox.Name = "txtalertcheqno"
        Me.ChequeNoTextBox.Size = New System.Drawing.Size(100, 23)
        Me.ChequeNoTextBox.TabIndex = 3
        '
        'ErrorAlertAmt
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(313, 57)
        Me.AmountErrorIcon.Name = "ErrorAlertAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 201
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'dtpalertdate
        '
        Me.AlertDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.AlertDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AlertDatePicker.Location = New System.Drawing.Point(15, 58)
        Me.AlertDatePicker.Name = "dtpalertdate"
        Me.AlertDatePicker.Size = New System.Drawing.Size(156, 23)
        Me.AlertDatePicker.TabIndex = 0
        '
        'ErrorAlertCheq
        '
        Me.ChequeErrorIcon.Image = ImageResources.IconError24
        Me.ChequeErrorIcon.Location = New System.Drawing.Point(659, 57)
        Me.ChequeErrorIcon.Name = "ErrorAlertCheq"
        Me.ChequeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ChequeErrorIcon.TabIndex = 196
        Me.ChequeErrorIcon.TabStop = False
        Me.ChequeErrorIcon.Visible = False
        '
        'lblcheqmandatory
        '
        Me.ChequeMandatoryLabel.AutoSize = True
        Me.ChequeMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChequeMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.ChequeMandatoryLabel.Location = New System.Drawing.Point(616, 29)
        Me.ChequeMandatoryLabel.Name = "lblcheqmandatory"
        Me.ChequeMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.ChequeMandatoryLabel.TabIndex = 192
        Me.ChequeMandatoryLabel.Text = "*"
        Me.ChequeMandatoryLabel.Visible = False
        '
        'Label100
        '
        Me.PayTypeMandatoryLabel.AutoSize = True
        Me.PayTypeMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PayTypeMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.PayTypeMandatoryLabel.Location = New System.Drawing.Point(424, 29)
        Me.PayTypeMandatoryLabel.Name = "Label100"
        Me.PayTypeMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.PayTypeMandatoryLabel.TabIndex = 191
        Me.PayTypeMandatoryLabel.Text = "*"
        '
        'Label99
        '
        Me.AmountMandatoryLabel.AutoSize = True
        Me.AmountMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountMandatoryLabel.Location = New System.Drawing.Point(252, 29)
        Me.AmountMandatoryLabel.Name = "Label99"
        Me.AmountMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountMandatoryLabel.TabIndex = 190
        Me.AmountMandatoryLabel.Text = "*"
        '
        'Label98
        '
        Me.AlertDateMandatoryLabel.AutoSize = True
        Me.AlertDateMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlertDateMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.AlertDateMandatoryLabel.Location = New System.Drawing.Point(68, 29)
        Me.AlertDateMandatoryLabel.Name = "Label98"
        Me.AlertDateMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.AlertDateMandatoryLabel.TabIndex = 190
        Me.AlertDateMandatoryLabel.Text = "*"
        '
        'txtalertamount
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(207, 58)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtalertamount"
        Me.AmountTextBox.Size = New System.Drawing.Size(100, 23)
        Me.AmountTextBox.TabIndex = 1
        '
        'cmbalertpaytype
        '
        Me.PayTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PayTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PayTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayTypeComboBox.FormattingEnabled = True
        Me.PayTypeComboBox.Items.AddRange(New Object() {"Cash", "Cheque"})
        Me.PayTypeComboBox.Location = New System.Drawing.Point(347, 58)
        Me.PayTypeComboBox.Name = "cmbalertpaytype"
        Me.PayTypeComboBox.Size = New System.Drawing.Size(170, 23)
        Me.PayTypeComboBox.TabIndex = 2
        '
        'Label92
        '
        Me.ChequeNoLabel.AutoSize = True
        Me.ChequeNoLabel.Location = New System.Drawing.Point(550, 32)
        Me.ChequeNoLabel.Name = "Label92"
        Me.ChequeNoLabel.Size = New System.Drawing.Size(70, 15)
        Me.ChequeNoLabel.TabIndex = 36
        Me.ChequeNoLabel.Text = "Cheque No."
        '
        'Label93
        '
        Me.PayTypeLabel.AutoSize = True
        Me.PayTypeLabel.Location = New System.Drawing.Point(346, 32)
        Me.PayTypeLabel.Name = "Label93"
        Me.PayTypeLabel.Size = New System.Drawing.Size(81, 15)
        Me.PayTypeLabel.TabIndex = 32
        Me.PayTypeLabel.Text = "Payment Type"
        '
        'Label94
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(206, 32)
        Me.AmountLabel.Name = "Label94"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 30
        Me.AmountLabel.Text = "Amount"
        '
        'Label95
        '
        Me.AlertDateLabel.AutoSize = True
        Me.AlertDateLabel.Location = New System.Drawing.Point(12, 32)
        Me.AlertDateLabel.Name = "Label95"
        Me.AlertDateLabel.Size = New System.Drawing.Size(59, 15)
        Me.AlertDateLabel.TabIndex = 10
        Me.AlertDateLabel.Text = "Alert Date"
        '
        'GroupBox27
        '
        Me.SaveButtonGroup.Controls.Add(Me.SaveButton)
        Me.SaveButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveButtonGroup.Location = New System.Drawing.Point(798, 117)
        Me.SaveButtonGroup.Name = "GroupBox27"
        Me.SaveButtonGroup.Size = New System.Drawing.Size(93, 62)
        Me.SaveButtonGroup.TabIndex = 137
        Me.SaveButtonGroup.TabStop = False
        '
        'btnalertsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 17)
        Me.SaveButton.Name = "btnalertsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'frmeditalert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(903, 189)
        Me.Controls.Add(Me.SaveButtonGroup)
        Me.Controls.Add(Me.AlertDetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditalert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Alert"
        Me.AlertDetailsGroup.ResumeLayout(False)
        Me.AlertDetailsGroup.PerformLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChequeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveButtonGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents AlertDetailsGroup As GroupBox
    Friend WithEvents SendSmsCheckBox As CheckBox
    Friend WithEvents ChequeNoTextBox As TextBox
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents AlertDatePicker As DateTimePicker
    Friend WithEvents ChequeErrorIcon As PictureBox
    Friend WithEvents ChequeMandatoryLabel As Label
    Friend WithEvents PayTypeMandatoryLabel As Label
    Friend WithEvents AmountMandatoryLabel As Label
    Friend WithEvents AlertDateMandatoryLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents PayTypeComboBox As ComboBox
    Friend WithEvents ChequeNoLabel As Label
    Friend WithEvents PayTypeLabel As Label
    Friend WithEvents AmountLabel As Label
    Friend WithEvents AlertDateLabel As Label
    Friend WithEvents SaveButtonGroup As GroupBox
    Friend WithEvents SaveButton As Button
End Class
