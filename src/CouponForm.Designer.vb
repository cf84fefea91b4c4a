<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CouponForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CouponForm))
        Me.CouponDetailsBox = New System.Windows.Forms.GroupBox()
        Me.ErrorUsageLimitIcon = New System.Windows.Forms.PictureBox()
        Me.UsageLimitAsterisk = New System.Windows.Forms.Label()
        Me.CodeAsterisk = New System.Windows.Forms.Label()
        Me.ErrorCodeIcon = New System.Windows.Forms.PictureBox()
        Me.CodeOnceHintLabel = New System.Windows.Forms.Label()
        Me.ExpiryDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.ExpiryDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.UsageLimitBox = New System.Windows.Forms.TextBox()
        Me.UsageLimitLabel = New System.Windows.Forms.Label()
        Me.PerCustomerLimitBox = New System.Windows.Forms.TextBox()
        Me.FirstTimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.PerCustomerLimitLabel = New System.Windows.Forms.Label()
        Me.CouponCodeBox = New System.Windows.Forms.TextBox()
        Me.FirstTimeUseLabel = New System.Windows.Forms.Label()
        Me.CouponCodeLabel = New System.Windows.Forms.Label()
        Me.DiscountDetailsBox = New System.Windows.Forms.GroupBox()
        Me.ErrorMinOrderValueIcon = New System.Windows.Forms.PictureBox()
        Me.PerCustomerAsterisk = New System.Windows.Forms.Label()
        Me.ShowNoCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowYesCheckBox = New System.Windows.Forms.CheckBox()
        Me.ErrorDiscountValueIcon = New System.Windows.Forms.PictureBox()
        Me.CurrencySign3Label = New System.Windows.Forms.Label()
        Me.PercentSignLabel = New System.Windows.Forms.Label()
        Me.CurrencySign2Label = New System.Windows.Forms.Label()
        Me.CurrencySign1Label = New System.Windows.Forms.Label()
        Me.DiscountValueBox = New System.Windows.Forms.TextBox()
        Me.AmountRadioButton = New System.Windows.Forms.RadioButton()
        Me.PercentRadioButton = New System.Windows.Forms.RadioButton()
        Me.ShowCouponLabel = New System.Windows.Forms.Label()
        Me.MaxDiscountBox = New System.Windows.Forms.TextBox()
        Me.MaxDiscountLabel = New System.Windows.Forms.Label()
        Me.MinOrderValueBox = New System.Windows.Forms.TextBox()
        Me.MinOrderValueLabel = New System.Windows.Forms.Label()
        Me.DiscountUnitLabel = New System.Windows.Forms.Label()
        Me.DiscountTypeLabel = New System.Windows.Forms.Label()
        Me.SaveButtonPanel = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.EnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.DiscountValueAsterisk = New System.Windows.Forms.Label()
        Me.CouponDetailsBox.SuspendLayout()
        CType(Me.ErrorUsageLimitIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorCodeIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DiscountDetailsBox.SuspendLayout()
        CType(Me.ErrorMinOrderValueIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorDiscountValueIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CouponDetailsBox
        '
        Me.CouponDetailsBox.Controls.Add(Me.ErrorUsageLimitIcon)
        Me.CouponDetailsBox.Controls.Add(Me.UsageLimitAsterisk)
        Me.CouponDetailsBox.Controls.Add(Me.CodeAsterisk)
        Me.CouponDetailsBox.Controls.Add(Me.ErrorCodeIcon)
        Me.CouponDetailsBox.Controls.Add(Me.CodeOnceHintLabel)
        Me.CouponDetailsBox.Controls.Add(Me.ExpiryDateCheckBox)
        Me.CouponDetailsBox.Controls.Add(Me.ExpiryDatePicker)
        Me.CouponDetailsBox.Controls.Add(Me.ExpiryDateLabel)
        Me.CouponDetailsBox.Controls.Add(Me.UsageLimitBox)
        Me.CouponDetailsBox.Controls.Add(Me.UsageLimitLabel)
        Me.CouponDetailsBox.Controls.Add(Me.PerCustomerLimitBox)
        Me.CouponDetailsBox.Controls.Add(Me.FirstTimeCheckBox)
        Me.CouponDetailsBox.Controls.Add(Me.PerCustomerLimitLabel)
        Me.CouponDetailsBox.Controls.Add(Me.CouponCodeBox)
        Me.CouponDetailsBox.Controls.Add(Me.FirstTimeUseLabel)
        Me.CouponDetailsBox.Controls.Add(Me.CouponCodeLabel)
        Me.CouponDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CouponDetailsBox.Location = New System.Drawing.Point(12, 12)
        Me.CouponDetailsBox.Name = "GroupBox3"
        Me.CouponDetailsBox.Size = New System.Drawing.Size(431, 195)
        Me.CouponDetailsBox.TabIndex = 3
        Me.CouponDetailsBox.TabStop = False
        Me.CouponDetailsBox.Text = "Coupon Details"
        '
        'ErrorUsageLimitIcon
        '
        Me.ErrorUsageLimitIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ErrorUsageLimitIcon.Location = New System.Drawing.Point(401, 125)
        Me.ErrorUsageLimitIcon.Name = "ErrorUsageLimit"
        Me.ErrorUsageLimitIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorUsageLimitIcon.TabIndex = 178
        Me.ErrorUsageLimitIcon.TabStop = False
        Me.ErrorUsageLimitIcon.Visible = False
        '
        'UsageLimitAsterisk
        '
        Me.UsageLimitAsterisk.AutoSize = True
        Me.UsageLimitAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsageLimitAsterisk.ForeColor = System.Drawing.Color.Red
        Me.UsageLimitAsterisk.Location = New System.Drawing.Point(114, 126)
        Me.UsageLimitAsterisk.Name = "Label10"
        Me.UsageLimitAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.UsageLimitAsterisk.TabIndex = 178
        Me.UsageLimitAsterisk.Text = "*"
        '
        'CodeAsterisk
        '
        Me.CodeAsterisk.AutoSize = True
        Me.CodeAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeAsterisk.ForeColor = System.Drawing.Color.Red
        Me.CodeAsterisk.Location = New System.Drawing.Point(98, 24)
        Me.CodeAsterisk.Name = "Label7"
        Me.CodeAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.CodeAsterisk.TabIndex = 177
        Me.CodeAsterisk.Text = "*"
        '
        'ErrorCodeIcon
        '
        Me.ErrorCodeIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ErrorCodeIcon.Location = New System.Drawing.Point(401, 23)
        Me.ErrorCodeIcon.Name = "ErrorCode"
        Me.ErrorCodeIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorCodeIcon.TabIndex = 176
        Me.ErrorCodeIcon.TabStop = False
        Me.ErrorCodeIcon.Visible = False
        '
        'CodeOnceHintLabel
        '
        Me.CodeOnceHintLabel.AutoSize = True
        Me.CodeOnceHintLabel.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.CodeOnceHintLabel.Location = New System.Drawing.Point(177, 61)
        Me.CodeOnceHintLabel.Name = "Label9"
        Me.CodeOnceHintLabel.Size = New System.Drawing.Size(192, 15)
        Me.CodeOnceHintLabel.TabIndex = 175
        Me.CodeOnceHintLabel.Text = "code valid once for every customer"
        '
        'ExpiryDateCheckBox
        '
        Me.ExpiryDateCheckBox.AutoSize = True
        Me.ExpiryDateCheckBox.Location = New System.Drawing.Point(152, 162)
        Me.ExpiryDateCheckBox.Name = "chkexpirydate"
        Me.ExpiryDateCheckBox.Size = New System.Drawing.Size(82, 19)
        Me.ExpiryDateCheckBox.TabIndex = 4
        Me.ExpiryDateCheckBox.Text = "Applicable"
        Me.ExpiryDateCheckBox.UseVisualStyleBackColor = True
        '
        'ExpiryDatePicker
        '
        Me.ExpiryDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ExpiryDatePicker.Enabled = False
        Me.ExpiryDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ExpiryDatePicker.Location = New System.Drawing.Point(240, 160)
        Me.ExpiryDatePicker.Name = "dtpexpiry"
        Me.ExpiryDatePicker.Size = New System.Drawing.Size(156, 23)
        Me.ExpiryDatePicker.TabIndex = 5
        '
        'ExpiryDateLabel
        '
        Me.ExpiryDateLabel.AutoSize = True
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(21, 163)
        Me.ExpiryDateLabel.Name = "Label3"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(66, 15)
        Me.ExpiryDateLabel.TabIndex = 172
        Me.ExpiryDateLabel.Text = "Expiry Date"
        '
        'UsageLimitBox
        '
        Me.UsageLimitBox.Location = New System.Drawing.Point(152, 126)
        Me.UsageLimitBox.MaxLength = 10
        Me.UsageLimitBox.Name = "txtusagelimit"
        Me.UsageLimitBox.Size = New System.Drawing.Size(244, 23)
        Me.UsageLimitBox.TabIndex = 3
        '
        'UsageLimitLabel
        '
        Me.UsageLimitLabel.AutoSize = True
        Me.UsageLimitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsageLimitLabel.Location = New System.Drawing.Point(21, 129)
        Me.UsageLimitLabel.Name = "Label1"
        Me.UsageLimitLabel.Size = New System.Drawing.Size(97, 15)
        Me.UsageLimitLabel.TabIndex = 170
        Me.UsageLimitLabel.Text = "Total Usage Limit"
        '
        'PerCustomerLimitBox
        '
        Me.PerCustomerLimitBox.Location = New System.Drawing.Point(152, 92)
        Me.PerCustomerLimitBox.MaxLength = 5
        Me.PerCustomerLimitBox.Name = "txtcustomerlimit"
        Me.PerCustomerLimitBox.Size = New System.Drawing.Size(244, 23)
        Me.PerCustomerLimitBox.TabIndex = 2
        '
        'FirstTimeCheckBox
        '
        Me.FirstTimeCheckBox.AutoSize = True
        Me.FirstTimeCheckBox.Location = New System.Drawing.Point(152, 62)
        Me.FirstTimeCheckBox.Name = "chkfirsttime"
        Me.FirstTimeCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.FirstTimeCheckBox.TabIndex = 1
        Me.FirstTimeCheckBox.UseVisualStyleBackColor = True
        '
        'PerCustomerLimitLabel
        '
        Me.PerCustomerLimitLabel.AutoSize = True
        Me.PerCustomerLimitLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PerCustomerLimitLabel.Location = New System.Drawing.Point(21, 95)
        Me.PerCustomerLimitLabel.Name = "Label2"
        Me.PerCustomerLimitLabel.Size = New System.Drawing.Size(109, 15)
        Me.PerCustomerLimitLabel.TabIndex = 167
        Me.PerCustomerLimitLabel.Text = "Per Customer Limit"
        '
        'CouponCodeBox
        '
        Me.CouponCodeBox.Location = New System.Drawing.Point(152, 24)
        Me.CouponCodeBox.MaxLength = 15
        Me.CouponCodeBox.Name = "txtcode"
        Me.CouponCodeBox.Size = New System.Drawing.Size(244, 23)
        Me.CouponCodeBox.TabIndex = 0
        '
        'FirstTimeUseLabel
        '
        Me.FirstTimeUseLabel.AutoSize = True
        Me.FirstTimeUseLabel.Location = New System.Drawing.Point(21, 61)
        Me.FirstTimeUseLabel.Name = "Label11"
        Me.FirstTimeUseLabel.Size = New System.Drawing.Size(80, 15)
        Me.FirstTimeUseLabel.TabIndex = 4
        Me.FirstTimeUseLabel.Text = "First Time Use"
        '
        'CouponCodeLabel
        '
        Me.CouponCodeLabel.AutoSize = True
        Me.CouponCodeLabel.Location = New System.Drawing.Point(21, 27)
        Me.CouponCodeLabel.Name = "Label12"
        Me.CouponCodeLabel.Size = New System.Drawing.Size(81, 15)
        Me.CouponCodeLabel.TabIndex = 0
        Me.CouponCodeLabel.Text = "Coupon Code"
        '
        'DiscountDetailsBox
        '
        Me.DiscountDetailsBox.Controls.Add(Me.DiscountValueAsterisk)
        Me.DiscountDetailsBox.Controls.Add(Me.ErrorMinOrderValueIcon)
        Me.DiscountDetailsBox.Controls.Add(Me.PerCustomerAsterisk)
        Me.DiscountDetailsBox.Controls.Add(Me.ShowNoCheckBox)
        Me.DiscountDetailsBox.Controls.Add(Me.ShowYesCheckBox)
        Me.DiscountDetailsBox.Controls.Add(Me.ErrorDiscountValueIcon)
        Me.DiscountDetailsBox.Controls.Add(Me.CurrencySign3Label)
        Me.DiscountDetailsBox.Controls.Add(Me.PercentSignLabel)
        Me.DiscountDetailsBox.Controls.Add(Me.CurrencySign2Label)
        Me.DiscountDetailsBox.Controls.Add(Me.CurrencySign1Label)
        Me.DiscountDetailsBox.Controls.Add(Me.DiscountValueBox)
        Me.DiscountDetailsBox.Controls.Add(Me.AmountRadioButton)
        Me.DiscountDetailsBox.Controls.Add(Me.PercentRadioButton)
        Me.DiscountDetailsBox.Controls.Add(Me.ShowCouponLabel)
        Me.DiscountDetailsBox.Controls.Add(Me.MaxDiscountBox)
        Me.DiscountDetailsBox.Controls.Add(Me.MaxDiscountLabel)
        Me.DiscountDetailsBox.Controls.Add(Me.MinOrderValueBox)
        Me.DiscountDetailsBox.Controls.Add(Me.MinOrderValueLabel)
        Me.DiscountDetailsBox.Controls.Add(Me.DiscountUnitLabel)
        Me.DiscountDetailsBox.Controls.Add(Me.DiscountTypeLabel)
        Me.DiscountDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountDetailsBox.Location = New System.Drawing.Point(449, 12)
        Me.DiscountDetailsBox.Name = "GroupBox1"
        Me.DiscountDetailsBox.Size = New System.Drawing.Size(431, 195)
        Me.DiscountDetailsBox.TabIndex = 175
        Me.DiscountDetailsBox.TabStop = False
        Me.DiscountDetailsBox.Text = "Discount Details"
        '
        'ErrorMinOrderValueIcon
        '
        Me.ErrorMinOrderValueIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ErrorMinOrderValueIcon.Location = New System.Drawing.Point(400, 91)
        Me.ErrorMinOrderValueIcon.Name = "ErrorMinOrderValue"
        Me.ErrorMinOrderValueIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorMinOrderValueIcon.TabIndex = 188
        Me.ErrorMinOrderValueIcon.TabStop = False
        Me.ErrorMinOrderValueIcon.Visible = False
        '
        'PerCustomerAsterisk
        '
        Me.PerCustomerAsterisk.AutoSize = True
        Me.PerCustomerAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PerCustomerAsterisk.ForeColor = System.Drawing.Color.Red
        Me.PerCustomerAsterisk.Location = New System.Drawing.Point(101, 92)
        Me.PerCustomerAsterisk.Name = "Label13"
        Me.PerCustomerAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.PerCustomerAsterisk.TabIndex = 177
        Me.PerCustomerAsterisk.Text = "*"
        '
        'ShowNoCheckBox
        '
        Me.ShowNoCheckBox.AutoSize = True
        Me.ShowNoCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowNoCheckBox.Location = New System.Drawing.Point(213, 163)
        Me.ShowNoCheckBox.Name = "chkshowno"
        Me.ShowNoCheckBox.Size = New System.Drawing.Size(42, 19)
        Me.ShowNoCheckBox.TabIndex = 187
        Me.ShowNoCheckBox.Text = "No"
        Me.ShowNoCheckBox.UseVisualStyleBackColor = True
        '
        'ShowYesCheckBox
        '
        Me.ShowYesCheckBox.AutoSize = True
        Me.ShowYesCheckBox.Checked = True
        Me.ShowYesCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowYesCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowYesCheckBox.Location = New System.Drawing.Point(154, 163)
        Me.ShowYesCheckBox.Name = "chkshowyes"
        Me.ShowYesCheckBox.Size = New System.Drawing.Size(43, 19)
        Me.ShowYesCheckBox.TabIndex = 186
        Me.ShowYesCheckBox.Text = "Yes"
        Me.ShowYesCheckBox.UseVisualStyleBackColor = True
        '
        'ErrorDiscountValueIcon
        '
        Me.ErrorDiscountValueIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ErrorDiscountValueIcon.Location = New System.Drawing.Point(400, 57)
        Me.ErrorDiscountValueIcon.Name = "ErrorDiscountValue"
        Me.ErrorDiscountValueIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorDiscountValueIcon.TabIndex = 177
        Me.ErrorDiscountValueIcon.TabStop = False
        Me.ErrorDiscountValueIcon.Visible = False
        '
        'CurrencySign3Label
        '
        Me.CurrencySign3Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign3Label.ForeColor = System.Drawing.Color.White
        Me.CurrencySign3Label.Location = New System.Drawing.Point(152, 58)
        Me.CurrencySign3Label.Name = "lblsign3"
        Me.CurrencySign3Label.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySign3Label.TabIndex = 185
        Me.CurrencySign3Label.Text = "Rs."
        Me.CurrencySign3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PercentSignLabel
        '
        Me.PercentSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentSignLabel.ForeColor = System.Drawing.Color.White
        Me.PercentSignLabel.Location = New System.Drawing.Point(376, 58)
        Me.PercentSignLabel.Name = "lblpercentsign"
        Me.PercentSignLabel.Size = New System.Drawing.Size(20, 23)
        Me.PercentSignLabel.TabIndex = 184
        Me.PercentSignLabel.Text = "%"
        Me.PercentSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CurrencySign2Label
        '
        Me.CurrencySign2Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign2Label.ForeColor = System.Drawing.Color.White
        Me.CurrencySign2Label.Location = New System.Drawing.Point(152, 92)
        Me.CurrencySign2Label.Name = "lblsign2"
        Me.CurrencySign2Label.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySign2Label.TabIndex = 183
        Me.CurrencySign2Label.Text = "Rs."
        Me.CurrencySign2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CurrencySign1Label
        '
        Me.CurrencySign1Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign1Label.ForeColor = System.Drawing.Color.White
        Me.CurrencySign1Label.Location = New System.Drawing.Point(152, 126)
        Me.CurrencySign1Label.Name = "lblsign1"
        Me.CurrencySign1Label.Size = New System.Drawing.Size(30, 23)
        Me.CurrencySign1Label.TabIndex = 182
        Me.CurrencySign1Label.Text = "Rs."
        Me.CurrencySign1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountValueBox
        '
        Me.DiscountValueBox.Location = New System.Drawing.Point(152, 58)
        Me.DiscountValueBox.MaxLength = 5
        Me.DiscountValueBox.Name = "txtdiscountvalue"
        Me.DiscountValueBox.Size = New System.Drawing.Size(244, 23)
        Me.DiscountValueBox.TabIndex = 8
        '
        'AmountRadioButton
        '
        Me.AmountRadioButton.AutoSize = True
        Me.AmountRadioButton.Location = New System.Drawing.Point(223, 25)
        Me.AmountRadioButton.Name = "rbamount"
        Me.AmountRadioButton.Size = New System.Drawing.Size(69, 19)
        Me.AmountRadioButton.TabIndex = 7
        Me.AmountRadioButton.TabStop = True
        Me.AmountRadioButton.Text = "Amount"
        Me.AmountRadioButton.UseVisualStyleBackColor = True
        '
        'PercentRadioButton
        '
        Me.PercentRadioButton.AutoSize = True
        Me.PercentRadioButton.Location = New System.Drawing.Point(152, 25)
        Me.PercentRadioButton.Name = "rbpercent"
        Me.PercentRadioButton.Size = New System.Drawing.Size(65, 19)
        Me.PercentRadioButton.TabIndex = 6
        Me.PercentRadioButton.TabStop = True
        Me.PercentRadioButton.Text = "Percent"
        Me.PercentRadioButton.UseVisualStyleBackColor = True
        '
        'ShowCouponLabel
        '
        Me.ShowCouponLabel.AutoSize = True
        Me.ShowCouponLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowCouponLabel.Location = New System.Drawing.Point(21, 165)
        Me.ShowCouponLabel.Name = "Label4"
        Me.ShowCouponLabel.Size = New System.Drawing.Size(82, 15)
        Me.ShowCouponLabel.TabIndex = 172
        Me.ShowCouponLabel.Text = "Show Coupon"
        '
        'MaxDiscountBox
        '
        Me.MaxDiscountBox.Location = New System.Drawing.Point(181, 126)
        Me.MaxDiscountBox.MaxLength = 10
        Me.MaxDiscountBox.Name = "txtmaxdiscount"
        Me.MaxDiscountBox.Size = New System.Drawing.Size(215, 23)
        Me.MaxDiscountBox.TabIndex = 10
        '
        'MaxDiscountLabel
        '
        Me.MaxDiscountLabel.AutoSize = True
        Me.MaxDiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxDiscountLabel.Location = New System.Drawing.Point(21, 129)
        Me.MaxDiscountLabel.Name = "Label5"
        Me.MaxDiscountLabel.Size = New System.Drawing.Size(112, 15)
        Me.MaxDiscountLabel.TabIndex = 170
        Me.MaxDiscountLabel.Text = "Maximum Discount"
        '
        'MinOrderValueBox
        '
        Me.MinOrderValueBox.Location = New System.Drawing.Point(181, 92)
        Me.MinOrderValueBox.MaxLength = 5
        Me.MinOrderValueBox.Name = "txtminordervalue"
        Me.MinOrderValueBox.Size = New System.Drawing.Size(215, 23)
        Me.MinOrderValueBox.TabIndex = 9
        '
        'MinOrderValueLabel
        '
        Me.MinOrderValueLabel.AutoSize = True
        Me.MinOrderValueLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinOrderValueLabel.Location = New System.Drawing.Point(21, 95)
        Me.MinOrderValueLabel.Name = "Label6"
        Me.MinOrderValueLabel.Size = New System.Drawing.Size(84, 15)
        Me.MinOrderValueLabel.TabIndex = 167
        Me.MinOrderValueLabel.Text = "Min. Cart Total"
        '
        'DiscountUnitLabel
        '
        Me.DiscountUnitLabel.AutoSize = True
        Me.DiscountUnitLabel.Location = New System.Drawing.Point(21, 61)
        Me.DiscountUnitLabel.Name = "lbldiscountvalue"
        Me.DiscountUnitLabel.Size = New System.Drawing.Size(47, 15)
        Me.DiscountUnitLabel.TabIndex = 4
        Me.DiscountUnitLabel.Text = "Percent"
        '
        'DiscountTypeLabel
        '
        Me.DiscountTypeLabel.AutoSize = True
        Me.DiscountTypeLabel.Location = New System.Drawing.Point(21, 27)
        Me.DiscountTypeLabel.Name = "Label8"
        Me.DiscountTypeLabel.Size = New System.Drawing.Size(81, 15)
        Me.DiscountTypeLabel.TabIndex = 0
        Me.DiscountTypeLabel.Text = "Discount Type"
        '
        'SaveButtonPanel
        '
        Me.SaveButtonPanel.Controls.Add(Me.SaveButton)
        Me.SaveButtonPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveButtonPanel.Location = New System.Drawing.Point(782, 213)
        Me.SaveButtonPanel.Name = "GroupBox7"
        Me.SaveButtonPanel.Size = New System.Drawing.Size(98, 60)
        Me.SaveButtonPanel.TabIndex = 176
        Me.SaveButtonPanel.TabStop = False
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
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'EnabledCheckBox
        '
        Me.EnabledCheckBox.AutoSize = True
        Me.EnabledCheckBox.Checked = True
        Me.EnabledCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnabledCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnabledCheckBox.Location = New System.Drawing.Point(630, 239)
        Me.EnabledCheckBox.Name = "chkenabled"
        Me.EnabledCheckBox.Size = New System.Drawing.Size(145, 19)
        Me.EnabledCheckBox.TabIndex = 176
        Me.EnabledCheckBox.Text = "Is this coupon enabled"
        Me.EnabledCheckBox.UseVisualStyleBackColor = True
        '
        'DiscountValueAsterisk
        '
        Me.DiscountValueAsterisk.AutoSize = True
        Me.DiscountValueAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountValueAsterisk.ForeColor = System.Drawing.Color.Red
        Me.DiscountValueAsterisk.Location = New System.Drawing.Point(64, 58)
        Me.DiscountValueAsterisk.Name = "Label14"
        Me.DiscountValueAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.DiscountValueAsterisk.TabIndex = 179
        Me.DiscountValueAsterisk.Text = "*"
        '
        'CouponForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(891, 281)
        Me.Controls.Add(Me.EnabledCheckBox)
        Me.Controls.Add(Me.SaveButtonPanel)
        Me.Controls.Add(Me.DiscountDetailsBox)
        Me.Controls.Add(Me.CouponDetailsBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcreatediscount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Discount Coupon"
        Me.CouponDetailsBox.ResumeLayout(False)
        Me.CouponDetailsBox.PerformLayout()
        CType(Me.ErrorUsageLimitIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorCodeIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DiscountDetailsBox.ResumeLayout(False)
        Me.DiscountDetailsBox.PerformLayout()
        CType(Me.ErrorMinOrderValueIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorDiscountValueIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CouponDetailsBox As System.Windows.Forms.GroupBox
    Friend WithEvents PerCustomerLimitLabel As System.Windows.Forms.Label
    Friend WithEvents CouponCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstTimeUseLabel As System.Windows.Forms.Label
    Friend WithEvents CouponCodeLabel As System.Windows.Forms.Label
    Friend WithEvents ExpiryDateLabel As System.Windows.Forms.Label
    Friend WithEvents UsageLimitBox As System.Windows.Forms.TextBox
    Friend WithEvents UsageLimitLabel As System.Windows.Forms.Label
    Friend WithEvents PerCustomerLimitBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExpiryDateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ExpiryDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DiscountDetailsBox As System.Windows.Forms.GroupBox
    Friend WithEvents ShowCouponLabel As System.Windows.Forms.Label
    Friend WithEvents MaxDiscountBox As System.Windows.Forms.TextBox
    Friend WithEvents MaxDiscountLabel As System.Windows.Forms.Label
    Friend WithEvents MinOrderValueBox As System.Windows.Forms.TextBox
    Friend WithEvents MinOrderValueLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountUnitLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountValueBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PercentRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SaveButtonPanel As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents CodeOnceHintLabel As System.Windows.Forms.Label
    Friend WithEvents CurrencySign1Label As System.Windows.Forms.Label
    Friend WithEvents CurrencySign2Label As System.Windows.Forms.Label
    Friend WithEvents CurrencySign3Label As System.Windows.Forms.Label
    Friend WithEvents EnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorCodeIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorDiscountValueIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PercentSignLabel As System.Windows.Forms.Label
    Friend WithEvents ShowNoCheckBox As CheckBox
    Friend WithEvents ShowYesCheckBox As CheckBox
    Friend WithEvents UsageLimitAsterisk As Label
    Friend WithEvents CodeAsterisk As Label
    Friend WithEvents PerCustomerAsterisk As Label
    Friend WithEvents ErrorUsageLimitIcon As PictureBox
    Friend WithEvents ErrorMinOrderValueIcon As PictureBox
    Friend WithEvents DiscountValueAsterisk As Label
End Class
