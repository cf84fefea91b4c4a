Partial Class BillingForm3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BillingForm3))
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.SummaryLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.TotalsPanel = New System.Windows.Forms.Panel()
        Me.TimeLabel = New System.Windows.Forms.Label()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.DetailLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemCardPanel = New System.Windows.Forms.Panel()
        Me.ItemCardNameLabel = New System.Windows.Forms.Label()
        Me.ItemCardPriceLabel = New System.Windows.Forms.Label()
        Me.ItemCardPanel2 = New System.Windows.Forms.Panel()
        Me.ItemCardNameLabel2 = New System.Windows.Forms.Label()
        Me.ItemCardPriceLabel2 = New System.Windows.Forms.Label()
        Me.ItemCardPanel3 = New System.Windows.Forms.Panel()
        Me.ItemCardNameLabel3 = New System.Windows.Forms.Label()
        Me.ItemCardPriceLabel3 = New System.Windows.Forms.Label()
        Me.ItemCardPanel4 = New System.Windows.Forms.Panel()
        Me.ItemCardNameLabel4 = New System.Windows.Forms.Label()
        Me.ItemCardPriceLabel4 = New System.Windows.Forms.Label()
        Me.ItemCardPanel5 = New System.Windows.Forms.Panel()
        Me.ItemCardNameLabel5 = New System.Windows.Forms.Label()
        Me.ItemCardPriceLabel5 = New System.Windows.Forms.Label()
        Me.ItemCardPanel6 = New System.Windows.Forms.Panel()
        Me.ItemCardNameLabel6 = New System.Windows.Forms.Label()
        Me.ItemCardPriceLabel6 = New System.Windows.Forms.Label()
        Me.ItemGridLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemGridLayout2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SearchPanel = New System.Windows.Forms.Panel()
        Me.ItemSearchBox = New System.Windows.Forms.TextBox()
        Me.SearchBarPanel = New System.Windows.Forms.Panel()
        Me.CategoryLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.NameRadioButton = New System.Windows.Forms.RadioButton()
        Me.ModePanel = New System.Windows.Forms.Panel()
        Me.CodeRadioButton = New System.Windows.Forms.RadioButton()
        Me.SearchOptionsPanel = New System.Windows.Forms.Panel()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OrderPanel = New System.Windows.Forms.Panel()
        Me.CategoryGrid = New System.Windows.Forms.DataGridView()
        Me.GroupNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.ClientPanel = New System.Windows.Forms.Panel()
        Me.ClearTableLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SwapTableLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.TableStarLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ServedByLabel = New System.Windows.Forms.Label()
        Me.ServedByComboBox = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TableLabel = New System.Windows.Forms.Label()
        Me.TableComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.AddressBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.ClientLabel = New System.Windows.Forms.Label()
        Me.ParticularsPanel = New System.Windows.Forms.Panel()
        Me.ParticularsGroup = New System.Windows.Forms.GroupBox()
        Me.ParticularsGrid = New System.Windows.Forms.DataGridView()
        Me.SessionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductPanel = New System.Windows.Forms.Panel()
        Me.KotButton = New System.Windows.Forms.Button()
        Me.GenerateButton = New System.Windows.Forms.Button()
        Me.TotalsPanel2 = New System.Windows.Forms.Panel()
        Me.PaymentPanel = New System.Windows.Forms.Panel()
        Me.Sign3Label = New System.Windows.Forms.Label()
        Me.DiscountAllTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SummaryPanel2 = New System.Windows.Forms.Panel()
        Me.RoundOffAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountAmountLabel = New System.Windows.Forms.Label()
        Me.SgstAmountLabel = New System.Windows.Forms.Label()
        Me.CgstAmountLabel = New System.Windows.Forms.Label()
        Me.DiscountLabel = New System.Windows.Forms.Label()
        Me.RoundOffLabel = New System.Windows.Forms.Label()
        Me.SgstLabel = New System.Windows.Forms.Label()
        Me.CgstLabel = New System.Windows.Forms.Label()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.TimerTime = New System.Windows.Forms.Timer(Me._components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TimerPrinterStatus = New System.Windows.Forms.Timer(Me._components)
        Me.BackgroundPrintWorker = New System.ComponentModel.BackgroundWorker()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ItemCardImage = New System.Windows.Forms.PictureBox()
        Me.ItemCardImage2 = New System.Windows.Forms.PictureBox()
        Me.ItemCardImage3 = New System.Windows.Forms.PictureBox()
        Me.ItemCardImage4 = New System.Windows.Forms.PictureBox()
        Me.ItemCardImage5 = New System.Windows.Forms.PictureBox()
        Me.ItemCardImage6 = New System.Windows.Forms.PictureBox()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.NightModePictureBox = New System.Windows.Forms.PictureBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.TakeAwayButton = New System.Windows.Forms.Button()
        Me.DineInButton = New System.Windows.Forms.Button()
        Me.ImageLoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.ItemAddColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ItemMinusColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DeletedColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ContentPanel.SuspendLayout()
        Me.SummaryLayout.SuspendLayout()
        Me.TotalsPanel.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.DetailLayout.SuspendLayout()
        Me.ItemCardPanel.SuspendLayout()
        Me.ItemCardPanel2.SuspendLayout()
        Me.ItemCardPanel3.SuspendLayout()
        Me.ItemCardPanel4.SuspendLayout()
        Me.ItemCardPanel5.SuspendLayout()
        Me.ItemCardPanel6.SuspendLayout()
        Me.ItemGridLayout.SuspendLayout()
        Me.ItemGridLayout2.SuspendLayout()
        Me.SearchPanel.SuspendLayout()
        Me.SearchBarPanel.SuspendLayout()
        Me.CategoryLayout.SuspendLayout()
        Me.CategoryPanel.SuspendLayout()
        Me.ModePanel.SuspendLayout()
        Me.SearchOptionsPanel.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OrderLayout.SuspendLayout()
        Me.OrderPanel.SuspendLayout()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderPanel.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.ClientPanel.SuspendLayout()
        Me.ParticularsPanel.SuspendLayout()
        Me.ParticularsGroup.SuspendLayout()
        CType(Me.ParticularsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProductPanel.SuspendLayout()
        Me.TotalsPanel2.SuspendLayout()
        Me.PaymentPanel.SuspendLayout()
        Me.SummaryPanel2.SuspendLayout()
        CType(Me.ItemCardImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemCardImage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemCardImage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemCardImage4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemCardImage5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemCardImage6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NightModePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContentPanel
        '
        Me.ContentPanel.BackColor = System.Drawing.Color.White
        Me.ContentPanel.Controls.Add(Me.LogoBox)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Location = New System.Drawing.Point(0, 0)
        Me.ContentPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ContentPanel.Name = "Panel6"
        Me.ContentPanel.Size = New System.Drawing.Size(180, 40)
        Me.ContentPanel.TabIndex = 142
        '
        'SummaryLayout
        '
        Me.SummaryLayout.ColumnCount = 3
        Me.SummaryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.SummaryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SummaryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 500.0!))
        Me.SummaryLayout.Controls.Add(Me.SummaryPanel, 0, 0)
        Me.SummaryLayout.Controls.Add(Me.ContentPanel, 0, 0)
        Me.SummaryLayout.Controls.Add(Me.TotalsPanel, 2, 0)
        Me.SummaryLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryLayout.Location = New System.Drawing.Point(0, 0)
        Me.SummaryLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.SummaryLayout.Name = "TableLayoutPanel2"
        Me.SummaryLayout.RowCount = 1
        Me.SummaryLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.SummaryLayout.Size = New System.Drawing.Size(1248, 40)
        Me.SummaryLayout.TabIndex = 0
        '
        'SummaryPanel
        '
        Me.SummaryPanel.BackColor = System.Drawing.Color.White
        Me.SummaryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryPanel.Location = New System.Drawing.Point(180, 0)
        Me.SummaryPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SummaryPanel.Name = "Panel2"
        Me.SummaryPanel.Size = New System.Drawing.Size(568, 40)
        Me.SummaryPanel.TabIndex = 143
        '
        'TotalsPanel
        '
        Me.TotalsPanel.BackColor = System.Drawing.Color.White
        Me.TotalsPanel.Controls.Add(Me.NightModePictureBox)
        Me.TotalsPanel.Controls.Add(Me.TimeLabel)
        Me.TotalsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TotalsPanel.Location = New System.Drawing.Point(748, 0)
        Me.TotalsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.TotalsPanel.Name = "Panel3"
        Me.TotalsPanel.Size = New System.Drawing.Size(500, 40)
        Me.TotalsPanel.TabIndex = 2
        '
        'TimeLabel
        '
        Me.TimeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TimeLabel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.TimeLabel.ForeColor = System.Drawing.Color.Gray
        Me.TimeLabel.Location = New System.Drawing.Point(3, 8)
        Me.TimeLabel.Name = "lbltime"
        Me.TimeLabel.Size = New System.Drawing.Size(495, 25)
        Me.TimeLabel.TabIndex = 3
        Me.TimeLabel.Text = "21 January 2018          09:00:32 PM"
        Me.TimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MainLayout
        '
        Me.MainLayout.ColumnCount = 1
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Controls.Add(Me.DetailLayout, 0, 2)
        Me.MainLayout.Controls.Add(Me.SummaryLayout, 0, 0)
        Me.MainLayout.Controls.Add(Me.ItemGridLayout, 0, 1)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 3
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.MainLayout.Size = New System.Drawing.Size(1248, 694)
        Me.MainLayout.TabIndex = 2
        '
        'DetailLayout
        '
        Me.DetailLayout.BackColor = System.Drawing.Color.Gainsboro
        Me.DetailLayout.ColumnCount = 13
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.DetailLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.DetailLayout.Controls.Add(Me.ItemCardPanel, 1, 0)
        Me.DetailLayout.Controls.Add(Me.ItemCardPanel2, 3, 0)
        Me.DetailLayout.Controls.Add(Me.ItemCardPanel3, 5, 0)
        Me.DetailLayout.Controls.Add(Me.ItemCardPanel4, 7, 0)
        Me.DetailLayout.Controls.Add(Me.ItemCardPanel5, 9, 0)
        Me.DetailLayout.Controls.Add(Me.ItemCardPanel6, 11, 0)
        Me.DetailLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailLayout.Location = New System.Drawing.Point(0, 619)
        Me.DetailLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.DetailLayout.Name = "TableLayoutPanel6"
        Me.DetailLayout.RowCount = 1
        Me.DetailLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.DetailLayout.Size = New System.Drawing.Size(1248, 75)
        Me.DetailLayout.TabIndex = 9
        '
        'ItemCardPanel
        '
        Me.ItemCardPanel.Controls.Add(Me.ItemCardImage)
        Me.ItemCardPanel.Controls.Add(Me.ItemCardNameLabel)
        Me.ItemCardPanel.Controls.Add(Me.ItemCardPriceLabel)
        Me.ItemCardPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemCardPanel.Location = New System.Drawing.Point(52, 3)
        Me.ItemCardPanel.Name = "Panel22"
        Me.ItemCardPanel.Size = New System.Drawing.Size(144, 69)
        Me.ItemCardPanel.TabIndex = 0
        '
        'ItemCardNameLabel
        '
        Me.ItemCardNameLabel.AutoSize = True
        Me.ItemCardNameLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardNameLabel.Location = New System.Drawing.Point(62, 37)
        Me.ItemCardNameLabel.Name = "Label6"
        Me.ItemCardNameLabel.Size = New System.Drawing.Size(54, 17)
        Me.ItemCardNameLabel.TabIndex = 1
        Me.ItemCardNameLabel.Text = "History"
        '
        'ItemCardPriceLabel
        '
        Me.ItemCardPriceLabel.AutoSize = True
        Me.ItemCardPriceLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardPriceLabel.ForeColor = System.Drawing.Color.Teal
        Me.ItemCardPriceLabel.Location = New System.Drawing.Point(46, 12)
        Me.ItemCardPriceLabel.Name = "Label8"
        Me.ItemCardPriceLabel.Size = New System.Drawing.Size(53, 17)
        Me.ItemCardPriceLabel.TabIndex = 0
        Me.ItemCardPriceLabel.Text = "Alt + H"
        '
        'ItemCardPanel2
        '
        Me.ItemCardPanel2.Controls.Add(Me.ItemCardImage2)
        Me.ItemCardPanel2.Controls.Add(Me.ItemCardNameLabel2)
        Me.ItemCardPanel2.Controls.Add(Me.ItemCardPriceLabel2)
        Me.ItemCardPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemCardPanel2.Location = New System.Drawing.Point(251, 3)
        Me.ItemCardPanel2.Name = "Panel23"
        Me.ItemCardPanel2.Size = New System.Drawing.Size(144, 69)
        Me.ItemCardPanel2.TabIndex = 1
        '
        'ItemCardNameLabel2
        '
        Me.ItemCardNameLabel2.AutoSize = True
        Me.ItemCardNameLabel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardNameLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardNameLabel2.Location = New System.Drawing.Point(45, 37)
        Me.ItemCardNameLabel2.Name = "Label34"
        Me.ItemCardNameLabel2.Size = New System.Drawing.Size(82, 17)
        Me.ItemCardNameLabel2.TabIndex = 9
        Me.ItemCardNameLabel2.Text = "KoT History"
        '
        'ItemCardPriceLabel2
        '
        Me.ItemCardPriceLabel2.AutoSize = True
        Me.ItemCardPriceLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardPriceLabel2.ForeColor = System.Drawing.Color.Teal
        Me.ItemCardPriceLabel2.Location = New System.Drawing.Point(46, 12)
        Me.ItemCardPriceLabel2.Name = "Label35"
        Me.ItemCardPriceLabel2.Size = New System.Drawing.Size(51, 17)
        Me.ItemCardPriceLabel2.TabIndex = 8
        Me.ItemCardPriceLabel2.Text = "Alt + K"
        '
        'ItemCardPanel3
        '
        Me.ItemCardPanel3.Controls.Add(Me.ItemCardImage3)
        Me.ItemCardPanel3.Controls.Add(Me.ItemCardNameLabel3)
        Me.ItemCardPanel3.Controls.Add(Me.ItemCardPriceLabel3)
        Me.ItemCardPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemCardPanel3.Location = New System.Drawing.Point(450, 3)
        Me.ItemCardPanel3.Name = "Panel24"
        Me.ItemCardPanel3.Size = New System.Drawing.Size(144, 69)
        Me.ItemCardPanel3.TabIndex = 2
        '
        'ItemCardNameLabel3
        '
        Me.ItemCardNameLabel3.AutoSize = True
        Me.ItemCardNameLabel3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardNameLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardNameLabel3.Location = New System.Drawing.Point(36, 37)
        Me.ItemCardNameLabel3.Name = "Label9"
        Me.ItemCardNameLabel3.Size = New System.Drawing.Size(99, 17)
        Me.ItemCardNameLabel3.TabIndex = 3
        Me.ItemCardNameLabel3.Text = "Closing Report"
        '
        'ItemCardPriceLabel3
        '
        Me.ItemCardPriceLabel3.AutoSize = True
        Me.ItemCardPriceLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardPriceLabel3.ForeColor = System.Drawing.Color.Teal
        Me.ItemCardPriceLabel3.Location = New System.Drawing.Point(49, 12)
        Me.ItemCardPriceLabel3.Name = "Label17"
        Me.ItemCardPriceLabel3.Size = New System.Drawing.Size(53, 17)
        Me.ItemCardPriceLabel3.TabIndex = 2
        Me.ItemCardPriceLabel3.Text = "Alt + D"
        '
        'ItemCardPanel4
        '
        Me.ItemCardPanel4.Controls.Add(Me.ItemCardImage4)
        Me.ItemCardPanel4.Controls.Add(Me.ItemCardNameLabel4)
        Me.ItemCardPanel4.Controls.Add(Me.ItemCardPriceLabel4)
        Me.ItemCardPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemCardPanel4.Location = New System.Drawing.Point(649, 3)
        Me.ItemCardPanel4.Name = "Panel25"
        Me.ItemCardPanel4.Size = New System.Drawing.Size(144, 69)
        Me.ItemCardPanel4.TabIndex = 3
        '
        'ItemCardNameLabel4
        '
        Me.ItemCardNameLabel4.AutoSize = True
        Me.ItemCardNameLabel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardNameLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardNameLabel4.Location = New System.Drawing.Point(46, 37)
        Me.ItemCardNameLabel4.Name = "Label19"
        Me.ItemCardNameLabel4.Size = New System.Drawing.Size(83, 17)
        Me.ItemCardNameLabel4.TabIndex = 5
        Me.ItemCardNameLabel4.Text = "Table Status"
        '
        'ItemCardPriceLabel4
        '
        Me.ItemCardPriceLabel4.AutoSize = True
        Me.ItemCardPriceLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardPriceLabel4.ForeColor = System.Drawing.Color.Teal
        Me.ItemCardPriceLabel4.Location = New System.Drawing.Point(48, 12)
        Me.ItemCardPriceLabel4.Name = "Label21"
        Me.ItemCardPriceLabel4.Size = New System.Drawing.Size(51, 17)
        Me.ItemCardPriceLabel4.TabIndex = 4
        Me.ItemCardPriceLabel4.Text = "Alt + T"
        '
        'ItemCardPanel5
        '
        Me.ItemCardPanel5.Controls.Add(Me.ItemCardImage5)
        Me.ItemCardPanel5.Controls.Add(Me.ItemCardNameLabel5)
        Me.ItemCardPanel5.Controls.Add(Me.ItemCardPriceLabel5)
        Me.ItemCardPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemCardPanel5.Location = New System.Drawing.Point(848, 3)
        Me.ItemCardPanel5.Name = "Panel26"
        Me.ItemCardPanel5.Size = New System.Drawing.Size(144, 69)
        Me.ItemCardPanel5.TabIndex = 4
        '
        'ItemCardNameLabel5
        '
        Me.ItemCardNameLabel5.AutoSize = True
        Me.ItemCardNameLabel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardNameLabel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardNameLabel5.Location = New System.Drawing.Point(41, 37)
        Me.ItemCardNameLabel5.Name = "Label26"
        Me.ItemCardNameLabel5.Size = New System.Drawing.Size(81, 17)
        Me.ItemCardNameLabel5.TabIndex = 7
        Me.ItemCardNameLabel5.Text = "Reservation"
        '
        'ItemCardPriceLabel5
        '
        Me.ItemCardPriceLabel5.AutoSize = True
        Me.ItemCardPriceLabel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardPriceLabel5.ForeColor = System.Drawing.Color.Teal
        Me.ItemCardPriceLabel5.Location = New System.Drawing.Point(43, 12)
        Me.ItemCardPriceLabel5.Name = "Label28"
        Me.ItemCardPriceLabel5.Size = New System.Drawing.Size(55, 17)
        Me.ItemCardPriceLabel5.TabIndex = 6
        Me.ItemCardPriceLabel5.Text = "Altl + R"
        '
        'ItemCardPanel6
        '
        Me.ItemCardPanel6.Controls.Add(Me.ItemCardImage6)
        Me.ItemCardPanel6.Controls.Add(Me.ItemCardNameLabel6)
        Me.ItemCardPanel6.Controls.Add(Me.ItemCardPriceLabel6)
        Me.ItemCardPanel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ItemCardPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemCardPanel6.Location = New System.Drawing.Point(1047, 3)
        Me.ItemCardPanel6.Name = "Panel27"
        Me.ItemCardPanel6.Size = New System.Drawing.Size(144, 69)
        Me.ItemCardPanel6.TabIndex = 5
        '
        'ItemCardNameLabel6
        '
        Me.ItemCardNameLabel6.AutoSize = True
        Me.ItemCardNameLabel6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardNameLabel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardNameLabel6.Location = New System.Drawing.Point(53, 37)
        Me.ItemCardNameLabel6.Name = "Label36"
        Me.ItemCardNameLabel6.Size = New System.Drawing.Size(75, 17)
        Me.ItemCardNameLabel6.TabIndex = 11
        Me.ItemCardNameLabel6.Text = "Dashboard"
        '
        'ItemCardPriceLabel6
        '
        Me.ItemCardPriceLabel6.AutoSize = True
        Me.ItemCardPriceLabel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemCardPriceLabel6.ForeColor = System.Drawing.Color.Teal
        Me.ItemCardPriceLabel6.Location = New System.Drawing.Point(45, 12)
        Me.ItemCardPriceLabel6.Name = "Label37"
        Me.ItemCardPriceLabel6.Size = New System.Drawing.Size(57, 17)
        Me.ItemCardPriceLabel6.TabIndex = 10
        Me.ItemCardPriceLabel6.Text = "Alt + F4"
        '
        'ItemGridLayout
        '
        Me.ItemGridLayout.ColumnCount = 3
        Me.ItemGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.ItemGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemGridLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 500.0!))
        Me.ItemGridLayout.Controls.Add(Me.ItemGridLayout2, 1, 0)
        Me.ItemGridLayout.Controls.Add(Me.OrderLayout, 0, 0)
        Me.ItemGridLayout.Controls.Add(Me.ButtonLayout, 2, 0)
        Me.ItemGridLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemGridLayout.Location = New System.Drawing.Point(0, 40)
        Me.ItemGridLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemGridLayout.Name = "TableLayoutPanel3"
        Me.ItemGridLayout.RowCount = 1
        Me.ItemGridLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemGridLayout.Size = New System.Drawing.Size(1248, 579)
        Me.ItemGridLayout.TabIndex = 1
        '
        'ItemGridLayout2
        '
        Me.ItemGridLayout2.ColumnCount = 1
        Me.ItemGridLayout2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemGridLayout2.Controls.Add(Me.SearchPanel, 0, 0)
        Me.ItemGridLayout2.Controls.Add(Me.SearchBarPanel, 0, 1)
        Me.ItemGridLayout2.Controls.Add(Me.SearchOptionsPanel, 0, 3)
        Me.ItemGridLayout2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemGridLayout2.Location = New System.Drawing.Point(175, 0)
        Me.ItemGridLayout2.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemGridLayout2.Name = "TableLayoutPanel5"
        Me.ItemGridLayout2.RowCount = 4
        Me.ItemGridLayout2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.ItemGridLayout2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.ItemGridLayout2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.ItemGridLayout2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ItemGridLayout2.Size = New System.Drawing.Size(573, 579)
        Me.ItemGridLayout2.TabIndex = 2
        '
        'SearchPanel
        '
        Me.SearchPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.SearchPanel.Controls.Add(Me.SearchButton)
        Me.SearchPanel.Controls.Add(Me.ItemSearchBox)
        Me.SearchPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchPanel.Location = New System.Drawing.Point(0, 0)
        Me.SearchPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SearchPanel.Name = "Panel8"
        Me.SearchPanel.Size = New System.Drawing.Size(573, 47)
        Me.SearchPanel.TabIndex = 0
        '
        'ItemSearchBox
        '
        Me.ItemSearchBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemSearchBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemSearchBox.Font = New System.Drawing.Font("Segoe UI", 23.0!)
        Me.ItemSearchBox.Location = New System.Drawing.Point(5, 3)
        Me.ItemSearchBox.MaxLength = 30
        Me.ItemSearchBox.Name = "txtitemsearch"
        Me.ItemSearchBox.Size = New System.Drawing.Size(562, 41)
        Me.ItemSearchBox.TabIndex = 0
        '
        'SearchBarPanel
        '
        Me.SearchBarPanel.Controls.Add(Me.CategoryLayout)
        Me.SearchBarPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchBarPanel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchBarPanel.Location = New System.Drawing.Point(3, 50)
        Me.SearchBarPanel.Name = "Panel7"
        Me.SearchBarPanel.Size = New System.Drawing.Size(567, 39)
        Me.SearchBarPanel.TabIndex = 1
        '
        'CategoryLayout
        '
        Me.CategoryLayout.ColumnCount = 5
        Me.CategoryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.CategoryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.CategoryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.CategoryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.CategoryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.CategoryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.CategoryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.CategoryLayout.Controls.Add(Me.CategoryPanel, 1, 0)
        Me.CategoryLayout.Controls.Add(Me.ModePanel, 3, 0)
        Me.CategoryLayout.Location = New System.Drawing.Point(0, 0)
        Me.CategoryLayout.Name = "TableLayoutPanel8"
        Me.CategoryLayout.RowCount = 1
        Me.CategoryLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.CategoryLayout.Size = New System.Drawing.Size(567, 39)
        Me.CategoryLayout.TabIndex = 0
        '
        'CategoryPanel
        '
        Me.CategoryPanel.Controls.Add(Me.NameRadioButton)
        Me.CategoryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryPanel.Location = New System.Drawing.Point(92, 3)
        Me.CategoryPanel.Name = "Panel9"
        Me.CategoryPanel.Size = New System.Drawing.Size(144, 33)
        Me.CategoryPanel.TabIndex = 0
        '
        'NameRadioButton
        '
        Me.NameRadioButton.AutoSize = True
        Me.NameRadioButton.Checked = True
        Me.NameRadioButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NameRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRadioButton.Location = New System.Drawing.Point(22, 4)
        Me.NameRadioButton.Name = "rbname"
        Me.NameRadioButton.Size = New System.Drawing.Size(105, 25)
        Me.NameRadioButton.TabIndex = 0
        Me.NameRadioButton.TabStop = True
        Me.NameRadioButton.Text = "Item Name"
        Me.NameRadioButton.UseVisualStyleBackColor = True
        '
        'ModePanel
        '
        Me.ModePanel.Controls.Add(Me.CodeRadioButton)
        Me.ModePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ModePanel.Location = New System.Drawing.Point(331, 3)
        Me.ModePanel.Name = "Panel15"
        Me.ModePanel.Size = New System.Drawing.Size(144, 33)
        Me.ModePanel.TabIndex = 1
        '
        'CodeRadioButton
        '
        Me.CodeRadioButton.AutoSize = True
        Me.CodeRadioButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CodeRadioButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeRadioButton.Location = New System.Drawing.Point(26, 4)
        Me.CodeRadioButton.Name = "rbcode"
        Me.CodeRadioButton.Size = New System.Drawing.Size(99, 25)
        Me.CodeRadioButton.TabIndex = 1
        Me.CodeRadioButton.Text = "Item Code"
        Me.CodeRadioButton.UseVisualStyleBackColor = True
        '
        'SearchOptionsPanel
        '
        Me.SearchOptionsPanel.Controls.Add(Me.ItemsGrid)
        Me.SearchOptionsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchOptionsPanel.Location = New System.Drawing.Point(3, 105)
        Me.SearchOptionsPanel.Name = "Panel17"
        Me.SearchOptionsPanel.Size = New System.Drawing.Size(567, 471)
        Me.SearchOptionsPanel.TabIndex = 2
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.ColumnHeadersVisible = False
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.RateColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(0, 0)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridViewItems"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(567, 471)
        Me.ItemsGrid.TabIndex = 54
        Me.ItemsGrid.TabStop = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "ProductName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(20, 8, 0, 8)
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn2.FillWeight = 97.46193!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Item Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RateColumn
        '
        Me.RateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RateColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.RateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.RateColumn.HeaderText = "Sale Price"
        Me.RateColumn.Name = "Rate"
        Me.RateColumn.ReadOnly = True
        Me.RateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OrderLayout
        '
        Me.OrderLayout.ColumnCount = 1
        Me.OrderLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OrderLayout.Controls.Add(Me.OrderPanel, 0, 1)
        Me.OrderLayout.Controls.Add(Me.HeaderPanel, 0, 0)
        Me.OrderLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrderLayout.Location = New System.Drawing.Point(0, 0)
        Me.OrderLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.OrderLayout.Name = "TableLayoutPanel4"
        Me.OrderLayout.RowCount = 2
        Me.OrderLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.OrderLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.OrderLayout.Size = New System.Drawing.Size(175, 579)
        Me.OrderLayout.TabIndex = 1
        '
        'OrderPanel
        '
        Me.OrderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.OrderPanel.Controls.Add(Me.CategoryGrid)
        Me.OrderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OrderPanel.Location = New System.Drawing.Point(0, 47)
        Me.OrderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.OrderPanel.Name = "Panel5"
        Me.OrderPanel.Size = New System.Drawing.Size(175, 532)
        Me.OrderPanel.TabIndex = 1
        '
        'CategoryGrid
        '
        Me.CategoryGrid.AllowUserToAddRows = False
        Me.CategoryGrid.AllowUserToDeleteRows = False
        Me.CategoryGrid.AllowUserToOrderColumns = True
        Me.CategoryGrid.AllowUserToResizeColumns = False
        Me.CategoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.CategoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.CategoryGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CategoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CategoryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.CategoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CategoryGrid.ColumnHeadersVisible = False
        Me.CategoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupNameColumn})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CategoryGrid.DefaultCellStyle = DataGridViewCellStyle7
        Me.CategoryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryGrid.Location = New System.Drawing.Point(0, 0)
        Me.CategoryGrid.MultiSelect = False
        Me.CategoryGrid.Name = "DataGridViewCategory"
        Me.CategoryGrid.ReadOnly = True
        Me.CategoryGrid.RowHeadersVisible = False
        Me.CategoryGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CategoryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CategoryGrid.ShowCellErrors = False
        Me.CategoryGrid.ShowCellToolTips = False
        Me.CategoryGrid.ShowEditingIcon = False
        Me.CategoryGrid.Size = New System.Drawing.Size(175, 532)
        Me.CategoryGrid.TabIndex = 0
        Me.CategoryGrid.TabStop = False
        '
        'GroupNameColumn
        '
        Me.GroupNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GroupNameColumn.DataPropertyName = "GroupName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(15, 0, 15, 0)
        Me.GroupNameColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.GroupNameColumn.HeaderText = "GroupName"
        Me.GroupNameColumn.Name = "GroupName"
        Me.GroupNameColumn.ReadOnly = True
        Me.GroupNameColumn.Width = 175
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.HeaderPanel.Controls.Add(Me.TitleLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(175, 47)
        Me.HeaderPanel.TabIndex = 0
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.ForeColor = System.Drawing.Color.LightGray
        Me.TitleLabel.Location = New System.Drawing.Point(28, 13)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(115, 20)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = "C A T E G O R Y"
        '
        'ButtonLayout
        '
        Me.ButtonLayout.ColumnCount = 1
        Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonLayout.Controls.Add(Me.ButtonPanel, 0, 0)
        Me.ButtonLayout.Controls.Add(Me.ClientPanel, 0, 1)
        Me.ButtonLayout.Controls.Add(Me.ParticularsPanel, 0, 2)
        Me.ButtonLayout.Controls.Add(Me.ProductPanel, 0, 5)
        Me.ButtonLayout.Controls.Add(Me.TotalsPanel2, 0, 4)
        Me.ButtonLayout.Controls.Add(Me.SummaryPanel2, 0, 3)
        Me.ButtonLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonLayout.Location = New System.Drawing.Point(748, 0)
        Me.ButtonLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonLayout.Name = "TableLayoutPanel7"
        Me.ButtonLayout.RowCount = 6
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.ButtonLayout.Size = New System.Drawing.Size(500, 579)
        Me.ButtonLayout.TabIndex = 3
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.TakeAwayButton)
        Me.ButtonPanel.Controls.Add(Me.DineInButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 0)
        Me.ButtonPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPanel.Name = "Panel4"
        Me.ButtonPanel.Size = New System.Drawing.Size(500, 47)
        Me.ButtonPanel.TabIndex = 0
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.ClearTableLinkLabel)
        Me.ClientPanel.Controls.Add(Me.SwapTableLinkLabel)
        Me.ClientPanel.Controls.Add(Me.TableStarLabel)
        Me.ClientPanel.Controls.Add(Me.MobileTextBox)
        Me.ClientPanel.Controls.Add(Me.ServedByLabel)
        Me.ClientPanel.Controls.Add(Me.ServedByComboBox)
        Me.ClientPanel.Controls.Add(Me.Label7)
        Me.ClientPanel.Controls.Add(Me.TableLabel)
        Me.ClientPanel.Controls.Add(Me.TableComboBox)
        Me.ClientPanel.Controls.Add(Me.Label4)
        Me.ClientPanel.Controls.Add(Me.TypeComboBox)
        Me.ClientPanel.Controls.Add(Me.AddressBox)
        Me.ClientPanel.Controls.Add(Me.AddressLabel)
        Me.ClientPanel.Controls.Add(Me.ClientComboBox)
        Me.ClientPanel.Controls.Add(Me.ClientLabel)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 47)
        Me.ClientPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ClientPanel.Name = "Panel10"
        Me.ClientPanel.Size = New System.Drawing.Size(500, 120)
        Me.ClientPanel.TabIndex = 1
        '
        'ClearTableLinkLabel
        '
        Me.ClearTableLinkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClearTableLinkLabel.Location = New System.Drawing.Point(440, 103)
        Me.ClearTableLinkLabel.Name = "btncleartable"
        Me.ClearTableLinkLabel.Size = New System.Drawing.Size(36, 20)
        Me.ClearTableLinkLabel.TabIndex = 292
        Me.ClearTableLinkLabel.TabStop = True
        Me.ClearTableLinkLabel.Text = "Clear"
        Me.ClearTableLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.ClearTableLinkLabel, "Clear items added in current table")
        '
        'SwapTableLinkLabel
        '
        Me.SwapTableLinkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SwapTableLinkLabel.Location = New System.Drawing.Point(398, 103)
        Me.SwapTableLinkLabel.Name = "btnswaptable"
        Me.SwapTableLinkLabel.Size = New System.Drawing.Size(36, 20)
        Me.SwapTableLinkLabel.TabIndex = 291
        Me.SwapTableLinkLabel.TabStop = True
        Me.SwapTableLinkLabel.Text = "Swap"
        Me.SwapTableLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpToolTip.SetToolTip(Me.SwapTableLinkLabel, "Swap items between tables")
        Me.SwapTableLinkLabel.Visible = False
        '
        'TableStarLabel
        '
        Me.TableStarLabel.AutoSize = True
        Me.TableStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableStarLabel.ForeColor = System.Drawing.Color.Red
        Me.TableStarLabel.Location = New System.Drawing.Point(76, 81)
        Me.TableStarLabel.Name = "lbltablestar"
        Me.TableStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.TableStarLabel.TabIndex = 289
        Me.TableStarLabel.Text = "*"
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MobileTextBox.Location = New System.Drawing.Point(336, 13)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(140, 23)
        Me.MobileTextBox.TabIndex = 282
        '
        'ServedByLabel
        '
        Me.ServedByLabel.AutoSize = True
        Me.ServedByLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServedByLabel.Location = New System.Drawing.Point(259, 82)
        Me.ServedByLabel.Name = "lblservedby"
        Me.ServedByLabel.Size = New System.Drawing.Size(65, 17)
        Me.ServedByLabel.TabIndex = 288
        Me.ServedByLabel.Text = "Served By"
        '
        'ServedByComboBox
        '
        Me.ServedByComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ServedByComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ServedByComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ServedByComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ServedByComboBox.FormattingEnabled = True
        Me.ServedByComboBox.Location = New System.Drawing.Point(336, 79)
        Me.ServedByComboBox.Name = "cmbservedby"
        Me.ServedByComboBox.Size = New System.Drawing.Size(140, 23)
        Me.ServedByComboBox.TabIndex = 286
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(259, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 17)
        Me.Label7.TabIndex = 287
        Me.Label7.Text = "Contact No."
        '
        'TableLabel
        '
        Me.TableLabel.AutoSize = True
        Me.TableLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLabel.Location = New System.Drawing.Point(18, 82)
        Me.TableLabel.Name = "lbltable"
        Me.TableLabel.Size = New System.Drawing.Size(64, 17)
        Me.TableLabel.TabIndex = 283
        Me.TableLabel.Text = "Table No."
        '
        'TableComboBox
        '
        Me.TableComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TableComboBox.FormattingEnabled = True
        Me.TableComboBox.Location = New System.Drawing.Point(92, 79)
        Me.TableComboBox.Name = "cmbtable"
        Me.TableComboBox.Size = New System.Drawing.Size(140, 23)
        Me.TableComboBox.TabIndex = 285
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 17)
        Me.Label4.TabIndex = 282
        Me.Label4.Text = "Type"
        '
        'TypeComboBox
        '
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Items.AddRange(New Object() {"Non GST", "GST", "Bill of Supply"})
        Me.TypeComboBox.Location = New System.Drawing.Point(92, 13)
        Me.TypeComboBox.Name = "cmbtype"
        Me.TypeComboBox.Size = New System.Drawing.Size(140, 23)
        Me.TypeComboBox.TabIndex = 281
        '
        'AddressBox
        '
        Me.AddressBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddressBox.Location = New System.Drawing.Point(336, 46)
        Me.AddressBox.MaxLength = 200
        Me.AddressBox.Name = "txtaddress"
        Me.AddressBox.Size = New System.Drawing.Size(140, 23)
        Me.AddressBox.TabIndex = 284
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLabel.Location = New System.Drawing.Point(259, 49)
        Me.AddressLabel.Name = "Label2"
        Me.AddressLabel.Size = New System.Drawing.Size(56, 17)
        Me.AddressLabel.TabIndex = 280
        Me.AddressLabel.Text = "Address"
        '
        'ClientComboBox
        '
        Me.ClientComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientComboBox.FormattingEnabled = True
        Me.ClientComboBox.Location = New System.Drawing.Point(92, 46)
        Me.ClientComboBox.Name = "cmbclient"
        Me.ClientComboBox.Size = New System.Drawing.Size(140, 23)
        Me.ClientComboBox.TabIndex = 283
        '
        'ClientLabel
        '
        Me.ClientLabel.AutoSize = True
        Me.ClientLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientLabel.Location = New System.Drawing.Point(18, 49)
        Me.ClientLabel.Name = "Label3"
        Me.ClientLabel.Size = New System.Drawing.Size(64, 17)
        Me.ClientLabel.TabIndex = 278
        Me.ClientLabel.Text = "Customer"
        '
        'ParticularsPanel
        '
        Me.ParticularsPanel.Controls.Add(Me.ParticularsGroup)
        Me.ParticularsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParticularsPanel.Location = New System.Drawing.Point(0, 167)
        Me.ParticularsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ParticularsPanel.Name = "Panel11"
        Me.ParticularsPanel.Size = New System.Drawing.Size(500, 265)
        Me.ParticularsPanel.TabIndex = 2
        '
        'ParticularsGroup
        '
        Me.ParticularsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ParticularsGroup.Controls.Add(Me.ImageLoadingPictureBox)
        Me.ParticularsGroup.Controls.Add(Me.ParticularsGrid)
        Me.ParticularsGroup.Location = New System.Drawing.Point(9, 3)
        Me.ParticularsGroup.Name = "GroupBox2"
        Me.ParticularsGroup.Size = New System.Drawing.Size(482, 259)
        Me.ParticularsGroup.TabIndex = 258
        Me.ParticularsGroup.TabStop = False
        Me.ParticularsGroup.Text = "Particulars"
        '
        'ParticularsGrid
        '
        Me.ParticularsGrid.AllowUserToAddRows = False
        Me.ParticularsGrid.AllowUserToDeleteRows = False
        Me.ParticularsGrid.AllowUserToResizeColumns = False
        Me.ParticularsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ParticularsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.ParticularsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ParticularsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ParticularsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ParticularsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ParticularsGrid.CausesValidation = False
        Me.ParticularsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ParticularsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.ParticularsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ParticularsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SessionColumn, Me.ItemAddColumn, Me.QuantityColumn, Me.ItemMinusColumn, Me.PurchasePriceColumn, Me.TotalPriceColumn, Me.DeletedColumn})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ParticularsGrid.DefaultCellStyle = DataGridViewCellStyle11
        Me.ParticularsGrid.EnableHeadersVisualStyles = False
        Me.ParticularsGrid.Location = New System.Drawing.Point(5, 19)
        Me.ParticularsGrid.MultiSelect = False
        Me.ParticularsGrid.Name = "DataGridViewParticulars"
        Me.ParticularsGrid.ReadOnly = True
        Me.ParticularsGrid.RowHeadersVisible = False
        Me.ParticularsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ParticularsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ParticularsGrid.ShowCellErrors = False
        Me.ParticularsGrid.ShowCellToolTips = False
        Me.ParticularsGrid.ShowEditingIcon = False
        Me.ParticularsGrid.ShowRowErrors = False
        Me.ParticularsGrid.Size = New System.Drawing.Size(472, 234)
        Me.ParticularsGrid.TabIndex = 51
        Me.ParticularsGrid.TabStop = False
        '
        'SessionColumn
        '
        Me.SessionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SessionColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SessionColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.SessionColumn.FillWeight = 97.46193!
        Me.SessionColumn.HeaderText = "Item Name"
        Me.SessionColumn.Name = "Session"
        Me.SessionColumn.ReadOnly = True
        Me.SessionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SessionColumn.Width = 182
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.QuantityColumn.HeaderText = "Qty"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 40
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PurchasePriceColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.PurchasePriceColumn.HeaderText = "Rate"
        Me.PurchasePriceColumn.Name = "PurchasePrice"
        Me.PurchasePriceColumn.ReadOnly = True
        Me.PurchasePriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PurchasePriceColumn.Width = 70
        '
        'TotalPriceColumn
        '
        Me.TotalPriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalPriceColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalPriceColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.TotalPriceColumn.HeaderText = "Amount"
        Me.TotalPriceColumn.Name = "TotalPrice"
        Me.TotalPriceColumn.ReadOnly = True
        Me.TotalPriceColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalPriceColumn.Width = 80
        '
        'ProductPanel
        '
        Me.ProductPanel.Controls.Add(Me.KotButton)
        Me.ProductPanel.Controls.Add(Me.GenerateButton)
        Me.ProductPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProductPanel.Location = New System.Drawing.Point(0, 532)
        Me.ProductPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.ProductPanel.Name = "Panel12"
        Me.ProductPanel.Size = New System.Drawing.Size(500, 47)
        Me.ProductPanel.TabIndex = 3
        '
        'KotButton
        '
        Me.KotButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.KotButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KotButton.FlatAppearance.BorderSize = 0
        Me.KotButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KotButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KotButton.ForeColor = System.Drawing.Color.White
        Me.KotButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.KotButton.Location = New System.Drawing.Point(0, 0)
        Me.KotButton.Name = "btnkot"
        Me.KotButton.Size = New System.Drawing.Size(250, 47)
        Me.KotButton.TabIndex = 279
        Me.KotButton.Text = "   KoT"
        Me.KotButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpToolTip.SetToolTip(Me.KotButton, "Print kitchen orders (Ctrl+K)")
        Me.KotButton.UseVisualStyleBackColor = False
        '
        'GenerateButton
        '
        Me.GenerateButton.BackColor = System.Drawing.Color.Green
        Me.GenerateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GenerateButton.FlatAppearance.BorderSize = 0
        Me.GenerateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GenerateButton.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.GenerateButton.ForeColor = System.Drawing.Color.White
        Me.GenerateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GenerateButton.Location = New System.Drawing.Point(249, 0)
        Me.GenerateButton.Name = "btngenerate"
        Me.GenerateButton.Size = New System.Drawing.Size(250, 47)
        Me.GenerateButton.TabIndex = 278
        Me.GenerateButton.Text = "   Generate Bill"
        Me.GenerateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpToolTip.SetToolTip(Me.GenerateButton, "Ctrl+S")
        Me.GenerateButton.UseVisualStyleBackColor = False
        '
        'TotalsPanel2
        '
        Me.TotalsPanel2.Controls.Add(Me.PaymentPanel)
        Me.TotalsPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TotalsPanel2.Location = New System.Drawing.Point(0, 492)
        Me.TotalsPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TotalsPanel2.Name = "Panel13"
        Me.TotalsPanel2.Size = New System.Drawing.Size(500, 40)
        Me.TotalsPanel2.TabIndex = 4
        '
        'PaymentPanel
        '
        Me.PaymentPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.PaymentPanel.Controls.Add(Me.Sign3Label)
        Me.PaymentPanel.Controls.Add(Me.DiscountAllTextBox)
        Me.PaymentPanel.Controls.Add(Me.Label10)
        Me.PaymentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PaymentPanel.Location = New System.Drawing.Point(0, 0)
        Me.PaymentPanel.Name = "Panel18"
        Me.PaymentPanel.Size = New System.Drawing.Size(500, 40)
        Me.PaymentPanel.TabIndex = 278
        '
        'Sign3Label
        '
        Me.Sign3Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Sign3Label.ForeColor = System.Drawing.Color.White
        Me.Sign3Label.Location = New System.Drawing.Point(367, 10)
        Me.Sign3Label.Name = "lblsign3"
        Me.Sign3Label.Size = New System.Drawing.Size(30, 23)
        Me.Sign3Label.TabIndex = 288
        Me.Sign3Label.Text = "Rs."
        Me.Sign3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DiscountAllTextBox
        '
        Me.DiscountAllTextBox.BackColor = System.Drawing.Color.Gainsboro
        Me.DiscountAllTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountAllTextBox.Location = New System.Drawing.Point(396, 10)
        Me.DiscountAllTextBox.MaxLength = 10
        Me.DiscountAllTextBox.Name = "txtdiscallamt"
        Me.DiscountAllTextBox.Size = New System.Drawing.Size(95, 23)
        Me.DiscountAllTextBox.TabIndex = 286
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.Location = New System.Drawing.Point(276, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 15)
        Me.Label10.TabIndex = 287
        Me.Label10.Text = "Add'l Discount"
        '
        'SummaryPanel2
        '
        Me.SummaryPanel2.Controls.Add(Me.RoundOffAmountLabel)
        Me.SummaryPanel2.Controls.Add(Me.DiscountAmountLabel)
        Me.SummaryPanel2.Controls.Add(Me.SgstAmountLabel)
        Me.SummaryPanel2.Controls.Add(Me.CgstAmountLabel)
        Me.SummaryPanel2.Controls.Add(Me.DiscountLabel)
        Me.SummaryPanel2.Controls.Add(Me.RoundOffLabel)
        Me.SummaryPanel2.Controls.Add(Me.SgstLabel)
        Me.SummaryPanel2.Controls.Add(Me.CgstLabel)
        Me.SummaryPanel2.Controls.Add(Me.TotalAmountLabel)
        Me.SummaryPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryPanel2.Location = New System.Drawing.Point(0, 432)
        Me.SummaryPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.SummaryPanel2.Name = "Panel14"
        Me.SummaryPanel2.Size = New System.Drawing.Size(500, 60)
        Me.SummaryPanel2.TabIndex = 5
        '
        'RoundOffAmountLabel
        '
        Me.RoundOffAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RoundOffAmountLabel.Location = New System.Drawing.Point(205, 35)
        Me.RoundOffAmountLabel.Name = "lblroundoffamt"
        Me.RoundOffAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.RoundOffAmountLabel.TabIndex = 279
        Me.RoundOffAmountLabel.Text = "0.00"
        Me.RoundOffAmountLabel.Visible = False
        '
        'DiscountAmountLabel
        '
        Me.DiscountAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountAmountLabel.Location = New System.Drawing.Point(205, 11)
        Me.DiscountAmountLabel.Name = "lbldiscountamt"
        Me.DiscountAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.DiscountAmountLabel.TabIndex = 278
        Me.DiscountAmountLabel.Text = "0.00"
        Me.DiscountAmountLabel.Visible = False
        '
        'SgstAmountLabel
        '
        Me.SgstAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SgstAmountLabel.Location = New System.Drawing.Point(58, 35)
        Me.SgstAmountLabel.Name = "lblsgstamt"
        Me.SgstAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.SgstAmountLabel.TabIndex = 277
        Me.SgstAmountLabel.Text = "0.00"
        '
        'CgstAmountLabel
        '
        Me.CgstAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CgstAmountLabel.Location = New System.Drawing.Point(58, 11)
        Me.CgstAmountLabel.Name = "lblcgstamt"
        Me.CgstAmountLabel.Size = New System.Drawing.Size(75, 15)
        Me.CgstAmountLabel.TabIndex = 276
        Me.CgstAmountLabel.Text = "0.00"
        '
        'DiscountLabel
        '
        Me.DiscountLabel.AutoSize = True
        Me.DiscountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DiscountLabel.Location = New System.Drawing.Point(141, 13)
        Me.DiscountLabel.Name = "lbldiscount"
        Me.DiscountLabel.Size = New System.Drawing.Size(47, 15)
        Me.DiscountLabel.TabIndex = 275
        Me.DiscountLabel.Text = "Savings"
        Me.DiscountLabel.Visible = False
        '
        'RoundOffLabel
        '
        Me.RoundOffLabel.AutoSize = True
        Me.RoundOffLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RoundOffLabel.Location = New System.Drawing.Point(141, 37)
        Me.RoundOffLabel.Name = "lblroundoff"
        Me.RoundOffLabel.Size = New System.Drawing.Size(62, 15)
        Me.RoundOffLabel.TabIndex = 274
        Me.RoundOffLabel.Text = "Round Off"
        Me.RoundOffLabel.Visible = False
        '
        'SgstLabel
        '
        Me.SgstLabel.AutoSize = True
        Me.SgstLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SgstLabel.Location = New System.Drawing.Point(12, 37)
        Me.SgstLabel.Name = "lblsgst"
        Me.SgstLabel.Size = New System.Drawing.Size(33, 15)
        Me.SgstLabel.TabIndex = 273
        Me.SgstLabel.Text = "SGST"
        '
        'CgstLabel
        '
        Me.CgstLabel.AutoSize = True
        Me.CgstLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CgstLabel.Location = New System.Drawing.Point(12, 13)
        Me.CgstLabel.Name = "lblcgst"
        Me.CgstLabel.Size = New System.Drawing.Size(35, 15)
        Me.CgstLabel.TabIndex = 272
        Me.CgstLabel.Text = "CGST"
        '
        'TotalAmountLabel
        '
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalAmountLabel.ForeColor = System.Drawing.Color.Green
        Me.TotalAmountLabel.Location = New System.Drawing.Point(294, 5)
        Me.TotalAmountLabel.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)
        Me.TotalAmountLabel.Name = "lbltotalamt"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(210, 47)
        Me.TotalAmountLabel.TabIndex = 271
        Me.TotalAmountLabel.Text = "0.00"
        Me.TotalAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimerTime
        '
        Me.TimerTime.Enabled = True
        Me.TimerTime.Interval = 1000
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 50
        '
        'TimerPrinterStatus
        '
        Me.TimerPrinterStatus.Enabled = True
        Me.TimerPrinterStatus.Interval = 10000
        '
        'BackgroundPrintWorker
        '
        Me.BackgroundPrintWorker.WorkerSupportsCancellation = True
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Image = ImageResources.IconPosDelete24
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Width = 50
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn3.HeaderText = ""
        Me.DataGridViewImageColumn3.Image = ImageResources.IconPosDelete24
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn3.Width = 25
        '
        'DataGridViewImageColumn4
        '
        Me.DataGridViewImageColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn4.HeaderText = ""
        Me.DataGridViewImageColumn4.Image = ImageResources.IconPosDelete24
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.ReadOnly = True
        Me.DataGridViewImageColumn4.Width = 50
        '
        'ItemCardImage
        '
        Me.ItemCardImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardImage.Image = ImageResources.IconTimeMachine18
        Me.ItemCardImage.Location = New System.Drawing.Point(38, 37)
        Me.ItemCardImage.Name = "PictureBox2"
        Me.ItemCardImage.Size = New System.Drawing.Size(18, 18)
        Me.ItemCardImage.TabIndex = 2
        Me.ItemCardImage.TabStop = False
        '
        'ItemCardImage2
        '
        Me.ItemCardImage2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardImage2.Image = ImageResources.IconPosKitchenGray18
        Me.ItemCardImage2.Location = New System.Drawing.Point(21, 37)
        Me.ItemCardImage2.Name = "PictureBox6"
        Me.ItemCardImage2.Size = New System.Drawing.Size(18, 18)
        Me.ItemCardImage2.TabIndex = 15
        Me.ItemCardImage2.TabStop = False
        '
        'ItemCardImage3
        '
        Me.ItemCardImage3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardImage3.Image = ImageResources.IconReportCard18
        Me.ItemCardImage3.Location = New System.Drawing.Point(12, 37)
        Me.ItemCardImage3.Name = "PictureBox5"
        Me.ItemCardImage3.Size = New System.Drawing.Size(18, 18)
        Me.ItemCardImage3.TabIndex = 14
        Me.ItemCardImage3.TabStop = False
        '
        'ItemCardImage4
        '
        Me.ItemCardImage4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardImage4.Image = ImageResources.IconPosTableGray18
        Me.ItemCardImage4.Location = New System.Drawing.Point(24, 37)
        Me.ItemCardImage4.Name = "PictureBox7"
        Me.ItemCardImage4.Size = New System.Drawing.Size(18, 18)
        Me.ItemCardImage4.TabIndex = 15
        Me.ItemCardImage4.TabStop = False
        '
        'ItemCardImage5
        '
        Me.ItemCardImage5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardImage5.Image = ImageResources.IconPosClientAccount18
        Me.ItemCardImage5.Location = New System.Drawing.Point(18, 37)
        Me.ItemCardImage5.Name = "PictureBox4"
        Me.ItemCardImage5.Size = New System.Drawing.Size(18, 18)
        Me.ItemCardImage5.TabIndex = 13
        Me.ItemCardImage5.TabStop = False
        '
        'ItemCardImage6
        '
        Me.ItemCardImage6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ItemCardImage6.Image = ImageResources.IconBackarrow18
        Me.ItemCardImage6.Location = New System.Drawing.Point(29, 37)
        Me.ItemCardImage6.Name = "PictureBox3"
        Me.ItemCardImage6.Size = New System.Drawing.Size(18, 18)
        Me.ItemCardImage6.TabIndex = 12
        Me.ItemCardImage6.TabStop = False
        '
        'LogoBox
        '
        Me.LogoBox.BackgroundImage = ImageResources.IconNewLogo
        Me.LogoBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LogoBox.Location = New System.Drawing.Point(5, 3)
        Me.LogoBox.Name = "PictureBox1"
        Me.LogoBox.Size = New System.Drawing.Size(163, 33)
        Me.LogoBox.TabIndex = 140
        Me.LogoBox.TabStop = False
        '
        'NightModePictureBox
        '
        Me.NightModePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NightModePictureBox.Image = ImageResources.IconDayAndNightGray26
        Me.NightModePictureBox.Location = New System.Drawing.Point(467, 8)
        Me.NightModePictureBox.Name = "PictureNightMode"
        Me.NightModePictureBox.Size = New System.Drawing.Size(26, 26)
        Me.NightModePictureBox.TabIndex = 16
        Me.NightModePictureBox.TabStop = False
        Me.HelpToolTip.SetToolTip(Me.NightModePictureBox, "Dark Mode")
        '
        'SearchButton
        '
        Me.SearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchButton.BackColor = System.Drawing.Color.White
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Image = ImageResources.IconSearchBlue30
        Me.SearchButton.Location = New System.Drawing.Point(484, 3)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(83, 41)
        Me.SearchButton.TabIndex = 16
        Me.SearchButton.TabStop = False
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'TakeAwayButton
        '
        Me.TakeAwayButton.BackColor = System.Drawing.Color.Gainsboro
        Me.TakeAwayButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TakeAwayButton.FlatAppearance.BorderSize = 0
        Me.TakeAwayButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TakeAwayButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TakeAwayButton.ForeColor = System.Drawing.Color.Black
        Me.TakeAwayButton.Image = ImageResources.IconTakeawayBlack18
        Me.TakeAwayButton.Location = New System.Drawing.Point(248, 0)
        Me.TakeAwayButton.Name = "btntakeaway"
        Me.TakeAwayButton.Size = New System.Drawing.Size(251, 47)
        Me.TakeAwayButton.TabIndex = 3
        Me.TakeAwayButton.TabStop = False
        Me.TakeAwayButton.Text = "     Take Away"
        Me.TakeAwayButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TakeAwayButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.TakeAwayButton.UseVisualStyleBackColor = False
        '
        'DineInButton
        '
        Me.DineInButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.DineInButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DineInButton.FlatAppearance.BorderSize = 0
        Me.DineInButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DineInButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DineInButton.ForeColor = System.Drawing.Color.White
        Me.DineInButton.Image = ImageResources.IconDineInWhite18
        Me.DineInButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DineInButton.Location = New System.Drawing.Point(0, 0)
        Me.DineInButton.Name = "btndinein"
        Me.DineInButton.Size = New System.Drawing.Size(250, 47)
        Me.DineInButton.TabIndex = 2
        Me.DineInButton.TabStop = False
        Me.DineInButton.Text = "     Dine-in"
        Me.DineInButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.DineInButton.UseVisualStyleBackColor = False
        '
        'ImageLoadingPictureBox
        '
        Me.ImageLoadingPictureBox.Image = ImageResources.IconLoading
        Me.ImageLoadingPictureBox.Location = New System.Drawing.Point(216, 104)
        Me.ImageLoadingPictureBox.Name = "ImageLoading"
        Me.ImageLoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoadingPictureBox.TabIndex = 157
        Me.ImageLoadingPictureBox.TabStop = False
        Me.ImageLoadingPictureBox.Visible = False
        '
        'ItemAddColumn
        '
        Me.ItemAddColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemAddColumn.HeaderText = ""
        Me.ItemAddColumn.Image = ImageResources.IconPlusGreen22
        Me.ItemAddColumn.Name = "ItemAdd"
        Me.ItemAddColumn.ReadOnly = True
        Me.ItemAddColumn.Width = 25
        '
        'ItemMinusColumn
        '
        Me.ItemMinusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemMinusColumn.HeaderText = ""
        Me.ItemMinusColumn.Image = ImageResources.IconMinusRed22
        Me.ItemMinusColumn.Name = "ItemMinus"
        Me.ItemMinusColumn.ReadOnly = True
        Me.ItemMinusColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemMinusColumn.Width = 25
        '
        'DeletedColumn
        '
        Me.DeletedColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DeletedColumn.HeaderText = ""
        Me.DeletedColumn.Image = ImageResources.IconPosDelete24
        Me.DeletedColumn.Name = "Deleted"
        Me.DeletedColumn.ReadOnly = True
        Me.DeletedColumn.Width = 50
        '
        'BillingForm3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1248, 694)
        Me.Controls.Add(Me.MainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmrestro"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Restro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContentPanel.ResumeLayout(False)
        Me.SummaryLayout.ResumeLayout(False)
        Me.TotalsPanel.ResumeLayout(False)
        Me.MainLayout.ResumeLayout(False)
        Me.DetailLayout.ResumeLayout(False)
        Me.ItemCardPanel.ResumeLayout(False)
        Me.ItemCardPanel.PerformLayout()
        Me.ItemCardPanel2.ResumeLayout(False)
        Me.ItemCardPanel2.PerformLayout()
        Me.ItemCardPanel3.ResumeLayout(False)
        Me.ItemCardPanel3.PerformLayout()
        Me.ItemCardPanel4.ResumeLayout(False)
        Me.ItemCardPanel4.PerformLayout()
        Me.ItemCardPanel5.ResumeLayout(False)
        Me.ItemCardPanel5.PerformLayout()
        Me.ItemCardPanel6.ResumeLayout(False)
        Me.ItemCardPanel6.PerformLayout()
        Me.ItemGridLayout.ResumeLayout(False)
        Me.ItemGridLayout2.ResumeLayout(False)
        Me.SearchPanel.ResumeLayout(False)
        Me.SearchPanel.PerformLayout()
        Me.SearchBarPanel.ResumeLayout(False)
        Me.CategoryLayout.ResumeLayout(False)
        Me.CategoryPanel.ResumeLayout(False)
        Me.CategoryPanel.PerformLayout()
        Me.ModePanel.ResumeLayout(False)
        Me.ModePanel.PerformLayout()
        Me.SearchOptionsPanel.ResumeLayout(False)
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OrderLayout.ResumeLayout(False)
        Me.OrderPanel.ResumeLayout(False)
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.ButtonLayout.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        Me.ParticularsPanel.ResumeLayout(False)
        Me.ParticularsGroup.ResumeLayout(False)
        CType(Me.ParticularsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProductPanel.ResumeLayout(False)
        Me.TotalsPanel2.ResumeLayout(False)
        Me.PaymentPanel.ResumeLayout(False)
        Me.PaymentPanel.PerformLayout()
        Me.SummaryPanel2.ResumeLayout(False)
        Me.SummaryPanel2.PerformLayout()
        CType(Me.ItemCardImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemCardImage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemCardImage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemCardImage4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemCardImage5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemCardImage6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NightModePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
