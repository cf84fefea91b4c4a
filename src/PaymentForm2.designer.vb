<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentForm2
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
        Me.PaymentTabs = New System.Windows.Forms.TabControl
        Me.PaymentTab1 = New System.Windows.Forms.TabPage
        Me.ErrorIcon1 = New System.Windows.Forms.PictureBox
        Me.CurrencySign1 = New System.Windows.Forms.Label
        Me.TenderedLabel1 = New System.Windows.Forms.Label
        Me.AmountBox1 = New System.Windows.Forms.TextBox
        Me.ModeLabel1 = New System.Windows.Forms.Label
        Me.PaymentModeCombo1 = New System.Windows.Forms.ComboBox
        Me.TranIdLabel1 = New System.Windows.Forms.Label
        Me.TranIdBox1 = New System.Windows.Forms.TextBox
        Me.PaymentTab2 = New System.Windows.Forms.TabPage
        Me.ErrorIcon2 = New System.Windows.Forms.PictureBox
        Me.CurrencySign2 = New System.Windows.Forms.Label
        Me.TenderedLabel2 = New System.Windows.Forms.Label
        Me.AmountBox2 = New System.Windows.Forms.TextBox
        Me.ModeLabel2 = New System.Windows.Forms.Label
        Me.PaymentModeCombo2 = New System.Windows.Forms.ComboBox
        Me.TranIdLabel2 = New System.Windows.Forms.Label
        Me.TranIdBox2 = New System.Windows.Forms.TextBox
        Me.RewardTab = New System.Windows.Forms.TabPage
        Me.NoPointsPanel = New System.Windows.Forms.Panel
        Me.NoPointsMessage = New System.Windows.Forms.Label
        Me.RedeemValueBox = New System.Windows.Forms.TextBox
        Me.TotalPointsBox = New System.Windows.Forms.TextBox
        Me.RedeemMessageLabel = New System.Windows.Forms.Label
        Me.RedeemPointsBox = New System.Windows.Forms.TextBox
        Me.RedeemPointsLabel = New System.Windows.Forms.Label
        Me.AvailablePointsLabel = New System.Windows.Forms.Label
        Me.BillAmountTitleLabel = New System.Windows.Forms.Label
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.CancelButton = New System.Windows.Forms.Button
        Me.BalanceLabel = New System.Windows.Forms.Label
        Me.CalcButton = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.SaveAndPrintButton = New System.Windows.Forms.Button
        Me.Button100 = New System.Windows.Forms.Button
        Me.Button200 = New System.Windows.Forms.Button
        Me.Button2000 = New System.Windows.Forms.Button
        Me.Button500 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.ClearAllButton = New System.Windows.Forms.Button
        Me.DotButton = New System.Windows.Forms.Button
        Me.Button0 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.BackspaceButton = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.BillAmountLabel = New System.Windows.Forms.Label
        Me.PaidAmountLabel = New System.Windows.Forms.Label
        Me.ChangeDueLabel = New System.Windows.Forms.Label
        Me.ChangeTextLabel = New System.Windows.Forms.Label
        Me.AmountPaidTitleLabel = New System.Windows.Forms.Label
        Me.PaymentTabs.SuspendLayout()
        Me.PaymentTab1.SuspendLayout()
        CType(Me.ErrorIcon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentTab2.SuspendLayout()
        CType(Me.ErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RewardTab.SuspendLayout()
        Me.NoPointsPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PaymentTabs
        '
        Me.PaymentTabs.Controls.Add(Me.PaymentTab1)
        Me.PaymentTabs.Controls.Add(Me.PaymentTab2)
        Me.PaymentTabs.Controls.Add(Me.RewardTab)
        Me.PaymentTabs.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PaymentTabs.Location = New System.Drawing.Point(12, 12)
        Me.PaymentTabs.Name = "TabControl1"
        Me.PaymentTabs.SelectedIndex = 0
        Me.PaymentTabs.Size = New System.Drawing.Size(365, 199)
        Me.PaymentTabs.TabIndex = 310
        '
        'PaymentTab1
        '
        Me.PaymentTab1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentTab1.Controls.Add(Me.ErrorIcon1)
        Me.PaymentTab1.Controls.Add(Me.CurrencySign1)
        Me.PaymentTab1.Controls.Add(Me.TenderedLabel1)
        Me.PaymentTab1.Controls.Add(Me.AmountBox1)
        Me.PaymentTab1.Controls.Add(Me.ModeLabel1)
        Me.PaymentTab1.Controls.Add(Me.PaymentModeCombo1)
        Me.PaymentTab1.Controls.Add(Me.TranIdLabel1)
        Me.PaymentTab1.Controls.Add(Me.TranIdBox1)
        Me.PaymentTab1.Location = New System.Drawing.Point(4, 30)
        Me.PaymentTab1.Name = "TabPayment1"
        Me.PaymentTab1.Padding = New System.Windows.Forms.Padding(3)
        Me.PaymentTab1.Size = New System.Drawing.Size(357, 165)
        Me.PaymentTab1.TabIndex = 0
        Me.PaymentTab1.Text = "Payment 1"
        '
        'ErrorIcon1
        '
        Me.ErrorIcon1.Image = ImageResources.IconError24
        Me.ErrorIcon1.Location = New System.Drawing.Point(330, 121)
        Me.ErrorIcon1.Name = "ErrorTendered"
        Me.ErrorIcon1.Size = New System.Drawing.Size(24, 24)
        Me.ErrorIcon1.TabIndex = 221
        Me.ErrorIcon1.TabStop = False
        Me.ErrorIcon1.Visible = False
        '
        'CurrencySign1
        '
        Me.CurrencySign1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.CurrencySign1.ForeColor = System.Drawing.Color.White
        Me.CurrencySign1.Location = New System.Drawing.Point(127, 113)
        Me.CurrencySign1.Name = "lblsign1"
        Me.CurrencySign1.Size = New System.Drawing.Size(32, 32)
        Me.CurrencySign1.TabIndex = 220
        Me.CurrencySign1.Text = "Rs"
        Me.CurrencySign1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TenderedLabel1
        '
        Me.TenderedLabel1.AutoSize = True
        Me.TenderedLabel1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TenderedLabel1.Location = New System.Drawing.Point(20, 116)
        Me.TenderedLabel1.Name = "lblamttext1"
        Me.TenderedLabel1.Size = New System.Drawing.Size(90, 25)
        Me.TenderedLabel1.TabIndex = 217
        Me.TenderedLabel1.Text = "Tendered"
        '
        'AmountBox1
        '
        Me.AmountBox1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AmountBox1.Location = New System.Drawing.Point(158, 113)
        Me.AmountBox1.MaxLength = 10
        Me.AmountBox1.Name = "txtamount1"
        Me.AmountBox1.Size = New System.Drawing.Size(169, 32)
        Me.AmountBox1.TabIndex = 2
        '
        'ModeLabel1
        '
        Me.ModeLabel1.AutoSize = True
        Me.ModeLabel1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.ModeLabel1.Location = New System.Drawing.Point(20, 19)
        Me.ModeLabel1.Name = "Label28"
        Me.ModeLabel1.Size = New System.Drawing.Size(61, 25)
        Me.ModeLabel1.TabIndex = 206
        Me.ModeLabel1.Text = "Mode"
        '
        'PaymentModeCombo1
        '
        Me.PaymentModeCombo1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeCombo1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeCombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeCombo1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.PaymentModeCombo1.FormattingEnabled = True
        Me.PaymentModeCombo1.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeCombo1.Location = New System.Drawing.Point(126, 16)
        Me.PaymentModeCombo1.MaxLength = 50
        Me.PaymentModeCombo1.Name = "cmbpaymode1"
        Me.PaymentModeCombo1.Size = New System.Drawing.Size(201, 33)
        Me.PaymentModeCombo1.TabIndex = 0
        '
        'TranIdLabel1
        '
        Me.TranIdLabel1.AutoSize = True
        Me.TranIdLabel1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TranIdLabel1.Location = New System.Drawing.Point(20, 68)
        Me.TranIdLabel1.Name = "lbltranidtxt1"
        Me.TranIdLabel1.Size = New System.Drawing.Size(67, 25)
        Me.TranIdLabel1.TabIndex = 202
        Me.TranIdLabel1.Text = "Txn. ID"
        '
        'TranIdBox1
        '
        Me.TranIdBox1.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TranIdBox1.Location = New System.Drawing.Point(126, 65)
        Me.TranIdBox1.MaxLength = 20
        Me.TranIdBox1.Name = "txttranid1"
        Me.TranIdBox1.Size = New System.Drawing.Size(201, 32)
        Me.TranIdBox1.TabIndex = 1
        '
        'PaymentTab2
        '
        Me.PaymentTab2.BackColor = System.Drawing.Color.Gainsboro
        Me.PaymentTab2.Controls.Add(Me.ErrorIcon2)
        Me.PaymentTab2.Controls.Add(Me.CurrencySign2)
        Me.PaymentTab2.Controls.Add(Me.TenderedLabel2)
        Me.PaymentTab2.Controls.Add(Me.AmountBox2)
        Me.PaymentTab2.Controls.Add(Me.ModeLabel2)
        Me.PaymentTab2.Controls.Add(Me.PaymentModeCombo2)
        Me.PaymentTab2.Controls.Add(Me.TranIdLabel2)
        Me.PaymentTab2.Controls.Add(Me.TranIdBox2)
        Me.PaymentTab2.Location = New System.Drawing.Point(4, 30)
        Me.PaymentTab2.Name = "TabPayment2"
        Me.PaymentTab2.Padding = New System.Windows.Forms.Padding(3)
        Me.PaymentTab2.Size = New System.Drawing.Size(357, 165)
        Me.PaymentTab2.TabIndex = 1
        Me.PaymentTab2.Text = "Payment 2"
        '
        'ErrorIcon2
        '
        Me.ErrorIcon2.Image = ImageResources.IconError24
        Me.ErrorIcon2.Location = New System.Drawing.Point(330, 121)
        Me.ErrorIcon2.Name = "PictureBox1"
        Me.ErrorIcon2.Size = New System.Drawing.Size(24, 24)
        Me.ErrorIcon2.TabIndex = 229
        Me.ErrorIcon2.TabStop = False
        Me.ErrorIcon2.Visible = False
        '
        'CurrencySign2
        '
        Me.CurrencySign2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.CurrencySign2.ForeColor = System.Drawing.Color.White
        Me.CurrencySign2.Location = New System.Drawing.Point(127, 113)
        Me.CurrencySign2.Name = "lblsign2"
        Me.CurrencySign2.Size = New System.Drawing.Size(32, 32)
        Me.CurrencySign2.TabIndex = 228
        Me.CurrencySign2.Text = "Rs"
        Me.CurrencySign2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TenderedLabel2
        '
        Me.TenderedLabel2.AutoSize = True
        Me.TenderedLabel2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TenderedLabel2.Location = New System.Drawing.Point(20, 116)
        Me.TenderedLabel2.Name = "lblamttext2"
        Me.TenderedLabel2.Size = New System.Drawing.Size(90, 25)
        Me.TenderedLabel2.TabIndex = 227
        Me.TenderedLabel2.Text = "Tendered"
        '
        'AmountBox2
        '
        Me.AmountBox2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AmountBox2.Location = New System.Drawing.Point(158, 113)
        Me.AmountBox2.MaxLength = 10
        Me.AmountBox2.Name = "txtamount2"
        Me.AmountBox2.Size = New System.Drawing.Size(169, 32)
        Me.AmountBox2.TabIndex = 2
        '
        'ModeLabel2
        '
        Me.ModeLabel2.AutoSize = True
        Me.ModeLabel2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.ModeLabel2.Location = New System.Drawing.Point(20, 19)
        Me.ModeLabel2.Name = "Label6"
        Me.ModeLabel2.Size = New System.Drawing.Size(61, 25)
        Me.ModeLabel2.TabIndex = 225
        Me.ModeLabel2.Text = "Mode"
        '
        'PaymentModeCombo2
        '
        Me.PaymentModeCombo2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeCombo2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeCombo2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.PaymentModeCombo2.FormattingEnabled = True
        Me.PaymentModeCombo2.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeCombo2.Location = New System.Drawing.Point(126, 16)
        Me.PaymentModeCombo2.MaxLength = 50
        Me.PaymentModeCombo2.Name = "cmbpaymode2"
        Me.PaymentModeCombo2.Size = New System.Drawing.Size(201, 33)
        Me.PaymentModeCombo2.TabIndex = 0
        '
        'TranIdLabel2
        '
        Me.TranIdLabel2.AutoSize = True
        Me.TranIdLabel2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TranIdLabel2.Location = New System.Drawing.Point(20, 68)
        Me.TranIdLabel2.Name = "lbltranidtxt2"
        Me.TranIdLabel2.Size = New System.Drawing.Size(67, 25)
        Me.TranIdLabel2.TabIndex = 224
        Me.TranIdLabel2.Text = "Txn. ID"
        '
        'TranIdBox2
        '
        Me.TranIdBox2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TranIdBox2.Location = New System.Drawing.Point(126, 65)
        Me.TranIdBox2.MaxLength = 20
        Me.TranIdBox2.Name = "txttranid2"
        Me.TranIdBox2.Size = New System.Drawing.Size(201, 32)
        Me.TranIdBox2.TabIndex = 1
        '
        'RewardTab
        '
        Me.RewardTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RewardTab.Controls.Add(Me.NoPointsPanel)
        Me.RewardTab.Controls.Add(Me.RedeemValueBox)
        Me.RewardTab.Controls.Add(Me.TotalPointsBox)
        Me.RewardTab.Controls.Add(Me.RedeemMessageLabel)
        Me.RewardTab.Controls.Add(Me.RedeemPointsBox)
        Me.RewardTab.Controls.Add(Me.RedeemPointsLabel)
        Me.RewardTab.Controls.Add(Me.AvailablePointsLabel)
        Me.RewardTab.Location = New System.Drawing.Point(4, 30)
        Me.RewardTab.Name = "TabReward"
        Me.RewardTab.Size = New System.Drawing.Size(357, 165)
        Me.RewardTab.TabIndex = 2
        Me.RewardTab.Text = "Reward Points"
        '
        'NoPointsPanel
        '
        Me.NoPointsPanel.Controls.Add(Me.NoPointsMessage)
        Me.NoPointsPanel.Location = New System.Drawing.Point(15, 9)
        Me.NoPointsPanel.Name = "PanelNoPoints"
        Me.NoPointsPanel.Size = New System.Drawing.Size(325, 152)
        Me.NoPointsPanel.TabIndex = 234
        '
        'NoPointsMessage
        '
        Me.NoPointsMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoPointsMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.NoPointsMessage.Location = New System.Drawing.Point(6, 45)
        Me.NoPointsMessage.Name = "Label27"
        Me.NoPointsMessage.Size = New System.Drawing.Size(311, 52)
        Me.NoPointsMessage.TabIndex = 0
        Me.NoPointsMessage.Text = "Rewards points only available for customer accounts"
        Me.NoPointsMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RedeemValueBox
        '
        Me.RedeemValueBox.Enabled = False
        Me.RedeemValueBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RedeemValueBox.Location = New System.Drawing.Point(213, 66)
        Me.RedeemValueBox.MaxLength = 4
        Me.RedeemValueBox.Name = "lblredeemvalue"
        Me.RedeemValueBox.Size = New System.Drawing.Size(99, 32)
        Me.RedeemValueBox.TabIndex = 236
        '
        'TotalPointsBox
        '
        Me.TotalPointsBox.Enabled = False
        Me.TotalPointsBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TotalPointsBox.Location = New System.Drawing.Point(171, 18)
        Me.TotalPointsBox.MaxLength = 4
        Me.TotalPointsBox.Name = "lbltotalpoints"
        Me.TotalPointsBox.Size = New System.Drawing.Size(141, 32)
        Me.TotalPointsBox.TabIndex = 235
        Me.TotalPointsBox.TabStop = False
        '
        'RedeemMessageLabel
        '
        Me.RedeemMessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.RedeemMessageLabel.ForeColor = System.Drawing.Color.Gray
        Me.RedeemMessageLabel.Location = New System.Drawing.Point(21, 109)
        Me.RedeemMessageLabel.Name = "lblredeemmsg"
        Me.RedeemMessageLabel.Size = New System.Drawing.Size(319, 52)
        Me.RedeemMessageLabel.TabIndex = 233
        Me.RedeemMessageLabel.Text = "--"
        Me.RedeemMessageLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RedeemPointsBox
        '
        Me.RedeemPointsBox.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RedeemPointsBox.Location = New System.Drawing.Point(171, 66)
        Me.RedeemPointsBox.MaxLength = 4
        Me.RedeemPointsBox.Name = "txtredeempoints"
        Me.RedeemPointsBox.Size = New System.Drawing.Size(36, 32)
        Me.RedeemPointsBox.TabIndex = 227
        '
        'RedeemPointsLabel
        '
        Me.RedeemPointsLabel.AutoSize = True
        Me.RedeemPointsLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.RedeemPointsLabel.Location = New System.Drawing.Point(20, 69)
        Me.RedeemPointsLabel.Name = "Label20"
        Me.RedeemPointsLabel.Size = New System.Drawing.Size(135, 25)
        Me.RedeemPointsLabel.TabIndex = 226
        Me.RedeemPointsLabel.Text = "Redeem Points"
        '
        'AvailablePointsLabel
        '
        Me.AvailablePointsLabel.AutoSize = True
        Me.AvailablePointsLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.AvailablePointsLabel.Location = New System.Drawing.Point(20, 21)
        Me.AvailablePointsLabel.Name = "Label19"
        Me.AvailablePointsLabel.Size = New System.Drawing.Size(145, 25)
        Me.AvailablePointsLabel.TabIndex = 225
        Me.AvailablePointsLabel.Text = "Available Points"
        '
        'BillAmountTitleLabel
        '
        Me.BillAmountTitleLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.BillAmountTitleLabel.ForeColor = System.Drawing.Color.DimGray
        Me.BillAmountTitleLabel.Location = New System.Drawing.Point(11, 214)
        Me.BillAmountTitleLabel.Name = "Label5"
        Me.BillAmountTitleLabel.Size = New System.Drawing.Size(120, 30)
        Me.BillAmountTitleLabel.TabIndex = 312
        Me.BillAmountTitleLabel.Text = "Bill Amount"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPanel.Controls.Add(Me.CancelButton)
        Me.ButtonPanel.Controls.Add(Me.BalanceLabel)
        Me.ButtonPanel.Controls.Add(Me.CalcButton)
        Me.ButtonPanel.Controls.Add(Me.SaveButton)
        Me.ButtonPanel.Controls.Add(Me.SaveAndPrintButton)
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 290)
        Me.ButtonPanel.Name = "Panel1"
        Me.ButtonPanel.Size = New System.Drawing.Size(794, 45)
        Me.ButtonPanel.TabIndex = 313
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.DarkGray
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.Color.Black
        Me.CancelButton.Image = ImageResources.IconDeleteBlack18
        Me.CancelButton.Location = New System.Drawing.Point(11, 1)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(105, 45)
        Me.CancelButton.TabIndex = 314
        Me.CancelButton.Text = "     Cancel"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'BalanceLabel
        '
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.BalanceLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BalanceLabel.Location = New System.Drawing.Point(379, 10)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(357, 25)
        Me.BalanceLabel.TabIndex = 313
        Me.BalanceLabel.Text = "Balance : 0.00"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BalanceLabel.Visible = False
        '
        'CalcButton
        '
        Me.CalcButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalcButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcButton.FlatAppearance.BorderSize = 0
        Me.CalcButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalcButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalcButton.ForeColor = System.Drawing.Color.White
        Me.CalcButton.Image = ImageResources.IconBlueCalculator20
        Me.CalcButton.Location = New System.Drawing.Point(742, 1)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 43)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.Location = New System.Drawing.Point(128, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(105, 45)
        Me.SaveButton.TabIndex = 17
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'SaveAndPrintButton
        '
        Me.SaveAndPrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.SaveAndPrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveAndPrintButton.FlatAppearance.BorderSize = 0
        Me.SaveAndPrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveAndPrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveAndPrintButton.ForeColor = System.Drawing.Color.White
        Me.SaveAndPrintButton.Image = ImageResources.IconPrintWhite20
        Me.SaveAndPrintButton.Location = New System.Drawing.Point(243, 0)
        Me.SaveAndPrintButton.Name = "btnprint"
        Me.SaveAndPrintButton.Size = New System.Drawing.Size(130, 45)
        Me.SaveAndPrintButton.TabIndex = 16
        Me.SaveAndPrintButton.Text = " Save n Print"
        Me.SaveAndPrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveAndPrintButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveAndPrintButton.UseVisualStyleBackColor = False
        '
        'Button100
        '
        Me.Button100.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button100.FlatAppearance.BorderSize = 0
        Me.Button100.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button100.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button100.ForeColor = System.Drawing.Color.White
        Me.Button100.Location = New System.Drawing.Point(432, 179)
        Me.Button100.Name = "btn100"
        Me.Button100.Size = New System.Drawing.Size(75, 40)
        Me.Button100.TabIndex = 330
        Me.Button100.TabStop = False
        Me.Button100.Text = "100"
        Me.Button100.UseVisualStyleBackColor = False
        '
        'Button200
        '
        Me.Button200.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button200.FlatAppearance.BorderSize = 0
        Me.Button200.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button200.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button200.ForeColor = System.Drawing.Color.White
        Me.Button200.Location = New System.Drawing.Point(432, 124)
        Me.Button200.Name = "btn200"
        Me.Button200.Size = New System.Drawing.Size(75, 40)
        Me.Button200.TabIndex = 329
        Me.Button200.TabStop = False
        Me.Button200.Text = "200"
        Me.Button200.UseVisualStyleBackColor = False
        '
        'Button2000
        '
        Me.Button2000.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button2000.FlatAppearance.BorderSize = 0
        Me.Button2000.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2000.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2000.ForeColor = System.Drawing.Color.White
        Me.Button2000.Location = New System.Drawing.Point(432, 12)
        Me.Button2000.Name = "btn2000"
        Me.Button2000.Size = New System.Drawing.Size(75, 40)
        Me.Button2000.TabIndex = 327
        Me.Button2000.TabStop = False
        Me.Button2000.Text = "2000"
        Me.Button2000.UseVisualStyleBackColor = False
        '
        'Button500
        '
        Me.Button500.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button500.FlatAppearance.BorderSize = 0
        Me.Button500.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button500.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button500.ForeColor = System.Drawing.Color.White
        Me.Button500.Location = New System.Drawing.Point(432, 68)
        Me.Button500.Name = "btn500"
        Me.Button500.Size = New System.Drawing.Size(75, 40)
        Me.Button500.TabIndex = 328
        Me.Button500.TabStop = False
        Me.Button500.Text = "500"
        Me.Button500.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(705, 124)
        Me.Button9.Name = "btn9"
        Me.Button9.Size = New System.Drawing.Size(75, 40)
        Me.Button9.TabIndex = 322
        Me.Button9.TabStop = False
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'ClearAllButton
        '
        Me.ClearAllButton.BackColor = System.Drawing.Color.Red
        Me.ClearAllButton.FlatAppearance.BorderSize = 0
        Me.ClearAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearAllButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearAllButton.ForeColor = System.Drawing.Color.White
        Me.ClearAllButton.Location = New System.Drawing.Point(523, 235)
        Me.ClearAllButton.Name = "btnempty"
        Me.ClearAllButton.Size = New System.Drawing.Size(166, 40)
        Me.ClearAllButton.TabIndex = 326
        Me.ClearAllButton.TabStop = False
        Me.ClearAllButton.Text = "CLR"
        Me.ClearAllButton.UseVisualStyleBackColor = False
        '
        'DotButton
        '
        Me.DotButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.DotButton.FlatAppearance.BorderSize = 0
        Me.DotButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DotButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DotButton.ForeColor = System.Drawing.Color.White
        Me.DotButton.Location = New System.Drawing.Point(614, 179)
        Me.DotButton.Name = "btndot"
        Me.DotButton.Size = New System.Drawing.Size(75, 40)
        Me.DotButton.TabIndex = 324
        Me.DotButton.TabStop = False
        Me.DotButton.Text = "."
        Me.DotButton.UseVisualStyleBackColor = False
        '
        'Button0
        '
        Me.Button0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button0.FlatAppearance.BorderSize = 0
        Me.Button0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button0.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button0.ForeColor = System.Drawing.Color.White
        Me.Button0.Location = New System.Drawing.Point(523, 179)
        Me.Button0.Name = "btn0"
        Me.Button0.Size = New System.Drawing.Size(75, 40)
        Me.Button0.TabIndex = 323
        Me.Button0.TabStop = False
        Me.Button0.Text = "0"
        Me.Button0.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(523, 124)
        Me.Button7.Name = "btn7"
        Me.Button7.Size = New System.Drawing.Size(75, 40)
        Me.Button7.TabIndex = 320
        Me.Button7.TabStop = False
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(614, 124)
        Me.Button8.Name = "btn8"
        Me.Button8.Size = New System.Drawing.Size(75, 40)
        Me.Button8.TabIndex = 321
        Me.Button8.TabStop = False
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'BackspaceButton
        '
        Me.BackspaceButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.BackspaceButton.FlatAppearance.BorderSize = 0
        Me.BackspaceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BackspaceButton.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackspaceButton.ForeColor = System.Drawing.Color.White
        Me.BackspaceButton.Image = ImageResources.IconClearSymbol25
        Me.BackspaceButton.Location = New System.Drawing.Point(705, 179)
        Me.BackspaceButton.Name = "btnclear"
        Me.BackspaceButton.Size = New System.Drawing.Size(75, 40)
        Me.BackspaceButton.TabIndex = 325
        Me.BackspaceButton.TabStop = False
        Me.BackspaceButton.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.White
        Me.Button6.Location = New System.Drawing.Point(705, 68)
        Me.Button6.Name = "btn6"
        Me.Button6.Size = New System.Drawing.Size(75, 40)
        Me.Button6.TabIndex = 319
        Me.Button6.TabStop = False
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(614, 68)
        Me.Button5.Name = "btn5"
        Me.Button5.Size = New System.Drawing.Size(75, 40)
        Me.Button5.TabIndex = 318
        Me.Button5.TabStop = False
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(705, 12)
        Me.Button3.Name = "btn3"
        Me.Button3.Size = New System.Drawing.Size(75, 40)
        Me.Button3.TabIndex = 316
        Me.Button3.TabStop = False
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(523, 12)
        Me.Button1.Name = "btn1"
        Me.Button1.Size = New System.Drawing.Size(75, 40)
        Me.Button1.TabIndex = 314
        Me.Button1.TabStop = False
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(523, 68)
        Me.Button4.Name = "btn4"
        Me.Button4.Size = New System.Drawing.Size(75, 40)
        Me.Button4.TabIndex = 317
        Me.Button4.TabStop = False
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(614, 12)
        Me.Button2.Name = "btn2"
        Me.Button2.Size = New System.Drawing.Size(75, 40)
        Me.Button2.TabIndex = 315
        Me.Button2.TabStop = False
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'BillAmountLabel
        '
        Me.BillAmountLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.BillAmountLabel.Location = New System.Drawing.Point(12, 239)
        Me.BillAmountLabel.Name = "lblbillamount"
        Me.BillAmountLabel.Size = New System.Drawing.Size(120, 22)
        Me.BillAmountLabel.TabIndex = 332
        Me.BillAmountLabel.Text = "0.00"
        '
        'PaidAmountLabel
        '
        Me.PaidAmountLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.PaidAmountLabel.Location = New System.Drawing.Point(138, 239)
        Me.PaidAmountLabel.Name = "lblpaidamt"
        Me.PaidAmountLabel.Size = New System.Drawing.Size(120, 22)
        Me.PaidAmountLabel.TabIndex = 333
        Me.PaidAmountLabel.Text = "0.00"
        '
        'ChangeDueLabel
        '
        Me.ChangeDueLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.ChangeDueLabel.Location = New System.Drawing.Point(264, 239)
        Me.ChangeDueLabel.Name = "lblchangedueamt"
        Me.ChangeDueLabel.Size = New System.Drawing.Size(120, 22)
        Me.ChangeDueLabel.TabIndex = 335
        Me.ChangeDueLabel.Text = "0.00"
        Me.ChangeDueLabel.Visible = False
        '
        'ChangeTextLabel
        '
        Me.ChangeTextLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.ChangeTextLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ChangeTextLabel.Location = New System.Drawing.Point(264, 214)
        Me.ChangeTextLabel.Name = "lblchangetext"
        Me.ChangeTextLabel.Size = New System.Drawing.Size(120, 30)
        Me.ChangeTextLabel.TabIndex = 334
        Me.ChangeTextLabel.Text = "Extra Amount"
        Me.ChangeTextLabel.Visible = False
        '
        'AmountPaidTitleLabel
        '
        Me.AmountPaidTitleLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.AmountPaidTitleLabel.ForeColor = System.Drawing.Color.DimGray
        Me.AmountPaidTitleLabel.Location = New System.Drawing.Point(138, 214)
        Me.AmountPaidTitleLabel.Name = "Label12"
        Me.AmountPaidTitleLabel.Size = New System.Drawing.Size(120, 30)
        Me.AmountPaidTitleLabel.TabIndex = 331
        Me.AmountPaidTitleLabel.Text = "Amount Paid"
        '
        'PaymentForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(793, 334)
        Me.Controls.Add(Me.ChangeDueLabel)
        Me.Controls.Add(Me.ChangeTextLabel)
        Me.Controls.Add(Me.PaidAmountLabel)
        Me.Controls.Add(Me.BillAmountLabel)
        Me.Controls.Add(Me.AmountPaidTitleLabel)
        Me.Controls.Add(Me.Button100)
        Me.Controls.Add(Me.Button200)
        Me.Controls.Add(Me.Button2000)
        Me.Controls.Add(Me.Button500)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.ClearAllButton)
        Me.Controls.Add(Me.DotButton)
        Me.Controls.Add(Me.Button0)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.BackspaceButton)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.BillAmountTitleLabel)
        Me.Controls.Add(Me.PaymentTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpospayment"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment"
        Me.PaymentTabs.ResumeLayout(False)
        Me.PaymentTab1.ResumeLayout(False)
        Me.PaymentTab1.PerformLayout()
        CType(Me.ErrorIcon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentTab2.ResumeLayout(False)
        Me.PaymentTab2.PerformLayout()
        CType(Me.ErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RewardTab.ResumeLayout(False)
        Me.RewardTab.PerformLayout()
        Me.NoPointsPanel.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PaymentTabs As System.Windows.Forms.TabControl
    Friend WithEvents PaymentTab1 As System.Windows.Forms.TabPage
    Friend WithEvents ModeLabel1 As System.Windows.Forms.Label
    Friend WithEvents PaymentModeCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents TranIdLabel1 As System.Windows.Forms.Label
    Friend WithEvents TranIdBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PaymentTab2 As System.Windows.Forms.TabPage
    Friend WithEvents RewardTab As System.Windows.Forms.TabPage
    Friend WithEvents NoPointsPanel As System.Windows.Forms.Panel
    Friend WithEvents NoPointsMessage As System.Windows.Forms.Label
    Friend WithEvents RedeemValueBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalPointsBox As System.Windows.Forms.TextBox
    Friend WithEvents RedeemMessageLabel As System.Windows.Forms.Label
    Friend WithEvents RedeemPointsBox As System.Windows.Forms.TextBox
    Friend WithEvents RedeemPointsLabel As System.Windows.Forms.Label
    Friend WithEvents AvailablePointsLabel As System.Windows.Forms.Label
    Friend WithEvents BillAmountTitleLabel As System.Windows.Forms.Label
    Friend WithEvents TenderedLabel1 As System.Windows.Forms.Label
    Friend WithEvents AmountBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CurrencySign1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents CalcButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaveAndPrintButton As System.Windows.Forms.Button
    Friend WithEvents Button100 As System.Windows.Forms.Button
    Friend WithEvents Button200 As System.Windows.Forms.Button
    Friend WithEvents Button2000 As System.Windows.Forms.Button
    Friend WithEvents Button500 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ClearAllButton As System.Windows.Forms.Button
    Friend WithEvents DotButton As System.Windows.Forms.Button
    Friend WithEvents Button0 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents BackspaceButton As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CurrencySign2 As System.Windows.Forms.Label
    Friend WithEvents TenderedLabel2 As System.Windows.Forms.Label
    Friend WithEvents AmountBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ModeLabel2 As System.Windows.Forms.Label
    Friend WithEvents PaymentModeCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents TranIdLabel2 As System.Windows.Forms.Label
    Friend WithEvents TranIdBox2 As System.Windows.Forms.TextBox
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents BillAmountLabel As System.Windows.Forms.Label
    Friend WithEvents PaidAmountLabel As System.Windows.Forms.Label
    Friend WithEvents ChangeDueLabel As System.Windows.Forms.Label
    Friend WithEvents ChangeTextLabel As System.Windows.Forms.Label
    Friend WithEvents AmountPaidTitleLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorIcon1 As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorIcon2 As System.Windows.Forms.PictureBox
End Class
