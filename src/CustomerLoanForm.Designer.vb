<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerLoanForm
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerLoanForm))
        Me.LoanInfoGroup = New System.Windows.Forms.GroupBox()
        Me.InvoiceNoBox = New System.Windows.Forms.TextBox()
        Me.CustomerErrorIcon = New System.Windows.Forms.PictureBox()
        Me.InvoiceComboBox = New System.Windows.Forms.ComboBox()
        Me.InvoiceNoLabel = New System.Windows.Forms.Label()
        Me.ContactRequiredMark = New System.Windows.Forms.Label()
        Me.ContactNoLabel = New System.Windows.Forms.Label()
        Me.ContactErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ClientBalanceLabel = New System.Windows.Forms.Label()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.CustomerRequiredMark = New System.Windows.Forms.Label()
        Me.ContactNoBox = New System.Windows.Forms.TextBox()
        Me.CustomerComboBox = New System.Windows.Forms.ComboBox()
        Me.EmiErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PerMonthEmiBox = New System.Windows.Forms.TextBox()
        Me.PerMonthEmiLabel = New System.Windows.Forms.Label()
        Me.EmiCountRequiredMark = New System.Windows.Forms.Label()
        Me.LoanAmountRequiredMark = New System.Windows.Forms.Label()
        Me.LoanAccountNameRequiredMark = New System.Windows.Forms.Label()
        Me.EmiCountLabel = New System.Windows.Forms.Label()
        Me.LoanAmountBox = New System.Windows.Forms.TextBox()
        Me.LoanAmountLabel = New System.Windows.Forms.Label()
        Me.ProcessingFeeBox = New System.Windows.Forms.TextBox()
        Me.ProcessingFeeLabel = New System.Windows.Forms.Label()
        Me.LoanAccountNameBox = New System.Windows.Forms.TextBox()
        Me.LoanAccountNameLabel = New System.Windows.Forms.Label()
        Me.EmiCountBox = New System.Windows.Forms.TextBox()
        Me.LoanStartDateLabel = New System.Windows.Forms.Label()
        Me.LoanStartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.LoanTab = New System.Windows.Forms.TabPage()
        Me.PrintScheduleLink = New System.Windows.Forms.LinkLabel()
        Me.EmiScheduleGroup = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.EmiScheduleGrid = New System.Windows.Forms.DataGridView()
        Me.EmiSerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmiDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmiTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmiAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmiPaidAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmiStatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentsTab = New System.Windows.Forms.TabPage()
        Me.WrittenOffLabel = New System.Windows.Forms.Label()
        Me.WriteOffLink = New System.Windows.Forms.LinkLabel()
        Me.TotalOutstandingLabel = New System.Windows.Forms.Label()
        Me.TotalReceivedLabel = New System.Windows.Forms.Label()
        Me.PaymentsGroup = New System.Windows.Forms.GroupBox()
        Me.NoPaymentsImage = New System.Windows.Forms.PictureBox()
        Me.PaymentsGrid = New System.Windows.Forms.DataGridView()
        Me.PaymentSerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentRefColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LinkedToColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PaymentContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletePaymentMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoiceBalanceLabel = New System.Windows.Forms.Label()
        Me.LoanInfoGroup.SuspendLayout()
        CType(Me.CustomerErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmiErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroup.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.LoanTab.SuspendLayout()
        Me.EmiScheduleGroup.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmiScheduleGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentsTab.SuspendLayout()
        Me.PaymentsGroup.SuspendLayout()
        CType(Me.NoPaymentsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'LoanInfoGroup
        '
        Me.LoanInfoGroup.Controls.Add(Me.InvoiceBalanceLabel)
        Me.LoanInfoGroup.Controls.Add(Me.InvoiceNoBox)
        Me.LoanInfoGroup.Controls.Add(Me.CustomerErrorIcon)
        Me.LoanInfoGroup.Controls.Add(Me.InvoiceComboBox)
        Me.LoanInfoGroup.Controls.Add(Me.InvoiceNoLabel)
        Me.LoanInfoGroup.Controls.Add(Me.ContactRequiredMark)
        Me.LoanInfoGroup.Controls.Add(Me.ContactNoLabel)
        Me.LoanInfoGroup.Controls.Add(Me.ContactErrorIcon)
        Me.LoanInfoGroup.Controls.Add(Me.ClientBalanceLabel)
        Me.LoanInfoGroup.Controls.Add(Me.CustomerLabel)
        Me.LoanInfoGroup.Controls.Add(Me.CustomerRequiredMark)
        Me.LoanInfoGroup.Controls.Add(Me.ContactNoBox)
        Me.LoanInfoGroup.Controls.Add(Me.CustomerComboBox)
        Me.LoanInfoGroup.Controls.Add(Me.EmiErrorIcon)
        Me.LoanInfoGroup.Controls.Add(Me.AmountErrorIcon)
        Me.LoanInfoGroup.Controls.Add(Me.NameErrorIcon)
        Me.LoanInfoGroup.Controls.Add(Me.PerMonthEmiBox)
        Me.LoanInfoGroup.Controls.Add(Me.PerMonthEmiLabel)
        Me.LoanInfoGroup.Controls.Add(Me.EmiCountRequiredMark)
        Me.LoanInfoGroup.Controls.Add(Me.LoanAmountRequiredMark)
        Me.LoanInfoGroup.Controls.Add(Me.LoanAccountNameRequiredMark)
        Me.LoanInfoGroup.Controls.Add(Me.EmiCountLabel)
        Me.LoanInfoGroup.Controls.Add(Me.LoanAmountBox)
        Me.LoanInfoGroup.Controls.Add(Me.LoanAmountLabel)
        Me.LoanInfoGroup.Controls.Add(Me.ProcessingFeeBox)
        Me.LoanInfoGroup.Controls.Add(Me.ProcessingFeeLabel)
        Me.LoanInfoGroup.Controls.Add(Me.LoanAccountNameBox)
        Me.LoanInfoGroup.Controls.Add(Me.LoanAccountNameLabel)
        Me.LoanInfoGroup.Controls.Add(Me.EmiCountBox)
        Me.LoanInfoGroup.Controls.Add(Me.LoanStartDateLabel)
        Me.LoanInfoGroup.Controls.Add(Me.LoanStartDatePicker)
        Me.LoanInfoGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanInfoGroup.Location = New System.Drawing.Point(6, 6)
        Me.LoanInfoGroup.Name = "GroupBox7"
        Me.LoanInfoGroup.Size = New System.Drawing.Size(851, 128)
        Me.LoanInfoGroup.TabIndex = 218
        Me.LoanInfoGroup.TabStop = False
        Me.LoanInfoGroup.Text = "Loan information"
        '
        'InvoiceNoBox
        '
        Me.InvoiceNoBox.Enabled = False
        Me.InvoiceNoBox.Location = New System.Drawing.Point(680, 24)
        Me.InvoiceNoBox.MaxLength = 50
        Me.InvoiceNoBox.Name = "txtinvno"
        Me.InvoiceNoBox.Size = New System.Drawing.Size(150, 23)
        Me.InvoiceNoBox.TabIndex = 254
        Me.InvoiceNoBox.TabStop = False
        Me.InvoiceNoBox.Visible = False
        '
        'CustomerErrorIcon
        '
        Me.CustomerErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.CustomerErrorIcon.Location = New System.Drawing.Point(553, 23)
        Me.CustomerErrorIcon.Name = "ErrorClient"
        Me.CustomerErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.CustomerErrorIcon.TabIndex = 253
        Me.CustomerErrorIcon.TabStop = False
        Me.CustomerErrorIcon.Visible = False
        '
        'InvoiceComboBox
        '
        Me.InvoiceComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.InvoiceComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.InvoiceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InvoiceComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceComboBox.FormattingEnabled = True
        Me.InvoiceComboBox.Items.AddRange(New Object() {"Select"})
        Me.InvoiceComboBox.Location = New System.Drawing.Point(680, 24)
        Me.InvoiceComboBox.MaxLength = 50
        Me.InvoiceComboBox.Name = "cmbinvoice"
        Me.InvoiceComboBox.Size = New System.Drawing.Size(150, 23)
        Me.InvoiceComboBox.TabIndex = 2
        '
        'InvoiceNoLabel
        '
        Me.InvoiceNoLabel.AutoSize = True
        Me.InvoiceNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InvoiceNoLabel.Location = New System.Drawing.Point(578, 30)
        Me.InvoiceNoLabel.Name = "Label3"
        Me.InvoiceNoLabel.Size = New System.Drawing.Size(67, 15)
        Me.InvoiceNoLabel.TabIndex = 252
        Me.InvoiceNoLabel.Text = "Invoice No."
        '
        'ContactRequiredMark
        '
        Me.ContactRequiredMark.AutoSize = True
        Me.ContactRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ContactRequiredMark.Location = New System.Drawing.Point(79, 27)
        Me.ContactRequiredMark.Name = "lblmobilemandatory"
        Me.ContactRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ContactRequiredMark.TabIndex = 246
        Me.ContactRequiredMark.Text = "*"
        '
        'ContactNoLabel
        '
        Me.ContactNoLabel.AutoSize = True
        Me.ContactNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactNoLabel.Location = New System.Drawing.Point(12, 30)
        Me.ContactNoLabel.Name = "Label25"
        Me.ContactNoLabel.Size = New System.Drawing.Size(71, 15)
        Me.ContactNoLabel.TabIndex = 245
        Me.ContactNoLabel.Text = "Contact No."
        '
        'ContactErrorIcon
        '
        Me.ContactErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ContactErrorIcon.Location = New System.Drawing.Point(270, 23)
        Me.ContactErrorIcon.Name = "ErrorMobile"
        Me.ContactErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ContactErrorIcon.TabIndex = 247
        Me.ContactErrorIcon.TabStop = False
        Me.ContactErrorIcon.Visible = False
        '
        'ClientBalanceLabel
        '
        Me.ClientBalanceLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientBalanceLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientBalanceLabel.Location = New System.Drawing.Point(401, 9)
        Me.ClientBalanceLabel.Name = "lblclientinfo"
        Me.ClientBalanceLabel.Size = New System.Drawing.Size(150, 15)
        Me.ClientBalanceLabel.TabIndex = 250
        Me.ClientBalanceLabel.Text = "A/c Bal. : 0.00"
        Me.ClientBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClientBalanceLabel.Visible = False
        '
        'CustomerLabel
        '
        Me.CustomerLabel.AutoSize = True
        Me.CustomerLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerLabel.Location = New System.Drawing.Point(295, 30)
        Me.CustomerLabel.Name = "lblclientname"
        Me.CustomerLabel.Size = New System.Drawing.Size(59, 15)
        Me.CustomerLabel.TabIndex = 248
        Me.CustomerLabel.Text = "Customer"
        '
        'CustomerRequiredMark
        '
        Me.CustomerRequiredMark.AutoSize = True
        Me.CustomerRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.CustomerRequiredMark.Location = New System.Drawing.Point(351, 27)
        Me.CustomerRequiredMark.Name = "lblclientnamemandatory"
        Me.CustomerRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.CustomerRequiredMark.TabIndex = 249
        Me.CustomerRequiredMark.Text = "*"
        '
        'ContactNoBox
        '
        Me.ContactNoBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContactNoBox.Location = New System.Drawing.Point(114, 24)
        Me.ContactNoBox.MaxLength = 10
        Me.ContactNoBox.Name = "txtmobile"
        Me.ContactNoBox.Size = New System.Drawing.Size(150, 23)
        Me.ContactNoBox.TabIndex = 0
        '
        'CustomerComboBox
        '
        Me.CustomerComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CustomerComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CustomerComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CustomerComboBox.FormattingEnabled = True
        Me.CustomerComboBox.Location = New System.Drawing.Point(397, 24)
        Me.CustomerComboBox.MaxLength = 50
        Me.CustomerComboBox.Name = "cmbclient"
        Me.CustomerComboBox.Size = New System.Drawing.Size(150, 23)
        Me.CustomerComboBox.TabIndex = 1
        '
        'EmiErrorIcon
        '
        Me.EmiErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.EmiErrorIcon.Location = New System.Drawing.Point(553, 91)
        Me.EmiErrorIcon.Name = "ErrorEMI"
        Me.EmiErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.EmiErrorIcon.TabIndex = 222
        Me.EmiErrorIcon.TabStop = False
        Me.EmiErrorIcon.Visible = False
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.AmountErrorIcon.Location = New System.Drawing.Point(270, 91)
        Me.AmountErrorIcon.Name = "ErrorAmount"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 222
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.NameErrorIcon.Location = New System.Drawing.Point(553, 57)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 221
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'PerMonthEmiBox
        '
        Me.PerMonthEmiBox.Enabled = False
        Me.PerMonthEmiBox.Location = New System.Drawing.Point(680, 91)
        Me.PerMonthEmiBox.MaxLength = 50
        Me.PerMonthEmiBox.Name = "txtpermonthemi"
        Me.PerMonthEmiBox.Size = New System.Drawing.Size(150, 23)
        Me.PerMonthEmiBox.TabIndex = 8
        Me.PerMonthEmiBox.TabStop = False
        '
        'PerMonthEmiLabel
        '
        Me.PerMonthEmiLabel.AutoSize = True
        Me.PerMonthEmiLabel.Location = New System.Drawing.Point(578, 97)
        Me.PerMonthEmiLabel.Name = "Label9"
        Me.PerMonthEmiLabel.Size = New System.Drawing.Size(86, 15)
        Me.PerMonthEmiLabel.TabIndex = 220
        Me.PerMonthEmiLabel.Text = "Per Month EMI"
        '
        'EmiCountRequiredMark
        '
        Me.EmiCountRequiredMark.AutoSize = True
        Me.EmiCountRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmiCountRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.EmiCountRequiredMark.Location = New System.Drawing.Point(364, 94)
        Me.EmiCountRequiredMark.Name = "Label8"
        Me.EmiCountRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.EmiCountRequiredMark.TabIndex = 219
        Me.EmiCountRequiredMark.Text = "*"
        '
        'LoanAmountRequiredMark
        '
        Me.LoanAmountRequiredMark.AutoSize = True
        Me.LoanAmountRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoanAmountRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.LoanAmountRequiredMark.Location = New System.Drawing.Point(89, 93)
        Me.LoanAmountRequiredMark.Name = "Label2"
        Me.LoanAmountRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.LoanAmountRequiredMark.TabIndex = 219
        Me.LoanAmountRequiredMark.Text = "*"
        '
        'LoanAccountNameRequiredMark
        '
        Me.LoanAccountNameRequiredMark.AutoSize = True
        Me.LoanAccountNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoanAccountNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.LoanAccountNameRequiredMark.Location = New System.Drawing.Point(382, 59)
        Me.LoanAccountNameRequiredMark.Name = "Label1"
        Me.LoanAccountNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.LoanAccountNameRequiredMark.TabIndex = 219
        Me.LoanAccountNameRequiredMark.Text = "*"
        '
        'EmiCountLabel
        '
        Me.EmiCountLabel.AutoSize = True
        Me.EmiCountLabel.Location = New System.Drawing.Point(295, 97)
        Me.EmiCountLabel.Name = "Label7"
        Me.EmiCountLabel.Size = New System.Drawing.Size(71, 15)
        Me.EmiCountLabel.TabIndex = 176
        Me.EmiCountLabel.Text = "No. of EMI's"
        '
        'LoanAmountBox
        '
        Me.LoanAmountBox.Location = New System.Drawing.Point(114, 92)
        Me.LoanAmountBox.MaxLength = 10
        Me.LoanAmountBox.Name = "txtloanamount"
        Me.LoanAmountBox.Size = New System.Drawing.Size(150, 23)
        Me.LoanAmountBox.TabIndex = 6
        '
        'LoanAmountLabel
        '
        Me.LoanAmountLabel.AutoSize = True
        Me.LoanAmountLabel.Location = New System.Drawing.Point(12, 97)
        Me.LoanAmountLabel.Name = "Label6"
        Me.LoanAmountLabel.Size = New System.Drawing.Size(80, 15)
        Me.LoanAmountLabel.TabIndex = 175
        Me.LoanAmountLabel.Text = "Loan Amount"
        '
        'ProcessingFeeBox
        '
        Me.ProcessingFeeBox.Location = New System.Drawing.Point(680, 59)
        Me.ProcessingFeeBox.MaxLength = 10
        Me.ProcessingFeeBox.Name = "txtprocessingfee"
        Me.ProcessingFeeBox.Size = New System.Drawing.Size(150, 23)
        Me.ProcessingFeeBox.TabIndex = 5
        '
        'ProcessingFeeLabel
        '
        Me.ProcessingFeeLabel.AutoSize = True
        Me.ProcessingFeeLabel.Location = New System.Drawing.Point(578, 63)
        Me.ProcessingFeeLabel.Name = "Label5"
        Me.ProcessingFeeLabel.Size = New System.Drawing.Size(85, 15)
        Me.ProcessingFeeLabel.TabIndex = 173
        Me.ProcessingFeeLabel.Text = "Processing Fee"
        '
        'LoanAccountNameBox
        '
        Me.LoanAccountNameBox.Location = New System.Drawing.Point(397, 58)
        Me.LoanAccountNameBox.MaxLength = 50
        Me.LoanAccountNameBox.Name = "txtloanname"
        Me.LoanAccountNameBox.Size = New System.Drawing.Size(150, 23)
        Me.LoanAccountNameBox.TabIndex = 4
        '
        'LoanAccountNameLabel
        '
        Me.LoanAccountNameLabel.AutoSize = True
        Me.LoanAccountNameLabel.Location = New System.Drawing.Point(295, 63)
        Me.LoanAccountNameLabel.Name = "Label4"
        Me.LoanAccountNameLabel.Size = New System.Drawing.Size(90, 15)
        Me.LoanAccountNameLabel.TabIndex = 171
        Me.LoanAccountNameLabel.Text = "Loan A/c Name"
        '
        'EmiCountBox
        '
        Me.EmiCountBox.Location = New System.Drawing.Point(397, 92)
        Me.EmiCountBox.MaxLength = 2
        Me.EmiCountBox.Name = "txtnoofemi"
        Me.EmiCountBox.Size = New System.Drawing.Size(150, 23)
        Me.EmiCountBox.TabIndex = 7
        '
        'LoanStartDateLabel
        '
        Me.LoanStartDateLabel.AutoSize = True
        Me.LoanStartDateLabel.Location = New System.Drawing.Point(12, 63)
        Me.LoanStartDateLabel.Name = "Label21"
        Me.LoanStartDateLabel.Size = New System.Drawing.Size(87, 15)
        Me.LoanStartDateLabel.TabIndex = 144
        Me.LoanStartDateLabel.Text = "Loan Start Date"
        '
        'LoanStartDatePicker
        '
        Me.LoanStartDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.LoanStartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.LoanStartDatePicker.Location = New System.Drawing.Point(114, 58)
        Me.LoanStartDatePicker.Name = "dtpdate"
        Me.LoanStartDatePicker.Size = New System.Drawing.Size(150, 23)
        Me.LoanStartDatePicker.TabIndex = 3
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Controls.Add(Me.SaveButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(763, 140)
        Me.ActionsGroup.Name = "GroupBox3"
        Me.ActionsGroup.Size = New System.Drawing.Size(94, 60)
        Me.ActionsGroup.TabIndex = 6
        Me.ActionsGroup.TabStop = False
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
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.LoanTab)
        Me.MainTabControl.Controls.Add(Me.PaymentsTab)
        Me.MainTabControl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabControl.Location = New System.Drawing.Point(12, 12)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(871, 587)
        Me.MainTabControl.TabIndex = 220
        '
        'LoanTab
        '
        Me.LoanTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LoanTab.Controls.Add(Me.PrintScheduleLink)
        Me.LoanTab.Controls.Add(Me.EmiScheduleGroup)
        Me.LoanTab.Controls.Add(Me.LoanInfoGroup)
        Me.LoanTab.Controls.Add(Me.ActionsGroup)
        Me.LoanTab.Location = New System.Drawing.Point(4, 24)
        Me.LoanTab.Name = "TabPage1"
        Me.LoanTab.Padding = New System.Windows.Forms.Padding(3)
        Me.LoanTab.Size = New System.Drawing.Size(863, 559)
        Me.LoanTab.TabIndex = 0
        Me.LoanTab.Text = "Loan"
        '
        'PrintScheduleLink
        '
        Me.PrintScheduleLink.AutoSize = True
        Me.PrintScheduleLink.Location = New System.Drawing.Point(775, 194)
        Me.PrintScheduleLink.Name = "LinkPrintSchedule"
        Me.PrintScheduleLink.Size = New System.Drawing.Size(83, 15)
        Me.PrintScheduleLink.TabIndex = 221
        Me.PrintScheduleLink.TabStop = True
        Me.PrintScheduleLink.Text = "Print Schedule"
        Me.PrintScheduleLink.Visible = False
        '
        'EmiScheduleGroup
        '
        Me.EmiScheduleGroup.Controls.Add(Me.NoRecordsImage)
        Me.EmiScheduleGroup.Controls.Add(Me.EmiScheduleGrid)
        Me.EmiScheduleGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EmiScheduleGroup.Location = New System.Drawing.Point(6, 206)
        Me.EmiScheduleGroup.Name = "GroupBox5"
        Me.EmiScheduleGroup.Size = New System.Drawing.Size(851, 347)
        Me.EmiScheduleGroup.TabIndex = 220
        Me.EmiScheduleGroup.TabStop = False
        Me.EmiScheduleGroup.Text = "EMI Schedule"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResultSmall, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(375, 143)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(100, 60)
        Me.NoRecordsImage.TabIndex = 148
        Me.NoRecordsImage.TabStop = False
        '
        'EmiScheduleGrid
        '
        Me.EmiScheduleGrid.AllowUserToAddRows = False
        Me.EmiScheduleGrid.AllowUserToDeleteRows = False
        Me.EmiScheduleGrid.AllowUserToResizeColumns = False
        Me.EmiScheduleGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.EmiScheduleGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.EmiScheduleGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.EmiScheduleGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.EmiScheduleGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EmiScheduleGrid.CausesValidation = False
        Me.EmiScheduleGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EmiScheduleGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.EmiScheduleGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.EmiScheduleGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EmiSerialColumn, Me.EmiDateColumn, Me.EmiTypeColumn, Me.EmiAmountColumn, Me.EmiPaidAmountColumn, Me.EmiStatusColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.EmiScheduleGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.EmiScheduleGrid.EnableHeadersVisualStyles = False
        Me.EmiScheduleGrid.Location = New System.Drawing.Point(6, 18)
        Me.EmiScheduleGrid.MultiSelect = False
        Me.EmiScheduleGrid.Name = "DataGridViewEMI"
        Me.EmiScheduleGrid.ReadOnly = True
        Me.EmiScheduleGrid.RowHeadersVisible = False
        Me.EmiScheduleGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EmiScheduleGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.EmiScheduleGrid.ShowCellErrors = False
        Me.EmiScheduleGrid.ShowCellToolTips = False
        Me.EmiScheduleGrid.ShowEditingIcon = False
        Me.EmiScheduleGrid.ShowRowErrors = False
        Me.EmiScheduleGrid.Size = New System.Drawing.Size(838, 323)
        Me.EmiScheduleGrid.TabIndex = 1
        Me.EmiScheduleGrid.TabStop = False
        '
        'EmiSerialColumn
        '
        Me.EmiSerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmiSerialColumn.HeaderText = "S.No."
        Me.EmiSerialColumn.Name = "SNo"
        Me.EmiSerialColumn.ReadOnly = True
        Me.EmiSerialColumn.Width = 65
        '
        'EmiDateColumn
        '
        Me.EmiDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmiDateColumn.DataPropertyName = "EMIDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.EmiDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.EmiDateColumn.HeaderText = "Date"
        Me.EmiDateColumn.Name = "EMIDate"
        Me.EmiDateColumn.ReadOnly = True
        Me.EmiDateColumn.Width = 150
        '
        'EmiTypeColumn
        '
        Me.EmiTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmiTypeColumn.DataPropertyName = "EMIType"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EmiTypeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.EmiTypeColumn.HeaderText = "Type"
        Me.EmiTypeColumn.Name = "EMIType"
        Me.EmiTypeColumn.ReadOnly = True
        Me.EmiTypeColumn.Width = 150
        '
        'EmiAmountColumn
        '
        Me.EmiAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmiAmountColumn.DataPropertyName = "EMIAmt"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.EmiAmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.EmiAmountColumn.HeaderText = "EMI Amount"
        Me.EmiAmountColumn.Name = "EMIAmt"
        Me.EmiAmountColumn.ReadOnly = True
        Me.EmiAmountColumn.Width = 175
        '
        'EmiPaidAmountColumn
        '
        Me.EmiPaidAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmiPaidAmountColumn.DataPropertyName = "PaidAmt"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.EmiPaidAmountColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.EmiPaidAmountColumn.HeaderText = "Paid Amount"
        Me.EmiPaidAmountColumn.Name = "PaidAmt"
        Me.EmiPaidAmountColumn.ReadOnly = True
        Me.EmiPaidAmountColumn.Width = 175
        '
        'EmiStatusColumn
        '
        Me.EmiStatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmiStatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.EmiStatusColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.EmiStatusColumn.HeaderText = "Status"
        Me.EmiStatusColumn.Name = "Status"
        Me.EmiStatusColumn.ReadOnly = True
        Me.EmiStatusColumn.Width = 122
        '
        'PaymentsTab
        '
        Me.PaymentsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentsTab.Controls.Add(Me.WrittenOffLabel)
        Me.PaymentsTab.Controls.Add(Me.WriteOffLink)
        Me.PaymentsTab.Controls.Add(Me.TotalOutstandingLabel)
        Me.PaymentsTab.Controls.Add(Me.TotalReceivedLabel)
        Me.PaymentsTab.Controls.Add(Me.PaymentsGroup)
        Me.PaymentsTab.Location = New System.Drawing.Point(4, 24)
        Me.PaymentsTab.Name = "TabPayment"
        Me.PaymentsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PaymentsTab.Size = New System.Drawing.Size(863, 559)
        Me.PaymentsTab.TabIndex = 1
        Me.PaymentsTab.Text = "Payments"
        '
        'WrittenOffLabel
        '
        Me.WrittenOffLabel.AutoSize = True
        Me.WrittenOffLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WrittenOffLabel.ForeColor = System.Drawing.Color.Red
        Me.WrittenOffLabel.Location = New System.Drawing.Point(696, 527)
        Me.WrittenOffLabel.Name = "lblwrittenoff"
        Me.WrittenOffLabel.Size = New System.Drawing.Size(161, 17)
        Me.WrittenOffLabel.TabIndex = 272
        Me.WrittenOffLabel.Text = "Loan account written-off"
        Me.WrittenOffLabel.Visible = False
        '
        'WriteOffLink
        '
        Me.WriteOffLink.AutoSize = True
        Me.WriteOffLink.Location = New System.Drawing.Point(565, 529)
        Me.WriteOffLink.Name = "LinkWriteoff"
        Me.WriteOffLink.Size = New System.Drawing.Size(292, 15)
        Me.WriteOffLink.TabIndex = 271
        Me.WriteOffLink.TabStop = True
        Me.WriteOffLink.Text = "Write-off outstanding amount and close loan account"
        Me.WriteOffLink.Visible = False
        '
        'TotalOutstandingLabel
        '
        Me.TotalOutstandingLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TotalOutstandingLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalOutstandingLabel.Location = New System.Drawing.Point(244, 527)
        Me.TotalOutstandingLabel.Name = "lbltotalout"
        Me.TotalOutstandingLabel.Size = New System.Drawing.Size(242, 19)
        Me.TotalOutstandingLabel.TabIndex = 270
        Me.TotalOutstandingLabel.Text = "Total Outstanding : 0.00"
        Me.TotalOutstandingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalReceivedLabel
        '
        Me.TotalReceivedLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TotalReceivedLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalReceivedLabel.Location = New System.Drawing.Point(3, 527)
        Me.TotalReceivedLabel.Name = "lbltotalrec"
        Me.TotalReceivedLabel.Size = New System.Drawing.Size(235, 19)
        Me.TotalReceivedLabel.TabIndex = 269
        Me.TotalReceivedLabel.Text = "Total Received : 0.00"
        Me.TotalReceivedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PaymentsGroup
        '
        Me.PaymentsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaymentsGroup.Controls.Add(Me.NoPaymentsImage)
        Me.PaymentsGroup.Controls.Add(Me.PaymentsGrid)
        Me.PaymentsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentsGroup.Location = New System.Drawing.Point(6, 7)
        Me.PaymentsGroup.Name = "GroupBoxData"
        Me.PaymentsGroup.Size = New System.Drawing.Size(851, 504)
        Me.PaymentsGroup.TabIndex = 218
        Me.PaymentsGroup.TabStop = False
        Me.PaymentsGroup.Text = "Payment Received Record(s)"
        '
        'NoPaymentsImage
        '
        Me.NoPaymentsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoPaymentsImage.Location = New System.Drawing.Point(337, 197)
        Me.NoPaymentsImage.Name = "ImageNoPayments"
        Me.NoPaymentsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoPaymentsImage.TabIndex = 164
        Me.NoPaymentsImage.TabStop = False
        '
        'PaymentsGrid
        '
        Me.PaymentsGrid.AllowUserToAddRows = False
        Me.PaymentsGrid.AllowUserToDeleteRows = False
        Me.PaymentsGrid.AllowUserToResizeColumns = False
        Me.PaymentsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PaymentsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.PaymentsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PaymentsGrid.CausesValidation = False
        Me.PaymentsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PaymentsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.PaymentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PaymentSerialColumn, Me.PaymentDateColumn, Me.ReceiptNoColumn, Me.PaymentAmountColumn, Me.PayModeColumn, Me.PaymentRefColumn, Me.LinkedToColumn})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PaymentsGrid.DefaultCellStyle = DataGridViewCellStyle11
        Me.PaymentsGrid.EnableHeadersVisualStyles = False
        Me.PaymentsGrid.Location = New System.Drawing.Point(6, 22)
        Me.PaymentsGrid.Name = "DataGridView1"
        Me.PaymentsGrid.ReadOnly = True
        Me.PaymentsGrid.RowHeadersVisible = False
        Me.PaymentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PaymentsGrid.ShowCellErrors = False
        Me.PaymentsGrid.ShowCellToolTips = False
        Me.PaymentsGrid.ShowEditingIcon = False
        Me.PaymentsGrid.ShowRowErrors = False
        Me.PaymentsGrid.Size = New System.Drawing.Size(839, 476)
        Me.PaymentsGrid.TabIndex = 163
        Me.PaymentsGrid.TabStop = False
        '
        'PaymentSerialColumn
        '
        Me.PaymentSerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaymentSerialColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.PaymentSerialColumn.HeaderText = "S.No."
        Me.PaymentSerialColumn.Name = "SerialNo"
        Me.PaymentSerialColumn.ReadOnly = True
        Me.PaymentSerialColumn.Width = 65
        '
        'PaymentDateColumn
        '
        Me.PaymentDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaymentDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle13.Format = "dd-MMM-yyyy"
        Me.PaymentDateColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.PaymentDateColumn.HeaderText = "Date"
        Me.PaymentDateColumn.Name = "TranDate"
        Me.PaymentDateColumn.ReadOnly = True
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReceiptNoColumn.DataPropertyName = "ReceiptNo"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ReceiptNoColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.ReceiptNoColumn.HeaderText = "Receipt No."
        Me.ReceiptNoColumn.Name = "ReceiptNo"
        Me.ReceiptNoColumn.ReadOnly = True
        '
        'PaymentAmountColumn
        '
        Me.PaymentAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaymentAmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "c"
        Me.PaymentAmountColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.PaymentAmountColumn.HeaderText = "Amount"
        Me.PaymentAmountColumn.Name = "Amount"
        Me.PaymentAmountColumn.ReadOnly = True
        Me.PaymentAmountColumn.Width = 90
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PaymentMode"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.PayModeColumn.HeaderText = "Pay Mode"
        Me.PayModeColumn.Name = "PayMode"
        Me.PayModeColumn.ReadOnly = True
        Me.PayModeColumn.Width = 125
        '
        'PaymentRefColumn
        '
        Me.PaymentRefColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PaymentRefColumn.DataPropertyName = "PaymentRef"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PaymentRefColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.PaymentRefColumn.HeaderText = "Payment Ref."
        Me.PaymentRefColumn.Name = "Number"
        Me.PaymentRefColumn.ReadOnly = True
        Me.PaymentRefColumn.Width = 125
        '
        'LinkedToColumn
        '
        Me.LinkedToColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LinkedToColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LinkedToColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.LinkedToColumn.HeaderText = "Linked To"
        Me.LinkedToColumn.Name = "Remarks"
        Me.LinkedToColumn.ReadOnly = True
        Me.LinkedToColumn.Width = 233
        '
        'PaymentContextMenu
        '
        Me.PaymentContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletePaymentMenuItem})
        Me.PaymentContextMenu.Name = "ContextMenuStrip1"
        Me.PaymentContextMenu.Size = New System.Drawing.Size(108, 26)
        Me.PaymentContextMenu.Text = "Manage Alert"
        '
        'DeletePaymentMenuItem
        '
        Me.DeletePaymentMenuItem.BackColor = System.Drawing.Color.White
        Me.DeletePaymentMenuItem.Image = CType(ImageResources.IconDelete24, System.Drawing.Image)
        Me.DeletePaymentMenuItem.Name = "ToolStripMenuDelete"
        Me.DeletePaymentMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeletePaymentMenuItem.Text = "Delete"
        '
        'InvoiceBalanceLabel
        '
        Me.InvoiceBalanceLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InvoiceBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.InvoiceBalanceLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InvoiceBalanceLabel.Location = New System.Drawing.Point(680, 9)
        Me.InvoiceBalanceLabel.Name = "lblinvamtinfo"
        Me.InvoiceBalanceLabel.Size = New System.Drawing.Size(150, 15)
        Me.InvoiceBalanceLabel.TabIndex = 255
        Me.InvoiceBalanceLabel.Text = "Bal. : 0.00"
        Me.InvoiceBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.InvoiceBalanceLabel.Visible = False
        '
        'CustomerLoanForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(894, 611)
        Me.Controls.Add(Me.MainTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcustomerloan"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Customer Loan"
        Me.LoanInfoGroup.ResumeLayout(False)
        Me.LoanInfoGroup.PerformLayout()
        CType(Me.CustomerErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmiErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroup.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.LoanTab.ResumeLayout(False)
        Me.LoanTab.PerformLayout()
        Me.EmiScheduleGroup.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmiScheduleGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentsTab.ResumeLayout(False)
        Me.PaymentsTab.PerformLayout()
        Me.PaymentsGroup.ResumeLayout(False)
        CType(Me.NoPaymentsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LoanInfoGroup As GroupBox
    Friend WithEvents EmiCountLabel As Label
    Friend WithEvents LoanAmountBox As TextBox
    Friend WithEvents LoanAmountLabel As Label
    Friend WithEvents ProcessingFeeBox As TextBox
    Friend WithEvents ProcessingFeeLabel As Label
    Friend WithEvents LoanAccountNameBox As TextBox
    Friend WithEvents LoanAccountNameLabel As Label
    Friend WithEvents EmiCountBox As TextBox
    Friend WithEvents LoanStartDateLabel As Label
    Friend WithEvents LoanStartDatePicker As DateTimePicker
    Friend WithEvents EmiCountRequiredMark As Label
    Friend WithEvents LoanAmountRequiredMark As Label
    Friend WithEvents LoanAccountNameRequiredMark As Label
    Friend WithEvents PerMonthEmiBox As TextBox
    Friend WithEvents PerMonthEmiLabel As Label
    Friend WithEvents ActionsGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents MainTabControl As TabControl
    Friend WithEvents LoanTab As TabPage
    Friend WithEvents PaymentsTab As TabPage
    Friend WithEvents EmiScheduleGroup As GroupBox
    Friend WithEvents EmiScheduleGrid As DataGridView
    Friend WithEvents PrintScheduleLink As LinkLabel
    Friend WithEvents PaymentsGroup As GroupBox
    Friend WithEvents PaymentsGrid As DataGridView
    Friend WithEvents EmiErrorIcon As PictureBox
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents NameErrorIcon As PictureBox
    Friend WithEvents EmiSerialColumn As DataGridViewTextBoxColumn
    Friend WithEvents EmiDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents EmiTypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents EmiAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents EmiPaidAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents EmiStatusColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalOutstandingLabel As Label
    Friend WithEvents TotalReceivedLabel As Label
    Friend WithEvents NoPaymentsImage As PictureBox
    Friend WithEvents WriteOffLink As LinkLabel
    Friend WithEvents ContactRequiredMark As Label
    Friend WithEvents ContactNoLabel As Label
    Friend WithEvents ContactErrorIcon As PictureBox
    Friend WithEvents ClientBalanceLabel As Label
    Friend WithEvents CustomerLabel As Label
    Friend WithEvents CustomerRequiredMark As Label
    Friend WithEvents ContactNoBox As TextBox
    Friend WithEvents CustomerComboBox As ComboBox
    Friend WithEvents InvoiceComboBox As ComboBox
    Friend WithEvents InvoiceNoLabel As Label
    Friend WithEvents CustomerErrorIcon As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents WrittenOffLabel As Label
    Friend WithEvents PaymentSerialColumn As DataGridViewTextBoxColumn
    Friend WithEvents PaymentDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents PaymentAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As DataGridViewTextBoxColumn
    Friend WithEvents PaymentRefColumn As DataGridViewTextBoxColumn
    Friend WithEvents LinkedToColumn As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoBox As TextBox
    Friend WithEvents PaymentContextMenu As ContextMenuStrip
    Friend WithEvents DeletePaymentMenuItem As ToolStripMenuItem
    Friend WithEvents InvoiceBalanceLabel As Label
End Class
