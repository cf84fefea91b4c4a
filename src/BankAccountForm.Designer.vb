<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankAccountForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BankAccountForm))
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.TransferLink = New System.Windows.Forms.LinkLabel()
        Me.AdjustmentsButton = New System.Windows.Forms.Button()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.BankAccountLabel = New System.Windows.Forms.Label()
        Me.BankNameLabel = New System.Windows.Forms.Label()
        Me.BankIdLabel = New System.Windows.Forms.Label()
        Me.LogoPanel = New System.Windows.Forms.Panel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.AddBankAccountLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.BankToBankLink = New System.Windows.Forms.LinkLabel()
        Me.NoBankLabel = New System.Windows.Forms.Label()
        Me.LedgerGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.LedgerGrid = New System.Windows.Forms.DataGridView()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.GridPanel = New System.Windows.Forms.Panel()
        Me.CategoryGrid = New System.Windows.Forms.DataGridView()
        Me.GroupNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DebitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreditColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MainLayout.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.LogoPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        Me.LedgerGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridPanel.SuspendLayout()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.MainLayout.ColumnCount = 2
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.MainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Controls.Add(Me.HeaderPanel, 1, 0)
        Me.MainLayout.Controls.Add(Me.LogoPanel, 0, 0)
        Me.MainLayout.Controls.Add(Me.ContentPanel, 1, 1)
        Me.MainLayout.Controls.Add(Me.GridPanel, 0, 1)
        Me.MainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayout.Name = "TableLayoutPanel1"
        Me.MainLayout.RowCount = 2
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.MainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayout.Size = New System.Drawing.Size(1084, 661)
        Me.MainLayout.TabIndex = 0
        '
        'Panel1
        '
        Me.HeaderPanel.Controls.Add(Me.TransferLink)
        Me.HeaderPanel.Controls.Add(Me.AdjustmentsButton)
        Me.HeaderPanel.Controls.Add(Me.BalanceLabel)
        Me.HeaderPanel.Controls.Add(Me.BankAccountLabel)
        Me.HeaderPanel.Controls.Add(Me.BankNameLabel)
        Me.HeaderPanel.Controls.Add(Me.BankIdLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderPanel.Location = New System.Drawing.Point(200, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(884, 100)
        Me.HeaderPanel.TabIndex = 0
        '
        'btntransfer
        '
        Me.TransferLink.AutoSize = True
        Me.TransferLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TransferLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TransferLink.Location = New System.Drawing.Point(792, 81)
        Me.TransferLink.Name = "btntransfer"
        Me.TransferLink.Size = New System.Drawing.Size(85, 19)
        Me.TransferLink.TabIndex = 240
        Me.TransferLink.TabStop = True
        Me.TransferLink.Text = "Bank 2 Cash"
        '
        'btnacadjustments
        '
        Me.AdjustmentsButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AdjustmentsButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AdjustmentsButton.FlatAppearance.BorderSize = 0
        Me.AdjustmentsButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AdjustmentsButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AdjustmentsButton.ForeColor = System.Drawing.Color.White
        Me.AdjustmentsButton.Image = ImageResources.IconUpDown18
        Me.AdjustmentsButton.Location = New System.Drawing.Point(766, 46)
        Me.AdjustmentsButton.Name = "btnacadjustments"
        Me.AdjustmentsButton.Size = New System.Drawing.Size(106, 30)
        Me.AdjustmentsButton.TabIndex = 4
        Me.AdjustmentsButton.Text = "   Adjust"
        Me.AdjustmentsButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AdjustmentsButton.UseVisualStyleBackColor = False
        '
        'lblbankbalance
        '
        Me.BalanceLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 16.0!)
        Me.BalanceLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BalanceLabel.Location = New System.Drawing.Point(618, 8)
        Me.BalanceLabel.Name = "lblbankbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(265, 30)
        Me.BalanceLabel.TabIndex = 3
        Me.BalanceLabel.Text = "-----"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblbankac
        '
        Me.BankAccountLabel.AutoSize = True
        Me.BankAccountLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BankAccountLabel.Location = New System.Drawing.Point(17, 58)
        Me.BankAccountLabel.Name = "lblbankac"
        Me.BankAccountLabel.Size = New System.Drawing.Size(27, 19)
        Me.BankAccountLabel.TabIndex = 2
        Me.BankAccountLabel.Text = "---"
        '
        'lblbankname
        '
        Me.BankNameLabel.AutoSize = True
        Me.BankNameLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BankNameLabel.Location = New System.Drawing.Point(17, 31)
        Me.BankNameLabel.Name = "lblbankname"
        Me.BankNameLabel.Size = New System.Drawing.Size(27, 19)
        Me.BankNameLabel.TabIndex = 1
        Me.BankNameLabel.Text = "---"
        '
        'lblbankid
        '
        Me.BankIdLabel.AutoSize = True
        Me.BankIdLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BankIdLabel.Location = New System.Drawing.Point(17, 6)
        Me.BankIdLabel.Name = "lblbankid"
        Me.BankIdLabel.Size = New System.Drawing.Size(27, 19)
        Me.BankIdLabel.TabIndex = 0
        Me.BankIdLabel.Text = "---"
        '
        'Panel2
        '
        Me.LogoPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.LogoPanel.Controls.Add(Me.LogoPictureBox)
        Me.LogoPanel.Controls.Add(Me.AddBankAccountLabel)
        Me.LogoPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogoPanel.Location = New System.Drawing.Point(0, 0)
        Me.LogoPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LogoPanel.Name = "Panel2"
        Me.LogoPanel.Size = New System.Drawing.Size(200, 100)
        Me.LogoPanel.TabIndex = 1
        '
        'PictureBox1
        '
        Me.LogoPictureBox.Image = ImageResources.IconBank52
        Me.LogoPictureBox.Location = New System.Drawing.Point(75, 13)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(52, 52)
        Me.LogoPictureBox.TabIndex = 3
        Me.LogoPictureBox.TabStop = False
        '
        'lbladdbankac
        '
        Me.AddBankAccountLabel.AutoSize = True
        Me.AddBankAccountLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddBankAccountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddBankAccountLabel.ForeColor = System.Drawing.Color.White
        Me.AddBankAccountLabel.Location = New System.Drawing.Point(45, 74)
        Me.AddBankAccountLabel.Name = "lbladdbankac"
        Me.AddBankAccountLabel.Size = New System.Drawing.Size(113, 17)
        Me.AddBankAccountLabel.TabIndex = 2
        Me.AddBankAccountLabel.Text = "Add Bank Account"
        '
        'Panel3
        '
        Me.ContentPanel.Controls.Add(Me.BankToBankLink)
        Me.ContentPanel.Controls.Add(Me.NoBankLabel)
        Me.ContentPanel.Controls.Add(Me.LedgerGroup)
        Me.ContentPanel.Controls.Add(Me.SearchButton)
        Me.ContentPanel.Controls.Add(Me.ToDatePicker)
        Me.ContentPanel.Controls.Add(Me.ToLabel)
        Me.ContentPanel.Controls.Add(Me.FromLabel)
        Me.ContentPanel.Controls.Add(Me.FromDatePicker)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContentPanel.Location = New System.Drawing.Point(203, 103)
        Me.ContentPanel.Name = "Panel3"
        Me.ContentPanel.Size = New System.Drawing.Size(878, 555)
        Me.ContentPanel.TabIndex = 2
        '
        'btnbankbanktransfer
        '
        Me.BankToBankLink.AutoSize = True
        Me.BankToBankLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BankToBankLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BankToBankLink.Location = New System.Drawing.Point(789, 0)
        Me.BankToBankLink.Name = "btnbankbanktransfer"
        Me.BankToBankLink.Size = New System.Drawing.Size(85, 19)
        Me.BankToBankLink.TabIndex = 241
        Me.BankToBankLink.TabStop = True
        Me.BankToBankLink.Text = "Bank 2 Bank"
        '
        'lblnobank
        '
        Me.NoBankLabel.AutoSize = True
        Me.NoBankLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.NoBankLabel.ForeColor = System.Drawing.Color.Gray
        Me.NoBankLabel.Location = New System.Drawing.Point(175, 179)
        Me.NoBankLabel.Name = "lblnobank"
        Me.NoBankLabel.Size = New System.Drawing.Size(520, 28)
        Me.NoBankLabel.TabIndex = 32
        Me.NoBankLabel.Text = "You need to add bank account first to activate this module"
        Me.NoBankLabel.Visible = False
        '
        'GroupBankLedger
        '
        Me.LedgerGroup.Controls.Add(Me.LoadingImage)
        Me.LedgerGroup.Controls.Add(Me.NoRecordsImage)
        Me.LedgerGroup.Controls.Add(Me.LedgerGrid)
        Me.LedgerGroup.Location = New System.Drawing.Point(10, 52)
        Me.LedgerGroup.Name = "GroupBankLedger"
        Me.LedgerGroup.Size = New System.Drawing.Size(858, 494)
        Me.LedgerGroup.TabIndex = 31
        Me.LedgerGroup.TabStop = False
        Me.LedgerGroup.Text = "Account Ledger"
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(404, 222)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 154
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(341, 192)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 153
        Me.NoRecordsImage.TabStop = False
        '
        'DataGridView1
        '
        Me.LedgerGrid.AllowUserToAddRows = False
        Me.LedgerGrid.AllowUserToDeleteRows = False
        Me.LedgerGrid.AllowUserToResizeColumns = False
        Me.LedgerGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LedgerGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.LedgerGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.LedgerGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LedgerGrid.CausesValidation = False
        Me.LedgerGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LedgerGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.LedgerGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LedgerGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.DescriptionColumn, Me.DebitColumn, Me.CreditColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LedgerGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.LedgerGrid.EnableHeadersVisualStyles = False
        Me.LedgerGrid.Location = New System.Drawing.Point(6, 22)
        Me.LedgerGrid.Name = "DataGridView1"
        Me.LedgerGrid.ReadOnly = True
        Me.LedgerGrid.RowHeadersVisible = False
        Me.LedgerGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LedgerGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.LedgerGrid.ShowCellErrors = False
        Me.LedgerGrid.ShowCellToolTips = False
        Me.LedgerGrid.ShowEditingIcon = False
        Me.LedgerGrid.ShowRowErrors = False
        Me.LedgerGrid.Size = New System.Drawing.Size(846, 466)
        Me.LedgerGrid.TabIndex = 100
        Me.LedgerGrid.TabStop = False
        '
        'btnacsearch
        '
        Me.SearchButton.Location = New System.Drawing.Point(619, 17)
        Me.SearchButton.Name = "btnacsearch"
        Me.SearchButton.Size = New System.Drawing.Size(75, 25)
        Me.SearchButton.TabIndex = 30
        Me.SearchButton.Text = "Search"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'dtpacto
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(434, 18)
        Me.ToDatePicker.Name = "dtpacto"
        Me.ToDatePicker.Size = New System.Drawing.Size(179, 23)
        Me.ToDatePicker.TabIndex = 29
        '
        'lblto
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Location = New System.Drawing.Point(408, 22)
        Me.ToLabel.Name = "lblto"
        Me.ToLabel.Size = New System.Drawing.Size(21, 15)
        Me.ToLabel.TabIndex = 28
        Me.ToLabel.Text = "to "
        '
        'lblfrom
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Location = New System.Drawing.Point(181, 22)
        Me.FromLabel.Name = "lblfrom"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 27
        Me.FromLabel.Text = "From"
        '
        'dtpacfrom
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(222, 18)
        Me.FromDatePicker.Name = "dtpacfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(179, 23)
        Me.FromDatePicker.TabIndex = 26
        '
        'Panel4
        '
        Me.GridPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.GridPanel.Controls.Add(Me.CategoryGrid)
        Me.GridPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPanel.Location = New System.Drawing.Point(0, 100)
        Me.GridPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.GridPanel.Name = "Panel4"
        Me.GridPanel.Size = New System.Drawing.Size(200, 561)
        Me.GridPanel.TabIndex = 3
        '
        'DataGridViewCategory
        '
        Me.CategoryGrid.AllowUserToAddRows = False
        Me.CategoryGrid.AllowUserToDeleteRows = False
        Me.CategoryGrid.AllowUserToOrderColumns = True
        Me.CategoryGrid.AllowUserToResizeColumns = False
        Me.CategoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.CategoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.CategoryGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CategoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CategoryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.CategoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CategoryGrid.ColumnHeadersVisible = False
        Me.CategoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupNameColumn})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CategoryGrid.DefaultCellStyle = DataGridViewCellStyle5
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
        Me.CategoryGrid.Size = New System.Drawing.Size(200, 561)
        Me.CategoryGrid.TabIndex = 1
        Me.CategoryGrid.TabStop = False
        '
        'GroupName
        '
        Me.GroupNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GroupNameColumn.DataPropertyName = "AccountName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupNameColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.GroupNameColumn.HeaderText = "AccountName"
        Me.GroupNameColumn.Name = "GroupName"
        Me.GroupNameColumn.ReadOnly = True
        Me.GroupNameColumn.Width = 200
        '
        'BackgroundSearch
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle7.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "DataGridViewTextBoxColumn7"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DateColumn.Width = 121
        '
        'Description
        '
        Me.DescriptionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DescriptionColumn.DataPropertyName = "Description"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DescriptionColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.DescriptionColumn.HeaderText = "Description"
        Me.DescriptionColumn.Name = "Description"
        Me.DescriptionColumn.ReadOnly = True
        Me.DescriptionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DescriptionColumn.Width = 424
        '
        'Dr
        '
        Me.DebitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DebitColumn.DataPropertyName = "Debit"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "c"
        Me.DebitColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.DebitColumn.HeaderText = "Debit"
        Me.DebitColumn.Name = "Dr"
        Me.DebitColumn.ReadOnly = True
        Me.DebitColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DebitColumn.Width = 150
        '
        'Cr
        '
        Me.CreditColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreditColumn.DataPropertyName = "Credit"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.CreditColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.CreditColumn.HeaderText = "Credit"
        Me.CreditColumn.Name = "Cr"
        Me.CreditColumn.ReadOnly = True
        Me.CreditColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CreditColumn.Width = 150
        '
        'frmbankaccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1084, 661)
        Me.Controls.Add(Me.MainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbankaccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bank Account"
        Me.MainLayout.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.LogoPanel.ResumeLayout(False)
        Me.LogoPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.LedgerGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridPanel.ResumeLayout(False)
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoPanel As System.Windows.Forms.Panel
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents GridPanel As System.Windows.Forms.Panel
    Friend WithEvents BankNameLabel As System.Windows.Forms.Label
    Friend WithEvents BankIdLabel As System.Windows.Forms.Label
    Friend WithEvents BankAccountLabel As System.Windows.Forms.Label
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents AdjustmentsButton As System.Windows.Forms.Button
    Friend WithEvents CategoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AddBankAccountLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents LedgerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LedgerGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents GroupNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoBankLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents TransferLink As System.Windows.Forms.LinkLabel
    Friend WithEvents BankToBankLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DebitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
