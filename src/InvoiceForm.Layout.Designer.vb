Partial Class InvoiceForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceForm))
        Me.SecondaryPanel = New System.Windows.Forms.Panel()
        Me.ProfitButton = New System.Windows.Forms.Button()
        Me.SaveNewButton = New System.Windows.Forms.Button()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.PaymentHistoryButton = New System.Windows.Forms.Button()
        Me.ExtraButton = New System.Windows.Forms.Button()
        Me.MoreOptionsButton = New System.Windows.Forms.Button()
        Me.SearchHoldButton = New System.Windows.Forms.Button()
        Me.HoldButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.NotepadButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.BillToComboBox = New System.Windows.Forms.ComboBox()
        Me.InvoiceNumberTextBox = New System.Windows.Forms.TextBox()
        Me.Caption9Label = New System.Windows.Forms.Label()
        Me.Caption15Label = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption22Label = New System.Windows.Forms.Label()
        Me.Caption24Label = New System.Windows.Forms.Label()
        Me.Caption18Label = New System.Windows.Forms.Label()
        Me.InvoiceDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DueDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Caption3Label = New System.Windows.Forms.Label()
        Me.StateComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption14Label = New System.Windows.Forms.Label()
        Me.SoldByComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption5Label = New System.Windows.Forms.Label()
        Me.PoDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Caption4Label = New System.Windows.Forms.Label()
        Me.PoOrderTextBox = New System.Windows.Forms.TextBox()
        Me.Caption2Label = New System.Windows.Forms.Label()
        Me.Caption17Label = New System.Windows.Forms.Label()
        Me.EwayBillNoTextBox = New System.Windows.Forms.TextBox()
        Me.Caption1Label = New System.Windows.Forms.Label()
        Me.ClientGstinTextBox = New System.Windows.Forms.TextBox()
        Me.Caption12Label = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.Caption19Label = New System.Windows.Forms.Label()
        Me.ClientInfoLabel = New System.Windows.Forms.Label()
        Me.PrimaryPanel = New System.Windows.Forms.Panel()
        Me.BarcodeLabel = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.TaggingTextLabel = New System.Windows.Forms.Label()
        Me.ItemTextBox = New System.Windows.Forms.TextBox()
        Me.Caption36Label = New System.Windows.Forms.Label()
        Me.UomComboBox = New System.Windows.Forms.ComboBox()
        Me.Caption29Label = New System.Windows.Forms.Label()
        Me.SalePriceTextBox = New System.Windows.Forms.TextBox()
        Me.Caption33Label = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.Caption37Label = New System.Windows.Forms.Label()
        Me.MrpTextBox = New System.Windows.Forms.TextBox()
        Me.Caption8Label = New System.Windows.Forms.Label()
        Me.ProductDiscountAmountBox = New System.Windows.Forms.TextBox()
        Me.ProductDiscountAmountCaption = New System.Windows.Forms.Label()
        Me.ProductDiscountBox = New System.Windows.Forms.TextBox()
        Me.ProductDiscountCaption = New System.Windows.Forms.Label()
        Me.ItemTaxBox = New System.Windows.Forms.ComboBox()
        Me.ItemTaxCaption = New System.Windows.Forms.Label()
        Me.CessBox = New System.Windows.Forms.ComboBox()
        Me.CessCaption = New System.Windows.Forms.Label()
        Me.TotalPriceBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceCaption = New System.Windows.Forms.Label()
        Me.TagTypeBox = New System.Windows.Forms.ComboBox()
        Me.PriceInfoPanel = New System.Windows.Forms.Panel()
        Me.PriceInfoLabel = New System.Windows.Forms.Label()
        Me.ProductDescriptionBox = New System.Windows.Forms.TextBox()
        Me.SerialNumberBox = New System.Windows.Forms.TextBox()
        Me.SerialNumberCaption = New System.Windows.Forms.Label()
        Me.ItemsGridView = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HsnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialTagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridDiscountAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountAfterTaxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.PaymentTab = New System.Windows.Forms.TabPage()
        Me.PaymentDateCaption = New System.Windows.Forms.Label()
        Me.PaymentDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PaymentModeCaption = New System.Windows.Forms.Label()
        Me.AmountMandatoryLabel = New System.Windows.Forms.Label()
        Me.PaymentModeBox = New System.Windows.Forms.ComboBox()
        Me.AmountPaidBox = New System.Windows.Forms.TextBox()
        Me.TransactionIdCaption = New System.Windows.Forms.Label()
        Me.TransactionIdBox = New System.Windows.Forms.TextBox()
        Me.AmountPaidCaption = New System.Windows.Forms.Label()
        Me.AmountPaidErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PaymentTab2 = New System.Windows.Forms.TabPage()
        Me.PaymentDateCaption2 = New System.Windows.Forms.Label()
        Me.PaymentDatePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.PaymentModeCaption2 = New System.Windows.Forms.Label()
        Me.PaymentModeBox2 = New System.Windows.Forms.ComboBox()
        Me.AmountPaidBox2 = New System.Windows.Forms.TextBox()
        Me.TransactionIdCaption2 = New System.Windows.Forms.Label()
        Me.TransactionIdBox2 = New System.Windows.Forms.TextBox()
        Me.AmountPaidCaption2 = New System.Windows.Forms.Label()
        Me.AmountPaidErrorIcon2 = New System.Windows.Forms.PictureBox()
        Me.RewardTab = New System.Windows.Forms.TabPage()
        Me.NoPointsPanel = New System.Windows.Forms.Panel()
        Me.RedeemValueCaption = New System.Windows.Forms.Label()
        Me.RedeemValueBox = New System.Windows.Forms.TextBox()
        Me.TotalPointsBox = New System.Windows.Forms.TextBox()
        Me.RedeemMessageLabel = New System.Windows.Forms.Label()
        Me.RedeemPointsBox = New System.Windows.Forms.TextBox()
        Me.PointsCaption = New System.Windows.Forms.Label()
        Me.DiscountCaption2 = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountPercentLabel = New System.Windows.Forms.Label()
        Me.AllDiscountAmountBox = New System.Windows.Forms.TextBox()
        Me.AllDiscountBox = New System.Windows.Forms.TextBox()
        Me.ShippingAmountLabel = New System.Windows.Forms.Label()
        Me.TaxPercentLabel = New System.Windows.Forms.Label()
        Me.ShippingTaxBox = New System.Windows.Forms.ComboBox()
        Me.ShippingAmountBox = New System.Windows.Forms.TextBox()
        Me.ReferenceTypeLabel = New System.Windows.Forms.Label()
        Me.DocumentNoLabel = New System.Windows.Forms.Label()
        Me.ReferenceBox = New System.Windows.Forms.TextBox()
        Me.ReferenceCombo = New System.Windows.Forms.ComboBox()
        Me.ExpiryDateLabel = New System.Windows.Forms.Label()
        Me.PaymentLabel = New System.Windows.Forms.Label()
        Me.TcsCombo = New System.Windows.Forms.ComboBox()
        Me.ShippingLink = New System.Windows.Forms.LinkLabel()
        Me.CreditPeriodLink = New System.Windows.Forms.LinkLabel()
        Me.DeliveryTermsBox = New System.Windows.Forms.TextBox()
        Me.DeliveryLabel = New System.Windows.Forms.Label()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.ClientBox = New System.Windows.Forms.TextBox()
        Me.ClientLabel = New System.Windows.Forms.Label()
        Me.AreaCalculatorLink = New System.Windows.Forms.LinkLabel()
        Me.AreaLabel = New System.Windows.Forms.Label()
        Me.ItemCaptionLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.MobileMandatoryLabel = New System.Windows.Forms.Label()
        Me.NoteLabelOne = New System.Windows.Forms.Label()
        Me.NoteLabelTwo = New System.Windows.Forms.Label()
        Me.NoteLabelThree = New System.Windows.Forms.Label()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.TransactionsGrid = New System.Windows.Forms.DataGridView()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastUomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemsListBox = New System.Windows.Forms.ListBox()
        Me.TotalQtyLabel = New System.Windows.Forms.Label()
        Me.ClientCombo = New System.Windows.Forms.ComboBox()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RightContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ItemDiscountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me._components)
        Me.AddItemButton = New System.Windows.Forms.PictureBox()
        Me.SearchItemButton = New System.Windows.Forms.PictureBox()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ModifyItemMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentStatusLabel = New System.Windows.Forms.Label()
        Me.FreeQtyBox = New System.Windows.Forms.TextBox()
        Me.FreeQtyLabel = New System.Windows.Forms.Label()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.MainMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.GeneralMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalePrice1MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalePrice2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalePrice3MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EWayBillMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateEWayBillMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintEWayBillMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelEWayBillMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EInvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateEInvoiceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDownloadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelActionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.EWayContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.GenerateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GstVerifiedImage = New System.Windows.Forms.PictureBox()
        Me.ItemImageBox = New System.Windows.Forms.PictureBox()
        Me.SalePriceCalcButton = New System.Windows.Forms.PictureBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.SchemesGrid = New System.Windows.Forms.DataGridView()
        Me.SchemeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstDataImageBox = New System.Windows.Forms.PictureBox()
        Me.GstinWorker = New System.ComponentModel.BackgroundWorker()
        Me.SecondaryPanel.SuspendLayout()
        Me.PriceInfoPanel.SuspendLayout()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabControl.SuspendLayout()
        Me.PaymentTab.SuspendLayout()
        CType(Me.AmountPaidErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PaymentTab2.SuspendLayout()
        CType(Me.AmountPaidErrorIcon2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RewardTab.SuspendLayout()
        Me.NoPointsPanel.SuspendLayout()
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RightContextMenu.SuspendLayout()
        CType(Me.AddItemButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchItemButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.SummaryPanel.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenuStrip.SuspendLayout()
        Me.EWayContextMenu.SuspendLayout()
        CType(Me.GstVerifiedImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchemesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GstDataImageBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.SecondaryPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.SecondaryPanel.Controls.Add(Me.ProfitButton)
        Me.SecondaryPanel.Controls.Add(Me.SaveNewButton)
        Me.SecondaryPanel.Controls.Add(Me.BalanceLabel)
        Me.SecondaryPanel.Controls.Add(Me.PaymentHistoryButton)
        Me.SecondaryPanel.Controls.Add(Me.ExtraButton)
        Me.SecondaryPanel.Controls.Add(Me.MoreOptionsButton)
        Me.SecondaryPanel.Controls.Add(Me.SearchHoldButton)
        Me.SecondaryPanel.Controls.Add(Me.HoldButton)
        Me.SecondaryPanel.Controls.Add(Me.CancelButton)
        Me.SecondaryPanel.Controls.Add(Me.CalcButton)
        Me.SecondaryPanel.Controls.Add(Me.NotepadButton)
        Me.SecondaryPanel.Controls.Add(Me.SaveButton)
        Me.SecondaryPanel.Controls.Add(Me.PrintButton)
        Me.SecondaryPanel.Controls.Add(Me.ReminderButton)
        Me.SecondaryPanel.Location = New System.Drawing.Point(0, 730)
        Me.SecondaryPanel.Name = "Panel2"
        Me.SecondaryPanel.Size = New System.Drawing.Size(1358, 35)
        Me.SecondaryPanel.TabIndex = 361
        '
        'btnprofit
        '
        Me.ProfitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ProfitButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProfitButton.FlatAppearance.BorderSize = 0
        Me.ProfitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ProfitButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ProfitButton.ForeColor = System.Drawing.Color.White
        Me.ProfitButton.Image = ImageResources.IconProfitabilityBlue24
        Me.ProfitButton.Location = New System.Drawing.Point(215, 0)
        Me.ProfitButton.Name = "btnprofit"
        Me.ProfitButton.Size = New System.Drawing.Size(50, 35)
        Me.ProfitButton.TabIndex = 314
        Me.ProfitButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.ProfitButton, "Profit/Loss as per stock flow")
        Me.ProfitButton.UseVisualStyleBackColor = False
        '
        'btnsavenew
        '
        Me.SaveNewButton.BackColor = System.Drawing.Color.Gray
        Me.SaveNewButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveNewButton.FlatAppearance.BorderSize = 0
        Me.SaveNewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveNewButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveNewButton.ForeColor = System.Drawing.Color.White
        Me.SaveNewButton.Image = ImageResources.IconSave24
        Me.SaveNewButton.Location = New System.Drawing.Point(1084, 1)
        Me.SaveNewButton.Name = "btnsavenew"
        Me.SaveNewButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveNewButton.TabIndex = 39
        Me.SaveNewButton.Text = "  Save N New"
        Me.SaveNewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveNewButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveNewButton.UseVisualStyleBackColor = False
        '
        'lblbalance
        '
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BalanceLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BalanceLabel.Location = New System.Drawing.Point(502, 8)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(434, 20)
        Me.BalanceLabel.TabIndex = 313
        Me.BalanceLabel.Text = "Balance : 0.00"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnpaymenthistory
        '
        Me.PaymentHistoryButton.BackColor = System.Drawing.Color.Gainsboro
        Me.PaymentHistoryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PaymentHistoryButton.Enabled = False
        Me.PaymentHistoryButton.FlatAppearance.BorderSize = 0
        Me.PaymentHistoryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PaymentHistoryButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PaymentHistoryButton.ForeColor = System.Drawing.Color.White
        Me.PaymentHistoryButton.Image = ImageResources.IconBlueMoney24
        Me.PaymentHistoryButton.Location = New System.Drawing.Point(161, 0)
        Me.PaymentHistoryButton.Name = "btnpaymenthistory"
        Me.PaymentHistoryButton.Size = New System.Drawing.Size(50, 35)
        Me.PaymentHistoryButton.TabIndex = 312
        Me.PaymentHistoryButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PaymentHistoryButton.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.ExtraButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExtraButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExtraButton.FlatAppearance.BorderSize = 0
        Me.ExtraButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExtraButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExtraButton.ForeColor = System.Drawing.Color.White
        Me.ExtraButton.Image = ImageResources.IconBlueRepeat28
        Me.ExtraButton.Location = New System.Drawing.Point(459, 0)
        Me.ExtraButton.Name = "Button1"
        Me.ExtraButton.Size = New System.Drawing.Size(50, 35)
        Me.ExtraButton.TabIndex = 310
        Me.ExtraButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExtraButton.UseVisualStyleBackColor = False
        Me.ExtraButton.Visible = False
        '
        'btnmoreoptions
        '
        Me.MoreOptionsButton.BackColor = System.Drawing.Color.Gainsboro
        Me.MoreOptionsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MoreOptionsButton.FlatAppearance.BorderSize = 0
        Me.MoreOptionsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MoreOptionsButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MoreOptionsButton.ForeColor = System.Drawing.Color.White
        Me.MoreOptionsButton.Image = ImageResources.IconBlueTruck22
        Me.MoreOptionsButton.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MoreOptionsButton.Location = New System.Drawing.Point(107, 0)
        Me.MoreOptionsButton.Name = "btnmoreoptions"
        Me.MoreOptionsButton.Size = New System.Drawing.Size(50, 35)
        Me.MoreOptionsButton.TabIndex = 309
        Me.MoreOptionsButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MoreOptionsButton.UseVisualStyleBackColor = False
        '
        'btnsearchhold
        '
        Me.SearchHoldButton.BackColor = System.Drawing.Color.Gainsboro
        Me.SearchHoldButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchHoldButton.FlatAppearance.BorderSize = 0
        Me.SearchHoldButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchHoldButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchHoldButton.ForeColor = System.Drawing.Color.White
        Me.SearchHoldButton.Image = ImageResources.IconHoldSearchBlue20
        Me.SearchHoldButton.Location = New System.Drawing.Point(323, 0)
        Me.SearchHoldButton.Name = "btnsearchhold"
        Me.SearchHoldButton.Size = New System.Drawing.Size(50, 35)
        Me.SearchHoldButton.TabIndex = 308
        Me.SearchHoldButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.SearchHoldButton, "Search holded invoice")
        Me.SearchHoldButton.UseVisualStyleBackColor = False
        '
        'btnhold
        '
        Me.HoldButton.BackColor = System.Drawing.Color.Gainsboro
        Me.HoldButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HoldButton.FlatAppearance.BorderSize = 0
        Me.HoldButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HoldButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.HoldButton.ForeColor = System.Drawing.Color.White
        Me.HoldButton.Image = ImageResources.IconHoldHandBlue24
        Me.HoldButton.Location = New System.Drawing.Point(269, 0)
        Me.HoldButton.Name = "btnhold"
        Me.HoldButton.Size = New System.Drawing.Size(50, 35)
        Me.HoldButton.TabIndex = 307
        Me.HoldButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.HoldButton, "Hold invoice")
        Me.HoldButton.UseVisualStyleBackColor = False
        '
        'btncancel
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CancelButton.ForeColor = System.Drawing.Color.White
        Me.CancelButton.Image = ImageResources.IconResetRed20
        Me.CancelButton.Location = New System.Drawing.Point(377, 0)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(50, 35)
        Me.CancelButton.TabIndex = 306
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.CancelButton, "Clear/reset form")
        Me.CancelButton.UseVisualStyleBackColor = False
        Me.CancelButton.Visible = False
        '
        'btncalc
        '
        Me.CalcButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalcButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalcButton.FlatAppearance.BorderSize = 0
        Me.CalcButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalcButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalcButton.ForeColor = System.Drawing.Color.White
        Me.CalcButton.Image = ImageResources.IconBlueCalculator20
        Me.CalcButton.Location = New System.Drawing.Point(54, 0)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 35)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'btnnotepad
        '
        Me.NotepadButton.BackColor = System.Drawing.Color.Gainsboro
        Me.NotepadButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NotepadButton.FlatAppearance.BorderSize = 0
        Me.NotepadButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NotepadButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.NotepadButton.ForeColor = System.Drawing.Color.White
        Me.NotepadButton.Image = ImageResources.IconBlueNotepad224
        Me.NotepadButton.Location = New System.Drawing.Point(457, 0)
        Me.NotepadButton.Name = "btnnotepad"
        Me.NotepadButton.Size = New System.Drawing.Size(40, 35)
        Me.NotepadButton.TabIndex = 303
        Me.NotepadButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NotepadButton.UseVisualStyleBackColor = False
        Me.NotepadButton.Visible = False
        '
        'btnsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.Location = New System.Drawing.Point(948, 0)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(130, 35)
        Me.SaveButton.TabIndex = 38
        Me.SaveButton.Text = "       Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'btnprint
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.Location = New System.Drawing.Point(1220, 0)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(130, 35)
        Me.PrintButton.TabIndex = 40
        Me.PrintButton.Text = "  Save N Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'btnreminder
        '
        Me.ReminderButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ReminderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ReminderButton.FlatAppearance.BorderSize = 0
        Me.ReminderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReminderButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ReminderButton.ForeColor = System.Drawing.Color.White
        Me.ReminderButton.Image = ImageResources.IconBlueBell24
        Me.ReminderButton.Location = New System.Drawing.Point(0, 0)
        Me.ReminderButton.Name = "btnreminder"
        Me.ReminderButton.Size = New System.Drawing.Size(50, 35)
        Me.ReminderButton.TabIndex = 298
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'cmbbillto
        '
        Me.BillToComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BillToComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BillToComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BillToComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BillToComboBox.FormattingEnabled = True
        Me.BillToComboBox.Items.AddRange(New Object() {"Cash A/c", "Customer A/c"})
        Me.BillToComboBox.Location = New System.Drawing.Point(12, 107)
        Me.BillToComboBox.Name = "cmbbillto"
        Me.BillToComboBox.Size = New System.Drawing.Size(145, 25)
        Me.BillToComboBox.TabIndex = 8
        '
        'txtinvoiceno
        '
        Me.InvoiceNumberTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.InvoiceNumberTextBox.Location = New System.Drawing.Point(181, 56)
        Me.InvoiceNumberTextBox.MaxLength = 20
        Me.InvoiceNumberTextBox.Name = "txtinvoiceno"
        Me.InvoiceNumberTextBox.Size = New System.Drawing.Size(145, 25)
        Me.InvoiceNumberTextBox.TabIndex = 1
        '
        'Label9
        '
        Me.Caption9Label.AutoSize = True
        Me.Caption9Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption9Label.Location = New System.Drawing.Point(178, 37)
        Me.Caption9Label.Name = "Label9"
        Me.Caption9Label.Size = New System.Drawing.Size(73, 17)
        Me.Caption9Label.TabIndex = 368
        Me.Caption9Label.Text = "Invoice No."
        '
        'Label15
        '
        Me.Caption15Label.AutoSize = True
        Me.Caption15Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption15Label.Location = New System.Drawing.Point(9, 88)
        Me.Caption15Label.Name = "Label15"
        Me.Caption15Label.Size = New System.Drawing.Size(42, 17)
        Me.Caption15Label.TabIndex = 367
        Me.Caption15Label.Text = "Bill To"
        '
        'txtmobile
        '
        Me.MobileTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.MobileTextBox.Location = New System.Drawing.Point(181, 107)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(145, 25)
        Me.MobileTextBox.TabIndex = 9
        '
        'cmbtype
        '
        Me.TypeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TypeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(12, 56)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(145, 25)
        Me.TypeComboBox.TabIndex = 0
        '
        'Label22
        '
        Me.Caption22Label.AutoSize = True
        Me.Caption22Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption22Label.Location = New System.Drawing.Point(178, 88)
        Me.Caption22Label.Name = "Label22"
        Me.Caption22Label.Size = New System.Drawing.Size(77, 17)
        Me.Caption22Label.TabIndex = 366
        Me.Caption22Label.Text = "Contact No."
        '
        'Label24
        '
        Me.Caption24Label.AutoSize = True
        Me.Caption24Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption24Label.Location = New System.Drawing.Point(9, 37)
        Me.Caption24Label.Name = "Label24"
        Me.Caption24Label.Size = New System.Drawing.Size(79, 17)
        Me.Caption24Label.TabIndex = 365
        Me.Caption24Label.Text = "Invoice Type"
        '
        'Label18
        '
        Me.Caption18Label.AutoSize = True
        Me.Caption18Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption18Label.Location = New System.Drawing.Point(347, 37)
        Me.Caption18Label.Name = "Label18"
        Me.Caption18Label.Size = New System.Drawing.Size(79, 17)
        Me.Caption18Label.TabIndex = 371
        Me.Caption18Label.Text = "Invoice Date"
        '
        'dtpdate
        '
        Me.InvoiceDatePicker.CustomFormat = "dd-MM-yyyy"
        Me.InvoiceDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.InvoiceDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.InvoiceDatePicker.Location = New System.Drawing.Point(350, 56)
        Me.InvoiceDatePicker.Name = "dtpdate"
        Me.InvoiceDatePicker.Size = New System.Drawing.Size(145, 25)
        Me.InvoiceDatePicker.TabIndex = 2
        '
        'dtpduedate
        '
        Me.DueDatePicker.CustomFormat = "dd-MM-yyyy"
        Me.DueDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DueDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DueDatePicker.Location = New System.Drawing.Point(519, 56)
        Me.DueDatePicker.Name = "dtpduedate"
        Me.DueDatePicker.Size = New System.Drawing.Size(145, 25)
        Me.DueDatePicker.TabIndex = 3
        '
        'Label3
        '
        Me.Caption3Label.AutoSize = True
        Me.Caption3Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption3Label.Location = New System.Drawing.Point(516, 37)
        Me.Caption3Label.Name = "Label3"
        Me.Caption3Label.Size = New System.Drawing.Size(62, 17)
        Me.Caption3Label.TabIndex = 373
        Me.Caption3Label.Text = "Due Date"
        '
        'cmbstate
        '
        Me.StateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.StateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.StateComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateComboBox.FormattingEnabled = True
        Me.StateComboBox.Location = New System.Drawing.Point(688, 56)
        Me.StateComboBox.MaxLength = 50
        Me.StateComboBox.Name = "cmbstate"
        Me.StateComboBox.Size = New System.Drawing.Size(145, 25)
        Me.StateComboBox.TabIndex = 4
        '
        'Label14
        '
        Me.Caption14Label.AutoSize = True
        Me.Caption14Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption14Label.Location = New System.Drawing.Point(685, 37)
        Me.Caption14Label.Name = "Label14"
        Me.Caption14Label.Size = New System.Drawing.Size(97, 17)
        Me.Caption14Label.TabIndex = 375
        Me.Caption14Label.Text = "Place of Supply"
        '
        'cmbsoldby
        '
        Me.SoldByComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.SoldByComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SoldByComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SoldByComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.SoldByComboBox.FormattingEnabled = True
        Me.SoldByComboBox.Location = New System.Drawing.Point(1195, 56)
        Me.SoldByComboBox.Name = "cmbsoldby"
        Me.SoldByComboBox.Size = New System.Drawing.Size(148, 25)
        Me.SoldByComboBox.TabIndex = 7
        '
        'Label5
        '
        Me.Caption5Label.AutoSize = True
        Me.Caption5Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption5Label.Location = New System.Drawing.Point(1192, 37)
        Me.Caption5Label.Name = "Label5"
        Me.Caption5Label.Size = New System.Drawing.Size(51, 17)
        Me.Caption5Label.TabIndex = 380
        Me.Caption5Label.Text = "Sold By"
        '
        'dtppodate
        '
        Me.PoDatePicker.CustomFormat = "dd-MM-yyyy"
        Me.PoDatePicker.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PoDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PoDatePicker.Location = New System.Drawing.Point(1026, 56)
        Me.PoDatePicker.Name = "dtppodate"
        Me.PoDatePicker.Size = New System.Drawing.Size(145, 25)
        Me.PoDatePicker.TabIndex = 6
        '
        'Label4
        '
        Me.Caption4Label.AutoSize = True
        Me.Caption4Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption4Label.Location = New System.Drawing.Point(1023, 37)
        Me.Caption4Label.Name = "Label4"
        Me.Caption4Label.Size = New System.Drawing.Size(56, 17)
        Me.Caption4Label.TabIndex = 379
        Me.Caption4Label.Text = "PO Date"
        '
        'txtpoorder
        '
        Me.PoOrderTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PoOrderTextBox.Location = New System.Drawing.Point(857, 56)
        Me.PoOrderTextBox.MaxLength = 20
        Me.PoOrderTextBox.Name = "txtpoorder"
        Me.PoOrderTextBox.Size = New System.Drawing.Size(145, 25)
        Me.PoOrderTextBox.TabIndex = 5
        '
        'Label2
        '
        Me.Caption2Label.AutoSize = True
        Me.Caption2Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption2Label.Location = New System.Drawing.Point(854, 37)
        Me.Caption2Label.Name = "Label2"
        Me.Caption2Label.Size = New System.Drawing.Size(64, 17)
        Me.Caption2Label.TabIndex = 377
        Me.Caption2Label.Text = "PO Order"
        '
        'Label17
        '
        Me.Caption17Label.AutoSize = True
        Me.Caption17Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption17Label.Location = New System.Drawing.Point(347, 88)
        Me.Caption17Label.Name = "Label17"
        Me.Caption17Label.Size = New System.Drawing.Size(64, 17)
        Me.Caption17Label.TabIndex = 383
        Me.Caption17Label.Text = "Customer"
        '
        'txtewaybillno
        '
        Me.EwayBillNoTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.EwayBillNoTextBox.Location = New System.Drawing.Point(1195, 107)
        Me.EwayBillNoTextBox.MaxLength = 12
        Me.EwayBillNoTextBox.Name = "txtewaybillno"
        Me.EwayBillNoTextBox.Size = New System.Drawing.Size(148, 25)
        Me.EwayBillNoTextBox.TabIndex = 13
        '
        'Label1
        '
        Me.Caption1Label.AutoSize = True
        Me.Caption1Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption1Label.Location = New System.Drawing.Point(1192, 88)
        Me.Caption1Label.Name = "Label1"
        Me.Caption1Label.Size = New System.Drawing.Size(89, 17)
        Me.Caption1Label.TabIndex = 389
        Me.Caption1Label.Text = "E-Way Bill No."
        '
        'txtclientgstin
        '
        Me.ClientGstinTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ClientGstinTextBox.Location = New System.Drawing.Point(1026, 107)
        Me.ClientGstinTextBox.MaxLength = 15
        Me.ClientGstinTextBox.Name = "txtclientgstin"
        Me.ClientGstinTextBox.Size = New System.Drawing.Size(145, 25)
        Me.ClientGstinTextBox.TabIndex = 12
        '
        'Label12
        '
        Me.Caption12Label.AutoSize = True
        Me.Caption12Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption12Label.Location = New System.Drawing.Point(1023, 88)
        Me.Caption12Label.Name = "Label12"
        Me.Caption12Label.Size = New System.Drawing.Size(44, 17)
        Me.Caption12Label.TabIndex = 387
        Me.Caption12Label.Text = "GSTIN"
        '
        'txtaddress
        '
        Me.AddressTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.AddressTextBox.Location = New System.Drawing.Point(688, 107)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(314, 25)
        Me.AddressTextBox.TabIndex = 11
        '
        'Label19
        '
        Me.Caption19Label.AutoSize = True
        Me.Caption19Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption19Label.Location = New System.Drawing.Point(685, 88)
        Me.Caption19Label.Name = "Label19"
        Me.Caption19Label.Size = New System.Drawing.Size(94, 17)
        Me.Caption19Label.TabIndex = 386
        Me.Caption19Label.Text = "Billing Address"
        '
        'lblclientinfo
        '
        Me.ClientInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientInfoLabel.ForeColor = System.Drawing.Color.Teal
        Me.ClientInfoLabel.Location = New System.Drawing.Point(421, 90)
        Me.ClientInfoLabel.Name = "lblclientinfo"
        Me.ClientInfoLabel.Size = New System.Drawing.Size(247, 15)
        Me.ClientInfoLabel.TabIndex = 390
        Me.ClientInfoLabel.Text = "A/c Bal. : 0.00"
        Me.ClientInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.PrimaryPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.PrimaryPanel.Location = New System.Drawing.Point(-1, 142)
        Me.PrimaryPanel.Name = "Panel1"
        Me.PrimaryPanel.Size = New System.Drawing.Size(1400, 3)
        Me.PrimaryPanel.TabIndex = 391
        '
        'lblbarcode
        '
        Me.BarcodeLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BarcodeLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BarcodeLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.BarcodeLabel.ForeColor = System.Drawing.Color.White
        Me.BarcodeLabel.Location = New System.Drawing.Point(11, 168)
        Me.BarcodeLabel.Name = "lblbarcode"
        Me.BarcodeLabel.Size = New System.Drawing.Size(30, 25)
        Me.BarcodeLabel.TabIndex = 394
        Me.BarcodeLabel.Text = "IIIIII"
        Me.BarcodeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtcode
        '
        Me.CodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CodeTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CodeTextBox.Location = New System.Drawing.Point(40, 168)
        Me.CodeTextBox.MaxLength = 20
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.Size = New System.Drawing.Size(108, 25)
        Me.CodeTextBox.TabIndex = 14
        '
        'lbltaggingtext
        '
        Me.TaggingTextLabel.AutoSize = True
        Me.TaggingTextLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.TaggingTextLabel.Location = New System.Drawing.Point(8, 149)
        Me.TaggingTextLabel.Name = "lbltaggingtext"
        Me.TaggingTextLabel.Size = New System.Drawing.Size(56, 17)
        Me.TaggingTextLabel.TabIndex = 393
        Me.TaggingTextLabel.Text = "Barcode"
        '
        'txtitem
        '
        Me.ItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ItemTextBox.Location = New System.Drawing.Point(155, 168)
        Me.ItemTextBox.MaxLength = 50
        Me.ItemTextBox.Name = "txtitem"
        Me.ItemTextBox.Size = New System.Drawing.Size(300, 25)
        Me.ItemTextBox.TabIndex = 15
        '
        'Label36
        '
        Me.Caption36Label.AutoSize = True
        Me.Caption36Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption36Label.Location = New System.Drawing.Point(152, 149)
        Me.Caption36Label.Name = "Label36"
        Me.Caption36Label.Size = New System.Drawing.Size(72, 17)
        Me.Caption36Label.TabIndex = 396
        Me.Caption36Label.Text = "Item Name"
        '
        'cmbuom
        '
        Me.UomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UomComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.UomComboBox.FormattingEnabled = True
        Me.UomComboBox.Location = New System.Drawing.Point(461, 168)
        Me.UomComboBox.MaxLength = 10
        Me.UomComboBox.Name = "cmbuom"
        Me.UomComboBox.Size = New System.Drawing.Size(65, 25)
        Me.UomComboBox.TabIndex = 16
        '
        'Label29
        '
        Me.Caption29Label.AutoSize = True
        Me.Caption29Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption29Label.Location = New System.Drawing.Point(458, 149)
        Me.Caption29Label.Name = "Label29"
        Me.Caption29Label.Size = New System.Drawing.Size(31, 17)
        Me.Caption29Label.TabIndex = 403
        Me.Caption29Label.Text = "Unit"
        '
        'txtsaleprice
        '
        Me.SalePriceTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.SalePriceTextBox.Location = New System.Drawing.Point(694, 168)
        Me.SalePriceTextBox.MaxLength = 10
        Me.SalePriceTextBox.Name = "txtsaleprice"
        Me.SalePriceTextBox.Size = New System.Drawing.Size(90, 25)
        Me.SalePriceTextBox.TabIndex = 19
        '
        'Label33
        '
        Me.Caption33Label.AutoSize = True
        Me.Caption33Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption33Label.Location = New System.Drawing.Point(691, 149)
        Me.Caption33Label.Name = "Label33"
        Me.Caption33Label.Size = New System.Drawing.Size(64, 17)
        Me.Caption33Label.TabIndex = 402
        Me.Caption33Label.Text = "Sale Price"
        '
        'txtqty
        '
        Me.QtyTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.QtyTextBox.Location = New System.Drawing.Point(532, 168)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(75, 25)
        Me.QtyTextBox.TabIndex = 17
        '
        'Label37
        '
        Me.Caption37Label.AutoSize = True
        Me.Caption37Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption37Label.Location = New System.Drawing.Point(530, 149)
        Me.Caption37Label.Name = "Label37"
        Me.Caption37Label.Size = New System.Drawing.Size(31, 17)
        Me.Caption37Label.TabIndex = 398
        Me.Caption37Label.Text = "Qty."
        '
        'txtmrp
        '
        Me.MrpTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.MrpTextBox.Location = New System.Drawing.Point(790, 168)
        Me.MrpTextBox.MaxLength = 10
        Me.MrpTextBox.Name = "txtmrp"
        Me.MrpTextBox.Size = New System.Drawing.Size(90, 25)
        Me.MrpTextBox.TabIndex = 20
        '
        'Label8
        '
        Me.Caption8Label.AutoSize = True
        Me.Caption8Label.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Caption8Label.Location = New System.Drawing.Point(787, 149)
        Me.Caption8Label.Name = "Label8"
        Me.Caption8Label.Size = New System.Drawing.Size(44, 17)
        Me.Caption8Label.TabIndex = 406
        Me.Caption8Label.Text = "M.R.P."
        '
        'txtproddiscamt
        '
        Me.ProductDiscountAmountBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ProductDiscountAmountBox.Location = New System.Drawing.Point(957, 168)
        Me.ProductDiscountAmountBox.MaxLength = 10
        Me.ProductDiscountAmountBox.Name = "txtproddiscamt"
        Me.ProductDiscountAmountBox.Size = New System.Drawing.Size(65, 25)
        Me.ProductDiscountAmountBox.TabIndex = 22
        '
        'Label11
        '
        Me.ProductDiscountAmountCaption.AutoSize = True
        Me.ProductDiscountAmountCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.ProductDiscountAmountCaption.Location = New System.Drawing.Point(954, 149)
        Me.ProductDiscountAmountCaption.Name = "Label11"
        Me.ProductDiscountAmountCaption.Size = New System.Drawing.Size(65, 17)
        Me.ProductDiscountAmountCaption.TabIndex = 409
        Me.ProductDiscountAmountCaption.Text = "Disc. Amt."
        '
        'txtproddisc
        '
        Me.ProductDiscountBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ProductDiscountBox.Location = New System.Drawing.Point(886, 168)
        Me.ProductDiscountBox.MaxLength = 5
        Me.ProductDiscountBox.Name = "txtproddisc"
        Me.ProductDiscountBox.Size = New System.Drawing.Size(65, 25)
        Me.ProductDiscountBox.TabIndex = 21
        '
        'Label13
        '
        Me.ProductDiscountCaption.AutoSize = True
        Me.ProductDiscountCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.ProductDiscountCaption.Location = New System.Drawing.Point(883, 149)
        Me.ProductDiscountCaption.Name = "Label13"
        Me.ProductDiscountCaption.Size = New System.Drawing.Size(50, 17)
        Me.ProductDiscountCaption.TabIndex = 412
        Me.ProductDiscountCaption.Text = "Disc. %"
        '
        'cmbitemtax
        '
        Me.ItemTaxBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemTaxBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ItemTaxBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ItemTaxBox.FormattingEnabled = True
        Me.ItemTaxBox.Location = New System.Drawing.Point(1028, 168)
        Me.ItemTaxBox.MaxLength = 10
        Me.ItemTaxBox.Name = "cmbitemtax"
        Me.ItemTaxBox.Size = New System.Drawing.Size(60, 25)
        Me.ItemTaxBox.TabIndex = 23
        '
        'Label31
        '
        Me.ItemTaxCaption.AutoSize = True
        Me.ItemTaxCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.ItemTaxCaption.Location = New System.Drawing.Point(1025, 149)
        Me.ItemTaxCaption.Name = "Label31"
        Me.ItemTaxCaption.Size = New System.Drawing.Size(50, 17)
        Me.ItemTaxCaption.TabIndex = 417
        Me.ItemTaxCaption.Text = "Tax (%)"
        '
        'cmbcess
        '
        Me.CessBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CessBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CessBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CessBox.FormattingEnabled = True
        Me.CessBox.Location = New System.Drawing.Point(1094, 168)
        Me.CessBox.MaxLength = 10
        Me.CessBox.Name = "cmbcess"
        Me.CessBox.Size = New System.Drawing.Size(60, 25)
        Me.CessBox.TabIndex = 24
        '
        'Label38
        '
        Me.CessCaption.AutoSize = True
        Me.CessCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.CessCaption.Location = New System.Drawing.Point(1091, 149)
        Me.CessCaption.Name = "Label38"
        Me.CessCaption.Size = New System.Drawing.Size(58, 17)
        Me.CessCaption.TabIndex = 416
        Me.CessCaption.Text = "Cess (%)"
        '
        'txttotalprice
        '
        Me.TotalPriceBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TotalPriceBox.Location = New System.Drawing.Point(1160, 168)
        Me.TotalPriceBox.MaxLength = 10
        Me.TotalPriceBox.Name = "txttotalprice"
        Me.TotalPriceBox.ReadOnly = True
        Me.TotalPriceBox.Size = New System.Drawing.Size(128, 25)
        Me.TotalPriceBox.TabIndex = 418
        Me.TotalPriceBox.TabStop = False
        '
        'Label21
        '
        Me.TotalPriceCaption.AutoSize = True
        Me.TotalPriceCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.TotalPriceCaption.Location = New System.Drawing.Point(1157, 149)
        Me.TotalPriceCaption.Name = "Label21"
        Me.TotalPriceCaption.Size = New System.Drawing.Size(53, 17)
        Me.TotalPriceCaption.TabIndex = 419
        Me.TotalPriceCaption.Text = "Amount"
        '
        'cmbtagtype
        '
        Me.TagTypeBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TagTypeBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TagTypeBox.BackColor = System.Drawing.SystemColors.Window
        Me.TagTypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TagTypeBox.Font = New System.Drawing.Font("Segoe UI", 10.5!)
        Me.TagTypeBox.FormattingEnabled = True
        Me.TagTypeBox.Items.AddRange(New Object() {"Item Tag", "Item Code"})
        Me.TagTypeBox.Location = New System.Drawing.Point(11, 199)
        Me.TagTypeBox.Name = "cmbtagtype"
        Me.TagTypeBox.Size = New System.Drawing.Size(137, 27)
        Me.TagTypeBox.TabIndex = 14
        Me.TagTypeBox.TabStop = False
        '
        'PanelPriceInfo
        '
        Me.PriceInfoPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PriceInfoPanel.Controls.Add(Me.PriceInfoLabel)
        Me.PriceInfoPanel.Location = New System.Drawing.Point(243, 117)
        Me.PriceInfoPanel.Name = "PanelPriceInfo"
        Me.PriceInfoPanel.Size = New System.Drawing.Size(830, 29)
        Me.PriceInfoPanel.TabIndex = 423
        Me.PriceInfoPanel.Visible = False
        '
        'lblpriceinfo
        '
        Me.PriceInfoLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PriceInfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PriceInfoLabel.Location = New System.Drawing.Point(5, 4)
        Me.PriceInfoLabel.Name = "lblpriceinfo"
        Me.PriceInfoLabel.Size = New System.Drawing.Size(822, 20)
        Me.PriceInfoLabel.TabIndex = 196
        Me.PriceInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtproddesc
        '
        Me.ProductDescriptionBox.AcceptsReturn = True
        Me.ProductDescriptionBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ProductDescriptionBox.Location = New System.Drawing.Point(155, 199)
        Me.ProductDescriptionBox.MaxLength = 1000
        Me.ProductDescriptionBox.Multiline = True
        Me.ProductDescriptionBox.Name = "txtproddesc"
        Me.ProductDescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductDescriptionBox.Size = New System.Drawing.Size(933, 43)
        Me.ProductDescriptionBox.TabIndex = 25
        '
        'txtserialno
        '
        Me.SerialNumberBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.SerialNumberBox.Location = New System.Drawing.Point(1160, 199)
        Me.SerialNumberBox.MaxLength = 30
        Me.SerialNumberBox.Name = "txtserialno"
        Me.SerialNumberBox.Size = New System.Drawing.Size(128, 25)
        Me.SerialNumberBox.TabIndex = 26
        '
        'lblserialtext
        '
        Me.SerialNumberCaption.AutoSize = True
        Me.SerialNumberCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.SerialNumberCaption.Location = New System.Drawing.Point(1094, 199)
        Me.SerialNumberCaption.Name = "lblserialtext"
        Me.SerialNumberCaption.Size = New System.Drawing.Size(62, 17)
        Me.SerialNumberCaption.TabIndex = 425
        Me.SerialNumberCaption.Text = "Serial No"
        '
        'DataGridView1
        '
        Me.ItemsGridView.AllowUserToAddRows = False
        Me.ItemsGridView.AllowUserToDeleteRows = False
        Me.ItemsGridView.AllowUserToResizeColumns = False
        Me.ItemsGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.ItemsGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGridView.BackgroundColor = System.Drawing.Color.Ivory
        Me.ItemsGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGridView.CausesValidation = False
        Me.ItemsGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.ItemsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.SessionColumn, Me.HsnColumn, Me.SerialTagColumn, Me.QuantityColumn2, Me.UomColumn, Me.PurchasePriceColumn, Me.DiscountColumn, Me.GridDiscountAmountColumn, Me.GstRateColumn, Me.TaxAmountColumn, Me.CessColumn, Me.NetPriceColumn, Me.TotalPriceColumn, Me.AmountAfterTaxColumn})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGridView.DefaultCellStyle = DataGridViewCellStyle16
        Me.ItemsGridView.EnableHeadersVisualStyles = False
        Me.ItemsGridView.Location = New System.Drawing.Point(12, 249)
        Me.ItemsGridView.MultiSelect = False
        Me.ItemsGridView.Name = "DataGridView1"
        Me.ItemsGridView.ReadOnly = True
        Me.ItemsGridView.RowHeadersVisible = False
        Me.ItemsGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGridView.ShowCellErrors = False
        Me.ItemsGridView.ShowCellToolTips = False
        Me.ItemsGridView.ShowEditingIcon = False
        Me.ItemsGridView.ShowRowErrors = False
        Me.ItemsGridView.Size = New System.Drawing.Size(1331, 253)
        Me.ItemsGridView.TabIndex = 427
        Me.ItemsGridView.TabStop = False
        '
        'SNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        Me.SerialNoColumn.HeaderText = "S.No"
        Me.SerialNoColumn.Name = "SNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 42
        '
        'Session
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemNameDescription"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 321
        '
        'HSN
        '
        Me.HsnColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.HsnColumn.DataPropertyName = "HSN"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.HsnColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.HsnColumn.HeaderText = "HSN"
        Me.HsnColumn.Name = "HSN"
        Me.HsnColumn.ReadOnly = True
        Me.HsnColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.HsnColumn.Width = 60
        '
        'SerialTag
        '
        Me.SerialTagColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialTagColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialTagColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.SerialTagColumn.HeaderText = "Tag"
        Me.SerialTagColumn.Name = "SerialTag"
        Me.SerialTagColumn.ReadOnly = True
        Me.SerialTagColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialTagColumn.Width = 80
        '
        'Quantity
        '
        Me.QuantityColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn2.DataPropertyName = "UIQty"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn2.DefaultCellStyle = DataGridViewCellStyle14
        Me.QuantityColumn2.HeaderText = "Qty."
        Me.QuantityColumn2.Name = "Quantity"
        Me.QuantityColumn2.ReadOnly = True
        Me.QuantityColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn2.Width = 65
        '
        'UoM
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UIUoM"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 50
        '
        'PurchasePrice
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.PurchasePriceColumn.HeaderText = "Unit Price"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 70
        '
        'Discount
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountPercent"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.DiscountColumn.HeaderText = "Disc. %"
        Me.DiscountColumn.Name = "Discount"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DiscountColumn.Width = 60
        '
        'GridDiscAmt
        '
        Me.GridDiscountAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GridDiscountAmountColumn.DataPropertyName = "DiscountinAmt"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GridDiscountAmountColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.GridDiscountAmountColumn.HeaderText = "Disc. Amt"
        Me.GridDiscountAmountColumn.Name = "GridDiscAmt"
        Me.GridDiscountAmountColumn.ReadOnly = True
        Me.GridDiscountAmountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GridDiscountAmountColumn.Width = 81
        '
        'GSTRate
        '
        Me.GstRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstRateColumn.DataPropertyName = "IGSTRate"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.GstRateColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.GstRateColumn.HeaderText = "Tax %"
        Me.GstRateColumn.Name = "GSTRate"
        Me.GstRateColumn.ReadOnly = True
        Me.GstRateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GstRateColumn.Width = 60
        '
        'TaxAmt
        '
        Me.TaxAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TaxAmountColumn.DataPropertyName = "TaxAmt"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TaxAmountColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.TaxAmountColumn.HeaderText = "Tax Amt."
        Me.TaxAmountColumn.Name = "TaxAmt"
        Me.TaxAmountColumn.ReadOnly = True
        Me.TaxAmountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TaxAmountColumn.Width = 81
        '
        'Cess
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CessColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.CessColumn.HeaderText = "Cess %"
        Me.CessColumn.Name = "Cess"
        Me.CessColumn.ReadOnly = True
        Me.CessColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CessColumn.Width = 60
        '
        'NetPrice
        '
        Me.NetPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NetPriceColumn.DataPropertyName = "NetPrice"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NetPriceColumn.DefaultCellStyle = DataGridViewCellStyle19
        Me.NetPriceColumn.HeaderText = "Net Price"
        Me.NetPriceColumn.Name = "NetPrice"
        Me.NetPriceColumn.ReadOnly = True
        Me.NetPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NetPriceColumn.Width = 80
        '
        'TotalPrice
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TotalPriceColumn.HeaderText = "Amt. Bef. Tax"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AmtAfterTax
        '
        Me.AmountAfterTaxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountAfterTaxColumn.DataPropertyName = "AmtAfterTax"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.AmountAfterTaxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.AmountAfterTaxColumn.HeaderText = "Amt. Aft. Tax"
        Me.AmountAfterTaxColumn.Name = "AmtAfterTax"
        Me.AmountAfterTaxColumn.ReadOnly = True
        Me.AmountAfterTaxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AmountAfterTaxColumn.Width = 120
        '
        'TabControl1
        '
        Me.MainTabControl.Controls.Add(Me.PaymentTab)
        Me.MainTabControl.Controls.Add(Me.PaymentTab2)
        Me.MainTabControl.Controls.Add(Me.RewardTab)
        Me.MainTabControl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabControl.Location = New System.Drawing.Point(806, 508)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(251, 172)
        Me.MainTabControl.TabIndex = 37
        '
        'TabPayment1
        '
        Me.PaymentTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PaymentTab.Controls.Add(Me.PaymentDateCaption)
        Me.PaymentTab.Controls.Add(Me.PaymentDatePicker)
        Me.PaymentTab.Controls.Add(Me.PaymentModeCaption)
        Me.PaymentTab.Controls.Add(Me.AmountMandatoryLabel)
        Me.PaymentTab.Controls.Add(Me.PaymentModeBox)
        Me.PaymentTab.Controls.Add(Me.AmountPaidBox)
        Me.PaymentTab.Controls.Add(Me.TransactionIdCaption)
        Me.PaymentTab.Controls.Add(Me.TransactionIdBox)
        Me.PaymentTab.Controls.Add(Me.AmountPaidCaption)
        Me.PaymentTab.Controls.Add(Me.AmountPaidErrorIcon)
        Me.PaymentTab.Location = New System.Drawing.Point(4, 26)
        Me.PaymentTab.Name = "TabPayment1"
        Me.PaymentTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PaymentTab.Size = New System.Drawing.Size(243, 142)
        Me.PaymentTab.TabIndex = 0
        Me.PaymentTab.Text = "Payment 1"
        '
        'Label25
        '
        Me.PaymentDateCaption.AutoSize = True
        Me.PaymentDateCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.PaymentDateCaption.Location = New System.Drawing.Point(6, 13)
        Me.PaymentDateCaption.Name = "Label25"
        Me.PaymentDateCaption.Size = New System.Drawing.Size(35, 17)
        Me.PaymentDateCaption.TabIndex = 224
        Me.PaymentDateCaption.Text = "Date"
        '
        'dtppaydate
        '
        Me.PaymentDatePicker.CustomFormat = "dd-MM-yyyy"
        Me.PaymentDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PaymentDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PaymentDatePicker.Location = New System.Drawing.Point(86, 7)
        Me.PaymentDatePicker.Name = "dtppaydate"
        Me.PaymentDatePicker.Size = New System.Drawing.Size(125, 25)
        Me.PaymentDatePicker.TabIndex = 1
        '
        'Label28
        '
        Me.PaymentModeCaption.AutoSize = True
        Me.PaymentModeCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.PaymentModeCaption.Location = New System.Drawing.Point(6, 43)
        Me.PaymentModeCaption.Name = "Label28"
        Me.PaymentModeCaption.Size = New System.Drawing.Size(43, 17)
        Me.PaymentModeCaption.TabIndex = 206
        Me.PaymentModeCaption.Text = "Mode"
        '
        'lblamtmandatory
        '
        Me.AmountMandatoryLabel.AutoSize = True
        Me.AmountMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.AmountMandatoryLabel.Location = New System.Drawing.Point(55, 111)
        Me.AmountMandatoryLabel.Name = "lblamtmandatory"
        Me.AmountMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.AmountMandatoryLabel.TabIndex = 214
        Me.AmountMandatoryLabel.Text = "*"
        '
        'cmbpaymode
        '
        Me.PaymentModeBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PaymentModeBox.FormattingEnabled = True
        Me.PaymentModeBox.Items.AddRange(New Object() {"Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.PaymentModeBox.Location = New System.Drawing.Point(86, 40)
        Me.PaymentModeBox.MaxLength = 50
        Me.PaymentModeBox.Name = "cmbpaymode"
        Me.PaymentModeBox.Size = New System.Drawing.Size(125, 25)
        Me.PaymentModeBox.TabIndex = 2
        '
        'txtinvoiceamtpaid
        '
        Me.AmountPaidBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AmountPaidBox.Location = New System.Drawing.Point(86, 109)
        Me.AmountPaidBox.MaxLength = 10
        Me.AmountPaidBox.Name = "txtinvoiceamtpaid"
        Me.AmountPaidBox.Size = New System.Drawing.Size(125, 25)
        Me.AmountPaidBox.TabIndex = 4
        '
        'lbltranid
        '
        Me.TransactionIdCaption.AutoSize = True
        Me.TransactionIdCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.TransactionIdCaption.Location = New System.Drawing.Point(6, 78)
        Me.TransactionIdCaption.Name = "lbltranid"
        Me.TransactionIdCaption.Size = New System.Drawing.Size(66, 17)
        Me.TransactionIdCaption.TabIndex = 202
        Me.TransactionIdCaption.Text = "Reference"
        '
        'txttranid
        '
        Me.TransactionIdBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TransactionIdBox.Location = New System.Drawing.Point(86, 75)
        Me.TransactionIdBox.MaxLength = 20
        Me.TransactionIdBox.Name = "txttranid"
        Me.TransactionIdBox.Size = New System.Drawing.Size(125, 25)
        Me.TransactionIdBox.TabIndex = 3
        '
        'Label26
        '
        Me.AmountPaidCaption.AutoSize = True
        Me.AmountPaidCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.AmountPaidCaption.Location = New System.Drawing.Point(6, 112)
        Me.AmountPaidCaption.Name = "Label26"
        Me.AmountPaidCaption.Size = New System.Drawing.Size(53, 17)
        Me.AmountPaidCaption.TabIndex = 215
        Me.AmountPaidCaption.Text = "Amount"
        '
        'ErrorPaidAmt
        '
        Me.AmountPaidErrorIcon.Image = ImageResources.IconError16
        Me.AmountPaidErrorIcon.Location = New System.Drawing.Point(211, 116)
        Me.AmountPaidErrorIcon.Name = "ErrorPaidAmt"
        Me.AmountPaidErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.AmountPaidErrorIcon.TabIndex = 213
        Me.AmountPaidErrorIcon.TabStop = False
        Me.AmountPaidErrorIcon.Visible = False
        '
        'TabPayment2
        '
        Me.PaymentTab2.BackColor = System.Drawing.Color.Gainsboro
        Me.PaymentTab2.Controls.Add(Me.PaymentDateCaption2)
        Me.PaymentTab2.Controls.Add(Me.PaymentDatePicker2)
        Me.PaymentTab2.Controls.Add(Me.PaymentModeCaption2)
        Me.PaymentTab2.Controls.Add(Me.PaymentModeBox2)
        Me.PaymentTab2.Controls.Add(Me.AmountPaidBox2)
        Me.PaymentTab2.Controls.Add(Me.TransactionIdCaption2)
        Me.PaymentTab2.Controls.Add(Me.TransactionIdBox2)
        Me.PaymentTab2.Controls.Add(Me.AmountPaidCaption2)
        Me.PaymentTab2.Controls.Add(Me.AmountPaidErrorIcon2)
        Me.PaymentTab2.Location = New System.Drawing.Point(4, 26)
        Me.PaymentTab2.Name = "TabPayment2"
        Me.PaymentTab2.Padding = New System.Windows.Forms.Padding(3)
        Me.PaymentTab2.Size = New System.Drawing.Size(243, 142)
        Me.PaymentTab2.TabIndex = 1
        Me.PaymentTab2.Text = "Payment 2"
        '
        'Label27
        '
        Me.PaymentDateCaption2.AutoSize = True
        Me.PaymentDateCaption2.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.PaymentDateCaption2.Location = New System.Drawing.Point(6, 13)
        Me.PaymentDateCaption2.Name = "Label27"
        Me.PaymentDateCaption2.Size = New System.Drawing.Size(35, 17)
        Me.PaymentDateCaption2.TabIndex = 235
        Me.PaymentDateCaption2.Text = "Date"
        '
        'dtppaydate2
        '
        Me.PaymentDatePicker2.CustomFormat = "dd-MM-yyyy"
        Me.PaymentDatePicker2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PaymentDatePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PaymentDatePicker2.Location = New System.Drawing.Point(86, 7)
        Me.PaymentDatePicker2.Name = "dtppaydate2"
        Me.PaymentDatePicker2.Size = New System.Drawing.Size(125, 25)
        Me.PaymentDatePicker2.TabIndex = 5
        '
        'Label30
        '
        Me.PaymentModeCaption2.AutoSize = True
        Me.PaymentModeCaption2.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.PaymentModeCaption2.Location = New System.Drawing.Point(6, 44)
        Me.PaymentModeCaption2.Name = "Label30"
        Me.PaymentModeCaption2.Size = New System.Drawing.Size(43, 17)
        Me.PaymentModeCaption2.TabIndex = 231
        Me.PaymentModeCaption2.Text = "Mode"
        '
        'cmbpaymode2
        '
        Me.PaymentModeBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PaymentModeBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PaymentModeBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaymentModeBox2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PaymentModeBox2.FormattingEnabled = True
        Me.PaymentModeBox2.Items.AddRange(New Object() {"Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.PaymentModeBox2.Location = New System.Drawing.Point(86, 41)
        Me.PaymentModeBox2.MaxLength = 50
        Me.PaymentModeBox2.Name = "cmbpaymode2"
        Me.PaymentModeBox2.Size = New System.Drawing.Size(125, 25)
        Me.PaymentModeBox2.TabIndex = 6
        '
        'txtinvoiceamtpaid2
        '
        Me.AmountPaidBox2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AmountPaidBox2.Location = New System.Drawing.Point(86, 108)
        Me.AmountPaidBox2.MaxLength = 10
        Me.AmountPaidBox2.Name = "txtinvoiceamtpaid2"
        Me.AmountPaidBox2.Size = New System.Drawing.Size(125, 25)
        Me.AmountPaidBox2.TabIndex = 8
        '
        'lbltranid2
        '
        Me.TransactionIdCaption2.AutoSize = True
        Me.TransactionIdCaption2.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.TransactionIdCaption2.Location = New System.Drawing.Point(6, 78)
        Me.TransactionIdCaption2.Name = "lbltranid2"
        Me.TransactionIdCaption2.Size = New System.Drawing.Size(66, 17)
        Me.TransactionIdCaption2.TabIndex = 230
        Me.TransactionIdCaption2.Text = "Reference"
        '
        'txttranid2
        '
        Me.TransactionIdBox2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TransactionIdBox2.Location = New System.Drawing.Point(86, 75)
        Me.TransactionIdBox2.MaxLength = 20
        Me.TransactionIdBox2.Name = "txttranid2"
        Me.TransactionIdBox2.Size = New System.Drawing.Size(125, 25)
        Me.TransactionIdBox2.TabIndex = 7
        '
        'Label32
        '
        Me.AmountPaidCaption2.AutoSize = True
        Me.AmountPaidCaption2.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.AmountPaidCaption2.Location = New System.Drawing.Point(6, 111)
        Me.AmountPaidCaption2.Name = "Label32"
        Me.AmountPaidCaption2.Size = New System.Drawing.Size(53, 17)
        Me.AmountPaidCaption2.TabIndex = 234
        Me.AmountPaidCaption2.Text = "Amount"
        '
        'ErrorPaidAmt2
        '
        Me.AmountPaidErrorIcon2.Image = ImageResources.IconError16
        Me.AmountPaidErrorIcon2.Location = New System.Drawing.Point(211, 110)
        Me.AmountPaidErrorIcon2.Name = "ErrorPaidAmt2"
        Me.AmountPaidErrorIcon2.Size = New System.Drawing.Size(16, 16)
        Me.AmountPaidErrorIcon2.TabIndex = 232
        Me.AmountPaidErrorIcon2.TabStop = False
        Me.AmountPaidErrorIcon2.Visible = False
        '
        'TabReward
        '
        Me.RewardTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RewardTab.Controls.Add(Me.NoPointsPanel)
        Me.RewardTab.Controls.Add(Me.RedeemValueBox)
        Me.RewardTab.Controls.Add(Me.TotalPointsBox)
        Me.RewardTab.Controls.Add(Me.RedeemMessageLabel)
        Me.RewardTab.Controls.Add(Me.RedeemPointsBox)
        Me.RewardTab.Controls.Add(Me.PointsCaption)
        Me.RewardTab.Controls.Add(Me.DiscountCaption2)
        Me.RewardTab.Location = New System.Drawing.Point(4, 26)
        Me.RewardTab.Name = "TabReward"
        Me.RewardTab.Size = New System.Drawing.Size(243, 142)
        Me.RewardTab.TabIndex = 2
        Me.RewardTab.Text = "Reward Points"
        '
        'PanelNoPoints
        '
        Me.NoPointsPanel.Controls.Add(Me.RedeemValueCaption)
        Me.NoPointsPanel.Location = New System.Drawing.Point(3, 8)
        Me.NoPointsPanel.Name = "PanelNoPoints"
        Me.NoPointsPanel.Size = New System.Drawing.Size(237, 118)
        Me.NoPointsPanel.TabIndex = 234
        '
        'Label34
        '
        Me.RedeemValueCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.RedeemValueCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RedeemValueCaption.Location = New System.Drawing.Point(7, 37)
        Me.RedeemValueCaption.Name = "Label34"
        Me.RedeemValueCaption.Size = New System.Drawing.Size(227, 40)
        Me.RedeemValueCaption.TabIndex = 0
        Me.RedeemValueCaption.Text = "Rewards points only available for customer accounts"
        Me.RedeemValueCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblredeemvalue
        '
        Me.RedeemValueBox.Enabled = False
        Me.RedeemValueBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RedeemValueBox.Location = New System.Drawing.Point(150, 41)
        Me.RedeemValueBox.MaxLength = 4
        Me.RedeemValueBox.Name = "lblredeemvalue"
        Me.RedeemValueBox.Size = New System.Drawing.Size(71, 25)
        Me.RedeemValueBox.TabIndex = 236
        '
        'lbltotalpoints
        '
        Me.TotalPointsBox.Enabled = False
        Me.TotalPointsBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TotalPointsBox.Location = New System.Drawing.Point(108, 8)
        Me.TotalPointsBox.MaxLength = 4
        Me.TotalPointsBox.Name = "lbltotalpoints"
        Me.TotalPointsBox.Size = New System.Drawing.Size(113, 25)
        Me.TotalPointsBox.TabIndex = 235
        Me.TotalPointsBox.TabStop = False
        '
        'lblredeemmsg
        '
        Me.RedeemMessageLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RedeemMessageLabel.ForeColor = System.Drawing.Color.Gray
        Me.RedeemMessageLabel.Location = New System.Drawing.Point(5, 97)
        Me.RedeemMessageLabel.Name = "lblredeemmsg"
        Me.RedeemMessageLabel.Size = New System.Drawing.Size(209, 34)
        Me.RedeemMessageLabel.TabIndex = 233
        Me.RedeemMessageLabel.Text = "--"
        '
        'txtredeempoints
        '
        Me.RedeemPointsBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RedeemPointsBox.Location = New System.Drawing.Point(108, 41)
        Me.RedeemPointsBox.MaxLength = 4
        Me.RedeemPointsBox.Name = "txtredeempoints"
        Me.RedeemPointsBox.Size = New System.Drawing.Size(36, 25)
        Me.RedeemPointsBox.TabIndex = 227
        '
        'Label35
        '
        Me.PointsCaption.AutoSize = True
        Me.PointsCaption.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.PointsCaption.Location = New System.Drawing.Point(3, 44)
        Me.PointsCaption.Name = "Label35"
        Me.PointsCaption.Size = New System.Drawing.Size(95, 17)
        Me.PointsCaption.TabIndex = 226
        Me.PointsCaption.Text = "Redeem Points"
        '
        'Label39
        '
        Me.DiscountCaption2.AutoSize = True
        Me.DiscountCaption2.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.DiscountCaption2.Location = New System.Drawing.Point(3, 11)
        Me.DiscountCaption2.Name = "Label39"
        Me.DiscountCaption2.Size = New System.Drawing.Size(99, 17)
        Me.DiscountCaption2.TabIndex = 225
        Me.DiscountCaption2.Text = "Available Points"
        '
        'lbldiscamt
        '
        Me.DiscountAmountLabel.AutoSize = True
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAmountLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(130, 537)
        Me.DiscountAmountLabel.Name = "lbldiscamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(122, 15)
        Me.DiscountAmountLabel.TabIndex = 434
        Me.DiscountAmountLabel.Text = "Add'l Discount (Amt.)"
        '
        'lbldiscpercent
        '
        Me.DiscountPercentLabel.AutoSize = True
        Me.DiscountPercentLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountPercentLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DiscountPercentLabel.Location = New System.Drawing.Point(9, 537)
        Me.DiscountPercentLabel.Name = "lbldiscpercent"
        Me.DiscountPercentLabel.Size = New System.Drawing.Size(106, 15)
        Me.DiscountPercentLabel.TabIndex = 433
        Me.DiscountPercentLabel.Text = "Add'l Discount (%)"
        '
        'txtdiscallamt
        '
        Me.AllDiscountAmountBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AllDiscountAmountBox.Location = New System.Drawing.Point(133, 554)
        Me.AllDiscountAmountBox.MaxLength = 10
        Me.AllDiscountAmountBox.Name = "txtdiscallamt"
        Me.AllDiscountAmountBox.Size = New System.Drawing.Size(110, 25)
        Me.AllDiscountAmountBox.TabIndex = 29
        '
        'txtdiscountall
        '
        Me.AllDiscountBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AllDiscountBox.Location = New System.Drawing.Point(12, 554)
        Me.AllDiscountBox.MaxLength = 5
        Me.AllDiscountBox.Name = "txtdiscountall"
        Me.AllDiscountBox.Size = New System.Drawing.Size(110, 25)
        Me.AllDiscountBox.TabIndex = 28
        '
        'lblshippingamt
        '
        Me.ShippingAmountLabel.AutoSize = True
        Me.ShippingAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingAmountLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShippingAmountLabel.Location = New System.Drawing.Point(9, 584)
        Me.ShippingAmountLabel.Name = "lblshippingamt"
        Me.ShippingAmountLabel.Size = New System.Drawing.Size(101, 15)
        Me.ShippingAmountLabel.TabIndex = 443
        Me.ShippingAmountLabel.Text = "Shipping Amount"
        '
        'lbltaxpercent
        '
        Me.TaxPercentLabel.AutoSize = True
        Me.TaxPercentLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TaxPercentLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TaxPercentLabel.Location = New System.Drawing.Point(130, 584)
        Me.TaxPercentLabel.Name = "lbltaxpercent"
        Me.TaxPercentLabel.Size = New System.Drawing.Size(95, 15)
        Me.TaxPercentLabel.TabIndex = 441
        Me.TaxPercentLabel.Text = "Shipping Tax (%)"
        '
        'cmbshippingtax
        '
        Me.ShippingTaxBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ShippingTaxBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ShippingTaxBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ShippingTaxBox.FormattingEnabled = True
        Me.ShippingTaxBox.Items.AddRange(New Object() {"5", "12", "18", "28"})
        Me.ShippingTaxBox.Location = New System.Drawing.Point(133, 601)
        Me.ShippingTaxBox.MaxLength = 5
        Me.ShippingTaxBox.Name = "cmbshippingtax"
        Me.ShippingTaxBox.Size = New System.Drawing.Size(110, 25)
        Me.ShippingTaxBox.TabIndex = 31
        '
        'txtshippingamt
        '
        Me.ShippingAmountBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ShippingAmountBox.Location = New System.Drawing.Point(12, 601)
        Me.ShippingAmountBox.MaxLength = 10
        Me.ShippingAmountBox.Name = "txtshippingamt"
        Me.ShippingAmountBox.Size = New System.Drawing.Size(110, 25)
        Me.ShippingAmountBox.TabIndex = 30
        '
        'lblreferencetype
        '
        Me.ReferenceTypeLabel.AutoSize = True
        Me.ReferenceTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReferenceTypeLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ReferenceTypeLabel.Location = New System.Drawing.Point(9, 631)
        Me.ReferenceTypeLabel.Name = "lblreferencetype"
        Me.ReferenceTypeLabel.Size = New System.Drawing.Size(86, 15)
        Me.ReferenceTypeLabel.TabIndex = 450
        Me.ReferenceTypeLabel.Text = "Reference Type"
        '
        'lbldocumentno
        '
        Me.DocumentNoLabel.AutoSize = True
        Me.DocumentNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DocumentNoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DocumentNoLabel.Location = New System.Drawing.Point(130, 631)
        Me.DocumentNoLabel.Name = "lbldocumentno"
        Me.DocumentNoLabel.Size = New System.Drawing.Size(85, 15)
        Me.DocumentNoLabel.TabIndex = 449
        Me.DocumentNoLabel.Text = "Document No."
        '
        'txtref
        '
        Me.ReferenceBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ReferenceBox.Location = New System.Drawing.Point(133, 648)
        Me.ReferenceBox.MaxLength = 20
        Me.ReferenceBox.Name = "txtref"
        Me.ReferenceBox.Size = New System.Drawing.Size(110, 25)
        Me.ReferenceBox.TabIndex = 33
        '
        'cmbref
        '
        Me.ReferenceCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReferenceCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReferenceCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReferenceCombo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ReferenceCombo.FormattingEnabled = True
        Me.ReferenceCombo.Items.AddRange(New Object() {"Select", "D.M. No.", "Enquiry No.", "Reference No."})
        Me.ReferenceCombo.Location = New System.Drawing.Point(12, 648)
        Me.ReferenceCombo.MaxLength = 50
        Me.ReferenceCombo.Name = "cmbref"
        Me.ReferenceCombo.Size = New System.Drawing.Size(110, 25)
        Me.ReferenceCombo.TabIndex = 32
        '
        'lblexpirydate
        '
        Me.ExpiryDateLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ExpiryDateLabel.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.ExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.ExpiryDateLabel.Location = New System.Drawing.Point(1160, 224)
        Me.ExpiryDateLabel.Name = "lblexpirydate"
        Me.ExpiryDateLabel.Size = New System.Drawing.Size(128, 16)
        Me.ExpiryDateLabel.TabIndex = 451
        Me.ExpiryDateLabel.Text = "----"
        Me.ExpiryDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ExpiryDateLabel.Visible = False
        '
        'Label40
        '
        Me.PaymentLabel.AutoSize = True
        Me.PaymentLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaymentLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PaymentLabel.Location = New System.Drawing.Point(9, 678)
        Me.PaymentLabel.Name = "Label40"
        Me.PaymentLabel.Size = New System.Drawing.Size(26, 15)
        Me.PaymentLabel.TabIndex = 453
        Me.PaymentLabel.Text = "TCS"
        Me.PaymentLabel.Visible = False
        '
        'cmbtcs
        '
        Me.TcsCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TcsCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TcsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TcsCombo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TcsCombo.FormattingEnabled = True
        Me.TcsCombo.Location = New System.Drawing.Point(12, 695)
        Me.TcsCombo.MaxLength = 50
        Me.TcsCombo.Name = "cmbtcs"
        Me.TcsCombo.Size = New System.Drawing.Size(105, 25)
        Me.TcsCombo.TabIndex = 34
        Me.TcsCombo.Visible = False
        '
        'LinkShipping
        '
        Me.ShippingLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingLink.Location = New System.Drawing.Point(810, 87)
        Me.ShippingLink.Name = "LinkShipping"
        Me.ShippingLink.Size = New System.Drawing.Size(196, 20)
        Me.ShippingLink.TabIndex = 454
        Me.ShippingLink.TabStop = True
        Me.ShippingLink.Text = "Shipping Address"
        Me.ShippingLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkCreditPeriod
        '
        Me.CreditPeriodLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CreditPeriodLink.Location = New System.Drawing.Point(580, 35)
        Me.CreditPeriodLink.Name = "LinkCreditPeriod"
        Me.CreditPeriodLink.Size = New System.Drawing.Size(87, 20)
        Me.CreditPeriodLink.TabIndex = 456
        Me.CreditPeriodLink.TabStop = True
        Me.CreditPeriodLink.Text = "Credit Period"
        Me.CreditPeriodLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeliveryterms
        '
        Me.DeliveryTermsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DeliveryTermsBox.Location = New System.Drawing.Point(535, 527)
        Me.DeliveryTermsBox.MaxLength = 200
        Me.DeliveryTermsBox.Multiline = True
        Me.DeliveryTermsBox.Name = "txtdeliveryterms"
        Me.DeliveryTermsBox.Size = New System.Drawing.Size(264, 60)
        Me.DeliveryTermsBox.TabIndex = 35
        '
        'Label41
        '
        Me.DeliveryLabel.AutoSize = True
        Me.DeliveryLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.DeliveryLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DeliveryLabel.Location = New System.Drawing.Point(532, 508)
        Me.DeliveryLabel.Name = "Label41"
        Me.DeliveryLabel.Size = New System.Drawing.Size(93, 17)
        Me.DeliveryLabel.TabIndex = 458
        Me.DeliveryLabel.Text = "Delivery Terms"
        '
        'txtremarks
        '
        Me.RemarksBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksBox.Location = New System.Drawing.Point(535, 620)
        Me.RemarksBox.MaxLength = 200
        Me.RemarksBox.Multiline = True
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(264, 60)
        Me.RemarksBox.TabIndex = 36
        '
        'Label42
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.RemarksLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RemarksLabel.Location = New System.Drawing.Point(532, 601)
        Me.RemarksLabel.Name = "Label42"
        Me.RemarksLabel.Size = New System.Drawing.Size(58, 17)
        Me.RemarksLabel.TabIndex = 460
        Me.RemarksLabel.Text = "Remarks"
        '
        'txtclient
        '
        Me.ClientBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ClientBox.Location = New System.Drawing.Point(350, 107)
        Me.ClientBox.MaxLength = 50
        Me.ClientBox.Name = "txtclient"
        Me.ClientBox.Size = New System.Drawing.Size(314, 25)
        Me.ClientBox.TabIndex = 10
        '
        'Label6
        '
        Me.ClientLabel.AutoSize = True
        Me.ClientLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientLabel.ForeColor = System.Drawing.Color.Red
        Me.ClientLabel.Location = New System.Drawing.Point(484, 148)
        Me.ClientLabel.Name = "Label6"
        Me.ClientLabel.Size = New System.Drawing.Size(12, 15)
        Me.ClientLabel.TabIndex = 464
        Me.ClientLabel.Text = "*"
        '
        'LinkAreaCalculator
        '
        Me.AreaCalculatorLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AreaCalculatorLink.Location = New System.Drawing.Point(493, 148)
        Me.AreaCalculatorLink.Name = "LinkAreaCalculator"
        Me.AreaCalculatorLink.Size = New System.Drawing.Size(35, 20)
        Me.AreaCalculatorLink.TabIndex = 465
        Me.AreaCalculatorLink.TabStop = True
        Me.AreaCalculatorLink.Text = "Area"
        Me.AreaCalculatorLink.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AreaCalculatorLink.Visible = False
        '
        'Label7
        '
        Me.AreaLabel.AutoSize = True
        Me.AreaLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AreaLabel.ForeColor = System.Drawing.Color.Red
        Me.AreaLabel.Location = New System.Drawing.Point(246, 36)
        Me.AreaLabel.Name = "Label7"
        Me.AreaLabel.Size = New System.Drawing.Size(12, 15)
        Me.AreaLabel.TabIndex = 467
        Me.AreaLabel.Text = "*"
        '
        'Label10
        '
        Me.ItemCaptionLabel.AutoSize = True
        Me.ItemCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCaptionLabel.ForeColor = System.Drawing.Color.Red
        Me.ItemCaptionLabel.Location = New System.Drawing.Point(777, 36)
        Me.ItemCaptionLabel.Name = "Label10"
        Me.ItemCaptionLabel.Size = New System.Drawing.Size(12, 15)
        Me.ItemCaptionLabel.TabIndex = 468
        Me.ItemCaptionLabel.Text = "*"
        '
        'Label16
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalLabel.ForeColor = System.Drawing.Color.Red
        Me.TotalLabel.Location = New System.Drawing.Point(407, 87)
        Me.TotalLabel.Name = "Label16"
        Me.TotalLabel.Size = New System.Drawing.Size(12, 15)
        Me.TotalLabel.TabIndex = 469
        Me.TotalLabel.Text = "*"
        '
        'lblmobilemandatory
        '
        Me.MobileMandatoryLabel.AutoSize = True
        Me.MobileMandatoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileMandatoryLabel.ForeColor = System.Drawing.Color.Red
        Me.MobileMandatoryLabel.Location = New System.Drawing.Point(250, 87)
        Me.MobileMandatoryLabel.Name = "lblmobilemandatory"
        Me.MobileMandatoryLabel.Size = New System.Drawing.Size(12, 15)
        Me.MobileMandatoryLabel.TabIndex = 470
        Me.MobileMandatoryLabel.Text = "*"
        '
        'Label43
        '
        Me.NoteLabelOne.AutoSize = True
        Me.NoteLabelOne.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabelOne.ForeColor = System.Drawing.Color.Red
        Me.NoteLabelOne.Location = New System.Drawing.Point(220, 148)
        Me.NoteLabelOne.Name = "Label43"
        Me.NoteLabelOne.Size = New System.Drawing.Size(12, 15)
        Me.NoteLabelOne.TabIndex = 471
        Me.NoteLabelOne.Text = "*"
        '
        'Label44
        '
        Me.NoteLabelTwo.AutoSize = True
        Me.NoteLabelTwo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabelTwo.ForeColor = System.Drawing.Color.Red
        Me.NoteLabelTwo.Location = New System.Drawing.Point(557, 148)
        Me.NoteLabelTwo.Name = "Label44"
        Me.NoteLabelTwo.Size = New System.Drawing.Size(12, 15)
        Me.NoteLabelTwo.TabIndex = 472
        Me.NoteLabelTwo.Text = "*"
        '
        'Label45
        '
        Me.NoteLabelThree.AutoSize = True
        Me.NoteLabelThree.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabelThree.ForeColor = System.Drawing.Color.Red
        Me.NoteLabelThree.Location = New System.Drawing.Point(750, 148)
        Me.NoteLabelThree.Name = "Label45"
        Me.NoteLabelThree.Size = New System.Drawing.Size(12, 15)
        Me.NoteLabelThree.TabIndex = 473
        Me.NoteLabelThree.Text = "*"
        '
        'lbldescription
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.BackColor = System.Drawing.Color.White
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.DescriptionLabel.Location = New System.Drawing.Point(162, 205)
        Me.DescriptionLabel.Name = "lbldescription"
        Me.DescriptionLabel.Size = New System.Drawing.Size(91, 13)
        Me.DescriptionLabel.TabIndex = 474
        Me.DescriptionLabel.Text = "Item Description"
        '
        'DataGridViewTransactions
        '
        Me.TransactionsGrid.AllowUserToAddRows = False
        Me.TransactionsGrid.AllowUserToDeleteRows = False
        Me.TransactionsGrid.AllowUserToResizeColumns = False
        Me.TransactionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.TransactionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TransactionsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TransactionsGrid.CausesValidation = False
        Me.TransactionsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TransactionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.TransactionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TransactionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PurchaseDateColumn, Me.QuantityColumn, Me.RateColumn, Me.LastUomColumn, Me.TotalColumn})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TransactionsGrid.DefaultCellStyle = DataGridViewCellStyle36
        Me.TransactionsGrid.Enabled = False
        Me.TransactionsGrid.EnableHeadersVisualStyles = False
        Me.TransactionsGrid.Location = New System.Drawing.Point(694, 194)
        Me.TransactionsGrid.MultiSelect = False
        Me.TransactionsGrid.Name = "DataGridViewTransactions"
        Me.TransactionsGrid.ReadOnly = True
        Me.TransactionsGrid.RowHeadersVisible = False
        Me.TransactionsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.TransactionsGrid.ShowCellErrors = False
        Me.TransactionsGrid.ShowCellToolTips = False
        Me.TransactionsGrid.ShowEditingIcon = False
        Me.TransactionsGrid.ShowRowErrors = False
        Me.TransactionsGrid.Size = New System.Drawing.Size(594, 23)
        Me.TransactionsGrid.TabIndex = 476
        Me.TransactionsGrid.TabStop = False
        Me.TransactionsGrid.Visible = False
        '
        'PurchaseDate
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle20.Format = "dd-MMM-yy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle20
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = True
        Me.PurchaseDateColumn.Width = 65
        '
        'DataGridViewTextBoxColumn3
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.QuantityColumn.FillWeight = 97.46193!
        Me.QuantityColumn.HeaderText = "Customer"
        Me.QuantityColumn.Name = "DataGridViewTextBoxColumn3"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 333
        '
        'DataGridViewTextBoxColumn4
        '
        Me.RateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RateColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RateColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.RateColumn.HeaderText = "Qty."
        Me.RateColumn.Name = "DataGridViewTextBoxColumn4"
        Me.RateColumn.ReadOnly = True
        Me.RateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.RateColumn.Width = 55
        '
        'LastUom
        '
        Me.LastUomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LastUomColumn.DataPropertyName = "Unit"
        Me.LastUomColumn.HeaderText = "UoM"
        Me.LastUomColumn.Name = "LastUom"
        Me.LastUomColumn.ReadOnly = True
        Me.LastUomColumn.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.TotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.NullValue = Nothing
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.TotalColumn.HeaderText = "Price"
        Me.TotalColumn.Name = "DataGridViewTextBoxColumn6"
        Me.TotalColumn.ReadOnly = True
        Me.TotalColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalColumn.Width = 80
        '
        'listitems
        '
        Me.ItemsListBox.CausesValidation = False
        Me.ItemsListBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsListBox.ItemHeight = 15
        Me.ItemsListBox.Location = New System.Drawing.Point(155, 195)
        Me.ItemsListBox.Name = "listitems"
        Me.ItemsListBox.Size = New System.Drawing.Size(371, 124)
        Me.ItemsListBox.TabIndex = 477
        Me.ItemsListBox.TabStop = False
        Me.ItemsListBox.UseTabStops = False
        Me.ItemsListBox.Visible = False
        '
        'lbltotalqty
        '
        Me.TotalQtyLabel.BackColor = System.Drawing.Color.LightGray
        Me.TotalQtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TotalQtyLabel.Location = New System.Drawing.Point(12, 506)
        Me.TotalQtyLabel.Name = "lbltotalqty"
        Me.TotalQtyLabel.Size = New System.Drawing.Size(233, 23)
        Me.TotalQtyLabel.TabIndex = 478
        Me.TotalQtyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbclient
        '
        Me.ClientCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientCombo.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ClientCombo.FormattingEnabled = True
        Me.ClientCombo.Location = New System.Drawing.Point(350, 107)
        Me.ClientCombo.MaxLength = 50
        Me.ClientCombo.Name = "cmbclient"
        Me.ClientCombo.Size = New System.Drawing.Size(314, 25)
        Me.ClientCombo.TabIndex = 10
        '
        'TableLayoutPanel1
        '
        Me.MainLayoutPanel.AutoSize = True
        Me.MainLayoutPanel.ColumnCount = 1
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.Controls.Add(Me.ItemsGrid, 0, 0)
        Me.MainLayoutPanel.Location = New System.Drawing.Point(1063, 506)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 1
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 219.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(280, 219)
        Me.MainLayoutPanel.TabIndex = 481
        '
        'DataGridView2
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle25.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.ColumnHeadersVisible = False
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemNameColumn, Me.AmountColumn})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle26
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(3, 3)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView2"
        Me.ItemsGrid.ReadOnly = True
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(274, 213)
        Me.ItemsGrid.TabIndex = 185
        Me.ItemsGrid.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "Text"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.ItemNameColumn.FillWeight = 2.538071!
        Me.ItemNameColumn.HeaderText = "Text"
        Me.ItemNameColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.Width = 120
        '
        'Amount
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "c"
        DataGridViewCellStyle29.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'ContextMenuStrip1
        '
        Me.RightContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemDiscountMenuItem})
        Me.RightContextMenu.Name = "ContextMenuStrip1"
        Me.RightContextMenu.Size = New System.Drawing.Size(216, 26)
        Me.RightContextMenu.Text = "Manage Subscription"
        '
        'ItemwiseDiscountToolStripMenuItem1
        '
        Me.ItemDiscountMenuItem.BackColor = System.Drawing.Color.White
        Me.ItemDiscountMenuItem.Image = ImageResources.IconDiscountBlue24
        Me.ItemDiscountMenuItem.Name = "ItemwiseDiscountToolStripMenuItem1"
        Me.ItemDiscountMenuItem.ShortcutKeyDisplayString = ""
        Me.ItemDiscountMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ItemDiscountMenuItem.Text = "Apply discount to all items"
        '
        'btnitemadd
        '
        Me.AddItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddItemButton.Image = ImageResources.IconAddNewBlue18
        Me.AddItemButton.Location = New System.Drawing.Point(409, 148)
        Me.AddItemButton.Name = "btnitemadd"
        Me.AddItemButton.Size = New System.Drawing.Size(19, 18)
        Me.AddItemButton.TabIndex = 483
        Me.AddItemButton.TabStop = False
        Me.HintProvider.SetToolTip(Me.AddItemButton, "Add new item (F2)")
        '
        'btnitemsearch
        '
        Me.SearchItemButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchItemButton.Image = ImageResources.IconWebSearchBlue18
        Me.SearchItemButton.Location = New System.Drawing.Point(436, 148)
        Me.SearchItemButton.Name = "btnitemsearch"
        Me.SearchItemButton.Size = New System.Drawing.Size(19, 18)
        Me.SearchItemButton.TabIndex = 482
        Me.SearchItemButton.TabStop = False
        Me.HintProvider.SetToolTip(Me.SearchItemButton, "Item search (F1)")
        '
        'ContextMenuStrip2
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModifyItemMenuItem, Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.ModifyItemMenuItem.BackColor = System.Drawing.Color.White
        Me.ModifyItemMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ModifyItemMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ModifyItemMenuItem.ShortcutKeyDisplayString = ""
        Me.ModifyItemMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ModifyItemMenuItem.Text = "Edit Particular"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DeleteMenuItem.Text = "Remove"
        '
        'lbldocstatus
        '
        Me.DocumentStatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocumentStatusLabel.BackColor = System.Drawing.Color.Green
        Me.DocumentStatusLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.DocumentStatusLabel.ForeColor = System.Drawing.Color.White
        Me.DocumentStatusLabel.Location = New System.Drawing.Point(1209, 4)
        Me.DocumentStatusLabel.Name = "lbldocstatus"
        Me.DocumentStatusLabel.Size = New System.Drawing.Size(100, 22)
        Me.DocumentStatusLabel.TabIndex = 485
        Me.DocumentStatusLabel.Text = "UNPAID"
        Me.DocumentStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DocumentStatusLabel.Visible = False
        '
        'txtfreeqty
        '
        Me.FreeQtyBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.FreeQtyBox.Location = New System.Drawing.Point(613, 168)
        Me.FreeQtyBox.MaxLength = 10
        Me.FreeQtyBox.Name = "txtfreeqty"
        Me.FreeQtyBox.Size = New System.Drawing.Size(75, 25)
        Me.FreeQtyBox.TabIndex = 18
        '
        'Label20
        '
        Me.FreeQtyLabel.AutoSize = True
        Me.FreeQtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.FreeQtyLabel.Location = New System.Drawing.Point(611, 149)
        Me.FreeQtyLabel.Name = "Label20"
        Me.FreeQtyLabel.Size = New System.Drawing.Size(60, 17)
        Me.FreeQtyLabel.TabIndex = 486
        Me.FreeQtyLabel.Text = "Free Qty."
        '
        'PanelBottom
        '
        Me.BottomPanel.BackColor = System.Drawing.Color.Black
        Me.BottomPanel.Location = New System.Drawing.Point(0, 765)
        Me.BottomPanel.Name = "PanelBottom"
        Me.BottomPanel.Size = New System.Drawing.Size(1400, 2)
        Me.BottomPanel.TabIndex = 488
        '
        'Panel4
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.White
        Me.SummaryPanel.Controls.Add(Me.CloseButton)
        Me.SummaryPanel.Controls.Add(Me.LogoBox)
        Me.SummaryPanel.Controls.Add(Me.MainMenuStrip)
        Me.SummaryPanel.Controls.Add(Me.DocumentStatusLabel)
        Me.SummaryPanel.Location = New System.Drawing.Point(0, 1)
        Me.SummaryPanel.Name = "Panel4"
        Me.SummaryPanel.Size = New System.Drawing.Size(1400, 30)
        Me.SummaryPanel.TabIndex = 489
        '
        'btnclose
        '
        Me.CloseButton.BackColor = System.Drawing.Color.White
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CloseButton.ForeColor = System.Drawing.Color.White
        Me.CloseButton.Image = ImageResources.IconClose17
        Me.CloseButton.Location = New System.Drawing.Point(1324, 0)
        Me.CloseButton.Name = "btnclose"
        Me.CloseButton.Size = New System.Drawing.Size(30, 27)
        Me.CloseButton.TabIndex = 497
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseButton.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.LogoBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoBox.Image = ImageResources.IconHtIco
        Me.LogoBox.Location = New System.Drawing.Point(487, 3)
        Me.LogoBox.Name = "PictureBox1"
        Me.LogoBox.Size = New System.Drawing.Size(22, 22)
        Me.LogoBox.TabIndex = 496
        Me.LogoBox.TabStop = False
        Me.LogoBox.Visible = False
        '
        'MenuStrip1
        '
        Me.MainMenuStrip.AutoSize = False
        Me.MainMenuStrip.BackColor = System.Drawing.Color.LightGray
        Me.MainMenuStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralMenuItem, Me.EWayBillMenuItem, Me.EInvoiceMenuItem})
        Me.MainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip.Name = "MenuStrip1"
        Me.MainMenuStrip.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.MainMenuStrip.Size = New System.Drawing.Size(299, 30)
        Me.MainMenuStrip.TabIndex = 498
        Me.MainMenuStrip.Text = "MenuStrip1"
        '
        'GeneralToolStripMenuItem
        '
        Me.GeneralMenuItem.AutoSize = False
        Me.GeneralMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalePrice1MenuItem, Me.SalePrice2MenuItem, Me.SalePrice3MenuItem})
        Me.GeneralMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GeneralMenuItem.Name = "GeneralToolStripMenuItem"
        Me.GeneralMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.GeneralMenuItem.Size = New System.Drawing.Size(94, 25)
        Me.GeneralMenuItem.Text = "General"
        '
        'SalePrice1ToolStripMenuItem
        '
        Me.SalePrice1MenuItem.BackColor = System.Drawing.Color.White
        Me.SalePrice1MenuItem.Name = "SalePrice1ToolStripMenuItem"
        Me.SalePrice1MenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SalePrice1MenuItem.Text = "Sale Price 1"
        '
        'SalePrice2ToolStripMenuItem
        '
        Me.SalePrice2MenuItem.BackColor = System.Drawing.Color.White
        Me.SalePrice2MenuItem.Name = "SalePrice2ToolStripMenuItem"
        Me.SalePrice2MenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SalePrice2MenuItem.Text = "Sale Price 2"
        '
        'SalePrice3ToolStripMenuItem
        '
        Me.SalePrice3MenuItem.BackColor = System.Drawing.Color.White
        Me.SalePrice3MenuItem.Name = "SalePrice3ToolStripMenuItem"
        Me.SalePrice3MenuItem.Size = New System.Drawing.Size(143, 22)
        Me.SalePrice3MenuItem.Text = "Sale Price 3"
        '
        'EWayBillToolStripMenuItem
        '
        Me.EWayBillMenuItem.AutoSize = False
        Me.EWayBillMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateEWayBillMenuItem, Me.PrintEWayBillMenuItem, Me.CancelEWayBillMenuItem})
        Me.EWayBillMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EWayBillMenuItem.Name = "EWayBillToolStripMenuItem"
        Me.EWayBillMenuItem.Size = New System.Drawing.Size(94, 25)
        Me.EWayBillMenuItem.Text = "E-Way Bill"
        '
        'GenerateEWayBillToolStripMenuItem
        '
        Me.GenerateEWayBillMenuItem.BackColor = System.Drawing.Color.White
        Me.GenerateEWayBillMenuItem.Image = ImageResources.IconSettings24Blue
        Me.GenerateEWayBillMenuItem.Name = "GenerateEWayBillToolStripMenuItem"
        Me.GenerateEWayBillMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.GenerateEWayBillMenuItem.Text = "Generate"
        Me.GenerateEWayBillMenuItem.Visible = False
        '
        'PrintEWayBillToolStripMenuItem
        '
        Me.PrintEWayBillMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintEWayBillMenuItem.Image = ImageResources.IconPrint24
        Me.PrintEWayBillMenuItem.Name = "PrintEWayBillToolStripMenuItem"
        Me.PrintEWayBillMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.PrintEWayBillMenuItem.Text = "Print/Download"
        Me.PrintEWayBillMenuItem.Visible = False
        '
        'CancelEWayBillToolStripMenuItem
        '
        Me.CancelEWayBillMenuItem.BackColor = System.Drawing.Color.White
        Me.CancelEWayBillMenuItem.Image = ImageResources.IconDelete24
        Me.CancelEWayBillMenuItem.Name = "CancelEWayBillToolStripMenuItem"
        Me.CancelEWayBillMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CancelEWayBillMenuItem.Text = "Cancel"
        Me.CancelEWayBillMenuItem.Visible = False
        '
        'EInvoiceToolStripMenuItem
        '
        Me.EInvoiceMenuItem.AutoSize = False
        Me.EInvoiceMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateEInvoiceMenuItem, Me.PrintDownloadMenuItem, Me.CancelActionMenuItem})
        Me.EInvoiceMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EInvoiceMenuItem.Name = "EInvoiceToolStripMenuItem"
        Me.EInvoiceMenuItem.Size = New System.Drawing.Size(94, 25)
        Me.EInvoiceMenuItem.Text = "E-Invoice"
        '
        'GenerateEInvoiceToolStripMenuItem
        '
        Me.GenerateEInvoiceMenuItem.BackColor = System.Drawing.Color.White
        Me.GenerateEInvoiceMenuItem.Image = ImageResources.IconSettings24Blue
        Me.GenerateEInvoiceMenuItem.Name = "GenerateEInvoiceToolStripMenuItem"
        Me.GenerateEInvoiceMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.GenerateEInvoiceMenuItem.Text = "Generate"
        Me.GenerateEInvoiceMenuItem.Visible = False
        '
        'PrintDownloadToolStripMenuItem
        '
        Me.PrintDownloadMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintDownloadMenuItem.Image = ImageResources.IconPrint24
        Me.PrintDownloadMenuItem.Name = "PrintDownloadToolStripMenuItem"
        Me.PrintDownloadMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.PrintDownloadMenuItem.Text = "Print/Download"
        Me.PrintDownloadMenuItem.Visible = False
        '
        'CancelToolStripMenuItem
        '
        Me.CancelActionMenuItem.BackColor = System.Drawing.Color.White
        Me.CancelActionMenuItem.Image = ImageResources.IconDelete24
        Me.CancelActionMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelActionMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CancelActionMenuItem.Text = "Cancel"
        Me.CancelActionMenuItem.Visible = False
        '
        'PanelRight
        '
        Me.RightPanel.BackColor = System.Drawing.Color.Black
        Me.RightPanel.Location = New System.Drawing.Point(1354, 0)
        Me.RightPanel.Name = "PanelRight"
        Me.RightPanel.Size = New System.Drawing.Size(2, 780)
        Me.RightPanel.TabIndex = 490
        '
        'PanelLeft
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.Black
        Me.LeftPanel.Location = New System.Drawing.Point(0, -5)
        Me.LeftPanel.Name = "PanelLeft"
        Me.LeftPanel.Size = New System.Drawing.Size(1, 780)
        Me.LeftPanel.TabIndex = 491
        '
        'Panel3
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.Black
        Me.HeaderPanel.Location = New System.Drawing.Point(-23, -1)
        Me.HeaderPanel.Name = "Panel3"
        Me.HeaderPanel.Size = New System.Drawing.Size(1400, 2)
        Me.HeaderPanel.TabIndex = 492
        '
        'ContextMenuStrip3
        '
        Me.EWayContextMenu.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EWayContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateMenuItem, Me.PrintMenuItem, Me.CancelMenuItem})
        Me.EWayContextMenu.Name = "ContextMenuStrip1"
        Me.EWayContextMenu.Size = New System.Drawing.Size(215, 70)
        Me.EWayContextMenu.Text = "Manage Subscription"
        '
        'ToolStripMenuItemGenerate
        '
        Me.GenerateMenuItem.BackColor = System.Drawing.Color.White
        Me.GenerateMenuItem.Name = "ToolStripMenuItemGenerate"
        Me.GenerateMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.GenerateMenuItem.Text = "Generate E-Way Bill"
        Me.GenerateMenuItem.Visible = False
        '
        'ToolStripMenuItemPrint
        '
        Me.PrintMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintMenuItem.Name = "ToolStripMenuItemPrint"
        Me.PrintMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.PrintMenuItem.Text = "Print/Download E-Way Bill"
        Me.PrintMenuItem.Visible = False
        '
        'ToolStripMenuItemCancel
        '
        Me.CancelMenuItem.BackColor = System.Drawing.Color.White
        Me.CancelMenuItem.Name = "ToolStripMenuItemCancel"
        Me.CancelMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.CancelMenuItem.Text = "Cancel E-Way Bill"
        Me.CancelMenuItem.Visible = False
        '
        'ImageGSTVerified
        '
        Me.GstVerifiedImage.BackColor = System.Drawing.Color.White
        Me.GstVerifiedImage.Image = ImageResources.IconVerifiedBadgeBlue20
        Me.GstVerifiedImage.Location = New System.Drawing.Point(1149, 110)
        Me.GstVerifiedImage.Name = "ImageGSTVerified"
        Me.GstVerifiedImage.Size = New System.Drawing.Size(20, 20)
        Me.GstVerifiedImage.TabIndex = 493
        Me.GstVerifiedImage.TabStop = False
        Me.GstVerifiedImage.Visible = False
        '
        'imageitem
        '
        Me.ItemImageBox.BackgroundImage = ImageResources.IconProductPh100
        Me.ItemImageBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ItemImageBox.Location = New System.Drawing.Point(10, 32)
        Me.ItemImageBox.Name = "imageitem"
        Me.ItemImageBox.Size = New System.Drawing.Size(150, 118)
        Me.ItemImageBox.TabIndex = 480
        Me.ItemImageBox.TabStop = False
        Me.ItemImageBox.Visible = False
        '
        'btnsalepricecal
        '
        Me.SalePriceCalcButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePriceCalcButton.Image = ImageResources.IconCalculatorBlue18
        Me.SalePriceCalcButton.Location = New System.Drawing.Point(766, 148)
        Me.SalePriceCalcButton.Name = "btnsalepricecal"
        Me.SalePriceCalcButton.Size = New System.Drawing.Size(18, 18)
        Me.SalePriceCalcButton.TabIndex = 475
        Me.SalePriceCalcButton.TabStop = False
        '
        'btnadd
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(1303, 161)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 27
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'DataGridViewSchemes
        '
        Me.SchemesGrid.AllowUserToAddRows = False
        Me.SchemesGrid.AllowUserToDeleteRows = False
        Me.SchemesGrid.AllowUserToResizeColumns = False
        Me.SchemesGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SchemesGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle30
        Me.SchemesGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SchemesGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SchemesGrid.CausesValidation = False
        Me.SchemesGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle31.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SchemesGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.SchemesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SchemesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SchemeColumn, Me.RemarksColumn, Me.ExtraTextColumn})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SchemesGrid.DefaultCellStyle = DataGridViewCellStyle32
        Me.SchemesGrid.Enabled = False
        Me.SchemesGrid.EnableHeadersVisualStyles = False
        Me.SchemesGrid.Location = New System.Drawing.Point(532, 194)
        Me.SchemesGrid.MultiSelect = False
        Me.SchemesGrid.Name = "DataGridViewSchemes"
        Me.SchemesGrid.ReadOnly = True
        Me.SchemesGrid.RowHeadersVisible = False
        Me.SchemesGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.SchemesGrid.ShowCellErrors = False
        Me.SchemesGrid.ShowCellToolTips = False
        Me.SchemesGrid.ShowEditingIcon = False
        Me.SchemesGrid.ShowRowErrors = False
        Me.SchemesGrid.Size = New System.Drawing.Size(450, 24)
        Me.SchemesGrid.TabIndex = 494
        Me.SchemesGrid.TabStop = False
        Me.SchemesGrid.Visible = False
        '
        'Scheme
        '
        Me.SchemeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SchemeColumn.DataPropertyName = "Scheme"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SchemeColumn.DefaultCellStyle = DataGridViewCellStyle33
        Me.SchemeColumn.HeaderText = "Scheme"
        Me.SchemeColumn.Name = "Scheme"
        Me.SchemeColumn.ReadOnly = True
        '
        'Remarks
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle34
        Me.RemarksColumn.HeaderText = "Condition"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 250
        '
        'DataGridViewTextBoxColumn2
        '
        Me.ExtraTextColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExtraTextColumn.DataPropertyName = "EndDate"
        DataGridViewCellStyle35.Format = "dd-MMM-yy"
        Me.ExtraTextColumn.DefaultCellStyle = DataGridViewCellStyle35
        Me.ExtraTextColumn.HeaderText = "Last Date"
        Me.ExtraTextColumn.Name = "DataGridViewTextBoxColumn2"
        Me.ExtraTextColumn.ReadOnly = True
        '
        'ImageLoadingGSTData
        '
        Me.GstDataImageBox.BackColor = System.Drawing.Color.White
        Me.GstDataImageBox.Image = ImageResources.IconLoadingBlue20
        Me.GstDataImageBox.Location = New System.Drawing.Point(1149, 110)
        Me.GstDataImageBox.Name = "ImageLoadingGSTData"
        Me.GstDataImageBox.Size = New System.Drawing.Size(20, 20)
        Me.GstDataImageBox.TabIndex = 499
        Me.GstDataImageBox.TabStop = False
        Me.GstDataImageBox.Visible = False
        '
        'BackgroundWorker1
        '
        Me.GstinWorker.WorkerSupportsCancellation = True
        '
        'frmexpertengine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1355, 766)
        Me.Controls.Add(Me.GstDataImageBox)
        Me.Controls.Add(Me.SchemesGrid)
        Me.Controls.Add(Me.GstVerifiedImage)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.LeftPanel)
        Me.Controls.Add(Me.RightPanel)
        Me.Controls.Add(Me.SummaryPanel)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.FreeQtyBox)
        Me.Controls.Add(Me.FreeQtyLabel)
        Me.Controls.Add(Me.PriceInfoPanel)
        Me.Controls.Add(Me.AddItemButton)
        Me.Controls.Add(Me.SearchItemButton)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.Controls.Add(Me.ItemImageBox)
        Me.Controls.Add(Me.ClientCombo)
        Me.Controls.Add(Me.TotalQtyLabel)
        Me.Controls.Add(Me.ItemsListBox)
        Me.Controls.Add(Me.TransactionsGrid)
        Me.Controls.Add(Me.SalePriceCalcButton)
        Me.Controls.Add(Me.DescriptionLabel)
        Me.Controls.Add(Me.NoteLabelThree)
        Me.Controls.Add(Me.NoteLabelTwo)
        Me.Controls.Add(Me.NoteLabelOne)
        Me.Controls.Add(Me.MobileMandatoryLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.ItemCaptionLabel)
        Me.Controls.Add(Me.AreaLabel)
        Me.Controls.Add(Me.AreaCalculatorLink)
        Me.Controls.Add(Me.ClientLabel)
        Me.Controls.Add(Me.ClientBox)
        Me.Controls.Add(Me.RemarksLabel)
        Me.Controls.Add(Me.RemarksBox)
        Me.Controls.Add(Me.DeliveryLabel)
        Me.Controls.Add(Me.DeliveryTermsBox)
        Me.Controls.Add(Me.CreditPeriodLink)
        Me.Controls.Add(Me.ShippingLink)
        Me.Controls.Add(Me.PaymentLabel)
        Me.Controls.Add(Me.TcsCombo)
        Me.Controls.Add(Me.ExpiryDateLabel)
        Me.Controls.Add(Me.ReferenceTypeLabel)
        Me.Controls.Add(Me.DocumentNoLabel)
        Me.Controls.Add(Me.ReferenceBox)
        Me.Controls.Add(Me.ReferenceCombo)
        Me.Controls.Add(Me.ShippingAmountLabel)
        Me.Controls.Add(Me.TaxPercentLabel)
        Me.Controls.Add(Me.ShippingTaxBox)
        Me.Controls.Add(Me.ShippingAmountBox)
        Me.Controls.Add(Me.DiscountAmountLabel)
        Me.Controls.Add(Me.DiscountPercentLabel)
        Me.Controls.Add(Me.AllDiscountAmountBox)
        Me.Controls.Add(Me.AllDiscountBox)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.ItemsGridView)
        Me.Controls.Add(Me.SerialNumberBox)
        Me.Controls.Add(Me.SerialNumberCaption)
        Me.Controls.Add(Me.ProductDescriptionBox)
        Me.Controls.Add(Me.TagTypeBox)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.TotalPriceBox)
        Me.Controls.Add(Me.TotalPriceCaption)
        Me.Controls.Add(Me.ItemTaxBox)
        Me.Controls.Add(Me.ItemTaxCaption)
        Me.Controls.Add(Me.CessBox)
        Me.Controls.Add(Me.CessCaption)
        Me.Controls.Add(Me.ProductDiscountBox)
        Me.Controls.Add(Me.ProductDiscountCaption)
        Me.Controls.Add(Me.ProductDiscountAmountBox)
        Me.Controls.Add(Me.ProductDiscountAmountCaption)
        Me.Controls.Add(Me.MrpTextBox)
        Me.Controls.Add(Me.Caption8Label)
        Me.Controls.Add(Me.UomComboBox)
        Me.Controls.Add(Me.Caption29Label)
        Me.Controls.Add(Me.SalePriceTextBox)
        Me.Controls.Add(Me.Caption33Label)
        Me.Controls.Add(Me.QtyTextBox)
        Me.Controls.Add(Me.Caption37Label)
        Me.Controls.Add(Me.ItemTextBox)
        Me.Controls.Add(Me.Caption36Label)
        Me.Controls.Add(Me.BarcodeLabel)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Controls.Add(Me.TaggingTextLabel)
        Me.Controls.Add(Me.PrimaryPanel)
        Me.Controls.Add(Me.ClientInfoLabel)
        Me.Controls.Add(Me.EwayBillNoTextBox)
        Me.Controls.Add(Me.Caption1Label)
        Me.Controls.Add(Me.ClientGstinTextBox)
        Me.Controls.Add(Me.Caption12Label)
        Me.Controls.Add(Me.AddressTextBox)
        Me.Controls.Add(Me.Caption19Label)
        Me.Controls.Add(Me.Caption17Label)
        Me.Controls.Add(Me.SoldByComboBox)
        Me.Controls.Add(Me.Caption5Label)
        Me.Controls.Add(Me.PoDatePicker)
        Me.Controls.Add(Me.Caption4Label)
        Me.Controls.Add(Me.PoOrderTextBox)
        Me.Controls.Add(Me.Caption2Label)
        Me.Controls.Add(Me.StateComboBox)
        Me.Controls.Add(Me.Caption14Label)
        Me.Controls.Add(Me.DueDatePicker)
        Me.Controls.Add(Me.Caption3Label)
        Me.Controls.Add(Me.Caption18Label)
        Me.Controls.Add(Me.InvoiceDatePicker)
        Me.Controls.Add(Me.BillToComboBox)
        Me.Controls.Add(Me.InvoiceNumberTextBox)
        Me.Controls.Add(Me.Caption9Label)
        Me.Controls.Add(Me.Caption15Label)
        Me.Controls.Add(Me.MobileTextBox)
        Me.Controls.Add(Me.TypeComboBox)
        Me.Controls.Add(Me.Caption22Label)
        Me.Controls.Add(Me.Caption24Label)
        Me.Controls.Add(Me.SecondaryPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmexpertengine"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmexpertengine"
        Me.SecondaryPanel.ResumeLayout(False)
        Me.PriceInfoPanel.ResumeLayout(False)
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabControl.ResumeLayout(False)
        Me.PaymentTab.ResumeLayout(False)
        Me.PaymentTab.PerformLayout()
        CType(Me.AmountPaidErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PaymentTab2.ResumeLayout(False)
        Me.PaymentTab2.PerformLayout()
        CType(Me.AmountPaidErrorIcon2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RewardTab.ResumeLayout(False)
        Me.RewardTab.PerformLayout()
        Me.NoPointsPanel.ResumeLayout(False)
        CType(Me.TransactionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutPanel.ResumeLayout(False)
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RightContextMenu.ResumeLayout(False)
        CType(Me.AddItemButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchItemButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.SummaryPanel.ResumeLayout(False)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenuStrip.ResumeLayout(False)
        Me.MainMenuStrip.PerformLayout()
        Me.EWayContextMenu.ResumeLayout(False)
        CType(Me.GstVerifiedImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemImageBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceCalcButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchemesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GstDataImageBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
