Partial Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle95 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle102 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerAccountForm))
        Me.InvoiceSearchButton = New System.Windows.Forms.Button()
        Me.InvoiceGroupBox = New System.Windows.Forms.GroupBox()
        Me.QuotationsPicture = New System.Windows.Forms.PictureBox()
        Me.NoInvoicesImage = New System.Windows.Forms.PictureBox()
        Me.InvoiceGrid = New System.Windows.Forms.DataGridView()
        Me.SerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TransactionDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubTotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarkColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceToPicker = New System.Windows.Forms.DateTimePicker()
        Me.InvoiceInfoLabel = New System.Windows.Forms.Label()
        Me.InvoiceContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.PrintInvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewInvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteInvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableButton = New System.Windows.Forms.Button()
        Me.EmailButton = New System.Windows.Forms.Button()
        Me.SmsButton = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ReminderPicture = New System.Windows.Forms.PictureBox()
        Me.UploadButton = New System.Windows.Forms.Button()
        Me.VideoDeviceButton = New System.Windows.Forms.Button()
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.CaptureButton = New System.Windows.Forms.Button()
        Me.AccountLoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.AccountInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.AccountHeaderLabel = New System.Windows.Forms.Label()
        Me.MemberIdLabel = New System.Windows.Forms.Label()
        Me.AccountStatusLabel = New System.Windows.Forms.Label()
        Me.AccountNumberLabel = New System.Windows.Forms.Label()
        Me.AccountDateLabel = New System.Windows.Forms.Label()
        Me.AccountBalanceLabel = New System.Windows.Forms.Label()
        Me.ActionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.QuotationButton = New System.Windows.Forms.Button()
        Me.InvoiceButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.FieldInfoLabel = New System.Windows.Forms.Label()
        Me.ProfileLabelContact = New System.Windows.Forms.Label()
        Me.ProfileLabelAddress = New System.Windows.Forms.Label()
        Me.ProfileLabelEmail = New System.Windows.Forms.Label()
        Me.ProfileLabelName = New System.Windows.Forms.Label()
        Me.ContactTextBox = New System.Windows.Forms.TextBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.EmailTextBox = New System.Windows.Forms.TextBox()
        Me.ProfileGroupBox = New System.Windows.Forms.GroupBox()
        Me.DocumentTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.DocumentNumberTextBox = New System.Windows.Forms.TextBox()
        Me.DocumentTypeLabel = New System.Windows.Forms.Label()
        Me.DocumentNumberLabel = New System.Windows.Forms.Label()
        Me.RemarksGroupBox = New System.Windows.Forms.GroupBox()
        Me.ProfileSaveButton = New System.Windows.Forms.Button()
        Me.ProfileDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PriceCategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.PriceCategoryLabel = New System.Windows.Forms.Label()
        Me.CreditNoRadioButton = New System.Windows.Forms.RadioButton()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.CreditLimitTextBox = New System.Windows.Forms.TextBox()
        Me.CreditYesRadioButton = New System.Windows.Forms.RadioButton()
        Me.ProfileNoteLabel = New System.Windows.Forms.Label()
        Me.SignatureLabel = New System.Windows.Forms.Label()
        Me.CreditLimitLabel = New System.Windows.Forms.Label()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.ProfileTab = New System.Windows.Forms.TabPage()
        Me.DobGroup = New System.Windows.Forms.GroupBox()
        Me.AnniversaryCheckBox = New System.Windows.Forms.CheckBox()
        Me.AnniversaryPicker = New System.Windows.Forms.DateTimePicker()
        Me.DobCaption = New System.Windows.Forms.Label()
        Me.DobCheckBox = New System.Windows.Forms.CheckBox()
        Me.DobAgeCaption = New System.Windows.Forms.Label()
        Me.DobPicker = New System.Windows.Forms.DateTimePicker()
        Me.OpeningBalanceGroup = New System.Windows.Forms.GroupBox()
        Me.SignCaption = New System.Windows.Forms.Label()
        Me.CreditRadio = New System.Windows.Forms.RadioButton()
        Me.DebitRadio = New System.Windows.Forms.RadioButton()
        Me.OpeningBalanceBox = New System.Windows.Forms.TextBox()
        Me.OpeningBalanceCaption = New System.Windows.Forms.Label()
        Me.OpeningBalanceSignCaption = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.AddressGroup = New System.Windows.Forms.GroupBox()
        Me.GstLoadingImage = New System.Windows.Forms.PictureBox()
        Me.TradeNameTextBox = New System.Windows.Forms.TextBox()
        Me.TradeNameLabel = New System.Windows.Forms.Label()
        Me.GstVerifiedImage = New System.Windows.Forms.PictureBox()
        Me.GstTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.GstTypeLabel = New System.Windows.Forms.Label()
        Me.GstinTextBox = New System.Windows.Forms.TextBox()
        Me.GstinLabel = New System.Windows.Forms.Label()
        Me.PanLabel = New System.Windows.Forms.Label()
        Me.PanTextBox = New System.Windows.Forms.TextBox()
        Me.AccountsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PhoneBox = New System.Windows.Forms.TextBox()
        Me.PhoneTypeCaption = New System.Windows.Forms.Label()
        Me.PhoneCaption = New System.Windows.Forms.Label()
        Me.StateErrorPicture = New System.Windows.Forms.PictureBox()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.CountryTextBox = New System.Windows.Forms.TextBox()
        Me.StateLabel = New System.Windows.Forms.Label()
        Me.PincodeTextBox = New System.Windows.Forms.TextBox()
        Me.PincodeLabel = New System.Windows.Forms.Label()
        Me.CityLabel = New System.Windows.Forms.Label()
        Me.CityTextBox = New System.Windows.Forms.TextBox()
        Me.CountryLabel = New System.Windows.Forms.Label()
        Me.MobileErrorImage = New System.Windows.Forms.PictureBox()
        Me.AddressErrorImage = New System.Windows.Forms.PictureBox()
        Me.NameErrorImage = New System.Windows.Forms.PictureBox()
        Me.AccountsTitleLabel = New System.Windows.Forms.Label()
        Me.AccountsSummaryLabel = New System.Windows.Forms.Label()
        Me.AccountsHeaderLabel = New System.Windows.Forms.Label()
        Me.AccountsTab = New System.Windows.Forms.TabPage()
        Me.ExportAccountHistoryLink = New System.Windows.Forms.LinkLabel()
        Me.AccountSearchButton = New System.Windows.Forms.Button()
        Me.AccountToPicker = New System.Windows.Forms.DateTimePicker()
        Me.AccountToCaption = New System.Windows.Forms.Label()
        Me.AccountFromCaption = New System.Windows.Forms.Label()
        Me.AccountFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.AccountListGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoAccountsImage = New System.Windows.Forms.PictureBox()
        Me.AccountsGrid = New System.Windows.Forms.DataGridView()
        Me.ExtraColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreditColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DebitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WriteOffButton = New System.Windows.Forms.Button()
        Me.AdjustmentsButton = New System.Windows.Forms.Button()
        Me.PaymentButton = New System.Windows.Forms.Button()
        Me.PaymentHistoryTab = New System.Windows.Forms.TabPage()
        Me.ExportPayHistoryLink = New System.Windows.Forms.LinkLabel()
        Me.PaymentHistorySearchButton = New System.Windows.Forms.Button()
        Me.PaymentHistoryToPicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentHistoryFromLabel = New System.Windows.Forms.Label()
        Me.PaymentHistoryToLabel = New System.Windows.Forms.Label()
        Me.PaymentHistoryFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentHistoryGroup = New System.Windows.Forms.GroupBox()
        Me.NoPaymentHistoryImage = New System.Windows.Forms.PictureBox()
        Me.PaymentHistoryGrid = New System.Windows.Forms.DataGridView()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RowNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoicesTab = New System.Windows.Forms.TabPage()
        Me.ExportInvoiceLink = New System.Windows.Forms.LinkLabel()
        Me.InvoicesFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.PerformaInvoicesTab = New System.Windows.Forms.TabPage()
        Me.ExportPerformaLink = New System.Windows.Forms.LinkLabel()
        Me.PerformaSearchButton = New System.Windows.Forms.Button()
        Me.PerformaGroup = New System.Windows.Forms.GroupBox()
        Me.PerformaPicture = New System.Windows.Forms.PictureBox()
        Me.NoPerformaImage = New System.Windows.Forms.PictureBox()
        Me.PerformaGrid = New System.Windows.Forms.DataGridView()
        Me.ExtraColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PerformaToPicker = New System.Windows.Forms.DateTimePicker()
        Me.PerformaToLabel = New System.Windows.Forms.Label()
        Me.PerformaFromLabel = New System.Windows.Forms.Label()
        Me.PerformaFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.QuotationsTab = New System.Windows.Forms.TabPage()
        Me.ExportQuotLink = New System.Windows.Forms.LinkLabel()
        Me.QuotationSearchButton = New System.Windows.Forms.Button()
        Me.QuotationsGroup = New System.Windows.Forms.GroupBox()
        Me.HeaderPicture = New System.Windows.Forms.PictureBox()
        Me.NoQuotationsImage = New System.Windows.Forms.PictureBox()
        Me.QuotationsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuotationNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuotationDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubTotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CgstAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SgstAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IgstAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidTillColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuotationsToPicker = New System.Windows.Forms.DateTimePicker()
        Me.QuotationsToLabel = New System.Windows.Forms.Label()
        Me.QuotationsFromLabel = New System.Windows.Forms.Label()
        Me.QuotationsFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.AlertsTab = New System.Windows.Forms.TabPage()
        Me.ExportAlertLink = New System.Windows.Forms.LinkLabel()
        Me.AlertScheduleGroup = New System.Windows.Forms.GroupBox()
        Me.NoAlertImage = New System.Windows.Forms.PictureBox()
        Me.AlertOptionRadioNine = New System.Windows.Forms.RadioButton()
        Me.AlertOptionRadioTen = New System.Windows.Forms.RadioButton()
        Me.AlertOptionRadioEleven = New System.Windows.Forms.RadioButton()
        Me.AlertOptionRadioTwelve = New System.Windows.Forms.RadioButton()
        Me.AlertGrid = New System.Windows.Forms.DataGridView()
        Me.SlNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlertDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmtColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChequeNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SendSmsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlertDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.AlertSaveButton = New System.Windows.Forms.Button()
        Me.PerformaFilterGroup = New System.Windows.Forms.GroupBox()
        Me.AlertSendSmsCheck = New System.Windows.Forms.CheckBox()
        Me.AlertChequeNoBox = New System.Windows.Forms.TextBox()
        Me.AlertAmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AlertDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.AlertChequeErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ChequeMandatoryLabel = New System.Windows.Forms.Label()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.AlertHeaderLabel = New System.Windows.Forms.Label()
        Me.AlertNoteLabel = New System.Windows.Forms.Label()
        Me.AlertAmountBox = New System.Windows.Forms.TextBox()
        Me.AlertPayTypeCombo = New System.Windows.Forms.ComboBox()
        Me.AlertAmountCaption = New System.Windows.Forms.Label()
        Me.AlertDateCaption = New System.Windows.Forms.Label()
        Me.AlertChequeCaption = New System.Windows.Forms.Label()
        Me.AlertStatusCaption = New System.Windows.Forms.Label()
        Me.CameraFeedPlayer = New AForge.Controls.VideoSourcePlayer()
        Me.CameraGroup = New System.Windows.Forms.GroupBox()
        Me.ProfileImage = New System.Windows.Forms.PictureBox()
        Me.ReceiptContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.PrintReceiptMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlertContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.AlertMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorkoutDeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerformaContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.PerformaPrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerformaViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerformaOptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuotContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.QuotPrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuotViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuotOptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GstinLoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.InvoiceGroupBox.SuspendLayout()
        CType(Me.QuotationsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoInvoicesImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InvoiceContextMenu.SuspendLayout()
        CType(Me.ReminderPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AccountInfoGroupBox.SuspendLayout()
        Me.ActionsGroupBox.SuspendLayout()
        Me.ProfileGroupBox.SuspendLayout()
        Me.RemarksGroupBox.SuspendLayout()
        Me.ProfileDetailsGroupBox.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.ProfileTab.SuspendLayout()
        Me.DobGroup.SuspendLayout()
        Me.OpeningBalanceGroup.SuspendLayout()
        Me.AddressGroup.SuspendLayout()
        CType(Me.GstLoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GstVerifiedImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AccountsGroupBox.SuspendLayout()
        CType(Me.StateErrorPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MobileErrorImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressErrorImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AccountsTab.SuspendLayout()
        Me.AccountListGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoAccountsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentHistoryTab.SuspendLayout()
        Me.PaymentHistoryGroup.SuspendLayout()
        CType(Me.NoPaymentHistoryImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaymentHistoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InvoicesTab.SuspendLayout()
        Me.PerformaInvoicesTab.SuspendLayout()
        Me.PerformaGroup.SuspendLayout()
        CType(Me.PerformaPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoPerformaImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PerformaGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.QuotationsTab.SuspendLayout()
        Me.QuotationsGroup.SuspendLayout()
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoQuotationsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuotationsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlertsTab.SuspendLayout()
        Me.AlertScheduleGroup.SuspendLayout()
        CType(Me.NoAlertImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlertGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AlertDetailsGroup.SuspendLayout()
        Me.PerformaFilterGroup.SuspendLayout()
        CType(Me.AlertAmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlertChequeErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CameraGroup.SuspendLayout()
        CType(Me.ProfileImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReceiptContextMenu.SuspendLayout()
        Me.AlertContextMenu.SuspendLayout()
        Me.PerformaContextMenu.SuspendLayout()
        Me.QuotContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'btninvoicesearch
        '
        Me.InvoiceSearchButton.Location = New System.Drawing.Point(628, 20)
        Me.InvoiceSearchButton.Name = "btninvoicesearch"
        Me.InvoiceSearchButton.Size = New System.Drawing.Size(75, 25)
        Me.InvoiceSearchButton.TabIndex = 20
        Me.InvoiceSearchButton.Text = "Search"
        Me.InvoiceSearchButton.UseVisualStyleBackColor = True
        '
        'GroupBoxInvoice
        '
        Me.InvoiceGroupBox.Controls.Add(Me.QuotationsPicture)
        Me.InvoiceGroupBox.Controls.Add(Me.NoInvoicesImage)
        Me.InvoiceGroupBox.Controls.Add(Me.InvoiceGrid)
        Me.InvoiceGroupBox.Location = New System.Drawing.Point(18, 72)
        Me.InvoiceGroupBox.Name = "GroupBoxInvoice"
        Me.InvoiceGroupBox.Size = New System.Drawing.Size(885, 531)
        Me.InvoiceGroupBox.TabIndex = 14
        Me.InvoiceGroupBox.TabStop = False
        Me.InvoiceGroupBox.Text = "Invoice History"
        '
        'PictureBox2
        '
        Me.QuotationsPicture.Image = ImageResources.IconLoading
        Me.QuotationsPicture.Location = New System.Drawing.Point(413, 236)
        Me.QuotationsPicture.Name = "PictureBox2"
        Me.QuotationsPicture.Size = New System.Drawing.Size(50, 50)
        Me.QuotationsPicture.TabIndex = 151
        Me.QuotationsPicture.TabStop = False
        Me.QuotationsPicture.Visible = False
        '
        'ImageNoInvoices
        '
        Me.NoInvoicesImage.Image = ImageResources.IconNoResult
        Me.NoInvoicesImage.Location = New System.Drawing.Point(349, 202)
        Me.NoInvoicesImage.Name = "ImageNoInvoices"
        Me.NoInvoicesImage.Size = New System.Drawing.Size(176, 110)
        Me.NoInvoicesImage.TabIndex = 149
        Me.NoInvoicesImage.TabStop = False
        '
        'DataGridViewInv
        '
        Me.InvoiceGrid.AllowUserToAddRows = False
        Me.InvoiceGrid.AllowUserToDeleteRows = False
        Me.InvoiceGrid.AllowUserToResizeColumns = False
        Me.InvoiceGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.InvoiceGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle42
        Me.InvoiceGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.InvoiceGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InvoiceGrid.CausesValidation = False
        Me.InvoiceGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle43.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle43.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.InvoiceGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.InvoiceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.InvoiceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialColumn, Me.InvoiceTypeColumn, Me.InvoiceNoColumn, Me.TransactionDateColumn, Me.SubTotalAmountColumn, Me.TotalAmountColumn, Me.RemarkColumn})
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.InvoiceGrid.DefaultCellStyle = DataGridViewCellStyle44
        Me.InvoiceGrid.EnableHeadersVisualStyles = False
        Me.InvoiceGrid.Location = New System.Drawing.Point(6, 22)
        Me.InvoiceGrid.Name = "DataGridViewInv"
        Me.InvoiceGrid.ReadOnly = True
        Me.InvoiceGrid.RowHeadersVisible = False
        Me.InvoiceGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.InvoiceGrid.ShowCellErrors = False
        Me.InvoiceGrid.ShowCellToolTips = False
        Me.InvoiceGrid.ShowEditingIcon = False
        Me.InvoiceGrid.ShowRowErrors = False
        Me.InvoiceGrid.Size = New System.Drawing.Size(873, 503)
        Me.InvoiceGrid.TabIndex = 100
        Me.InvoiceGrid.TabStop = False
        '
        'Serial
        '
        Me.SerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialColumn.DefaultCellStyle = DataGridViewCellStyle45
        Me.SerialColumn.HeaderText = "S.No."
        Me.SerialColumn.Name = "Serial"
        Me.SerialColumn.ReadOnly = True
        Me.SerialColumn.Width = 70
        '
        'InvType
        '
        Me.InvoiceTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceTypeColumn.DataPropertyName = "InvoiceType"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceTypeColumn.DefaultCellStyle = DataGridViewCellStyle46
        Me.InvoiceTypeColumn.HeaderText = "Type"
        Me.InvoiceTypeColumn.Name = "InvType"
        Me.InvoiceTypeColumn.ReadOnly = True
        Me.InvoiceTypeColumn.Width = 125
        '
        'InvNo
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.InvoiceNoColumn.DefaultCellStyle = DataGridViewCellStyle47
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "InvNo"
        Me.InvoiceNoColumn.ReadOnly = True
        '
        'TDate
        '
        Me.TransactionDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TransactionDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.Format = "dd-MMM-yyyy"
        Me.TransactionDateColumn.DefaultCellStyle = DataGridViewCellStyle48
        Me.TransactionDateColumn.HeaderText = "Date"
        Me.TransactionDateColumn.Name = "TDate"
        Me.TransactionDateColumn.ReadOnly = True
        '
        'SubTotalAmount
        '
        Me.SubTotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SubTotalAmountColumn.DataPropertyName = "SubTotalAmount"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.Format = "c"
        Me.SubTotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle49
        Me.SubTotalAmountColumn.HeaderText = "Sub Total"
        Me.SubTotalAmountColumn.Name = "SubTotalAmount"
        Me.SubTotalAmountColumn.ReadOnly = True
        '
        'TotalAmount
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "c"
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle50
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "TotalAmount"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 125
        '
        'Remark
        '
        Me.RemarkColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarkColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarkColumn.DefaultCellStyle = DataGridViewCellStyle51
        Me.RemarkColumn.HeaderText = "Remarks"
        Me.RemarkColumn.Name = "Remark"
        Me.RemarkColumn.ReadOnly = True
        Me.RemarkColumn.Width = 250
        '
        'dtpinvoiceto
        '
        Me.InvoiceToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.InvoiceToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.InvoiceToPicker.Location = New System.Drawing.Point(443, 21)
        Me.InvoiceToPicker.Name = "dtpinvoiceto"
        Me.InvoiceToPicker.Size = New System.Drawing.Size(179, 23)
        Me.InvoiceToPicker.TabIndex = 18
        '
        'Label88
        '
        Me.InvoiceInfoLabel.AutoSize = True
        Me.InvoiceInfoLabel.Location = New System.Drawing.Point(416, 25)
        Me.InvoiceInfoLabel.Name = "Label88"
        Me.InvoiceInfoLabel.Size = New System.Drawing.Size(21, 15)
        Me.InvoiceInfoLabel.TabIndex = 17
        Me.InvoiceInfoLabel.Text = "to "
        '
        'ContextMenuStrip1
        '
        Me.InvoiceContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintInvoiceMenuItem, Me.ViewInvoiceMenuItem, Me.DeleteInvoiceMenuItem})
        Me.InvoiceContextMenu.Name = "ContextMenuStrip1"
        Me.InvoiceContextMenu.Size = New System.Drawing.Size(185, 70)
        Me.InvoiceContextMenu.Text = "Print Receipt"
        '
        'PrintInvoiceToolStripMenuItem
        '
        Me.PrintInvoiceMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintInvoiceMenuItem.Image = ImageResources.IconPrint24
        Me.PrintInvoiceMenuItem.Name = "PrintInvoiceToolStripMenuItem"
        Me.PrintInvoiceMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PrintInvoiceMenuItem.Text = "Print / Export / Email"
        '
        'ViewInvoiceToolStripMenuItem
        '
        Me.ViewInvoiceMenuItem.BackColor = System.Drawing.Color.White
        Me.ViewInvoiceMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ViewInvoiceMenuItem.Name = "ViewInvoiceToolStripMenuItem"
        Me.ViewInvoiceMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ViewInvoiceMenuItem.Text = "View / Modify"
        '
        'DeleteInvoiceToolStripMenuItem
        '
        Me.DeleteInvoiceMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteInvoiceMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteInvoiceMenuItem.Name = "DeleteInvoiceToolStripMenuItem"
        Me.DeleteInvoiceMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DeleteInvoiceMenuItem.Text = "Delete"
        '
        'btndisable
        '
        Me.DisableButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DisableButton.Location = New System.Drawing.Point(9, 103)
        Me.DisableButton.Name = "btndisable"
        Me.DisableButton.Size = New System.Drawing.Size(202, 35)
        Me.DisableButton.TabIndex = 3
        Me.DisableButton.Text = "Disable A/c"
        Me.ToolTip.SetToolTip(Me.DisableButton, "Disable member account")
        Me.DisableButton.UseVisualStyleBackColor = True
        '
        'btnemail
        '
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Location = New System.Drawing.Point(111, 62)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(100, 35)
        Me.EmailButton.TabIndex = 1
        Me.EmailButton.Text = "Send Email"
        Me.EmailButton.UseVisualStyleBackColor = True
        '
        'btnsms
        '
        Me.SmsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmsButton.Location = New System.Drawing.Point(9, 62)
        Me.SmsButton.Name = "btnsms"
        Me.SmsButton.Size = New System.Drawing.Size(100, 35)
        Me.SmsButton.TabIndex = 0
        Me.SmsButton.Text = "Send SMS"
        Me.SmsButton.UseVisualStyleBackColor = True
        '
        'btnreminder
        '
        Me.ReminderPicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReminderPicture.Image = ImageResources.IconNotifications40
        Me.ReminderPicture.Location = New System.Drawing.Point(101, 382)
        Me.ReminderPicture.Name = "btnreminder"
        Me.ReminderPicture.Size = New System.Drawing.Size(40, 40)
        Me.ReminderPicture.TabIndex = 140
        Me.ReminderPicture.TabStop = False
        Me.ToolTip.SetToolTip(Me.ReminderPicture, "Set Reminder")
        '
        'btnupload
        '
        Me.UploadButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UploadButton.FlatAppearance.BorderSize = 0
        Me.UploadButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UploadButton.Image = ImageResources.IconUpload27
        Me.UploadButton.Location = New System.Drawing.Point(9, 184)
        Me.UploadButton.Name = "btnupload"
        Me.UploadButton.Size = New System.Drawing.Size(30, 30)
        Me.UploadButton.TabIndex = 132
        Me.UploadButton.TabStop = False
        Me.ToolTip.SetToolTip(Me.UploadButton, "Upload image from storage device")
        Me.UploadButton.UseVisualStyleBackColor = False
        '
        'btnvideodevice
        '
        Me.VideoDeviceButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VideoDeviceButton.FlatAppearance.BorderSize = 0
        Me.VideoDeviceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VideoDeviceButton.Image = ImageResources.IconSwitchCamera30
        Me.VideoDeviceButton.Location = New System.Drawing.Point(128, 184)
        Me.VideoDeviceButton.Name = "btnvideodevice"
        Me.VideoDeviceButton.Size = New System.Drawing.Size(30, 30)
        Me.VideoDeviceButton.TabIndex = 130
        Me.VideoDeviceButton.TabStop = False
        Me.ToolTip.SetToolTip(Me.VideoDeviceButton, "Switch video input device")
        Me.VideoDeviceButton.UseVisualStyleBackColor = False
        '
        'btnremove
        '
        Me.RemoveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RemoveButton.FlatAppearance.BorderSize = 0
        Me.RemoveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RemoveButton.Image = ImageResources.IconDelete30
        Me.RemoveButton.Location = New System.Drawing.Point(180, 184)
        Me.RemoveButton.Name = "btnremove"
        Me.RemoveButton.Size = New System.Drawing.Size(30, 30)
        Me.RemoveButton.TabIndex = 129
        Me.RemoveButton.TabStop = False
        Me.ToolTip.SetToolTip(Me.RemoveButton, "Remove image")
        Me.RemoveButton.UseVisualStyleBackColor = False
        '
        'btncapture
        '
        Me.CaptureButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CaptureButton.FlatAppearance.BorderSize = 0
        Me.CaptureButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CaptureButton.Image = ImageResources.IconCamera30
        Me.CaptureButton.Location = New System.Drawing.Point(67, 184)
        Me.CaptureButton.Name = "btncapture"
        Me.CaptureButton.Size = New System.Drawing.Size(30, 30)
        Me.CaptureButton.TabIndex = 0
        Me.CaptureButton.TabStop = False
        Me.ToolTip.SetToolTip(Me.CaptureButton, "Start webcam or capture image")
        Me.CaptureButton.UseVisualStyleBackColor = False
        '
        'AccountLoadWorker
        '
        Me.AccountLoadWorker.WorkerSupportsCancellation = True
        '
        'GroupAccountInfo
        '
        Me.AccountInfoGroupBox.Controls.Add(Me.AccountHeaderLabel)
        Me.AccountInfoGroupBox.Controls.Add(Me.MemberIdLabel)
        Me.AccountInfoGroupBox.Controls.Add(Me.AccountStatusLabel)
        Me.AccountInfoGroupBox.Controls.Add(Me.AccountNumberLabel)
        Me.AccountInfoGroupBox.Controls.Add(Me.AccountDateLabel)
        Me.AccountInfoGroupBox.Controls.Add(Me.AccountBalanceLabel)
        Me.AccountInfoGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountInfoGroupBox.Location = New System.Drawing.Point(12, 238)
        Me.AccountInfoGroupBox.Name = "GroupAccountInfo"
        Me.AccountInfoGroupBox.Size = New System.Drawing.Size(221, 114)
        Me.AccountInfoGroupBox.TabIndex = 136
        Me.AccountInfoGroupBox.TabStop = False
        Me.AccountInfoGroupBox.Text = "Account Information"
        '
        'Label103
        '
        Me.AccountHeaderLabel.AutoSize = True
        Me.AccountHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountHeaderLabel.Location = New System.Drawing.Point(13, 25)
        Me.AccountHeaderLabel.Name = "Label103"
        Me.AccountHeaderLabel.Size = New System.Drawing.Size(73, 15)
        Me.AccountHeaderLabel.TabIndex = 128
        Me.AccountHeaderLabel.Text = "Customer ID"
        '
        'lblmemid
        '
        Me.MemberIdLabel.AutoSize = True
        Me.MemberIdLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MemberIdLabel.ForeColor = System.Drawing.Color.Green
        Me.MemberIdLabel.Location = New System.Drawing.Point(127, 25)
        Me.MemberIdLabel.Name = "lblmemid"
        Me.MemberIdLabel.Size = New System.Drawing.Size(22, 15)
        Me.MemberIdLabel.TabIndex = 129
        Me.MemberIdLabel.Text = "---"
        Me.MemberIdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblacstatus
        '
        Me.AccountStatusLabel.AutoSize = True
        Me.AccountStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AccountStatusLabel.ForeColor = System.Drawing.Color.Green
        Me.AccountStatusLabel.Location = New System.Drawing.Point(127, 84)
        Me.AccountStatusLabel.Name = "lblacstatus"
        Me.AccountStatusLabel.Size = New System.Drawing.Size(22, 15)
        Me.AccountStatusLabel.TabIndex = 127
        Me.AccountStatusLabel.Text = "---"
        Me.AccountStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.AccountNumberLabel.AutoSize = True
        Me.AccountNumberLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountNumberLabel.Location = New System.Drawing.Point(13, 85)
        Me.AccountNumberLabel.Name = "Label40"
        Me.AccountNumberLabel.Size = New System.Drawing.Size(87, 15)
        Me.AccountNumberLabel.TabIndex = 126
        Me.AccountNumberLabel.Text = "Account Status"
        '
        'Label41
        '
        Me.AccountDateLabel.AutoSize = True
        Me.AccountDateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountDateLabel.Location = New System.Drawing.Point(13, 55)
        Me.AccountDateLabel.Name = "Label41"
        Me.AccountDateLabel.Size = New System.Drawing.Size(96, 15)
        Me.AccountDateLabel.TabIndex = 4
        Me.AccountDateLabel.Text = "Account Balance"
        '
        'lblacbalance
        '
        Me.AccountBalanceLabel.AutoSize = True
        Me.AccountBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.AccountBalanceLabel.ForeColor = System.Drawing.Color.Green
        Me.AccountBalanceLabel.Location = New System.Drawing.Point(127, 55)
        Me.AccountBalanceLabel.Name = "lblacbalance"
        Me.AccountBalanceLabel.Size = New System.Drawing.Size(22, 15)
        Me.AccountBalanceLabel.TabIndex = 125
        Me.AccountBalanceLabel.Text = "---"
        Me.AccountBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupActions
        '
        Me.ActionsGroupBox.Controls.Add(Me.QuotationButton)
        Me.ActionsGroupBox.Controls.Add(Me.InvoiceButton)
        Me.ActionsGroupBox.Controls.Add(Me.DeleteButton)
        Me.ActionsGroupBox.Controls.Add(Me.DisableButton)
        Me.ActionsGroupBox.Controls.Add(Me.EmailButton)
        Me.ActionsGroupBox.Controls.Add(Me.SmsButton)
        Me.ActionsGroupBox.Location = New System.Drawing.Point(12, 460)
        Me.ActionsGroupBox.Name = "GroupActions"
        Me.ActionsGroupBox.Size = New System.Drawing.Size(221, 189)
        Me.ActionsGroupBox.TabIndex = 137
        Me.ActionsGroupBox.TabStop = False
        Me.ActionsGroupBox.Text = "Account Actions"
        '
        'btnquotation
        '
        Me.QuotationButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QuotationButton.Location = New System.Drawing.Point(111, 21)
        Me.QuotationButton.Name = "btnquotation"
        Me.QuotationButton.Size = New System.Drawing.Size(100, 35)
        Me.QuotationButton.TabIndex = 7
        Me.QuotationButton.Text = "New Quotation"
        Me.QuotationButton.UseVisualStyleBackColor = True
        '
        'btninvoice
        '
        Me.InvoiceButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.InvoiceButton.Location = New System.Drawing.Point(9, 21)
        Me.InvoiceButton.Name = "btninvoice"
        Me.InvoiceButton.Size = New System.Drawing.Size(100, 35)
        Me.InvoiceButton.TabIndex = 6
        Me.InvoiceButton.Text = "New Invoice"
        Me.InvoiceButton.UseVisualStyleBackColor = True
        '
        'btndelete
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Red
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DeleteButton.ForeColor = System.Drawing.Color.White
        Me.DeleteButton.Image = ImageResources.IconDeleteBio24
        Me.DeleteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DeleteButton.Location = New System.Drawing.Point(9, 144)
        Me.DeleteButton.Name = "btndelete"
        Me.DeleteButton.Size = New System.Drawing.Size(202, 35)
        Me.DeleteButton.TabIndex = 4
        Me.DeleteButton.Text = "Delete Account"
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'Label89
        '
        Me.FieldInfoLabel.AutoSize = True
        Me.FieldInfoLabel.Location = New System.Drawing.Point(181, 25)
        Me.FieldInfoLabel.Name = "Label89"
        Me.FieldInfoLabel.Size = New System.Drawing.Size(35, 15)
        Me.FieldInfoLabel.TabIndex = 16
        Me.FieldInfoLabel.Text = "From"
        '
        'Label15
        '
        Me.ProfileLabelContact.AutoSize = True
        Me.ProfileLabelContact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileLabelContact.ForeColor = System.Drawing.Color.Red
        Me.ProfileLabelContact.Location = New System.Drawing.Point(87, 313)
        Me.ProfileLabelContact.Name = "Label15"
        Me.ProfileLabelContact.Size = New System.Drawing.Size(12, 15)
        Me.ProfileLabelContact.TabIndex = 54
        Me.ProfileLabelContact.Text = "*"
        '
        'Label14
        '
        Me.ProfileLabelAddress.AutoSize = True
        Me.ProfileLabelAddress.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileLabelAddress.ForeColor = System.Drawing.Color.Red
        Me.ProfileLabelAddress.Location = New System.Drawing.Point(104, 58)
        Me.ProfileLabelAddress.Name = "Label14"
        Me.ProfileLabelAddress.Size = New System.Drawing.Size(12, 15)
        Me.ProfileLabelAddress.TabIndex = 53
        Me.ProfileLabelAddress.Text = "*"
        '
        'Label17
        '
        Me.ProfileLabelEmail.AutoSize = True
        Me.ProfileLabelEmail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileLabelEmail.ForeColor = System.Drawing.Color.Red
        Me.ProfileLabelEmail.Location = New System.Drawing.Point(80, 24)
        Me.ProfileLabelEmail.Name = "Label17"
        Me.ProfileLabelEmail.Size = New System.Drawing.Size(12, 15)
        Me.ProfileLabelEmail.TabIndex = 52
        Me.ProfileLabelEmail.Text = "*"
        '
        'Label10
        '
        Me.ProfileLabelName.AutoSize = True
        Me.ProfileLabelName.Location = New System.Drawing.Point(23, 317)
        Me.ProfileLabelName.Name = "Label10"
        Me.ProfileLabelName.Size = New System.Drawing.Size(68, 15)
        Me.ProfileLabelName.TabIndex = 51
        Me.ProfileLabelName.Text = "Contact No"
        '
        'txtcontact
        '
        Me.ContactTextBox.Location = New System.Drawing.Point(153, 313)
        Me.ContactTextBox.MaxLength = 10
        Me.ContactTextBox.Name = "txtcontact"
        Me.ContactTextBox.Size = New System.Drawing.Size(244, 23)
        Me.ContactTextBox.TabIndex = 11
        '
        'txtaddress
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(153, 58)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressTextBox.Size = New System.Drawing.Size(244, 40)
        Me.AddressTextBox.TabIndex = 4
        '
        'txtname
        '
        Me.NameTextBox.Location = New System.Drawing.Point(153, 24)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "txtname"
        Me.NameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.NameTextBox.TabIndex = 2
        '
        'txtemail
        '
        Me.EmailTextBox.Location = New System.Drawing.Point(153, 245)
        Me.EmailTextBox.MaxLength = 50
        Me.EmailTextBox.Name = "txtemail"
        Me.EmailTextBox.Size = New System.Drawing.Size(244, 23)
        Me.EmailTextBox.TabIndex = 9
        '
        'GroupBox2
        '
        Me.ProfileGroupBox.Controls.Add(Me.DocumentTypeComboBox)
        Me.ProfileGroupBox.Controls.Add(Me.DocumentNumberTextBox)
        Me.ProfileGroupBox.Controls.Add(Me.DocumentTypeLabel)
        Me.ProfileGroupBox.Controls.Add(Me.DocumentNumberLabel)
        Me.ProfileGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProfileGroupBox.Location = New System.Drawing.Point(471, 103)
        Me.ProfileGroupBox.Name = "GroupBox2"
        Me.ProfileGroupBox.Size = New System.Drawing.Size(432, 95)
        Me.ProfileGroupBox.TabIndex = 134
        Me.ProfileGroupBox.TabStop = False
        Me.ProfileGroupBox.Text = "Identity Details"
        '
        'cmbdoctype
        '
        Me.DocumentTypeComboBox.AutoCompleteCustomSource.AddRange(New String() {"Aadhaar Card", "PAN Card", "Driving License", "Government ID", "Student ID"})
        Me.DocumentTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.DocumentTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DocumentTypeComboBox.FormattingEnabled = True
        Me.DocumentTypeComboBox.Items.AddRange(New Object() {"Aadhar Card", "PAN Card", "Driving License", "Government ID", "Voter Card"})
        Me.DocumentTypeComboBox.Location = New System.Drawing.Point(153, 24)
        Me.DocumentTypeComboBox.MaxLength = 50
        Me.DocumentTypeComboBox.Name = "cmbdoctype"
        Me.DocumentTypeComboBox.Size = New System.Drawing.Size(244, 23)
        Me.DocumentTypeComboBox.TabIndex = 12
        '
        'txtdocno
        '
        Me.DocumentNumberTextBox.Enabled = False
        Me.DocumentNumberTextBox.Location = New System.Drawing.Point(153, 58)
        Me.DocumentNumberTextBox.MaxLength = 20
        Me.DocumentNumberTextBox.Name = "txtdocno"
        Me.DocumentNumberTextBox.Size = New System.Drawing.Size(244, 23)
        Me.DocumentNumberTextBox.TabIndex = 13
        '
        'Label12
        '
        Me.DocumentTypeLabel.AutoSize = True
        Me.DocumentTypeLabel.Location = New System.Drawing.Point(22, 28)
        Me.DocumentTypeLabel.Name = "Label12"
        Me.DocumentTypeLabel.Size = New System.Drawing.Size(90, 15)
        Me.DocumentTypeLabel.TabIndex = 31
        Me.DocumentTypeLabel.Text = "Document Type"
        '
        'Label13
        '
        Me.DocumentNumberLabel.AutoSize = True
        Me.DocumentNumberLabel.Location = New System.Drawing.Point(22, 63)
        Me.DocumentNumberLabel.Name = "Label13"
        Me.DocumentNumberLabel.Size = New System.Drawing.Size(85, 15)
        Me.DocumentNumberLabel.TabIndex = 33
        Me.DocumentNumberLabel.Text = "Document No."
        '
        'GroupBox4
        '
        Me.RemarksGroupBox.Controls.Add(Me.ProfileSaveButton)
        Me.RemarksGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksGroupBox.Location = New System.Drawing.Point(810, 533)
        Me.RemarksGroupBox.Name = "GroupBox4"
        Me.RemarksGroupBox.Size = New System.Drawing.Size(93, 62)
        Me.RemarksGroupBox.TabIndex = 138
        Me.RemarksGroupBox.TabStop = False
        '
        'btnprofilesave
        '
        Me.ProfileSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ProfileSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProfileSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ProfileSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ProfileSaveButton.ForeColor = System.Drawing.Color.White
        Me.ProfileSaveButton.Image = ImageResources.IconSave24
        Me.ProfileSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProfileSaveButton.Location = New System.Drawing.Point(6, 17)
        Me.ProfileSaveButton.Name = "btnprofilesave"
        Me.ProfileSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.ProfileSaveButton.TabIndex = 22
        Me.ProfileSaveButton.Text = "Save"
        Me.ProfileSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ProfileSaveButton.UseVisualStyleBackColor = False
        '
        'GroupBox15
        '
        Me.ProfileDetailsGroupBox.Controls.Add(Me.PriceCategoryComboBox)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.PriceCategoryLabel)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.CreditNoRadioButton)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.RemarksLabel)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.CreditLimitTextBox)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.CreditYesRadioButton)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.ProfileNoteLabel)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.SignatureLabel)
        Me.ProfileDetailsGroupBox.Controls.Add(Me.CreditLimitLabel)
        Me.ProfileDetailsGroupBox.Location = New System.Drawing.Point(471, 308)
        Me.ProfileDetailsGroupBox.Name = "GroupBox15"
        Me.ProfileDetailsGroupBox.Size = New System.Drawing.Size(432, 214)
        Me.ProfileDetailsGroupBox.TabIndex = 136
        Me.ProfileDetailsGroupBox.TabStop = False
        Me.ProfileDetailsGroupBox.Text = "Other Details"
        '
        'cmbpricecategory
        '
        Me.PriceCategoryComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PriceCategoryComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PriceCategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PriceCategoryComboBox.FormattingEnabled = True
        Me.PriceCategoryComboBox.Location = New System.Drawing.Point(152, 91)
        Me.PriceCategoryComboBox.MaxLength = 50
        Me.PriceCategoryComboBox.Name = "cmbpricecategory"
        Me.PriceCategoryComboBox.Size = New System.Drawing.Size(244, 23)
        Me.PriceCategoryComboBox.TabIndex = 156
        '
        'lblpricecategory
        '
        Me.PriceCategoryLabel.AutoSize = True
        Me.PriceCategoryLabel.Location = New System.Drawing.Point(21, 94)
        Me.PriceCategoryLabel.Name = "lblpricecategory"
        Me.PriceCategoryLabel.Size = New System.Drawing.Size(84, 15)
        Me.PriceCategoryLabel.TabIndex = 157
        Me.PriceCategoryLabel.Text = "Price Category"
        '
        'rbcreditno
        '
        Me.CreditNoRadioButton.AutoSize = True
        Me.CreditNoRadioButton.Checked = True
        Me.CreditNoRadioButton.Location = New System.Drawing.Point(222, 27)
        Me.CreditNoRadioButton.Name = "rbcreditno"
        Me.CreditNoRadioButton.Size = New System.Drawing.Size(41, 19)
        Me.CreditNoRadioButton.TabIndex = 19
        Me.CreditNoRadioButton.TabStop = True
        Me.CreditNoRadioButton.Text = "No"
        Me.CreditNoRadioButton.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(21, 128)
        Me.RemarksLabel.Name = "Label43"
        Me.RemarksLabel.Size = New System.Drawing.Size(84, 15)
        Me.RemarksLabel.TabIndex = 135
        Me.RemarksLabel.Text = "Remark / Note"
        '
        'txtprofileremarks
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(152, 125)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtprofileremarks"
        Me.RemarksTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksTextBox.Size = New System.Drawing.Size(244, 76)
        Me.RemarksTextBox.TabIndex = 21
        '
        'txtcreditlimit
        '
        Me.CreditLimitTextBox.Location = New System.Drawing.Point(181, 57)
        Me.CreditLimitTextBox.MaxLength = 10
        Me.CreditLimitTextBox.Name = "txtcreditlimit"
        Me.CreditLimitTextBox.Size = New System.Drawing.Size(215, 23)
        Me.CreditLimitTextBox.TabIndex = 20
        '
        'rbcredityes
        '
        Me.CreditYesRadioButton.AutoSize = True
        Me.CreditYesRadioButton.Location = New System.Drawing.Point(153, 27)
        Me.CreditYesRadioButton.Name = "rbcredityes"
        Me.CreditYesRadioButton.Size = New System.Drawing.Size(42, 19)
        Me.CreditYesRadioButton.TabIndex = 18
        Me.CreditYesRadioButton.Text = "Yes"
        Me.CreditYesRadioButton.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.ProfileNoteLabel.AutoSize = True
        Me.ProfileNoteLabel.Location = New System.Drawing.Point(21, 29)
        Me.ProfileNoteLabel.Name = "Label42"
        Me.ProfileNoteLabel.Size = New System.Drawing.Size(85, 15)
        Me.ProfileNoteLabel.TabIndex = 41
        Me.ProfileNoteLabel.Text = "Credit Allowed"
        '
        'lblsign1
        '
        Me.SignatureLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignatureLabel.ForeColor = System.Drawing.Color.White
        Me.SignatureLabel.Location = New System.Drawing.Point(152, 57)
        Me.SignatureLabel.Name = "lblsign1"
        Me.SignatureLabel.Size = New System.Drawing.Size(30, 23)
        Me.SignatureLabel.TabIndex = 154
        Me.SignatureLabel.Text = "Rs."
        Me.SignatureLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.CreditLimitLabel.AutoSize = True
        Me.CreditLimitLabel.Location = New System.Drawing.Point(20, 60)
        Me.CreditLimitLabel.Name = "Label18"
        Me.CreditLimitLabel.Size = New System.Drawing.Size(69, 15)
        Me.CreditLimitLabel.TabIndex = 155
        Me.CreditLimitLabel.Text = "Credit Limit"
        '
        'TabControl1
        '
        Me.MainTabControl.Controls.Add(Me.ProfileTab)
        Me.MainTabControl.Controls.Add(Me.AccountsTab)
        Me.MainTabControl.Controls.Add(Me.PaymentHistoryTab)
        Me.MainTabControl.Controls.Add(Me.InvoicesTab)
        Me.MainTabControl.Controls.Add(Me.PerformaInvoicesTab)
        Me.MainTabControl.Controls.Add(Me.QuotationsTab)
        Me.MainTabControl.Controls.Add(Me.AlertsTab)
        Me.MainTabControl.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MainTabControl.Location = New System.Drawing.Point(244, 12)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(928, 637)
        Me.MainTabControl.TabIndex = 135
        '
        'TabProfile
        '
        Me.ProfileTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProfileTab.Controls.Add(Me.DobGroup)
        Me.ProfileTab.Controls.Add(Me.OpeningBalanceGroup)
        Me.ProfileTab.Controls.Add(Me.StatusLabel)
        Me.ProfileTab.Controls.Add(Me.AddressGroup)
        Me.ProfileTab.Controls.Add(Me.ProfileDetailsGroupBox)
        Me.ProfileTab.Controls.Add(Me.RemarksGroupBox)
        Me.ProfileTab.Controls.Add(Me.ProfileGroupBox)
        Me.ProfileTab.Controls.Add(Me.AccountsGroupBox)
        Me.ProfileTab.Location = New System.Drawing.Point(4, 24)
        Me.ProfileTab.Name = "TabProfile"
        Me.ProfileTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ProfileTab.Size = New System.Drawing.Size(920, 609)
        Me.ProfileTab.TabIndex = 0
        Me.ProfileTab.Text = "Profile"
        '
        'GroupBox7
        '
        Me.DobGroup.Controls.Add(Me.AnniversaryCheckBox)
        Me.DobGroup.Controls.Add(Me.AnniversaryPicker)
        Me.DobGroup.Controls.Add(Me.DobCaption)
        Me.DobGroup.Controls.Add(Me.DobCheckBox)
        Me.DobGroup.Controls.Add(Me.DobAgeCaption)
        Me.DobGroup.Controls.Add(Me.DobPicker)
        Me.DobGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DobGroup.Location = New System.Drawing.Point(471, 204)
        Me.DobGroup.Name = "GroupBox7"
        Me.DobGroup.Size = New System.Drawing.Size(432, 98)
        Me.DobGroup.TabIndex = 135
        Me.DobGroup.TabStop = False
        Me.DobGroup.Text = "Anniversary"
        '
        'chkanniv
        '
        Me.AnniversaryCheckBox.AutoSize = True
        Me.AnniversaryCheckBox.Location = New System.Drawing.Point(152, 62)
        Me.AnniversaryCheckBox.Name = "chkanniv"
        Me.AnniversaryCheckBox.Size = New System.Drawing.Size(82, 19)
        Me.AnniversaryCheckBox.TabIndex = 18
        Me.AnniversaryCheckBox.Text = "Applicable"
        Me.AnniversaryCheckBox.UseVisualStyleBackColor = True
        '
        'dtpanniv
        '
        Me.AnniversaryPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.AnniversaryPicker.Enabled = False
        Me.AnniversaryPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AnniversaryPicker.Location = New System.Drawing.Point(240, 60)
        Me.AnniversaryPicker.Name = "dtpanniv"
        Me.AnniversaryPicker.Size = New System.Drawing.Size(156, 23)
        Me.AnniversaryPicker.TabIndex = 19
        '
        'Label31
        '
        Me.DobCaption.AutoSize = True
        Me.DobCaption.Location = New System.Drawing.Point(21, 32)
        Me.DobCaption.Name = "Label31"
        Me.DobCaption.Size = New System.Drawing.Size(73, 15)
        Me.DobCaption.TabIndex = 31
        Me.DobCaption.Text = "Date of Birth"
        '
        'chkdob
        '
        Me.DobCheckBox.AutoSize = True
        Me.DobCheckBox.Location = New System.Drawing.Point(152, 28)
        Me.DobCheckBox.Name = "chkdob"
        Me.DobCheckBox.Size = New System.Drawing.Size(82, 19)
        Me.DobCheckBox.TabIndex = 16
        Me.DobCheckBox.Text = "Applicable"
        Me.DobCheckBox.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.DobAgeCaption.AutoSize = True
        Me.DobAgeCaption.Location = New System.Drawing.Point(21, 63)
        Me.DobAgeCaption.Name = "Label32"
        Me.DobAgeCaption.Size = New System.Drawing.Size(69, 15)
        Me.DobAgeCaption.TabIndex = 33
        Me.DobAgeCaption.Text = "Anniversary"
        '
        'dtpdob
        '
        Me.DobPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DobPicker.Enabled = False
        Me.DobPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DobPicker.Location = New System.Drawing.Point(240, 26)
        Me.DobPicker.Name = "dtpdob"
        Me.DobPicker.Size = New System.Drawing.Size(156, 23)
        Me.DobPicker.TabIndex = 17
        '
        'GroupBox6
        '
        Me.OpeningBalanceGroup.Controls.Add(Me.SignCaption)
        Me.OpeningBalanceGroup.Controls.Add(Me.CreditRadio)
        Me.OpeningBalanceGroup.Controls.Add(Me.DebitRadio)
        Me.OpeningBalanceGroup.Controls.Add(Me.OpeningBalanceBox)
        Me.OpeningBalanceGroup.Controls.Add(Me.OpeningBalanceCaption)
        Me.OpeningBalanceGroup.Controls.Add(Me.OpeningBalanceSignCaption)
        Me.OpeningBalanceGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpeningBalanceGroup.Location = New System.Drawing.Point(471, 6)
        Me.OpeningBalanceGroup.Name = "GroupBox6"
        Me.OpeningBalanceGroup.Size = New System.Drawing.Size(432, 91)
        Me.OpeningBalanceGroup.TabIndex = 133
        Me.OpeningBalanceGroup.TabStop = False
        Me.OpeningBalanceGroup.Text = "Account Details"
        '
        'lblsign2
        '
        Me.SignCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SignCaption.ForeColor = System.Drawing.Color.White
        Me.SignCaption.Location = New System.Drawing.Point(154, 54)
        Me.SignCaption.Name = "lblsign2"
        Me.SignCaption.Size = New System.Drawing.Size(30, 23)
        Me.SignCaption.TabIndex = 182
        Me.SignCaption.Text = "Rs."
        Me.SignCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rbcredit
        '
        Me.CreditRadio.AutoSize = True
        Me.CreditRadio.Location = New System.Drawing.Point(223, 24)
        Me.CreditRadio.Name = "rbcredit"
        Me.CreditRadio.Size = New System.Drawing.Size(57, 19)
        Me.CreditRadio.TabIndex = 15
        Me.CreditRadio.Text = "Credit"
        Me.CreditRadio.UseVisualStyleBackColor = True
        '
        'rbdebit
        '
        Me.DebitRadio.AutoSize = True
        Me.DebitRadio.Checked = True
        Me.DebitRadio.Location = New System.Drawing.Point(152, 24)
        Me.DebitRadio.Name = "rbdebit"
        Me.DebitRadio.Size = New System.Drawing.Size(53, 19)
        Me.DebitRadio.TabIndex = 14
        Me.DebitRadio.TabStop = True
        Me.DebitRadio.Text = "Debit"
        Me.DebitRadio.UseVisualStyleBackColor = True
        '
        'txtopbalance
        '
        Me.OpeningBalanceBox.Location = New System.Drawing.Point(183, 54)
        Me.OpeningBalanceBox.MaxLength = 10
        Me.OpeningBalanceBox.Name = "txtopbalance"
        Me.OpeningBalanceBox.Size = New System.Drawing.Size(214, 23)
        Me.OpeningBalanceBox.TabIndex = 16
        '
        'Label29
        '
        Me.OpeningBalanceCaption.AutoSize = True
        Me.OpeningBalanceCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpeningBalanceCaption.Location = New System.Drawing.Point(22, 57)
        Me.OpeningBalanceCaption.Name = "Label29"
        Me.OpeningBalanceCaption.Size = New System.Drawing.Size(97, 15)
        Me.OpeningBalanceCaption.TabIndex = 18
        Me.OpeningBalanceCaption.Text = "Opening Balance"
        '
        'Label30
        '
        Me.OpeningBalanceSignCaption.AutoSize = True
        Me.OpeningBalanceSignCaption.Location = New System.Drawing.Point(21, 27)
        Me.OpeningBalanceSignCaption.Name = "Label30"
        Me.OpeningBalanceSignCaption.Size = New System.Drawing.Size(31, 15)
        Me.OpeningBalanceSignCaption.TabIndex = 0
        Me.OpeningBalanceSignCaption.Text = "Type"
        '
        'lblstatus
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(13, 562)
        Me.StatusLabel.Name = "lblstatus"
        Me.StatusLabel.Size = New System.Drawing.Size(148, 17)
        Me.StatusLabel.TabIndex = 136
        Me.StatusLabel.Text = "Check GSTIN/UIN Status"
        '
        'GroupBox5
        '
        Me.AddressGroup.Controls.Add(Me.GstLoadingImage)
        Me.AddressGroup.Controls.Add(Me.TradeNameTextBox)
        Me.AddressGroup.Controls.Add(Me.TradeNameLabel)
        Me.AddressGroup.Controls.Add(Me.GstVerifiedImage)
        Me.AddressGroup.Controls.Add(Me.GstTypeComboBox)
        Me.AddressGroup.Controls.Add(Me.GstTypeLabel)
        Me.AddressGroup.Controls.Add(Me.GstinTextBox)
        Me.AddressGroup.Controls.Add(Me.GstinLabel)
        Me.AddressGroup.Controls.Add(Me.PanLabel)
        Me.AddressGroup.Controls.Add(Me.PanTextBox)
        Me.AddressGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddressGroup.Location = New System.Drawing.Point(16, 360)
        Me.AddressGroup.Name = "GroupBox5"
        Me.AddressGroup.Size = New System.Drawing.Size(432, 162)
        Me.AddressGroup.TabIndex = 131
        Me.AddressGroup.TabStop = False
        Me.AddressGroup.Text = "Tax Details"
        '
        'ImageLoadingGSTData
        '
        Me.GstLoadingImage.BackColor = System.Drawing.Color.White
        Me.GstLoadingImage.Image = ImageResources.IconLoadingBlue20
        Me.GstLoadingImage.Location = New System.Drawing.Point(374, 59)
        Me.GstLoadingImage.Name = "ImageLoadingGSTData"
        Me.GstLoadingImage.Size = New System.Drawing.Size(20, 20)
        Me.GstLoadingImage.TabIndex = 166
        Me.GstLoadingImage.TabStop = False
        Me.GstLoadingImage.Visible = False
        '
        'txttradename
        '
        Me.TradeNameTextBox.Location = New System.Drawing.Point(153, 126)
        Me.TradeNameTextBox.MaxLength = 100
        Me.TradeNameTextBox.Name = "txttradename"
        Me.TradeNameTextBox.ReadOnly = True
        Me.TradeNameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.TradeNameTextBox.TabIndex = 14
        '
        'Label11
        '
        Me.TradeNameLabel.AutoSize = True
        Me.TradeNameLabel.Location = New System.Drawing.Point(23, 129)
        Me.TradeNameLabel.Name = "Label11"
        Me.TradeNameLabel.Size = New System.Drawing.Size(70, 15)
        Me.TradeNameLabel.TabIndex = 165
        Me.TradeNameLabel.Text = "Trade Name"
        '
        'ImageGSTVerified
        '
        Me.GstVerifiedImage.BackColor = System.Drawing.Color.White
        Me.GstVerifiedImage.Image = ImageResources.IconVerifiedBadgeBlue20
        Me.GstVerifiedImage.Location = New System.Drawing.Point(374, 59)
        Me.GstVerifiedImage.Name = "ImageGSTVerified"
        Me.GstVerifiedImage.Size = New System.Drawing.Size(20, 20)
        Me.GstVerifiedImage.TabIndex = 165
        Me.GstVerifiedImage.TabStop = False
        Me.GstVerifiedImage.Visible = False
        '
        'cmbgsttype
        '
        Me.GstTypeComboBox.AutoCompleteCustomSource.AddRange(New String() {"Aadhaar Card", "PAN Card", "Driving License", "Government ID", "Student ID"})
        Me.GstTypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GstTypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GstTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GstTypeComboBox.FormattingEnabled = True
        Me.GstTypeComboBox.Items.AddRange(New Object() {"Unregistered", "Registered Business - Regular", "Registered Business - Composition"})
        Me.GstTypeComboBox.Location = New System.Drawing.Point(153, 92)
        Me.GstTypeComboBox.MaxLength = 50
        Me.GstTypeComboBox.Name = "cmbgsttype"
        Me.GstTypeComboBox.Size = New System.Drawing.Size(244, 23)
        Me.GstTypeComboBox.TabIndex = 13
        '
        'Label9
        '
        Me.GstTypeLabel.AutoSize = True
        Me.GstTypeLabel.Location = New System.Drawing.Point(23, 95)
        Me.GstTypeLabel.Name = "Label9"
        Me.GstTypeLabel.Size = New System.Drawing.Size(57, 15)
        Me.GstTypeLabel.TabIndex = 34
        Me.GstTypeLabel.Text = "GST  Type"
        '
        'txtgstin
        '
        Me.GstinTextBox.Location = New System.Drawing.Point(153, 58)
        Me.GstinTextBox.MaxLength = 15
        Me.GstinTextBox.Name = "txtgstin"
        Me.GstinTextBox.Size = New System.Drawing.Size(244, 23)
        Me.GstinTextBox.TabIndex = 11
        '
        'Label8
        '
        Me.GstinLabel.AutoSize = True
        Me.GstinLabel.Location = New System.Drawing.Point(22, 27)
        Me.GstinLabel.Name = "Label8"
        Me.GstinLabel.Size = New System.Drawing.Size(52, 15)
        Me.GstinLabel.TabIndex = 31
        Me.GstinLabel.Text = "PAN No."
        '
        'Label16
        '
        Me.PanLabel.AutoSize = True
        Me.PanLabel.Location = New System.Drawing.Point(22, 62)
        Me.PanLabel.Name = "Label16"
        Me.PanLabel.Size = New System.Drawing.Size(39, 15)
        Me.PanLabel.TabIndex = 33
        Me.PanLabel.Text = "GSTIN"
        '
        'txtpan
        '
        Me.PanTextBox.Location = New System.Drawing.Point(153, 24)
        Me.PanTextBox.MaxLength = 10
        Me.PanTextBox.Name = "txtpan"
        Me.PanTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PanTextBox.TabIndex = 10
        '
        'GroupBox8
        '
        Me.AccountsGroupBox.Controls.Add(Me.PhoneBox)
        Me.AccountsGroupBox.Controls.Add(Me.PhoneTypeCaption)
        Me.AccountsGroupBox.Controls.Add(Me.PhoneCaption)
        Me.AccountsGroupBox.Controls.Add(Me.StateErrorPicture)
        Me.AccountsGroupBox.Controls.Add(Me.StateComboBox)
        Me.AccountsGroupBox.Controls.Add(Me.CountryTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.StateLabel)
        Me.AccountsGroupBox.Controls.Add(Me.PincodeTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.PincodeLabel)
        Me.AccountsGroupBox.Controls.Add(Me.CityLabel)
        Me.AccountsGroupBox.Controls.Add(Me.CityTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.CountryLabel)
        Me.AccountsGroupBox.Controls.Add(Me.MobileErrorImage)
        Me.AccountsGroupBox.Controls.Add(Me.AddressErrorImage)
        Me.AccountsGroupBox.Controls.Add(Me.NameErrorImage)
        Me.AccountsGroupBox.Controls.Add(Me.ProfileLabelContact)
        Me.AccountsGroupBox.Controls.Add(Me.ProfileLabelAddress)
        Me.AccountsGroupBox.Controls.Add(Me.ProfileLabelEmail)
        Me.AccountsGroupBox.Controls.Add(Me.ProfileLabelName)
        Me.AccountsGroupBox.Controls.Add(Me.ContactTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.EmailTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.AddressTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.NameTextBox)
        Me.AccountsGroupBox.Controls.Add(Me.AccountsTitleLabel)
        Me.AccountsGroupBox.Controls.Add(Me.AccountsSummaryLabel)
        Me.AccountsGroupBox.Controls.Add(Me.AccountsHeaderLabel)
        Me.AccountsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountsGroupBox.Location = New System.Drawing.Point(16, 6)
        Me.AccountsGroupBox.Name = "GroupBox8"
        Me.AccountsGroupBox.Size = New System.Drawing.Size(432, 348)
        Me.AccountsGroupBox.TabIndex = 122
        Me.AccountsGroupBox.TabStop = False
        Me.AccountsGroupBox.Text = "Customer Details"
        '
        'txtphone
        '
        Me.PhoneBox.Location = New System.Drawing.Point(153, 279)
        Me.PhoneBox.MaxLength = 12
        Me.PhoneBox.Name = "txtphone"
        Me.PhoneBox.Size = New System.Drawing.Size(244, 23)
        Me.PhoneBox.TabIndex = 10
        '
        'Label25
        '
        Me.PhoneTypeCaption.AutoSize = True
        Me.PhoneTypeCaption.Location = New System.Drawing.Point(23, 282)
        Me.PhoneTypeCaption.Name = "Label25"
        Me.PhoneTypeCaption.Size = New System.Drawing.Size(60, 15)
        Me.PhoneTypeCaption.TabIndex = 163
        Me.PhoneTypeCaption.Text = "Phone No"
        '
        'Label24
        '
        Me.PhoneCaption.AutoSize = True
        Me.PhoneCaption.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhoneCaption.ForeColor = System.Drawing.Color.Red
        Me.PhoneCaption.Location = New System.Drawing.Point(52, 143)
        Me.PhoneCaption.Name = "Label24"
        Me.PhoneCaption.Size = New System.Drawing.Size(12, 15)
        Me.PhoneCaption.TabIndex = 161
        Me.PhoneCaption.Text = "*"
        '
        'ErrorState
        '
        Me.StateErrorPicture.Image = ImageResources.IconError24
        Me.StateErrorPicture.Location = New System.Drawing.Point(403, 142)
        Me.StateErrorPicture.Name = "ErrorState"
        Me.StateErrorPicture.Size = New System.Drawing.Size(24, 24)
        Me.StateErrorPicture.TabIndex = 160
        Me.StateErrorPicture.TabStop = False
        Me.StateErrorPicture.Visible = False
        '
        'cmbstate
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Items.AddRange(New Object() {"Andaman and Nicobar", "Andhra Pradesh", "Arunachal Pradesh", "Assam", "Bihar", "Chandigarh", "Chhattisgarh", "Dadra and Nagar Haveli", "Daman and Diu", "Delhi", "Goa", "Gujarat", "Haryana", "Himachal Pradesh", "Jammu and Kashmir", "Jharkhand", "Karnataka", "Kerala", "Ladakh", "Lakshadweep", "Madhya Pradesh", "Maharashtra", "Manipur", "Meghalaya", "Mizoram", "Nagaland", "Odisha", "Puducherry", "Punjab", "Rajasthan", "Sikkim", "Tamil Nadu", "Telangana", "Tripura", "Uttar Pradesh", "Uttarakhand", "West Bengal"})
        Me.StateComboBox.Location = New System.Drawing.Point(153, 143)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(244, 23)
        Me.StateComboBox.TabIndex = 6
        '
        'txtcountry
        '
        Me.CountryTextBox.Location = New System.Drawing.Point(153, 211)
        Me.CountryTextBox.MaxLength = 50
        Me.CountryTextBox.Name = "txtcountry"
        Me.CountryTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CountryTextBox.TabIndex = 8
        Me.CountryTextBox.Text = "India"
        '
        'Label7
        '
        Me.StateLabel.AutoSize = True
        Me.StateLabel.Location = New System.Drawing.Point(23, 214)
        Me.StateLabel.Name = "Label7"
        Me.StateLabel.Size = New System.Drawing.Size(50, 15)
        Me.StateLabel.TabIndex = 158
        Me.StateLabel.Text = "Country"
        '
        'txtpincode
        '
        Me.PincodeTextBox.Location = New System.Drawing.Point(153, 177)
        Me.PincodeTextBox.MaxLength = 6
        Me.PincodeTextBox.Name = "txtpincode"
        Me.PincodeTextBox.Size = New System.Drawing.Size(244, 23)
        Me.PincodeTextBox.TabIndex = 7
        '
        'Label5
        '
        Me.PincodeLabel.AutoSize = True
        Me.PincodeLabel.Location = New System.Drawing.Point(23, 180)
        Me.PincodeLabel.Name = "Label5"
        Me.PincodeLabel.Size = New System.Drawing.Size(57, 15)
        Me.PincodeLabel.TabIndex = 156
        Me.PincodeLabel.Text = "PIN Code"
        '
        'Label4
        '
        Me.CityLabel.AutoSize = True
        Me.CityLabel.Location = New System.Drawing.Point(23, 146)
        Me.CityLabel.Name = "Label4"
        Me.CityLabel.Size = New System.Drawing.Size(33, 15)
        Me.CityLabel.TabIndex = 154
        Me.CityLabel.Text = "State"
        '
        'txtcity
        '
        Me.CityTextBox.Location = New System.Drawing.Point(153, 109)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "txtcity"
        Me.CityTextBox.Size = New System.Drawing.Size(244, 23)
        Me.CityTextBox.TabIndex = 5
        '
        'Label1
        '
        Me.CountryLabel.AutoSize = True
        Me.CountryLabel.Location = New System.Drawing.Point(23, 112)
        Me.CountryLabel.Name = "Label1"
        Me.CountryLabel.Size = New System.Drawing.Size(28, 15)
        Me.CountryLabel.TabIndex = 152
        Me.CountryLabel.Text = "City"
        '
        'ErrorMobile
        '
        Me.MobileErrorImage.Image = ImageResources.IconError24
        Me.MobileErrorImage.Location = New System.Drawing.Point(403, 312)
        Me.MobileErrorImage.Name = "ErrorMobile"
        Me.MobileErrorImage.Size = New System.Drawing.Size(24, 24)
        Me.MobileErrorImage.TabIndex = 150
        Me.MobileErrorImage.TabStop = False
        Me.MobileErrorImage.Visible = False
        '
        'ErrorAddress
        '
        Me.AddressErrorImage.Image = ImageResources.IconError24
        Me.AddressErrorImage.Location = New System.Drawing.Point(403, 57)
        Me.AddressErrorImage.Name = "ErrorAddress"
        Me.AddressErrorImage.Size = New System.Drawing.Size(24, 24)
        Me.AddressErrorImage.TabIndex = 149
        Me.AddressErrorImage.TabStop = False
        Me.AddressErrorImage.Visible = False
        '
        'ErrorName
        '
        Me.NameErrorImage.Image = ImageResources.IconError24
        Me.NameErrorImage.Location = New System.Drawing.Point(403, 23)
        Me.NameErrorImage.Name = "ErrorName"
        Me.NameErrorImage.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorImage.TabIndex = 148
        Me.NameErrorImage.TabStop = False
        Me.NameErrorImage.Visible = False
        '
        'Label6
        '
        Me.AccountsTitleLabel.AutoSize = True
        Me.AccountsTitleLabel.Location = New System.Drawing.Point(22, 248)
        Me.AccountsTitleLabel.Name = "Label6"
        Me.AccountsTitleLabel.Size = New System.Drawing.Size(50, 15)
        Me.AccountsTitleLabel.TabIndex = 42
        Me.AccountsTitleLabel.Text = "Email ID"
        '
        'Label3
        '
        Me.AccountsSummaryLabel.AutoSize = True
        Me.AccountsSummaryLabel.Location = New System.Drawing.Point(23, 61)
        Me.AccountsSummaryLabel.Name = "Label3"
        Me.AccountsSummaryLabel.Size = New System.Drawing.Size(85, 15)
        Me.AccountsSummaryLabel.TabIndex = 39
        Me.AccountsSummaryLabel.Text = "Billing Address"
        '
        'Label2
        '
        Me.AccountsHeaderLabel.AutoSize = True
        Me.AccountsHeaderLabel.Location = New System.Drawing.Point(23, 27)
        Me.AccountsHeaderLabel.Name = "Label2"
        Me.AccountsHeaderLabel.Size = New System.Drawing.Size(61, 15)
        Me.AccountsHeaderLabel.TabIndex = 38
        Me.AccountsHeaderLabel.Text = "Full Name"
        '
        'TabAccounts
        '
        Me.AccountsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AccountsTab.Controls.Add(Me.ExportAccountHistoryLink)
        Me.AccountsTab.Controls.Add(Me.AccountSearchButton)
        Me.AccountsTab.Controls.Add(Me.AccountToPicker)
        Me.AccountsTab.Controls.Add(Me.AccountToCaption)
        Me.AccountsTab.Controls.Add(Me.AccountFromCaption)
        Me.AccountsTab.Controls.Add(Me.AccountFromPicker)
        Me.AccountsTab.Controls.Add(Me.AccountListGroupBox)
        Me.AccountsTab.Controls.Add(Me.WriteOffButton)
        Me.AccountsTab.Controls.Add(Me.AdjustmentsButton)
        Me.AccountsTab.Controls.Add(Me.PaymentButton)
        Me.AccountsTab.Location = New System.Drawing.Point(4, 24)
        Me.AccountsTab.Name = "TabAccounts"
        Me.AccountsTab.Size = New System.Drawing.Size(920, 609)
        Me.AccountsTab.TabIndex = 3
        Me.AccountsTab.Text = "Accounts"
        '
        'btnexportachis
        '
        Me.ExportAccountHistoryLink.AutoSize = True
        Me.ExportAccountHistoryLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportAccountHistoryLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExportAccountHistoryLink.Location = New System.Drawing.Point(818, 89)
        Me.ExportAccountHistoryLink.Name = "btnexportachis"
        Me.ExportAccountHistoryLink.Size = New System.Drawing.Size(86, 15)
        Me.ExportAccountHistoryLink.TabIndex = 26
        Me.ExportAccountHistoryLink.TabStop = True
        Me.ExportAccountHistoryLink.Text = "Export To Excel"
        Me.ExportAccountHistoryLink.Visible = False
        '
        'btnacsearch
        '
        Me.AccountSearchButton.Location = New System.Drawing.Point(646, 78)
        Me.AccountSearchButton.Name = "btnacsearch"
        Me.AccountSearchButton.Size = New System.Drawing.Size(75, 25)
        Me.AccountSearchButton.TabIndex = 25
        Me.AccountSearchButton.Text = "Search"
        Me.AccountSearchButton.UseVisualStyleBackColor = True
        '
        'dtpacto
        '
        Me.AccountToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.AccountToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AccountToPicker.Location = New System.Drawing.Point(461, 79)
        Me.AccountToPicker.Name = "dtpacto"
        Me.AccountToPicker.Size = New System.Drawing.Size(179, 23)
        Me.AccountToPicker.TabIndex = 24
        '
        'Label26
        '
        Me.AccountToCaption.AutoSize = True
        Me.AccountToCaption.Location = New System.Drawing.Point(435, 83)
        Me.AccountToCaption.Name = "Label26"
        Me.AccountToCaption.Size = New System.Drawing.Size(21, 15)
        Me.AccountToCaption.TabIndex = 23
        Me.AccountToCaption.Text = "to "
        '
        'Label27
        '
        Me.AccountFromCaption.AutoSize = True
        Me.AccountFromCaption.Location = New System.Drawing.Point(208, 83)
        Me.AccountFromCaption.Name = "Label27"
        Me.AccountFromCaption.Size = New System.Drawing.Size(35, 15)
        Me.AccountFromCaption.TabIndex = 22
        Me.AccountFromCaption.Text = "From"
        '
        'dtpacfrom
        '
        Me.AccountFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.AccountFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AccountFromPicker.Location = New System.Drawing.Point(249, 79)
        Me.AccountFromPicker.Name = "dtpacfrom"
        Me.AccountFromPicker.Size = New System.Drawing.Size(179, 23)
        Me.AccountFromPicker.TabIndex = 21
        '
        'GroupBox13
        '
        Me.AccountListGroupBox.Controls.Add(Me.LoadingImage)
        Me.AccountListGroupBox.Controls.Add(Me.NoAccountsImage)
        Me.AccountListGroupBox.Controls.Add(Me.AccountsGrid)
        Me.AccountListGroupBox.Location = New System.Drawing.Point(18, 108)
        Me.AccountListGroupBox.Name = "GroupBox13"
        Me.AccountListGroupBox.Size = New System.Drawing.Size(885, 495)
        Me.AccountListGroupBox.TabIndex = 6
        Me.AccountListGroupBox.TabStop = False
        Me.AccountListGroupBox.Text = "Account History"
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(417, 222)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 150
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoAccounts
        '
        Me.NoAccountsImage.Image = ImageResources.IconNoResult
        Me.NoAccountsImage.Location = New System.Drawing.Point(354, 192)
        Me.NoAccountsImage.Name = "ImageNoAccounts"
        Me.NoAccountsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoAccountsImage.TabIndex = 148
        Me.NoAccountsImage.TabStop = False
        '
        'DataGridViewAccounts
        '
        Me.AccountsGrid.AllowUserToAddRows = False
        Me.AccountsGrid.AllowUserToDeleteRows = False
        Me.AccountsGrid.AllowUserToResizeColumns = False
        Me.AccountsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle52.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.AccountsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle52
        Me.AccountsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.AccountsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AccountsGrid.CausesValidation = False
        Me.AccountsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle53.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle53.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle53.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle53.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle53.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AccountsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle53
        Me.AccountsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AccountsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ExtraColumn7, Me.DescriptionColumn, Me.CreditColumn, Me.DebitColumn, Me.BalanceColumn})
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AccountsGrid.DefaultCellStyle = DataGridViewCellStyle54
        Me.AccountsGrid.EnableHeadersVisualStyles = False
        Me.AccountsGrid.Location = New System.Drawing.Point(6, 22)
        Me.AccountsGrid.Name = "DataGridViewAccounts"
        Me.AccountsGrid.ReadOnly = True
        Me.AccountsGrid.RowHeadersVisible = False
        Me.AccountsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AccountsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.AccountsGrid.ShowCellErrors = False
        Me.AccountsGrid.ShowCellToolTips = False
        Me.AccountsGrid.ShowEditingIcon = False
        Me.AccountsGrid.ShowRowErrors = False
        Me.AccountsGrid.Size = New System.Drawing.Size(873, 467)
        Me.AccountsGrid.TabIndex = 100
        Me.AccountsGrid.TabStop = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.ExtraColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn7.DataPropertyName = "TranDate"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle55.Format = "dd-MMM-yyyy"
        Me.ExtraColumn7.DefaultCellStyle = DataGridViewCellStyle55
        Me.ExtraColumn7.HeaderText = "Date"
        Me.ExtraColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.ExtraColumn7.ReadOnly = True
        Me.ExtraColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExtraColumn7.Width = 122
        '
        'Description
        '
        Me.DescriptionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DescriptionColumn.DataPropertyName = "Description"
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DescriptionColumn.DefaultCellStyle = DataGridViewCellStyle56
        Me.DescriptionColumn.HeaderText = "Description"
        Me.DescriptionColumn.Name = "Description"
        Me.DescriptionColumn.ReadOnly = True
        Me.DescriptionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DescriptionColumn.Width = 360
        '
        'Cr
        '
        Me.CreditColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreditColumn.DataPropertyName = "CrAmt"
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Format = "c"
        Me.CreditColumn.DefaultCellStyle = DataGridViewCellStyle57
        Me.CreditColumn.HeaderText = "Cr."
        Me.CreditColumn.Name = "Cr"
        Me.CreditColumn.ReadOnly = True
        Me.CreditColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CreditColumn.Width = 125
        '
        'Dr
        '
        Me.DebitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DebitColumn.DataPropertyName = "DrAmt"
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle58.Format = "c"
        Me.DebitColumn.DefaultCellStyle = DataGridViewCellStyle58
        Me.DebitColumn.HeaderText = "Dr."
        Me.DebitColumn.Name = "Dr"
        Me.DebitColumn.ReadOnly = True
        Me.DebitColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DebitColumn.Width = 125
        '
        'Balance
        '
        Me.BalanceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BalanceColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle59.Format = "c"
        DataGridViewCellStyle59.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.BalanceColumn.DefaultCellStyle = DataGridViewCellStyle59
        Me.BalanceColumn.HeaderText = "Balance"
        Me.BalanceColumn.Name = "Balance"
        Me.BalanceColumn.ReadOnly = True
        Me.BalanceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BalanceColumn.Width = 140
        '
        'btnwriteoff
        '
        Me.WriteOffButton.Location = New System.Drawing.Point(559, 19)
        Me.WriteOffButton.Name = "btnwriteoff"
        Me.WriteOffButton.Size = New System.Drawing.Size(175, 35)
        Me.WriteOffButton.TabIndex = 3
        Me.WriteOffButton.Text = "Write-Off"
        Me.WriteOffButton.UseVisualStyleBackColor = True
        '
        'btnacadjustments
        '
        Me.AdjustmentsButton.Location = New System.Drawing.Point(378, 19)
        Me.AdjustmentsButton.Name = "btnacadjustments"
        Me.AdjustmentsButton.Size = New System.Drawing.Size(175, 35)
        Me.AdjustmentsButton.TabIndex = 2
        Me.AdjustmentsButton.Text = "Add / Modify Adjustment"
        Me.AdjustmentsButton.UseVisualStyleBackColor = True
        '
        'btnacpayment
        '
        Me.PaymentButton.Location = New System.Drawing.Point(197, 19)
        Me.PaymentButton.Name = "btnacpayment"
        Me.PaymentButton.Size = New System.Drawing.Size(175, 35)
        Me.PaymentButton.TabIndex = 1
        Me.PaymentButton.Text = "Add / Modify Payment"
        Me.PaymentButton.UseVisualStyleBackColor = True
        '
        'TabPaymentHistory
        '
        Me.PaymentHistoryTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentHistoryTab.Controls.Add(Me.ExportPayHistoryLink)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentHistorySearchButton)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentHistoryToPicker)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentHistoryFromLabel)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentHistoryToLabel)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentHistoryFromPicker)
        Me.PaymentHistoryTab.Controls.Add(Me.PaymentHistoryGroup)
        Me.PaymentHistoryTab.Location = New System.Drawing.Point(4, 24)
        Me.PaymentHistoryTab.Name = "TabPaymentHistory"
        Me.PaymentHistoryTab.Size = New System.Drawing.Size(920, 609)
        Me.PaymentHistoryTab.TabIndex = 4
        Me.PaymentHistoryTab.Text = "Payment History"
        '
        'btnexportpayhis
        '
        Me.ExportPayHistoryLink.AutoSize = True
        Me.ExportPayHistoryLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPayHistoryLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExportPayHistoryLink.Location = New System.Drawing.Point(818, 54)
        Me.ExportPayHistoryLink.Name = "btnexportpayhis"
        Me.ExportPayHistoryLink.Size = New System.Drawing.Size(86, 15)
        Me.ExportPayHistoryLink.TabIndex = 25
        Me.ExportPayHistoryLink.TabStop = True
        Me.ExportPayHistoryLink.Text = "Export To Excel"
        Me.ExportPayHistoryLink.Visible = False
        '
        'btnpayhissearch
        '
        Me.PaymentHistorySearchButton.Location = New System.Drawing.Point(628, 20)
        Me.PaymentHistorySearchButton.Name = "btnpayhissearch"
        Me.PaymentHistorySearchButton.Size = New System.Drawing.Size(75, 25)
        Me.PaymentHistorySearchButton.TabIndex = 24
        Me.PaymentHistorySearchButton.Text = "Search"
        Me.PaymentHistorySearchButton.UseVisualStyleBackColor = True
        '
        'dtppayhisto
        '
        Me.PaymentHistoryToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PaymentHistoryToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PaymentHistoryToPicker.Location = New System.Drawing.Point(443, 21)
        Me.PaymentHistoryToPicker.Name = "dtppayhisto"
        Me.PaymentHistoryToPicker.Size = New System.Drawing.Size(179, 23)
        Me.PaymentHistoryToPicker.TabIndex = 23
        '
        'Label45
        '
        Me.PaymentHistoryFromLabel.AutoSize = True
        Me.PaymentHistoryFromLabel.Location = New System.Drawing.Point(416, 25)
        Me.PaymentHistoryFromLabel.Name = "Label45"
        Me.PaymentHistoryFromLabel.Size = New System.Drawing.Size(21, 15)
        Me.PaymentHistoryFromLabel.TabIndex = 22
        Me.PaymentHistoryFromLabel.Text = "to "
        '
        'Label53
        '
        Me.PaymentHistoryToLabel.AutoSize = True
        Me.PaymentHistoryToLabel.Location = New System.Drawing.Point(181, 25)
        Me.PaymentHistoryToLabel.Name = "Label53"
        Me.PaymentHistoryToLabel.Size = New System.Drawing.Size(35, 15)
        Me.PaymentHistoryToLabel.TabIndex = 21
        Me.PaymentHistoryToLabel.Text = "From"
        '
        'dtppayhisfrom
        '
        Me.PaymentHistoryFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PaymentHistoryFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PaymentHistoryFromPicker.Location = New System.Drawing.Point(231, 21)
        Me.PaymentHistoryFromPicker.Name = "dtppayhisfrom"
        Me.PaymentHistoryFromPicker.Size = New System.Drawing.Size(179, 23)
        Me.PaymentHistoryFromPicker.TabIndex = 20
        '
        'GroupBoxPaymentHistory
        '
        Me.PaymentHistoryGroup.Controls.Add(Me.NoPaymentHistoryImage)
        Me.PaymentHistoryGroup.Controls.Add(Me.PaymentHistoryGrid)
        Me.PaymentHistoryGroup.Location = New System.Drawing.Point(18, 72)
        Me.PaymentHistoryGroup.Name = "GroupBoxPaymentHistory"
        Me.PaymentHistoryGroup.Size = New System.Drawing.Size(885, 531)
        Me.PaymentHistoryGroup.TabIndex = 7
        Me.PaymentHistoryGroup.TabStop = False
        Me.PaymentHistoryGroup.Text = "Payment History"
        '
        'ImageNoPayHis
        '
        Me.NoPaymentHistoryImage.Image = ImageResources.IconNoResult
        Me.NoPaymentHistoryImage.Location = New System.Drawing.Point(349, 202)
        Me.NoPaymentHistoryImage.Name = "ImageNoPayHis"
        Me.NoPaymentHistoryImage.Size = New System.Drawing.Size(176, 110)
        Me.NoPaymentHistoryImage.TabIndex = 150
        Me.NoPaymentHistoryImage.TabStop = False
        '
        'DataGridViewPayHistory
        '
        Me.PaymentHistoryGrid.AllowUserToAddRows = False
        Me.PaymentHistoryGrid.AllowUserToDeleteRows = False
        Me.PaymentHistoryGrid.AllowUserToResizeColumns = False
        Me.PaymentHistoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle60.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PaymentHistoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle60
        Me.PaymentHistoryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentHistoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PaymentHistoryGrid.CausesValidation = False
        Me.PaymentHistoryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle61.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle61.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PaymentHistoryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle61
        Me.PaymentHistoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PaymentHistoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TranDateColumn, Me.RowNoColumn, Me.ExtraColumn8, Me.AmountColumn, Me.ExtraColumn9})
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle62.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PaymentHistoryGrid.DefaultCellStyle = DataGridViewCellStyle62
        Me.PaymentHistoryGrid.EnableHeadersVisualStyles = False
        Me.PaymentHistoryGrid.Location = New System.Drawing.Point(6, 22)
        Me.PaymentHistoryGrid.Name = "DataGridViewPayHistory"
        Me.PaymentHistoryGrid.ReadOnly = True
        Me.PaymentHistoryGrid.RowHeadersVisible = False
        Me.PaymentHistoryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PaymentHistoryGrid.ShowCellErrors = False
        Me.PaymentHistoryGrid.ShowCellToolTips = False
        Me.PaymentHistoryGrid.ShowEditingIcon = False
        Me.PaymentHistoryGrid.ShowRowErrors = False
        Me.PaymentHistoryGrid.Size = New System.Drawing.Size(873, 503)
        Me.PaymentHistoryGrid.TabIndex = 101
        Me.PaymentHistoryGrid.TabStop = False
        '
        'TranDate
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle63.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle63
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        Me.TranDateColumn.Width = 122
        '
        'RNo
        '
        Me.RowNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RowNoColumn.DataPropertyName = "ReceiptNo"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RowNoColumn.DefaultCellStyle = DataGridViewCellStyle64
        Me.RowNoColumn.HeaderText = "Receipt No."
        Me.RowNoColumn.Name = "RNo"
        Me.RowNoColumn.ReadOnly = True
        Me.RowNoColumn.Width = 125
        '
        'DataGridViewTextBoxColumn8
        '
        Me.ExtraColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn8.DataPropertyName = "Description"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ExtraColumn8.DefaultCellStyle = DataGridViewCellStyle65
        Me.ExtraColumn8.HeaderText = "Description"
        Me.ExtraColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.ExtraColumn8.ReadOnly = True
        Me.ExtraColumn8.Width = 250
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle66
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 125
        '
        'DataGridViewTextBoxColumn9
        '
        Me.ExtraColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn9.DataPropertyName = "Remarks"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExtraColumn9.DefaultCellStyle = DataGridViewCellStyle67
        Me.ExtraColumn9.HeaderText = "Remarks"
        Me.ExtraColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.ExtraColumn9.ReadOnly = True
        Me.ExtraColumn9.Width = 250
        '
        'TabInvoices
        '
        Me.InvoicesTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InvoicesTab.Controls.Add(Me.ExportInvoiceLink)
        Me.InvoicesTab.Controls.Add(Me.InvoiceSearchButton)
        Me.InvoicesTab.Controls.Add(Me.InvoiceGroupBox)
        Me.InvoicesTab.Controls.Add(Me.InvoiceToPicker)
        Me.InvoicesTab.Controls.Add(Me.InvoiceInfoLabel)
        Me.InvoicesTab.Controls.Add(Me.FieldInfoLabel)
        Me.InvoicesTab.Controls.Add(Me.InvoicesFromPicker)
        Me.InvoicesTab.Location = New System.Drawing.Point(4, 24)
        Me.InvoicesTab.Name = "TabInvoices"
        Me.InvoicesTab.Size = New System.Drawing.Size(920, 609)
        Me.InvoicesTab.TabIndex = 6
        Me.InvoicesTab.Text = "Invoices"
        '
        'btnexportinvoice
        '
        Me.ExportInvoiceLink.AutoSize = True
        Me.ExportInvoiceLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportInvoiceLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExportInvoiceLink.Location = New System.Drawing.Point(818, 54)
        Me.ExportInvoiceLink.Name = "btnexportinvoice"
        Me.ExportInvoiceLink.Size = New System.Drawing.Size(86, 15)
        Me.ExportInvoiceLink.TabIndex = 26
        Me.ExportInvoiceLink.TabStop = True
        Me.ExportInvoiceLink.Text = "Export To Excel"
        Me.ExportInvoiceLink.Visible = False
        '
        'dtpinvoicefrom
        '
        Me.InvoicesFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.InvoicesFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.InvoicesFromPicker.Location = New System.Drawing.Point(231, 21)
        Me.InvoicesFromPicker.Name = "dtpinvoicefrom"
        Me.InvoicesFromPicker.Size = New System.Drawing.Size(179, 23)
        Me.InvoicesFromPicker.TabIndex = 15
        '
        'TabPerformaInvoices
        '
        Me.PerformaInvoicesTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PerformaInvoicesTab.Controls.Add(Me.ExportPerformaLink)
        Me.PerformaInvoicesTab.Controls.Add(Me.PerformaSearchButton)
        Me.PerformaInvoicesTab.Controls.Add(Me.PerformaGroup)
        Me.PerformaInvoicesTab.Controls.Add(Me.PerformaToPicker)
        Me.PerformaInvoicesTab.Controls.Add(Me.PerformaToLabel)
        Me.PerformaInvoicesTab.Controls.Add(Me.PerformaFromLabel)
        Me.PerformaInvoicesTab.Controls.Add(Me.PerformaFromPicker)
        Me.PerformaInvoicesTab.Location = New System.Drawing.Point(4, 24)
        Me.PerformaInvoicesTab.Name = "TabPerformaInvoices"
        Me.PerformaInvoicesTab.Size = New System.Drawing.Size(920, 609)
        Me.PerformaInvoicesTab.TabIndex = 10
        Me.PerformaInvoicesTab.Text = "Proforma Invoices"
        '
        'btnexportperinv
        '
        Me.ExportPerformaLink.AutoSize = True
        Me.ExportPerformaLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportPerformaLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExportPerformaLink.Location = New System.Drawing.Point(818, 54)
        Me.ExportPerformaLink.Name = "btnexportperinv"
        Me.ExportPerformaLink.Size = New System.Drawing.Size(86, 15)
        Me.ExportPerformaLink.TabIndex = 33
        Me.ExportPerformaLink.TabStop = True
        Me.ExportPerformaLink.Text = "Export To Excel"
        Me.ExportPerformaLink.Visible = False
        '
        'btnpinvsearch
        '
        Me.PerformaSearchButton.Location = New System.Drawing.Point(628, 20)
        Me.PerformaSearchButton.Name = "btnpinvsearch"
        Me.PerformaSearchButton.Size = New System.Drawing.Size(75, 25)
        Me.PerformaSearchButton.TabIndex = 32
        Me.PerformaSearchButton.Text = "Search"
        Me.PerformaSearchButton.UseVisualStyleBackColor = True
        '
        'GroupBoxPInv
        '
        Me.PerformaGroup.Controls.Add(Me.PerformaPicture)
        Me.PerformaGroup.Controls.Add(Me.NoPerformaImage)
        Me.PerformaGroup.Controls.Add(Me.PerformaGrid)
        Me.PerformaGroup.Location = New System.Drawing.Point(18, 72)
        Me.PerformaGroup.Name = "GroupBoxPInv"
        Me.PerformaGroup.Size = New System.Drawing.Size(885, 531)
        Me.PerformaGroup.TabIndex = 27
        Me.PerformaGroup.TabStop = False
        Me.PerformaGroup.Text = "Performa Invoice History"
        '
        'PictureBox3
        '
        Me.PerformaPicture.Image = ImageResources.IconLoading
        Me.PerformaPicture.Location = New System.Drawing.Point(411, 232)
        Me.PerformaPicture.Name = "PictureBox3"
        Me.PerformaPicture.Size = New System.Drawing.Size(50, 50)
        Me.PerformaPicture.TabIndex = 153
        Me.PerformaPicture.TabStop = False
        Me.PerformaPicture.Visible = False
        '
        'ImageNoPInv
        '
        Me.NoPerformaImage.Image = ImageResources.IconNoResult
        Me.NoPerformaImage.Location = New System.Drawing.Point(349, 202)
        Me.NoPerformaImage.Name = "ImageNoPInv"
        Me.NoPerformaImage.Size = New System.Drawing.Size(176, 110)
        Me.NoPerformaImage.TabIndex = 152
        Me.NoPerformaImage.TabStop = False
        '
        'DataGridViewPInv
        '
        Me.PerformaGrid.AllowUserToAddRows = False
        Me.PerformaGrid.AllowUserToDeleteRows = False
        Me.PerformaGrid.AllowUserToResizeColumns = False
        Me.PerformaGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle68.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PerformaGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle68
        Me.PerformaGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PerformaGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PerformaGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PerformaGrid.CausesValidation = False
        Me.PerformaGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.PerformaGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle69.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle69.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle69.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle69.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle69.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle69.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle69.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PerformaGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle69
        Me.PerformaGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PerformaGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ExtraColumn2, Me.ExtraColumn3, Me.ExtraColumn4, Me.ExtraColumn5, Me.ExtraColumn6, Me.ExtraColumn10, Me.ExtraColumn11, Me.ExtraColumn12, Me.ExtraColumn13, Me.ExtraColumn14})
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle70.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle70.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle70.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PerformaGrid.DefaultCellStyle = DataGridViewCellStyle70
        Me.PerformaGrid.EnableHeadersVisualStyles = False
        Me.PerformaGrid.Location = New System.Drawing.Point(6, 22)
        Me.PerformaGrid.Name = "DataGridViewPInv"
        Me.PerformaGrid.ReadOnly = True
        Me.PerformaGrid.RowHeadersVisible = False
        Me.PerformaGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.PerformaGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PerformaGrid.ShowCellErrors = False
        Me.PerformaGrid.ShowCellToolTips = False
        Me.PerformaGrid.ShowEditingIcon = False
        Me.PerformaGrid.ShowRowErrors = False
        Me.PerformaGrid.Size = New System.Drawing.Size(873, 507)
        Me.PerformaGrid.TabIndex = 3
        Me.PerformaGrid.TabStop = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.ExtraColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ExtraColumn2.DefaultCellStyle = DataGridViewCellStyle71
        Me.ExtraColumn2.FillWeight = 50.0!
        Me.ExtraColumn2.HeaderText = "S. No."
        Me.ExtraColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.ExtraColumn2.ReadOnly = True
        Me.ExtraColumn2.Width = 65
        '
        'DataGridViewTextBoxColumn3
        '
        Me.ExtraColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn3.DataPropertyName = "InvoiceType"
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ExtraColumn3.DefaultCellStyle = DataGridViewCellStyle72
        Me.ExtraColumn3.HeaderText = "Type"
        Me.ExtraColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.ExtraColumn3.ReadOnly = True
        Me.ExtraColumn3.Width = 115
        '
        'DataGridViewTextBoxColumn4
        '
        Me.ExtraColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn4.DataPropertyName = "PerformaInvNo"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ExtraColumn4.DefaultCellStyle = DataGridViewCellStyle73
        Me.ExtraColumn4.HeaderText = "Invoice No."
        Me.ExtraColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.ExtraColumn4.ReadOnly = True
        Me.ExtraColumn4.Width = 115
        '
        'DataGridViewTextBoxColumn5
        '
        Me.ExtraColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn5.DataPropertyName = "TranDate"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle74.Format = "dd-MMM-yyyy"
        Me.ExtraColumn5.DefaultCellStyle = DataGridViewCellStyle74
        Me.ExtraColumn5.HeaderText = "Date"
        Me.ExtraColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.ExtraColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.ExtraColumn6.DataPropertyName = "SubTotalAmount"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle75.Format = "c"
        Me.ExtraColumn6.DefaultCellStyle = DataGridViewCellStyle75
        Me.ExtraColumn6.HeaderText = "Sub Total"
        Me.ExtraColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.ExtraColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.ExtraColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn10.DataPropertyName = "CgstAmt"
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle76.Format = "c"
        Me.ExtraColumn10.DefaultCellStyle = DataGridViewCellStyle76
        Me.ExtraColumn10.HeaderText = "CGST Amount"
        Me.ExtraColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.ExtraColumn10.ReadOnly = True
        Me.ExtraColumn10.Width = 125
        '
        'DataGridViewTextBoxColumn11
        '
        Me.ExtraColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn11.DataPropertyName = "SgstAmt"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle77.Format = "c"
        Me.ExtraColumn11.DefaultCellStyle = DataGridViewCellStyle77
        Me.ExtraColumn11.HeaderText = "SGST Amount"
        Me.ExtraColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.ExtraColumn11.ReadOnly = True
        Me.ExtraColumn11.Width = 125
        '
        'DataGridViewTextBoxColumn12
        '
        Me.ExtraColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn12.DataPropertyName = "IgstAmt"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle78.Format = "c"
        Me.ExtraColumn12.DefaultCellStyle = DataGridViewCellStyle78
        Me.ExtraColumn12.HeaderText = "IGST Amount"
        Me.ExtraColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.ExtraColumn12.ReadOnly = True
        Me.ExtraColumn12.Width = 125
        '
        'DataGridViewTextBoxColumn13
        '
        Me.ExtraColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn13.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle79.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle79.Format = "c"
        Me.ExtraColumn13.DefaultCellStyle = DataGridViewCellStyle79
        Me.ExtraColumn13.HeaderText = "Total Amount"
        Me.ExtraColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.ExtraColumn13.ReadOnly = True
        Me.ExtraColumn13.Width = 125
        '
        'DataGridViewTextBoxColumn14
        '
        Me.ExtraColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn14.DataPropertyName = "ValidTill"
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle80.Format = "dd-MMM-yyyy"
        Me.ExtraColumn14.DefaultCellStyle = DataGridViewCellStyle80
        Me.ExtraColumn14.HeaderText = "Valid Till"
        Me.ExtraColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.ExtraColumn14.ReadOnly = True
        '
        'dtppinvto
        '
        Me.PerformaToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PerformaToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PerformaToPicker.Location = New System.Drawing.Point(443, 21)
        Me.PerformaToPicker.Name = "dtppinvto"
        Me.PerformaToPicker.Size = New System.Drawing.Size(179, 23)
        Me.PerformaToPicker.TabIndex = 31
        '
        'Label21
        '
        Me.PerformaToLabel.AutoSize = True
        Me.PerformaToLabel.Location = New System.Drawing.Point(416, 25)
        Me.PerformaToLabel.Name = "Label21"
        Me.PerformaToLabel.Size = New System.Drawing.Size(21, 15)
        Me.PerformaToLabel.TabIndex = 30
        Me.PerformaToLabel.Text = "to "
        '
        'Label22
        '
        Me.PerformaFromLabel.AutoSize = True
        Me.PerformaFromLabel.Location = New System.Drawing.Point(181, 25)
        Me.PerformaFromLabel.Name = "Label22"
        Me.PerformaFromLabel.Size = New System.Drawing.Size(35, 15)
        Me.PerformaFromLabel.TabIndex = 29
        Me.PerformaFromLabel.Text = "From"
        '
        'dtppinvfrom
        '
        Me.PerformaFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PerformaFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PerformaFromPicker.Location = New System.Drawing.Point(231, 21)
        Me.PerformaFromPicker.Name = "dtppinvfrom"
        Me.PerformaFromPicker.Size = New System.Drawing.Size(179, 23)
        Me.PerformaFromPicker.TabIndex = 28
        '
        'TabQuotations
        '
        Me.QuotationsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.QuotationsTab.Controls.Add(Me.ExportQuotLink)
        Me.QuotationsTab.Controls.Add(Me.QuotationSearchButton)
        Me.QuotationsTab.Controls.Add(Me.QuotationsGroup)
        Me.QuotationsTab.Controls.Add(Me.QuotationsToPicker)
        Me.QuotationsTab.Controls.Add(Me.QuotationsToLabel)
        Me.QuotationsTab.Controls.Add(Me.QuotationsFromLabel)
        Me.QuotationsTab.Controls.Add(Me.QuotationsFromPicker)
        Me.QuotationsTab.Location = New System.Drawing.Point(4, 24)
        Me.QuotationsTab.Name = "TabQuotations"
        Me.QuotationsTab.Size = New System.Drawing.Size(920, 609)
        Me.QuotationsTab.TabIndex = 7
        Me.QuotationsTab.Text = "Quotations"
        '
        'btnexportquot
        '
        Me.ExportQuotLink.AutoSize = True
        Me.ExportQuotLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportQuotLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExportQuotLink.Location = New System.Drawing.Point(818, 54)
        Me.ExportQuotLink.Name = "btnexportquot"
        Me.ExportQuotLink.Size = New System.Drawing.Size(86, 15)
        Me.ExportQuotLink.TabIndex = 27
        Me.ExportQuotLink.TabStop = True
        Me.ExportQuotLink.Text = "Export To Excel"
        Me.ExportQuotLink.Visible = False
        '
        'btnquotsearch
        '
        Me.QuotationSearchButton.Location = New System.Drawing.Point(628, 20)
        Me.QuotationSearchButton.Name = "btnquotsearch"
        Me.QuotationSearchButton.Size = New System.Drawing.Size(75, 25)
        Me.QuotationSearchButton.TabIndex = 26
        Me.QuotationSearchButton.Text = "Search"
        Me.QuotationSearchButton.UseVisualStyleBackColor = True
        '
        'GroupBoxQuot
        '
        Me.QuotationsGroup.Controls.Add(Me.HeaderPicture)
        Me.QuotationsGroup.Controls.Add(Me.NoQuotationsImage)
        Me.QuotationsGroup.Controls.Add(Me.QuotationsGrid)
        Me.QuotationsGroup.Location = New System.Drawing.Point(18, 72)
        Me.QuotationsGroup.Name = "GroupBoxQuot"
        Me.QuotationsGroup.Size = New System.Drawing.Size(885, 531)
        Me.QuotationsGroup.TabIndex = 21
        Me.QuotationsGroup.TabStop = False
        Me.QuotationsGroup.Text = "Quotation History"
        '
        'PictureBox1
        '
        Me.HeaderPicture.Image = ImageResources.IconLoading
        Me.HeaderPicture.Location = New System.Drawing.Point(410, 233)
        Me.HeaderPicture.Name = "PictureBox1"
        Me.HeaderPicture.Size = New System.Drawing.Size(50, 50)
        Me.HeaderPicture.TabIndex = 153
        Me.HeaderPicture.TabStop = False
        Me.HeaderPicture.Visible = False
        '
        'ImageNoQuot
        '
        Me.NoQuotationsImage.Image = ImageResources.IconNoResult
        Me.NoQuotationsImage.Location = New System.Drawing.Point(349, 202)
        Me.NoQuotationsImage.Name = "ImageNoQuot"
        Me.NoQuotationsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoQuotationsImage.TabIndex = 152
        Me.NoQuotationsImage.TabStop = False
        '
        'DataGridViewQuot
        '
        Me.QuotationsGrid.AllowUserToAddRows = False
        Me.QuotationsGrid.AllowUserToDeleteRows = False
        Me.QuotationsGrid.AllowUserToResizeColumns = False
        Me.QuotationsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle81.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.QuotationsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle81
        Me.QuotationsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuotationsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.QuotationsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.QuotationsGrid.CausesValidation = False
        Me.QuotationsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.QuotationsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle82.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle82.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle82.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle82.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle82.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle82.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle82.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuotationsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle82
        Me.QuotationsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.QuotationsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TypeColumn, Me.QuotationNoColumn, Me.QuotationDateColumn, Me.SubTotalColumn, Me.CgstAmountColumn, Me.SgstAmountColumn, Me.IgstAmountColumn, Me.ExtraColumn1, Me.ValidTillColumn})
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle83.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle83.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle83.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle83.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle83.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle83.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QuotationsGrid.DefaultCellStyle = DataGridViewCellStyle83
        Me.QuotationsGrid.EnableHeadersVisualStyles = False
        Me.QuotationsGrid.Location = New System.Drawing.Point(6, 22)
        Me.QuotationsGrid.Name = "DataGridViewQuot"
        Me.QuotationsGrid.ReadOnly = True
        Me.QuotationsGrid.RowHeadersVisible = False
        Me.QuotationsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.QuotationsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.QuotationsGrid.ShowCellErrors = False
        Me.QuotationsGrid.ShowCellToolTips = False
        Me.QuotationsGrid.ShowEditingIcon = False
        Me.QuotationsGrid.ShowRowErrors = False
        Me.QuotationsGrid.Size = New System.Drawing.Size(873, 507)
        Me.QuotationsGrid.TabIndex = 3
        Me.QuotationsGrid.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle84
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'Type
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "QuotationType"
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle85
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 115
        '
        'QuotationNo
        '
        Me.QuotationNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuotationNoColumn.DataPropertyName = "QuotationNo"
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.QuotationNoColumn.DefaultCellStyle = DataGridViewCellStyle86
        Me.QuotationNoColumn.HeaderText = "Quotation No."
        Me.QuotationNoColumn.Name = "QuotationNo"
        Me.QuotationNoColumn.ReadOnly = True
        Me.QuotationNoColumn.Width = 115
        '
        'QDate
        '
        Me.QuotationDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuotationDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle87.Format = "dd-MMM-yyyy"
        Me.QuotationDateColumn.DefaultCellStyle = DataGridViewCellStyle87
        Me.QuotationDateColumn.HeaderText = "Date"
        Me.QuotationDateColumn.Name = "QDate"
        Me.QuotationDateColumn.ReadOnly = True
        '
        'SubTotal
        '
        Me.SubTotalColumn.DataPropertyName = "SubTotalAmount"
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle88.Format = "c"
        Me.SubTotalColumn.DefaultCellStyle = DataGridViewCellStyle88
        Me.SubTotalColumn.HeaderText = "Sub Total"
        Me.SubTotalColumn.Name = "SubTotal"
        Me.SubTotalColumn.ReadOnly = True
        '
        'CgstAmt
        '
        Me.CgstAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CgstAmountColumn.DataPropertyName = "CgstAmt"
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle89.Format = "c"
        Me.CgstAmountColumn.DefaultCellStyle = DataGridViewCellStyle89
        Me.CgstAmountColumn.HeaderText = "CGST Amount"
        Me.CgstAmountColumn.Name = "CgstAmt"
        Me.CgstAmountColumn.ReadOnly = True
        Me.CgstAmountColumn.Width = 125
        '
        'SGSTAmt
        '
        Me.SgstAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SgstAmountColumn.DataPropertyName = "SgstAmt"
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle90.Format = "c"
        Me.SgstAmountColumn.DefaultCellStyle = DataGridViewCellStyle90
        Me.SgstAmountColumn.HeaderText = "SGST Amount"
        Me.SgstAmountColumn.Name = "SGSTAmt"
        Me.SgstAmountColumn.ReadOnly = True
        Me.SgstAmountColumn.Width = 125
        '
        'IGSTAmt
        '
        Me.IgstAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IgstAmountColumn.DataPropertyName = "IgstAmt"
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle91.Format = "c"
        Me.IgstAmountColumn.DefaultCellStyle = DataGridViewCellStyle91
        Me.IgstAmountColumn.HeaderText = "IGST Amount"
        Me.IgstAmountColumn.Name = "IGSTAmt"
        Me.IgstAmountColumn.ReadOnly = True
        Me.IgstAmountColumn.Width = 125
        '
        'DataGridViewTextBoxColumn1
        '
        Me.ExtraColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraColumn1.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle92.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle92.Format = "c"
        Me.ExtraColumn1.DefaultCellStyle = DataGridViewCellStyle92
        Me.ExtraColumn1.HeaderText = "Total Amount"
        Me.ExtraColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.ExtraColumn1.ReadOnly = True
        Me.ExtraColumn1.Width = 125
        '
        'ValidTill
        '
        Me.ValidTillColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ValidTillColumn.DataPropertyName = "ValidTill"
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle93.Format = "dd-MMM-yyyy"
        Me.ValidTillColumn.DefaultCellStyle = DataGridViewCellStyle93
        Me.ValidTillColumn.HeaderText = "Valid Till"
        Me.ValidTillColumn.Name = "ValidTill"
        Me.ValidTillColumn.ReadOnly = True
        '
        'dtpquotto
        '
        Me.QuotationsToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.QuotationsToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.QuotationsToPicker.Location = New System.Drawing.Point(443, 21)
        Me.QuotationsToPicker.Name = "dtpquotto"
        Me.QuotationsToPicker.Size = New System.Drawing.Size(179, 23)
        Me.QuotationsToPicker.TabIndex = 25
        '
        'Label19
        '
        Me.QuotationsToLabel.AutoSize = True
        Me.QuotationsToLabel.Location = New System.Drawing.Point(416, 25)
        Me.QuotationsToLabel.Name = "Label19"
        Me.QuotationsToLabel.Size = New System.Drawing.Size(21, 15)
        Me.QuotationsToLabel.TabIndex = 24
        Me.QuotationsToLabel.Text = "to "
        '
        'Label20
        '
        Me.QuotationsFromLabel.AutoSize = True
        Me.QuotationsFromLabel.Location = New System.Drawing.Point(181, 25)
        Me.QuotationsFromLabel.Name = "Label20"
        Me.QuotationsFromLabel.Size = New System.Drawing.Size(35, 15)
        Me.QuotationsFromLabel.TabIndex = 23
        Me.QuotationsFromLabel.Text = "From"
        '
        'dtpquotfrom
        '
        Me.QuotationsFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.QuotationsFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.QuotationsFromPicker.Location = New System.Drawing.Point(231, 21)
        Me.QuotationsFromPicker.Name = "dtpquotfrom"
        Me.QuotationsFromPicker.Size = New System.Drawing.Size(179, 23)
        Me.QuotationsFromPicker.TabIndex = 22
        '
        'TabAlerts
        '
        Me.AlertsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AlertsTab.Controls.Add(Me.ExportAlertLink)
        Me.AlertsTab.Controls.Add(Me.AlertScheduleGroup)
        Me.AlertsTab.Controls.Add(Me.AlertDetailsGroup)
        Me.AlertsTab.Controls.Add(Me.PerformaFilterGroup)
        Me.AlertsTab.Location = New System.Drawing.Point(4, 24)
        Me.AlertsTab.Name = "TabAlerts"
        Me.AlertsTab.Size = New System.Drawing.Size(920, 609)
        Me.AlertsTab.TabIndex = 9
        Me.AlertsTab.Text = "Cheque / Cash Alerts"
        '
        'btnexportalert
        '
        Me.ExportAlertLink.AutoSize = True
        Me.ExportAlertLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportAlertLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExportAlertLink.Location = New System.Drawing.Point(17, 159)
        Me.ExportAlertLink.Name = "btnexportalert"
        Me.ExportAlertLink.Size = New System.Drawing.Size(86, 15)
        Me.ExportAlertLink.TabIndex = 138
        Me.ExportAlertLink.TabStop = True
        Me.ExportAlertLink.Text = "Export To Excel"
        Me.ExportAlertLink.Visible = False
        '
        'GroupBox26
        '
        Me.AlertScheduleGroup.Controls.Add(Me.NoAlertImage)
        Me.AlertScheduleGroup.Controls.Add(Me.AlertOptionRadioNine)
        Me.AlertScheduleGroup.Controls.Add(Me.AlertOptionRadioTen)
        Me.AlertScheduleGroup.Controls.Add(Me.AlertOptionRadioEleven)
        Me.AlertScheduleGroup.Controls.Add(Me.AlertOptionRadioTwelve)
        Me.AlertScheduleGroup.Controls.Add(Me.AlertGrid)
        Me.AlertScheduleGroup.Location = New System.Drawing.Point(20, 190)
        Me.AlertScheduleGroup.Name = "GroupBox26"
        Me.AlertScheduleGroup.Size = New System.Drawing.Size(880, 413)
        Me.AlertScheduleGroup.TabIndex = 137
        Me.AlertScheduleGroup.TabStop = False
        Me.AlertScheduleGroup.Text = "Active Cash / Cheque Alert(s)"
        '
        'ImageNoAlert
        '
        Me.NoAlertImage.Image = ImageResources.IconNoResult
        Me.NoAlertImage.Location = New System.Drawing.Point(352, 151)
        Me.NoAlertImage.Name = "ImageNoAlert"
        Me.NoAlertImage.Size = New System.Drawing.Size(176, 110)
        Me.NoAlertImage.TabIndex = 152
        Me.NoAlertImage.TabStop = False
        '
        'RadioButton9
        '
        Me.AlertOptionRadioNine.AutoSize = True
        Me.AlertOptionRadioNine.Location = New System.Drawing.Point(514, 470)
        Me.AlertOptionRadioNine.Name = "RadioButton9"
        Me.AlertOptionRadioNine.Size = New System.Drawing.Size(92, 19)
        Me.AlertOptionRadioNine.TabIndex = 104
        Me.AlertOptionRadioNine.TabStop = True
        Me.AlertOptionRadioNine.Text = "Adjustments"
        Me.AlertOptionRadioNine.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.AlertOptionRadioTen.AutoSize = True
        Me.AlertOptionRadioTen.Location = New System.Drawing.Point(431, 470)
        Me.AlertOptionRadioTen.Name = "RadioButton10"
        Me.AlertOptionRadioTen.Size = New System.Drawing.Size(77, 19)
        Me.AlertOptionRadioTen.TabIndex = 103
        Me.AlertOptionRadioTen.TabStop = True
        Me.AlertOptionRadioTen.Text = "Payments"
        Me.AlertOptionRadioTen.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.AlertOptionRadioEleven.AutoSize = True
        Me.AlertOptionRadioEleven.Location = New System.Drawing.Point(367, 470)
        Me.AlertOptionRadioEleven.Name = "RadioButton11"
        Me.AlertOptionRadioEleven.Size = New System.Drawing.Size(58, 19)
        Me.AlertOptionRadioEleven.TabIndex = 102
        Me.AlertOptionRadioEleven.TabStop = True
        Me.AlertOptionRadioEleven.Text = "Billing"
        Me.AlertOptionRadioEleven.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.AlertOptionRadioTwelve.AutoSize = True
        Me.AlertOptionRadioTwelve.Location = New System.Drawing.Point(287, 470)
        Me.AlertOptionRadioTwelve.Name = "RadioButton12"
        Me.AlertOptionRadioTwelve.Size = New System.Drawing.Size(74, 19)
        Me.AlertOptionRadioTwelve.TabIndex = 101
        Me.AlertOptionRadioTwelve.TabStop = True
        Me.AlertOptionRadioTwelve.Text = "Overview"
        Me.AlertOptionRadioTwelve.UseVisualStyleBackColor = True
        '
        'DataGridViewAlert
        '
        Me.AlertGrid.AllowUserToAddRows = False
        Me.AlertGrid.AllowUserToDeleteRows = False
        Me.AlertGrid.AllowUserToResizeColumns = False
        Me.AlertGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle94.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.AlertGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle94
        Me.AlertGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.AlertGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AlertGrid.CausesValidation = False
        Me.AlertGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle95.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle95.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle95.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle95.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle95.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle95.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle95.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle95.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AlertGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle95
        Me.AlertGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AlertGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SlNoColumn, Me.AlertDateColumn, Me.AmtColumn, Me.PayTypeColumn, Me.ChequeNoColumn, Me.SendSmsColumn})
        DataGridViewCellStyle96.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle96.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle96.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle96.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle96.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle96.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle96.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AlertGrid.DefaultCellStyle = DataGridViewCellStyle96
        Me.AlertGrid.EnableHeadersVisualStyles = False
        Me.AlertGrid.Location = New System.Drawing.Point(6, 22)
        Me.AlertGrid.Name = "DataGridViewAlert"
        Me.AlertGrid.ReadOnly = True
        Me.AlertGrid.RowHeadersVisible = False
        Me.AlertGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.AlertGrid.ShowCellErrors = False
        Me.AlertGrid.ShowCellToolTips = False
        Me.AlertGrid.ShowEditingIcon = False
        Me.AlertGrid.ShowRowErrors = False
        Me.AlertGrid.Size = New System.Drawing.Size(868, 385)
        Me.AlertGrid.TabIndex = 100
        Me.AlertGrid.TabStop = False
        '
        'SNo
        '
        Me.SlNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle97.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SlNoColumn.DefaultCellStyle = DataGridViewCellStyle97
        Me.SlNoColumn.HeaderText = "S.No."
        Me.SlNoColumn.Name = "SNo"
        Me.SlNoColumn.ReadOnly = True
        Me.SlNoColumn.Width = 70
        '
        'AlertDate
        '
        Me.AlertDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AlertDateColumn.DataPropertyName = "AlertDate"
        DataGridViewCellStyle98.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle98.Format = "dd-MMM-yyyy"
        Me.AlertDateColumn.DefaultCellStyle = DataGridViewCellStyle98
        Me.AlertDateColumn.HeaderText = "Alert Date"
        Me.AlertDateColumn.Name = "AlertDate"
        Me.AlertDateColumn.ReadOnly = True
        Me.AlertDateColumn.Width = 175
        '
        'Amt
        '
        Me.AmtColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmtColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle99.Format = "c"
        Me.AmtColumn.DefaultCellStyle = DataGridViewCellStyle99
        Me.AmtColumn.HeaderText = "Amount"
        Me.AmtColumn.Name = "Amt"
        Me.AmtColumn.ReadOnly = True
        Me.AmtColumn.Width = 175
        '
        'PayType
        '
        Me.PayTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayTypeColumn.DataPropertyName = "PayType"
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayTypeColumn.DefaultCellStyle = DataGridViewCellStyle100
        Me.PayTypeColumn.HeaderText = "Payment Type"
        Me.PayTypeColumn.Name = "PayType"
        Me.PayTypeColumn.ReadOnly = True
        Me.PayTypeColumn.Width = 175
        '
        'ChequeNo
        '
        Me.ChequeNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ChequeNoColumn.DataPropertyName = "ChequeNo"
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ChequeNoColumn.DefaultCellStyle = DataGridViewCellStyle101
        Me.ChequeNoColumn.HeaderText = "Cheque No"
        Me.ChequeNoColumn.Name = "ChequeNo"
        Me.ChequeNoColumn.ReadOnly = True
        Me.ChequeNoColumn.Width = 160
        '
        'SendSMS
        '
        Me.SendSmsColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SendSmsColumn.DataPropertyName = "SendSMS"
        DataGridViewCellStyle102.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.SendSmsColumn.DefaultCellStyle = DataGridViewCellStyle102
        Me.SendSmsColumn.HeaderText = "Send SMS"
        Me.SendSmsColumn.Name = "SendSMS"
        Me.SendSmsColumn.ReadOnly = True
        Me.SendSmsColumn.Width = 110
        '
        'GroupBox27
        '
        Me.AlertDetailsGroup.Controls.Add(Me.AlertSaveButton)
        Me.AlertDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AlertDetailsGroup.Location = New System.Drawing.Point(807, 122)
        Me.AlertDetailsGroup.Name = "GroupBox27"
        Me.AlertDetailsGroup.Size = New System.Drawing.Size(93, 62)
        Me.AlertDetailsGroup.TabIndex = 125
        Me.AlertDetailsGroup.TabStop = False
        '
        'btnalertsave
        '
        Me.AlertSaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AlertSaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AlertSaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AlertSaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AlertSaveButton.ForeColor = System.Drawing.Color.White
        Me.AlertSaveButton.Image = ImageResources.IconSave24
        Me.AlertSaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AlertSaveButton.Location = New System.Drawing.Point(7, 17)
        Me.AlertSaveButton.Name = "btnalertsave"
        Me.AlertSaveButton.Size = New System.Drawing.Size(80, 35)
        Me.AlertSaveButton.TabIndex = 5
        Me.AlertSaveButton.Text = "Save"
        Me.AlertSaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AlertSaveButton.UseVisualStyleBackColor = False
        '
        'GroupBox25
        '
        Me.PerformaFilterGroup.Controls.Add(Me.AlertSendSmsCheck)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertChequeNoBox)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertAmountErrorIcon)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertDatePicker)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertChequeErrorIcon)
        Me.PerformaFilterGroup.Controls.Add(Me.ChequeMandatoryLabel)
        Me.PerformaFilterGroup.Controls.Add(Me.FooterLabel)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertHeaderLabel)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertNoteLabel)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertAmountBox)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertPayTypeCombo)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertAmountCaption)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertDateCaption)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertChequeCaption)
        Me.PerformaFilterGroup.Controls.Add(Me.AlertStatusCaption)
        Me.PerformaFilterGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PerformaFilterGroup.Location = New System.Drawing.Point(20, 17)
        Me.PerformaFilterGroup.Name = "GroupBox25"
        Me.PerformaFilterGroup.Size = New System.Drawing.Size(879, 99)
        Me.PerformaFilterGroup.TabIndex = 124
        Me.PerformaFilterGroup.TabStop = False
        Me.PerformaFilterGroup.Text = "Add cheque / cash / payment due alert"
        '
        'chkalertsendsms
        '
        Me.AlertSendSmsCheck.AutoSize = True
        Me.AlertSendSmsCheck.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AlertSendSmsCheck.Location = New System.Drawing.Point(706, 60)
        Me.AlertSendSmsCheck.Name = "chkalertsendsms"
        Me.AlertSendSmsCheck.Size = New System.Drawing.Size(171, 19)
        Me.AlertSendSmsCheck.TabIndex = 4
        Me.AlertSendSmsCheck.Text = "Send due sms alert to client"
        Me.AlertSendSmsCheck.UseVisualStyleBackColor = True
        '
        'txtalertcheqno
        '
        Me.AlertChequeNoBox.Location = New System.Drawing.Point(553, 58)
        Me.AlertChequeNoBox.MaxLength = 10
        Me.AlertChequeNoBox.Name = "txtalertcheqno"
        Me.AlertChequeNoBox.Size = New System.Drawing.Size(100, 23)
        Me.AlertChequeNoBox.TabIndex = 3
        '
        'ErrorAlertAmt
        '
        Me.AlertAmountErrorIcon.Image = ImageResources.IconError24
        Me.AlertAmountErrorIcon.Location = New System.Drawing.Point(313, 57)
        Me.AlertAmountErrorIcon.Name = "ErrorAlertAmt"
        Me.AlertAmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AlertAmountErrorIcon.TabIndex = 201
        Me.AlertAmountErrorIcon.TabStop = False
        Me.AlertAmountErrorIcon.Visible = False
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
        Me.AlertChequeErrorIcon.Image = ImageResources.IconError24
        Me.AlertChequeErrorIcon.Location = New System.Drawing.Point(659, 57)
        Me.AlertChequeErrorIcon.Name = "ErrorAlertCheq"
        Me.AlertChequeErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AlertChequeErrorIcon.TabIndex = 196
        Me.AlertChequeErrorIcon.TabStop = False
        Me.AlertChequeErrorIcon.Visible = False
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
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.ForeColor = System.Drawing.Color.Red
        Me.FooterLabel.Location = New System.Drawing.Point(424, 29)
        Me.FooterLabel.Name = "Label100"
        Me.FooterLabel.Size = New System.Drawing.Size(12, 15)
        Me.FooterLabel.TabIndex = 191
        Me.FooterLabel.Text = "*"
        '
        'Label99
        '
        Me.AlertHeaderLabel.AutoSize = True
        Me.AlertHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlertHeaderLabel.ForeColor = System.Drawing.Color.Red
        Me.AlertHeaderLabel.Location = New System.Drawing.Point(252, 29)
        Me.AlertHeaderLabel.Name = "Label99"
        Me.AlertHeaderLabel.Size = New System.Drawing.Size(12, 15)
        Me.AlertHeaderLabel.TabIndex = 190
        Me.AlertHeaderLabel.Text = "*"
        '
        'Label98
        '
        Me.AlertNoteLabel.AutoSize = True
        Me.AlertNoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlertNoteLabel.ForeColor = System.Drawing.Color.Red
        Me.AlertNoteLabel.Location = New System.Drawing.Point(68, 29)
        Me.AlertNoteLabel.Name = "Label98"
        Me.AlertNoteLabel.Size = New System.Drawing.Size(12, 15)
        Me.AlertNoteLabel.TabIndex = 190
        Me.AlertNoteLabel.Text = "*"
        '
        'txtalertamount
        '
        Me.AlertAmountBox.Location = New System.Drawing.Point(207, 58)
        Me.AlertAmountBox.MaxLength = 10
        Me.AlertAmountBox.Name = "txtalertamount"
        Me.AlertAmountBox.Size = New System.Drawing.Size(100, 23)
        Me.AlertAmountBox.TabIndex = 1
        '
        'cmbalertpaytype
        '
        Me.AlertPayTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.AlertPayTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.AlertPayTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AlertPayTypeCombo.FormattingEnabled = True
        Me.AlertPayTypeCombo.Items.AddRange(New Object() {"Cash", "Cheque"})
        Me.AlertPayTypeCombo.Location = New System.Drawing.Point(347, 58)
        Me.AlertPayTypeCombo.Name = "cmbalertpaytype"
        Me.AlertPayTypeCombo.Size = New System.Drawing.Size(170, 23)
        Me.AlertPayTypeCombo.TabIndex = 2
        '
        'Label92
        '
        Me.AlertAmountCaption.AutoSize = True
        Me.AlertAmountCaption.Location = New System.Drawing.Point(550, 32)
        Me.AlertAmountCaption.Name = "Label92"
        Me.AlertAmountCaption.Size = New System.Drawing.Size(70, 15)
        Me.AlertAmountCaption.TabIndex = 36
        Me.AlertAmountCaption.Text = "Cheque No."
        '
        'Label93
        '
        Me.AlertDateCaption.AutoSize = True
        Me.AlertDateCaption.Location = New System.Drawing.Point(346, 32)
        Me.AlertDateCaption.Name = "Label93"
        Me.AlertDateCaption.Size = New System.Drawing.Size(81, 15)
        Me.AlertDateCaption.TabIndex = 32
        Me.AlertDateCaption.Text = "Payment Type"
        '
        'Label94
        '
        Me.AlertChequeCaption.AutoSize = True
        Me.AlertChequeCaption.Location = New System.Drawing.Point(206, 32)
        Me.AlertChequeCaption.Name = "Label94"
        Me.AlertChequeCaption.Size = New System.Drawing.Size(51, 15)
        Me.AlertChequeCaption.TabIndex = 30
        Me.AlertChequeCaption.Text = "Amount"
        '
        'Label95
        '
        Me.AlertStatusCaption.AutoSize = True
        Me.AlertStatusCaption.Location = New System.Drawing.Point(12, 32)
        Me.AlertStatusCaption.Name = "Label95"
        Me.AlertStatusCaption.Size = New System.Drawing.Size(59, 15)
        Me.AlertStatusCaption.TabIndex = 10
        Me.AlertStatusCaption.Text = "Alert Date"
        '
        'VideoSourcePlayer1
        '
        Me.CameraFeedPlayer.Location = New System.Drawing.Point(9, 18)
        Me.CameraFeedPlayer.Name = "VideoSourcePlayer1"
        Me.CameraFeedPlayer.Size = New System.Drawing.Size(201, 157)
        Me.CameraFeedPlayer.TabIndex = 2
        Me.CameraFeedPlayer.Text = "VideoSourcePlayer1"
        Me.CameraFeedPlayer.VideoSource = Nothing
        '
        'GroupBox3
        '
        Me.CameraGroup.Controls.Add(Me.UploadButton)
        Me.CameraGroup.Controls.Add(Me.VideoDeviceButton)
        Me.CameraGroup.Controls.Add(Me.ProfileImage)
        Me.CameraGroup.Controls.Add(Me.RemoveButton)
        Me.CameraGroup.Controls.Add(Me.CameraFeedPlayer)
        Me.CameraGroup.Controls.Add(Me.CaptureButton)
        Me.CameraGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CameraGroup.Location = New System.Drawing.Point(12, 12)
        Me.CameraGroup.Name = "GroupBox3"
        Me.CameraGroup.Size = New System.Drawing.Size(221, 220)
        Me.CameraGroup.TabIndex = 134
        Me.CameraGroup.TabStop = False
        Me.CameraGroup.Text = "Profile Pic"
        '
        'imageprofile
        '
        Me.ProfileImage.BackgroundImage = ImageResources.IconProfile
        Me.ProfileImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ProfileImage.Location = New System.Drawing.Point(9, 18)
        Me.ProfileImage.Name = "imageprofile"
        Me.ProfileImage.Size = New System.Drawing.Size(201, 157)
        Me.ProfileImage.TabIndex = 4
        Me.ProfileImage.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ReceiptContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintReceiptMenuItem})
        Me.ReceiptContextMenu.Name = "ContextMenuStrip1"
        Me.ReceiptContextMenu.Size = New System.Drawing.Size(142, 26)
        Me.ReceiptContextMenu.Text = "Print Receipt"
        '
        'ToolStripMenuPrintRec
        '
        Me.PrintReceiptMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintReceiptMenuItem.Image = ImageResources.IconInfoPopup24
        Me.PrintReceiptMenuItem.Name = "ToolStripMenuPrintRec"
        Me.PrintReceiptMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.PrintReceiptMenuItem.Text = "View Receipt"
        '
        'ContextMenuStrip1
        '
        Me.AlertContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlertMenuItem, Me.WorkoutDeleteMenuItem})
        Me.AlertContextMenu.Name = "ContextMenuStrip1"
        Me.AlertContextMenu.Size = New System.Drawing.Size(123, 48)
        Me.AlertContextMenu.Text = "Manage Alert"
        '
        'ToolStripMenuAlert
        '
        Me.AlertMenuItem.BackColor = System.Drawing.Color.White
        Me.AlertMenuItem.Image = ImageResources.IconInfoPopup24
        Me.AlertMenuItem.Name = "ToolStripMenuAlert"
        Me.AlertMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.AlertMenuItem.Text = "Edit Alert"
        '
        'ToolStripMenuWorkoutDelete
        '
        Me.WorkoutDeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.WorkoutDeleteMenuItem.Image = ImageResources.IconDelete24
        Me.WorkoutDeleteMenuItem.Name = "ToolStripMenuWorkoutDelete"
        Me.WorkoutDeleteMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.WorkoutDeleteMenuItem.Text = "Delete"
        '
        'ContextMenuStrip1
        '
        Me.PerformaContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PerformaPrintMenuItem, Me.PerformaViewMenuItem, Me.PerformaOptionsMenuItem})
        Me.PerformaContextMenu.Name = "ContextMenuStrip1"
        Me.PerformaContextMenu.Size = New System.Drawing.Size(185, 70)
        Me.PerformaContextMenu.Text = "Print Receipt"
        '
        'PerInvPrintToolStripMenuItem
        '
        Me.PerformaPrintMenuItem.BackColor = System.Drawing.Color.White
        Me.PerformaPrintMenuItem.Image = ImageResources.IconPrint24
        Me.PerformaPrintMenuItem.Name = "PerInvPrintToolStripMenuItem"
        Me.PerformaPrintMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PerformaPrintMenuItem.Text = "Print / Export / Email"
        '
        'PerInvViewToolStripMenuItem
        '
        Me.PerformaViewMenuItem.BackColor = System.Drawing.Color.White
        Me.PerformaViewMenuItem.Image = ImageResources.IconInfoPopup24
        Me.PerformaViewMenuItem.Name = "PerInvViewToolStripMenuItem"
        Me.PerformaViewMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PerformaViewMenuItem.Text = "View / Modify"
        '
        'ToolStripMenuItem3
        '
        Me.PerformaOptionsMenuItem.BackColor = System.Drawing.Color.White
        Me.PerformaOptionsMenuItem.Image = ImageResources.IconDelete24
        Me.PerformaOptionsMenuItem.Name = "ToolStripMenuItem3"
        Me.PerformaOptionsMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PerformaOptionsMenuItem.Text = "Delete"
        Me.PerformaOptionsMenuItem.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.QuotContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuotPrintMenuItem, Me.QuotViewMenuItem, Me.QuotOptionsMenuItem})
        Me.QuotContextMenu.Name = "ContextMenuStrip1"
        Me.QuotContextMenu.Size = New System.Drawing.Size(185, 70)
        Me.QuotContextMenu.Text = "Print Receipt"
        '
        'PrintQuotToolStripMenuItem
        '
        Me.QuotPrintMenuItem.BackColor = System.Drawing.Color.White
        Me.QuotPrintMenuItem.Image = ImageResources.IconPrint24
        Me.QuotPrintMenuItem.Name = "PrintQuotToolStripMenuItem"
        Me.QuotPrintMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.QuotPrintMenuItem.Text = "Print / Export / Email"
        '
        'ViewQuotToolStripMenuItem
        '
        Me.QuotViewMenuItem.BackColor = System.Drawing.Color.White
        Me.QuotViewMenuItem.Image = ImageResources.IconInfoPopup24
        Me.QuotViewMenuItem.Name = "ViewQuotToolStripMenuItem"
        Me.QuotViewMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.QuotViewMenuItem.Text = "View / Modify"
        '
        'ToolStripMenuItem6
        '
        Me.QuotOptionsMenuItem.BackColor = System.Drawing.Color.White
        Me.QuotOptionsMenuItem.Image = ImageResources.IconDelete24
        Me.QuotOptionsMenuItem.Name = "ToolStripMenuItem6"
        Me.QuotOptionsMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.QuotOptionsMenuItem.Text = "Delete"
        Me.QuotOptionsMenuItem.Visible = False
        '
        'GstinLoadWorker
        '
        Me.GstinLoadWorker.WorkerSupportsCancellation = True
        '
        'frmclientdashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.ReminderPicture)
        Me.Controls.Add(Me.AccountInfoGroupBox)
        Me.Controls.Add(Me.ActionsGroupBox)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.CameraGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmclientdashboard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Information"
        Me.InvoiceGroupBox.ResumeLayout(False)
        CType(Me.QuotationsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoInvoicesImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InvoiceContextMenu.ResumeLayout(False)
        CType(Me.ReminderPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AccountInfoGroupBox.ResumeLayout(False)
        Me.AccountInfoGroupBox.PerformLayout()
        Me.ActionsGroupBox.ResumeLayout(False)
        Me.ProfileGroupBox.ResumeLayout(False)
        Me.ProfileGroupBox.PerformLayout()
        Me.RemarksGroupBox.ResumeLayout(False)
        Me.ProfileDetailsGroupBox.ResumeLayout(False)
        Me.ProfileDetailsGroupBox.PerformLayout()
        Me.MainTabControl.ResumeLayout(False)
        Me.ProfileTab.ResumeLayout(False)
        Me.ProfileTab.PerformLayout()
        Me.DobGroup.ResumeLayout(False)
        Me.DobGroup.PerformLayout()
        Me.OpeningBalanceGroup.ResumeLayout(False)
        Me.OpeningBalanceGroup.PerformLayout()
        Me.AddressGroup.ResumeLayout(False)
        Me.AddressGroup.PerformLayout()
        CType(Me.GstLoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GstVerifiedImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AccountsGroupBox.ResumeLayout(False)
        Me.AccountsGroupBox.PerformLayout()
        CType(Me.StateErrorPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MobileErrorImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressErrorImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AccountsTab.ResumeLayout(False)
        Me.AccountsTab.PerformLayout()
        Me.AccountListGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoAccountsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentHistoryTab.ResumeLayout(False)
        Me.PaymentHistoryTab.PerformLayout()
        Me.PaymentHistoryGroup.ResumeLayout(False)
        CType(Me.NoPaymentHistoryImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaymentHistoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InvoicesTab.ResumeLayout(False)
        Me.InvoicesTab.PerformLayout()
        Me.PerformaInvoicesTab.ResumeLayout(False)
        Me.PerformaInvoicesTab.PerformLayout()
        Me.PerformaGroup.ResumeLayout(False)
        CType(Me.PerformaPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoPerformaImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PerformaGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.QuotationsTab.ResumeLayout(False)
        Me.QuotationsTab.PerformLayout()
        Me.QuotationsGroup.ResumeLayout(False)
        CType(Me.HeaderPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoQuotationsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuotationsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlertsTab.ResumeLayout(False)
        Me.AlertsTab.PerformLayout()
        Me.AlertScheduleGroup.ResumeLayout(False)
        Me.AlertScheduleGroup.PerformLayout()
        CType(Me.NoAlertImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlertGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AlertDetailsGroup.ResumeLayout(False)
        Me.PerformaFilterGroup.ResumeLayout(False)
        Me.PerformaFilterGroup.PerformLayout()
        CType(Me.AlertAmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlertChequeErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CameraGroup.ResumeLayout(False)
        CType(Me.ProfileImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReceiptContextMenu.ResumeLayout(False)
        Me.AlertContextMenu.ResumeLayout(False)
        Me.PerformaContextMenu.ResumeLayout(False)
        Me.QuotContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents InvoiceSearchButton As System.Windows.Forms.Button
    Friend WithEvents InvoiceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents QuotationsPicture As System.Windows.Forms.PictureBox
    Friend WithEvents NoInvoicesImage As System.Windows.Forms.PictureBox
    Friend WithEvents InvoiceGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SerialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransactionDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubTotalAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarkColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents InvoiceInfoLabel As System.Windows.Forms.Label
    Friend WithEvents InvoiceContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintInvoiceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewInvoiceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteInvoiceMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableButton As System.Windows.Forms.Button
    Friend WithEvents EmailButton As System.Windows.Forms.Button
    Friend WithEvents SmsButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ReminderPicture As System.Windows.Forms.PictureBox
    Friend WithEvents UploadButton As System.Windows.Forms.Button
    Friend WithEvents VideoDeviceButton As System.Windows.Forms.Button
    Friend WithEvents RemoveButton As System.Windows.Forms.Button
    Friend WithEvents CaptureButton As System.Windows.Forms.Button
    Friend WithEvents AccountLoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents AccountInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents AccountHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents MemberIdLabel As System.Windows.Forms.Label
    Friend WithEvents AccountStatusLabel As System.Windows.Forms.Label
    Friend WithEvents AccountNumberLabel As System.Windows.Forms.Label
    Friend WithEvents AccountDateLabel As System.Windows.Forms.Label
    Friend WithEvents AccountBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents ActionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents QuotationButton As System.Windows.Forms.Button
    Friend WithEvents InvoiceButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents FieldInfoLabel As System.Windows.Forms.Label
    Friend WithEvents ProfileLabelContact As System.Windows.Forms.Label
    Friend WithEvents ProfileLabelAddress As System.Windows.Forms.Label
    Friend WithEvents ProfileLabelEmail As System.Windows.Forms.Label
    Friend WithEvents ProfileLabelName As System.Windows.Forms.Label
    Friend WithEvents ContactTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProfileGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DocumentTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DocumentNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DocumentTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DocumentNumberLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ProfileSaveButton As System.Windows.Forms.Button
    Friend WithEvents ProfileDetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PriceCategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PriceCategoryLabel As System.Windows.Forms.Label
    Friend WithEvents CreditNoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CreditLimitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CreditYesRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ProfileNoteLabel As System.Windows.Forms.Label
    Friend WithEvents SignatureLabel As System.Windows.Forms.Label
    Friend WithEvents CreditLimitLabel As System.Windows.Forms.Label
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents ProfileTab As System.Windows.Forms.TabPage
    Friend WithEvents DobGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AnniversaryCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AnniversaryPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DobCaption As System.Windows.Forms.Label
    Friend WithEvents DobCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DobAgeCaption As System.Windows.Forms.Label
    Friend WithEvents DobPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents OpeningBalanceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SignCaption As System.Windows.Forms.Label
    Friend WithEvents CreditRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DebitRadio As System.Windows.Forms.RadioButton
    Friend WithEvents OpeningBalanceBox As System.Windows.Forms.TextBox
    Friend WithEvents OpeningBalanceCaption As System.Windows.Forms.Label
    Friend WithEvents OpeningBalanceSignCaption As System.Windows.Forms.Label
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents AddressGroup As System.Windows.Forms.GroupBox
    Friend WithEvents GstLoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents TradeNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TradeNameLabel As System.Windows.Forms.Label
    Friend WithEvents GstVerifiedImage As System.Windows.Forms.PictureBox
    Friend WithEvents GstTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GstTypeLabel As System.Windows.Forms.Label
    Friend WithEvents GstinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GstinLabel As System.Windows.Forms.Label
    Friend WithEvents PanLabel As System.Windows.Forms.Label
    Friend WithEvents PanTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AccountsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PhoneBox As System.Windows.Forms.TextBox
    Friend WithEvents PhoneTypeCaption As System.Windows.Forms.Label
    Friend WithEvents PhoneCaption As System.Windows.Forms.Label
    Friend WithEvents StateErrorPicture As System.Windows.Forms.PictureBox
    Friend WithEvents StateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents PincodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PincodeLabel As System.Windows.Forms.Label
    Friend WithEvents CityLabel As System.Windows.Forms.Label
    Friend WithEvents CityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CountryLabel As System.Windows.Forms.Label
    Friend WithEvents MobileErrorImage As System.Windows.Forms.PictureBox
    Friend WithEvents AddressErrorImage As System.Windows.Forms.PictureBox
    Friend WithEvents NameErrorImage As System.Windows.Forms.PictureBox
    Friend WithEvents AccountsTitleLabel As System.Windows.Forms.Label
    Friend WithEvents AccountsSummaryLabel As System.Windows.Forms.Label
    Friend WithEvents AccountsHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents AccountsTab As System.Windows.Forms.TabPage
    Friend WithEvents ExportAccountHistoryLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AccountSearchButton As System.Windows.Forms.Button
    Friend WithEvents AccountToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AccountToCaption As System.Windows.Forms.Label
    Friend WithEvents AccountFromCaption As System.Windows.Forms.Label
    Friend WithEvents AccountFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AccountListGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoAccountsImage As System.Windows.Forms.PictureBox
    Friend WithEvents AccountsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ExtraColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DebitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WriteOffButton As System.Windows.Forms.Button
    Friend WithEvents AdjustmentsButton As System.Windows.Forms.Button
    Friend WithEvents PaymentButton As System.Windows.Forms.Button
    Friend WithEvents PaymentHistoryTab As System.Windows.Forms.TabPage
    Friend WithEvents ExportPayHistoryLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PaymentHistorySearchButton As System.Windows.Forms.Button
    Friend WithEvents PaymentHistoryToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PaymentHistoryFromLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentHistoryToLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentHistoryFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PaymentHistoryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NoPaymentHistoryImage As System.Windows.Forms.PictureBox
    Friend WithEvents PaymentHistoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TranDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoicesTab As System.Windows.Forms.TabPage
    Friend WithEvents ExportInvoiceLink As System.Windows.Forms.LinkLabel
    Friend WithEvents InvoicesFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PerformaInvoicesTab As System.Windows.Forms.TabPage
    Friend WithEvents ExportPerformaLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PerformaSearchButton As System.Windows.Forms.Button
    Friend WithEvents PerformaGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PerformaPicture As System.Windows.Forms.PictureBox
    Friend WithEvents NoPerformaImage As System.Windows.Forms.PictureBox
    Friend WithEvents PerformaGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ExtraColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PerformaToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PerformaToLabel As System.Windows.Forms.Label
    Friend WithEvents PerformaFromLabel As System.Windows.Forms.Label
    Friend WithEvents PerformaFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents QuotationsTab As System.Windows.Forms.TabPage
    Friend WithEvents ExportQuotLink As System.Windows.Forms.LinkLabel
    Friend WithEvents QuotationSearchButton As System.Windows.Forms.Button
    Friend WithEvents QuotationsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HeaderPicture As System.Windows.Forms.PictureBox
    Friend WithEvents NoQuotationsImage As System.Windows.Forms.PictureBox
    Friend WithEvents QuotationsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuotationNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuotationDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubTotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CgstAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SgstAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IgstAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValidTillColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuotationsToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents QuotationsToLabel As System.Windows.Forms.Label
    Friend WithEvents QuotationsFromLabel As System.Windows.Forms.Label
    Friend WithEvents QuotationsFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AlertsTab As System.Windows.Forms.TabPage
    Friend WithEvents ExportAlertLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AlertScheduleGroup As System.Windows.Forms.GroupBox
    Friend WithEvents NoAlertImage As System.Windows.Forms.PictureBox
    Friend WithEvents AlertOptionRadioNine As System.Windows.Forms.RadioButton
    Friend WithEvents AlertOptionRadioTen As System.Windows.Forms.RadioButton
    Friend WithEvents AlertOptionRadioEleven As System.Windows.Forms.RadioButton
    Friend WithEvents AlertOptionRadioTwelve As System.Windows.Forms.RadioButton
    Friend WithEvents AlertGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SlNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlertDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmtColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChequeNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SendSmsColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlertDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AlertSaveButton As System.Windows.Forms.Button
    Friend WithEvents PerformaFilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AlertSendSmsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AlertChequeNoBox As System.Windows.Forms.TextBox
    Friend WithEvents AlertAmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AlertDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AlertChequeErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ChequeMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents AlertHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents AlertNoteLabel As System.Windows.Forms.Label
    Friend WithEvents AlertAmountBox As System.Windows.Forms.TextBox
    Friend WithEvents AlertPayTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AlertAmountCaption As System.Windows.Forms.Label
    Friend WithEvents AlertDateCaption As System.Windows.Forms.Label
    Friend WithEvents AlertChequeCaption As System.Windows.Forms.Label
    Friend WithEvents AlertStatusCaption As System.Windows.Forms.Label
    Friend WithEvents CameraFeedPlayer As AForge.Controls.VideoSourcePlayer
    Friend WithEvents CameraGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ProfileImage As System.Windows.Forms.PictureBox
    Friend WithEvents ReceiptContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintReceiptMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlertContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AlertMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorkoutDeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerformaContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PerformaPrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerformaViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerformaOptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuotContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents QuotPrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuotViewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuotOptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GstinLoadWorker As System.ComponentModel.BackgroundWorker

End Class
