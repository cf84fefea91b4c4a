<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentOutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentOutForm))
        Me.SupplierInfoLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.TransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdLabel = New System.Windows.Forms.Label()
        Me.SignAmountLabel = New System.Windows.Forms.Label()
        Me.AmountRequiredLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.PaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.PaymentModeLabel = New System.Windows.Forms.Label()
        Me.SupplierButtonsGroup = New System.Windows.Forms.GroupBox()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.SupplierComboBox = New System.Windows.Forms.ComboBox()
        Me.SupplierRequiredLabel = New System.Windows.Forms.Label()
        Me.SupplierNameLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SupplierDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.BillComboBox = New System.Windows.Forms.ComboBox()
        Me.BillLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.MobileLabel = New System.Windows.Forms.Label()
        Me.MobileRequiredLabel = New System.Windows.Forms.Label()
        Me.ErrorMobilePicture = New System.Windows.Forms.PictureBox()
        Me.ErrorAmountPicture = New System.Windows.Forms.PictureBox()
        Me.ErrorSupplierPicture = New System.Windows.Forms.PictureBox()
        Me.ErrorClientPicture = New System.Windows.Forms.PictureBox()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.SupplierTabPage = New System.Windows.Forms.TabPage()
        Me.StaffTabPage = New System.Windows.Forms.TabPage()
        Me.StaffButtonsGroup = New System.Windows.Forms.GroupBox()
        Me.StaffPrintButton = New System.Windows.Forms.Button()
        Me.StaffSaveButton = New System.Windows.Forms.Button()
        Me.StaffDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.AdvanceCheckBox = New System.Windows.Forms.CheckBox()
        Me.StaffInfoLabel = New System.Windows.Forms.Label()
        Me.StaffRemarksTextBox = New System.Windows.Forms.TextBox()
        Me.StaffRemarksLabel = New System.Windows.Forms.Label()
        Me.StaffTransactionIdTextBox = New System.Windows.Forms.TextBox()
        Me.StaffTransactionIdLabel = New System.Windows.Forms.Label()
        Me.StaffSignLabel = New System.Windows.Forms.Label()
        Me.StaffAmountRequiredLabel = New System.Windows.Forms.Label()
        Me.StaffAmountTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorStaffAmountPicture = New System.Windows.Forms.PictureBox()
        Me.StaffAmountLabel = New System.Windows.Forms.Label()
        Me.StaffPaymentModeComboBox = New System.Windows.Forms.ComboBox()
        Me.StaffPaymentModeLabel = New System.Windows.Forms.Label()
        Me.ErrorStaffPicture = New System.Windows.Forms.PictureBox()
        Me.StaffDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.StaffDateLabel = New System.Windows.Forms.Label()
        Me.StaffComboBox = New System.Windows.Forms.ComboBox()
        Me.ErrorStaffClientPicture = New System.Windows.Forms.PictureBox()
        Me.StaffNameRequiredLabel = New System.Windows.Forms.Label()
        Me.StaffNameLabel = New System.Windows.Forms.Label()
        Me.SupplierButtonsGroup.SuspendLayout()
        Me.SupplierDetailsGroup.SuspendLayout()
        CType(Me.ErrorMobilePicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorSupplierPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorClientPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabControl.SuspendLayout()
        Me.SupplierTabPage.SuspendLayout()
        Me.StaffTabPage.SuspendLayout()
        Me.StaffButtonsGroup.SuspendLayout()
        Me.StaffDetailsGroup.SuspendLayout()
        CType(Me.ErrorStaffAmountPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorStaffPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorStaffClientPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SupplierInfoLabel
        '
        Me.SupplierInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SupplierInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SupplierInfoLabel.Location = New System.Drawing.Point(276, 0)
        Me.SupplierInfoLabel.Name = "lblsuppinfo"
        Me.SupplierInfoLabel.Size = New System.Drawing.Size(223, 20)
        Me.SupplierInfoLabel.TabIndex = 242
        Me.SupplierInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SupplierInfoLabel.Visible = False
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(279, 154)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(476, 23)
        Me.RemarksTextBox.TabIndex = 7
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(276, 136)
        Me.RemarksLabel.Name = "Label11"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 213
        Me.RemarksLabel.Text = "Remarks"
        '
        'TransactionIdTextBox
        '
        Me.TransactionIdTextBox.Location = New System.Drawing.Point(535, 98)
        Me.TransactionIdTextBox.MaxLength = 20
        Me.TransactionIdTextBox.Name = "txttranid"
        Me.TransactionIdTextBox.Size = New System.Drawing.Size(220, 23)
        Me.TransactionIdTextBox.TabIndex = 5
        '
        'TransactionIdLabel
        '
        Me.TransactionIdLabel.AutoSize = True
        Me.TransactionIdLabel.Location = New System.Drawing.Point(532, 79)
        Me.TransactionIdLabel.Name = "lbltranid"
        Me.TransactionIdLabel.Size = New System.Drawing.Size(81, 15)
        Me.TransactionIdLabel.TabIndex = 212
        Me.TransactionIdLabel.Text = "Transaction ID"
        '
        'SignAmountLabel
        '
        Me.SignAmountLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignAmountLabel.ForeColor = System.Drawing.Color.White
        Me.SignAmountLabel.Location = New System.Drawing.Point(23, 154)
        Me.SignAmountLabel.Name = "lblsign1"
        Me.SignAmountLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignAmountLabel.TabIndex = 210
        Me.SignAmountLabel.Text = "Rs."
        Me.SignAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountRequiredLabel
        '
        Me.AmountRequiredLabel.AutoSize = True
        Me.AmountRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountRequiredLabel.Location = New System.Drawing.Point(68, 134)
        Me.AmountRequiredLabel.Name = "Label19"
        Me.AmountRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountRequiredLabel.TabIndex = 209
        Me.AmountRequiredLabel.Text = "*"
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(52, 154)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(191, 23)
        Me.AmountTextBox.TabIndex = 6
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Location = New System.Drawing.Point(21, 136)
        Me.AmountLabel.Name = "Label12"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 206
        Me.AmountLabel.Text = "Amount"
        '
        'PaymentModeComboBox
        '
        Me.PaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeComboBox.FormattingEnabled = True
        Me.PaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.PaymentModeComboBox.Location = New System.Drawing.Point(279, 98)
        Me.PaymentModeComboBox.MaxLength = 50
        Me.PaymentModeComboBox.Name = "cmbpaymode"
        Me.PaymentModeComboBox.Size = New System.Drawing.Size(220, 23)
        Me.PaymentModeComboBox.TabIndex = 4
        '
        'PaymentModeLabel
        '
        Me.PaymentModeLabel.AutoSize = True
        Me.PaymentModeLabel.Location = New System.Drawing.Point(276, 80)
        Me.PaymentModeLabel.Name = "Label1"
        Me.PaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.PaymentModeLabel.TabIndex = 204
        Me.PaymentModeLabel.Text = "Payment Mode"
        '
        'SupplierButtonsGroup
        '
        Me.SupplierButtonsGroup.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SupplierButtonsGroup.Controls.Add(Me.PrintButton)
        Me.SupplierButtonsGroup.Controls.Add(Me.SaveButton)
        Me.SupplierButtonsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SupplierButtonsGroup.Location = New System.Drawing.Point(519, 204)
        Me.SupplierButtonsGroup.Name = "GroupBox3"
        Me.SupplierButtonsGroup.Size = New System.Drawing.Size(274, 62)
        Me.SupplierButtonsGroup.TabIndex = 243
        Me.SupplierButtonsGroup.TabStop = False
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
        Me.PrintButton.TabIndex = 16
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
        Me.SaveButton.TabIndex = 15
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(20, 26)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 196
        Me.DateLabel.Text = "Date"
        '
        'SupplierComboBox
        '
        Me.SupplierComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SupplierComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SupplierComboBox.FormattingEnabled = True
        Me.SupplierComboBox.Location = New System.Drawing.Point(279, 44)
        Me.SupplierComboBox.MaxLength = 50
        Me.SupplierComboBox.Name = "cmbsupplier"
        Me.SupplierComboBox.Size = New System.Drawing.Size(220, 23)
        Me.SupplierComboBox.TabIndex = 1
        '
        'SupplierRequiredLabel
        '
        Me.SupplierRequiredLabel.AutoSize = True
        Me.SupplierRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupplierRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.SupplierRequiredLabel.Location = New System.Drawing.Point(358, 23)
        Me.SupplierRequiredLabel.Name = "lblclientnamemandatory"
        Me.SupplierRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.SupplierRequiredLabel.TabIndex = 154
        Me.SupplierRequiredLabel.Text = "*"
        '
        'SupplierNameLabel
        '
        Me.SupplierNameLabel.AutoSize = True
        Me.SupplierNameLabel.Location = New System.Drawing.Point(276, 26)
        Me.SupplierNameLabel.Name = "lblclientname"
        Me.SupplierNameLabel.Size = New System.Drawing.Size(85, 15)
        Me.SupplierNameLabel.TabIndex = 153
        Me.SupplierNameLabel.Text = "Supplier Name"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(23, 44)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(220, 23)
        Me.DatePicker.TabIndex = 0
        '
        'SupplierDetailsGroup
        '
        Me.SupplierDetailsGroup.Controls.Add(Me.BalanceLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.BillComboBox)
        Me.SupplierDetailsGroup.Controls.Add(Me.BillLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.SupplierInfoLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.RemarksTextBox)
        Me.SupplierDetailsGroup.Controls.Add(Me.MobileTextBox)
        Me.SupplierDetailsGroup.Controls.Add(Me.MobileLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.RemarksLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.MobileRequiredLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.TransactionIdTextBox)
        Me.SupplierDetailsGroup.Controls.Add(Me.ErrorMobilePicture)
        Me.SupplierDetailsGroup.Controls.Add(Me.TransactionIdLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.SignAmountLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.AmountRequiredLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.AmountTextBox)
        Me.SupplierDetailsGroup.Controls.Add(Me.ErrorAmountPicture)
        Me.SupplierDetailsGroup.Controls.Add(Me.AmountLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.PaymentModeComboBox)
        Me.SupplierDetailsGroup.Controls.Add(Me.PaymentModeLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.ErrorSupplierPicture)
        Me.SupplierDetailsGroup.Controls.Add(Me.DatePicker)
        Me.SupplierDetailsGroup.Controls.Add(Me.DateLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.SupplierComboBox)
        Me.SupplierDetailsGroup.Controls.Add(Me.ErrorClientPicture)
        Me.SupplierDetailsGroup.Controls.Add(Me.SupplierRequiredLabel)
        Me.SupplierDetailsGroup.Controls.Add(Me.SupplierNameLabel)
        Me.SupplierDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SupplierDetailsGroup.Location = New System.Drawing.Point(6, 6)
        Me.SupplierDetailsGroup.Name = "GroupBox7"
        Me.SupplierDetailsGroup.Size = New System.Drawing.Size(787, 192)
        Me.SupplierDetailsGroup.TabIndex = 242
        Me.SupplierDetailsGroup.TabStop = False
        Me.SupplierDetailsGroup.Text = "Supplier payment details"
        '
        'BalanceLabel
        '
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BalanceLabel.ForeColor = System.Drawing.Color.Red
        Me.BalanceLabel.Location = New System.Drawing.Point(97, 80)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(150, 15)
        Me.BalanceLabel.TabIndex = 247
        Me.BalanceLabel.Text = "Balance : 0.00"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BalanceLabel.Visible = False
        '
        'BillComboBox
        '
        Me.BillComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BillComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BillComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BillComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BillComboBox.FormattingEnabled = True
        Me.BillComboBox.Location = New System.Drawing.Point(23, 98)
        Me.BillComboBox.MaxLength = 50
        Me.BillComboBox.Name = "cmbbill"
        Me.BillComboBox.Size = New System.Drawing.Size(220, 23)
        Me.BillComboBox.TabIndex = 3
        '
        'BillLabel
        '
        Me.BillLabel.AutoSize = True
        Me.BillLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BillLabel.Location = New System.Drawing.Point(20, 80)
        Me.BillLabel.Name = "Label3"
        Me.BillLabel.Size = New System.Drawing.Size(74, 15)
        Me.BillLabel.TabIndex = 246
        Me.BillLabel.Text = "Purchase Bill"
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Enabled = False
        Me.MobileTextBox.Location = New System.Drawing.Point(535, 44)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(220, 23)
        Me.MobileTextBox.TabIndex = 2
        '
        'MobileLabel
        '
        Me.MobileLabel.AutoSize = True
        Me.MobileLabel.Location = New System.Drawing.Point(532, 26)
        Me.MobileLabel.Name = "Label25"
        Me.MobileLabel.Size = New System.Drawing.Size(66, 15)
        Me.MobileLabel.TabIndex = 30
        Me.MobileLabel.Text = "Mobile No."
        '
        'MobileRequiredLabel
        '
        Me.MobileRequiredLabel.AutoSize = True
        Me.MobileRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileRequiredLabel.Location = New System.Drawing.Point(595, 23)
        Me.MobileRequiredLabel.Name = "lblmobilemandatory"
        Me.MobileRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileRequiredLabel.TabIndex = 129
        Me.MobileRequiredLabel.Text = "*"
        Me.MobileRequiredLabel.Visible = False
        '
        'ErrorMobilePicture
        '
        Me.ErrorMobilePicture.Image = ImageResources.IconError24
        Me.ErrorMobilePicture.Location = New System.Drawing.Point(761, 43)
        Me.ErrorMobilePicture.Name = "ErrorMobile"
        Me.ErrorMobilePicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorMobilePicture.TabIndex = 136
        Me.ErrorMobilePicture.TabStop = False
        Me.ErrorMobilePicture.Visible = False
        '
        'ErrorAmountPicture
        '
        Me.ErrorAmountPicture.Image = ImageResources.IconError24
        Me.ErrorAmountPicture.Location = New System.Drawing.Point(249, 153)
        Me.ErrorAmountPicture.Name = "ErrorAmt"
        Me.ErrorAmountPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmountPicture.TabIndex = 208
        Me.ErrorAmountPicture.TabStop = False
        Me.ErrorAmountPicture.Visible = False
        '
        'ErrorSupplierPicture
        '
        Me.ErrorSupplierPicture.Image = ImageResources.IconError24
        Me.ErrorSupplierPicture.Location = New System.Drawing.Point(505, 43)
        Me.ErrorSupplierPicture.Name = "ErrorSupp"
        Me.ErrorSupplierPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorSupplierPicture.TabIndex = 197
        Me.ErrorSupplierPicture.TabStop = False
        Me.ErrorSupplierPicture.Visible = False
        '
        'ErrorClientPicture
        '
        Me.ErrorClientPicture.Image = ImageResources.IconError24
        Me.ErrorClientPicture.Location = New System.Drawing.Point(1120, 63)
        Me.ErrorClientPicture.Name = "ErrorClient"
        Me.ErrorClientPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorClientPicture.TabIndex = 156
        Me.ErrorClientPicture.TabStop = False
        Me.ErrorClientPicture.Visible = False
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.SupplierTabPage)
        Me.MainTabControl.Controls.Add(Me.StaffTabPage)
        Me.MainTabControl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabControl.Location = New System.Drawing.Point(12, 12)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(808, 309)
        Me.MainTabControl.TabIndex = 244
        '
        'SupplierTabPage
        '
        Me.SupplierTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SupplierTabPage.Controls.Add(Me.SupplierDetailsGroup)
        Me.SupplierTabPage.Controls.Add(Me.SupplierButtonsGroup)
        Me.SupplierTabPage.Location = New System.Drawing.Point(4, 24)
        Me.SupplierTabPage.Name = "TabPage1"
        Me.SupplierTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.SupplierTabPage.Size = New System.Drawing.Size(800, 281)
        Me.SupplierTabPage.TabIndex = 0
        Me.SupplierTabPage.Text = "Supplier"
        '
        'StaffTabPage
        '
        Me.StaffTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StaffTabPage.Controls.Add(Me.StaffButtonsGroup)
        Me.StaffTabPage.Controls.Add(Me.StaffDetailsGroup)
        Me.StaffTabPage.Location = New System.Drawing.Point(4, 24)
        Me.StaffTabPage.Name = "TabPage2"
        Me.StaffTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.StaffTabPage.Size = New System.Drawing.Size(800, 281)
        Me.StaffTabPage.TabIndex = 1
        Me.StaffTabPage.Text = "Staff"
        '
        'StaffButtonsGroup
        '
        Me.StaffButtonsGroup.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.StaffButtonsGroup.Controls.Add(Me.StaffPrintButton)
        Me.StaffButtonsGroup.Controls.Add(Me.StaffSaveButton)
        Me.StaffButtonsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StaffButtonsGroup.Location = New System.Drawing.Point(519, 204)
        Me.StaffButtonsGroup.Name = "GroupBox2"
        Me.StaffButtonsGroup.Size = New System.Drawing.Size(274, 62)
        Me.StaffButtonsGroup.TabIndex = 244
        Me.StaffButtonsGroup.TabStop = False
        '
        'StaffPrintButton
        '
        Me.StaffPrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.StaffPrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StaffPrintButton.FlatAppearance.BorderSize = 0
        Me.StaffPrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StaffPrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StaffPrintButton.ForeColor = System.Drawing.Color.White
        Me.StaffPrintButton.Image = ImageResources.IconPrintWhite20
        Me.StaffPrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StaffPrintButton.Location = New System.Drawing.Point(10, 17)
        Me.StaffPrintButton.Name = "btnstaffprint"
        Me.StaffPrintButton.Size = New System.Drawing.Size(145, 35)
        Me.StaffPrintButton.TabIndex = 17
        Me.StaffPrintButton.Text = "Save and Print"
        Me.StaffPrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StaffPrintButton.UseVisualStyleBackColor = False
        '
        'StaffSaveButton
        '
        Me.StaffSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.StaffSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StaffSaveButton.FlatAppearance.BorderSize = 0
        Me.StaffSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StaffSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StaffSaveButton.ForeColor = System.Drawing.Color.White
        Me.StaffSaveButton.Image = ImageResources.IconSave24
        Me.StaffSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StaffSaveButton.Location = New System.Drawing.Point(180, 17)
        Me.StaffSaveButton.Name = "btnstaffsave"
        Me.StaffSaveButton.Size = New System.Drawing.Size(84, 35)
        Me.StaffSaveButton.TabIndex = 15
        Me.StaffSaveButton.Text = "Save"
        Me.StaffSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StaffSaveButton.UseVisualStyleBackColor = False
        '
        'StaffDetailsGroup
        '
        Me.StaffDetailsGroup.Controls.Add(Me.AdvanceCheckBox)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffInfoLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffRemarksTextBox)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffRemarksLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffTransactionIdTextBox)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffTransactionIdLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffSignLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffAmountRequiredLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffAmountTextBox)
        Me.StaffDetailsGroup.Controls.Add(Me.ErrorStaffAmountPicture)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffAmountLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffPaymentModeComboBox)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffPaymentModeLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.ErrorStaffPicture)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffDatePicker)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffDateLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffComboBox)
        Me.StaffDetailsGroup.Controls.Add(Me.ErrorStaffClientPicture)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffNameRequiredLabel)
        Me.StaffDetailsGroup.Controls.Add(Me.StaffNameLabel)
        Me.StaffDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StaffDetailsGroup.Location = New System.Drawing.Point(6, 6)
        Me.StaffDetailsGroup.Name = "GroupBox1"
        Me.StaffDetailsGroup.Size = New System.Drawing.Size(787, 192)
        Me.StaffDetailsGroup.TabIndex = 243
        Me.StaffDetailsGroup.TabStop = False
        Me.StaffDetailsGroup.Text = "Staff payment details"
        '
        'AdvanceCheckBox
        '
        Me.AdvanceCheckBox.AutoSize = True
        Me.AdvanceCheckBox.Location = New System.Drawing.Point(537, 100)
        Me.AdvanceCheckBox.Name = "chkadvance"
        Me.AdvanceCheckBox.Size = New System.Drawing.Size(136, 19)
        Me.AdvanceCheckBox.TabIndex = 5
        Me.AdvanceCheckBox.Text = "Is this salary advance"
        Me.AdvanceCheckBox.UseVisualStyleBackColor = True
        '
        'StaffInfoLabel
        '
        Me.StaffInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StaffInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StaffInfoLabel.Location = New System.Drawing.Point(276, 0)
        Me.StaffInfoLabel.Name = "lblstaffinfo"
        Me.StaffInfoLabel.Size = New System.Drawing.Size(223, 20)
        Me.StaffInfoLabel.TabIndex = 242
        Me.StaffInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StaffInfoLabel.Visible = False
        '
        'StaffRemarksTextBox
        '
        Me.StaffRemarksTextBox.Location = New System.Drawing.Point(23, 154)
        Me.StaffRemarksTextBox.MaxLength = 200
        Me.StaffRemarksTextBox.Multiline = True
        Me.StaffRemarksTextBox.Name = "txtstaffremarks"
        Me.StaffRemarksTextBox.Size = New System.Drawing.Size(732, 24)
        Me.StaffRemarksTextBox.TabIndex = 6
        '
        'StaffRemarksLabel
        '
        Me.StaffRemarksLabel.AutoSize = True
        Me.StaffRemarksLabel.Location = New System.Drawing.Point(20, 137)
        Me.StaffRemarksLabel.Name = "Label5"
        Me.StaffRemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.StaffRemarksLabel.TabIndex = 213
        Me.StaffRemarksLabel.Text = "Remarks"
        '
        'StaffTransactionIdTextBox
        '
        Me.StaffTransactionIdTextBox.Location = New System.Drawing.Point(279, 99)
        Me.StaffTransactionIdTextBox.MaxLength = 20
        Me.StaffTransactionIdTextBox.Name = "txtstafftranid"
        Me.StaffTransactionIdTextBox.Size = New System.Drawing.Size(220, 23)
        Me.StaffTransactionIdTextBox.TabIndex = 4
        '
        'StaffTransactionIdLabel
        '
        Me.StaffTransactionIdLabel.AutoSize = True
        Me.StaffTransactionIdLabel.Location = New System.Drawing.Point(276, 80)
        Me.StaffTransactionIdLabel.Name = "lblstafftranid"
        Me.StaffTransactionIdLabel.Size = New System.Drawing.Size(81, 15)
        Me.StaffTransactionIdLabel.TabIndex = 212
        Me.StaffTransactionIdLabel.Text = "Transaction ID"
        '
        'StaffSignLabel
        '
        Me.StaffSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.StaffSignLabel.ForeColor = System.Drawing.Color.White
        Me.StaffSignLabel.Location = New System.Drawing.Point(535, 44)
        Me.StaffSignLabel.Name = "lblsign2"
        Me.StaffSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.StaffSignLabel.TabIndex = 210
        Me.StaffSignLabel.Text = "Rs."
        Me.StaffSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StaffAmountRequiredLabel
        '
        Me.StaffAmountRequiredLabel.AutoSize = True
        Me.StaffAmountRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StaffAmountRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.StaffAmountRequiredLabel.Location = New System.Drawing.Point(582, 24)
        Me.StaffAmountRequiredLabel.Name = "Label9"
        Me.StaffAmountRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.StaffAmountRequiredLabel.TabIndex = 209
        Me.StaffAmountRequiredLabel.Text = "*"
        '
        'StaffAmountTextBox
        '
        Me.StaffAmountTextBox.Location = New System.Drawing.Point(564, 44)
        Me.StaffAmountTextBox.MaxLength = 10
        Me.StaffAmountTextBox.Name = "txtstaffamount"
        Me.StaffAmountTextBox.Size = New System.Drawing.Size(191, 23)
        Me.StaffAmountTextBox.TabIndex = 2
        '
        'ErrorStaffAmountPicture
        '
        Me.ErrorStaffAmountPicture.Image = ImageResources.IconError24
        Me.ErrorStaffAmountPicture.Location = New System.Drawing.Point(761, 43)
        Me.ErrorStaffAmountPicture.Name = "ErrorStaffAmt"
        Me.ErrorStaffAmountPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStaffAmountPicture.TabIndex = 208
        Me.ErrorStaffAmountPicture.TabStop = False
        Me.ErrorStaffAmountPicture.Visible = False
        '
        'StaffAmountLabel
        '
        Me.StaffAmountLabel.AutoSize = True
        Me.StaffAmountLabel.Location = New System.Drawing.Point(535, 26)
        Me.StaffAmountLabel.Name = "Label10"
        Me.StaffAmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.StaffAmountLabel.TabIndex = 206
        Me.StaffAmountLabel.Text = "Amount"
        '
        'StaffPaymentModeComboBox
        '
        Me.StaffPaymentModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StaffPaymentModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StaffPaymentModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StaffPaymentModeComboBox.FormattingEnabled = True
        Me.StaffPaymentModeComboBox.Items.AddRange(New Object() {"Cash"})
        Me.StaffPaymentModeComboBox.Location = New System.Drawing.Point(23, 98)
        Me.StaffPaymentModeComboBox.MaxLength = 50
        Me.StaffPaymentModeComboBox.Name = "cmbstaffpaymode"
        Me.StaffPaymentModeComboBox.Size = New System.Drawing.Size(220, 23)
        Me.StaffPaymentModeComboBox.TabIndex = 3
        '
        'StaffPaymentModeLabel
        '
        Me.StaffPaymentModeLabel.AutoSize = True
        Me.StaffPaymentModeLabel.Location = New System.Drawing.Point(20, 80)
        Me.StaffPaymentModeLabel.Name = "Label13"
        Me.StaffPaymentModeLabel.Size = New System.Drawing.Size(88, 15)
        Me.StaffPaymentModeLabel.TabIndex = 204
        Me.StaffPaymentModeLabel.Text = "Payment Mode"
        '
        'ErrorStaffPicture
        '
        Me.ErrorStaffPicture.Image = ImageResources.IconError24
        Me.ErrorStaffPicture.Location = New System.Drawing.Point(505, 43)
        Me.ErrorStaffPicture.Name = "ErrorStaff"
        Me.ErrorStaffPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStaffPicture.TabIndex = 197
        Me.ErrorStaffPicture.TabStop = False
        Me.ErrorStaffPicture.Visible = False
        '
        'StaffDatePicker
        '
        Me.StaffDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.StaffDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StaffDatePicker.Location = New System.Drawing.Point(23, 44)
        Me.StaffDatePicker.Name = "dtpstaffdate"
        Me.StaffDatePicker.Size = New System.Drawing.Size(220, 23)
        Me.StaffDatePicker.TabIndex = 0
        '
        'StaffDateLabel
        '
        Me.StaffDateLabel.AutoSize = True
        Me.StaffDateLabel.Location = New System.Drawing.Point(20, 26)
        Me.StaffDateLabel.Name = "Label14"
        Me.StaffDateLabel.Size = New System.Drawing.Size(31, 15)
        Me.StaffDateLabel.TabIndex = 196
        Me.StaffDateLabel.Text = "Date"
        '
        'StaffComboBox
        '
        Me.StaffComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StaffComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StaffComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StaffComboBox.FormattingEnabled = True
        Me.StaffComboBox.Location = New System.Drawing.Point(279, 44)
        Me.StaffComboBox.MaxLength = 50
        Me.StaffComboBox.Name = "cmbstaff"
        Me.StaffComboBox.Size = New System.Drawing.Size(220, 23)
        Me.StaffComboBox.TabIndex = 1
        '
        'ErrorStaffClientPicture
        '
        Me.ErrorStaffClientPicture.Image = ImageResources.IconError24
        Me.ErrorStaffClientPicture.Location = New System.Drawing.Point(1120, 63)
        Me.ErrorStaffClientPicture.Name = "PictureBox5"
        Me.ErrorStaffClientPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorStaffClientPicture.TabIndex = 156
        Me.ErrorStaffClientPicture.TabStop = False
        Me.ErrorStaffClientPicture.Visible = False
        '
        'StaffNameRequiredLabel
        '
        Me.StaffNameRequiredLabel.AutoSize = True
        Me.StaffNameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StaffNameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.StaffNameRequiredLabel.Location = New System.Drawing.Point(338, 23)
        Me.StaffNameRequiredLabel.Name = "Label15"
        Me.StaffNameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.StaffNameRequiredLabel.TabIndex = 154
        Me.StaffNameRequiredLabel.Text = "*"
        '
        'StaffNameLabel
        '
        Me.StaffNameLabel.AutoSize = True
        Me.StaffNameLabel.Location = New System.Drawing.Point(276, 26)
        Me.StaffNameLabel.Name = "Label16"
        Me.StaffNameLabel.Size = New System.Drawing.Size(66, 15)
        Me.StaffNameLabel.TabIndex = 153
        Me.StaffNameLabel.Text = "Staff Name"
        '
        'PaymentOutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(831, 333)
        Me.Controls.Add(Me.MainTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsupplierpaymentout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Out"
        Me.SupplierButtonsGroup.ResumeLayout(False)
        Me.SupplierDetailsGroup.ResumeLayout(False)
        Me.SupplierDetailsGroup.PerformLayout()
        CType(Me.ErrorMobilePicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorAmountPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorSupplierPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorClientPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabControl.ResumeLayout(False)
        Me.SupplierTabPage.ResumeLayout(False)
        Me.StaffTabPage.ResumeLayout(False)
        Me.StaffButtonsGroup.ResumeLayout(False)
        Me.StaffDetailsGroup.ResumeLayout(False)
        Me.StaffDetailsGroup.PerformLayout()
        CType(Me.ErrorStaffAmountPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorStaffPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorStaffClientPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SupplierInfoLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TransactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents SignAmountLabel As System.Windows.Forms.Label
    Friend WithEvents AmountRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorAmountPicture As System.Windows.Forms.PictureBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents SupplierButtonsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorSupplierPicture As System.Windows.Forms.PictureBox
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents SupplierComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorClientPicture As System.Windows.Forms.PictureBox
    Friend WithEvents SupplierRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents SupplierNameLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SupplierDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MobileLabel As System.Windows.Forms.Label
    Friend WithEvents MobileRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorMobilePicture As System.Windows.Forms.PictureBox
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents SupplierTabPage As System.Windows.Forms.TabPage
    Friend WithEvents StaffTabPage As System.Windows.Forms.TabPage
    Friend WithEvents StaffButtonsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StaffSaveButton As System.Windows.Forms.Button
    Friend WithEvents StaffDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StaffInfoLabel As System.Windows.Forms.Label
    Friend WithEvents StaffRemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StaffRemarksLabel As System.Windows.Forms.Label
    Friend WithEvents StaffTransactionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StaffTransactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents StaffSignLabel As System.Windows.Forms.Label
    Friend WithEvents StaffAmountRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents StaffAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ErrorStaffAmountPicture As System.Windows.Forms.PictureBox
    Friend WithEvents StaffAmountLabel As System.Windows.Forms.Label
    Friend WithEvents StaffPaymentModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StaffPaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorStaffPicture As System.Windows.Forms.PictureBox
    Friend WithEvents StaffDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StaffDateLabel As System.Windows.Forms.Label
    Friend WithEvents StaffComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorStaffClientPicture As System.Windows.Forms.PictureBox
    Friend WithEvents StaffNameRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents StaffNameLabel As System.Windows.Forms.Label
    Friend WithEvents AdvanceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents StaffPrintButton As System.Windows.Forms.Button
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents BillComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BillLabel As System.Windows.Forms.Label
End Class
