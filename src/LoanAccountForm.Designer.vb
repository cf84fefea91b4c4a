<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoanAccountForm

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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoanAccountForm))
        Me.BackgroundSearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.CategoryGrid = New System.Windows.Forms.DataGridView()
        Me.GroupNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.LoanLedgerGroup = New System.Windows.Forms.GroupBox()
        Me.ActionPanel = New System.Windows.Forms.Panel()
        Me.DeleteLoanButton = New System.Windows.Forms.Button()
        Me.CalculatorButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.LedgerGrid = New System.Windows.Forms.DataGridView()
        Me.LedgerPanel = New System.Windows.Forms.Panel()
        Me.NoLoanMessage = New System.Windows.Forms.Label()
        Me.AddLoanAccountLabel = New System.Windows.Forms.Label()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.SummaryPanel = New System.Windows.Forms.Panel()
        Me.AddChargesLink = New System.Windows.Forms.LinkLabel()
        Me.LoanTopUpLink = New System.Windows.Forms.LinkLabel()
        Me.AccountNumberLabel = New System.Windows.Forms.Label()
        Me.LendingBankLabel = New System.Windows.Forms.Label()
        Me.LoanNameLabel = New System.Windows.Forms.Label()
        Me.AddPaymentButton = New System.Windows.Forms.Button()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrincipalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InterestColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryPanel.SuspendLayout()
        Me.LoanLedgerGroup.SuspendLayout()
        Me.ActionPanel.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LedgerPanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SummaryPanel.SuspendLayout()
        Me.MainLayoutPanel.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundSearchWorker
        '
        Me.BackgroundSearchWorker.WorkerSupportsCancellation = True
        '
        'CategoryGrid
        '
        Me.CategoryGrid.AllowUserToAddRows = False
        Me.CategoryGrid.AllowUserToDeleteRows = False
        Me.CategoryGrid.AllowUserToOrderColumns = True
        Me.CategoryGrid.AllowUserToResizeColumns = False
        Me.CategoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        Me.CategoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.CategoryGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CategoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CategoryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.CategoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CategoryGrid.ColumnHeadersVisible = False
        Me.CategoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupNameColumn})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CategoryGrid.DefaultCellStyle = DataGridViewCellStyle20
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
        Me.CategoryGrid.Size = New System.Drawing.Size(200, 591)
        Me.CategoryGrid.TabIndex = 1
        Me.CategoryGrid.TabStop = False
        '
        'GroupNameColumn
        '
        Me.GroupNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GroupNameColumn.DataPropertyName = "LoanAcId"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupNameColumn.DefaultCellStyle = DataGridViewCellStyle21
        Me.GroupNameColumn.HeaderText = "AccountName"
        Me.GroupNameColumn.Name = "GroupName"
        Me.GroupNameColumn.ReadOnly = True
        Me.GroupNameColumn.Width = 200
        '
        'CategoryPanel
        '
        Me.CategoryPanel.BackColor = System.Drawing.Color.LightGray
        Me.CategoryPanel.Controls.Add(Me.CategoryGrid)
        Me.CategoryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryPanel.Location = New System.Drawing.Point(0, 100)
        Me.CategoryPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CategoryPanel.Name = "Panel4"
        Me.CategoryPanel.Size = New System.Drawing.Size(200, 591)
        Me.CategoryPanel.TabIndex = 3
        '
        'LoanLedgerGroup
        '
        Me.LoanLedgerGroup.Controls.Add(Me.ActionPanel)
        Me.LoanLedgerGroup.Controls.Add(Me.LoadingPictureBox)
        Me.LoanLedgerGroup.Controls.Add(Me.NoRecordsPictureBox)
        Me.LoanLedgerGroup.Controls.Add(Me.LedgerGrid)
        Me.LoanLedgerGroup.Location = New System.Drawing.Point(10, 3)
        Me.LoanLedgerGroup.Name = "GroupLoanLedger"
        Me.LoanLedgerGroup.Size = New System.Drawing.Size(959, 573)
        Me.LoanLedgerGroup.TabIndex = 31
        Me.LoanLedgerGroup.TabStop = False
        Me.LoanLedgerGroup.Text = "Existing Record(s)"
        '
        'ActionPanel
        '
        Me.ActionPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ActionPanel.Controls.Add(Me.DeleteLoanButton)
        Me.ActionPanel.Controls.Add(Me.CalculatorButton)
        Me.ActionPanel.Controls.Add(Me.ReminderButton)
        Me.ActionPanel.Controls.Add(Me.BalanceLabel)
        Me.ActionPanel.Location = New System.Drawing.Point(0, 536)
        Me.ActionPanel.Name = "Panel5"
        Me.ActionPanel.Size = New System.Drawing.Size(959, 35)
        Me.ActionPanel.TabIndex = 308
        '
        'DeleteLoanButton
        '
        Me.DeleteLoanButton.BackColor = System.Drawing.Color.Gainsboro
        Me.DeleteLoanButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteLoanButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DeleteLoanButton.FlatAppearance.BorderSize = 0
        Me.DeleteLoanButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteLoanButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DeleteLoanButton.ForeColor = System.Drawing.Color.White
        Me.DeleteLoanButton.Image = ImageResources.IconDelete24
        Me.DeleteLoanButton.Location = New System.Drawing.Point(112, 0)
        Me.DeleteLoanButton.Name = "btndelete"
        Me.DeleteLoanButton.Size = New System.Drawing.Size(50, 35)
        Me.DeleteLoanButton.TabIndex = 305
        Me.DeleteLoanButton.TabStop = False
        Me.DeleteLoanButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteLoanButton.UseVisualStyleBackColor = False
        '
        'CalculatorButton
        '
        Me.CalculatorButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CalculatorButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CalculatorButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CalculatorButton.FlatAppearance.BorderSize = 0
        Me.CalculatorButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalculatorButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CalculatorButton.ForeColor = System.Drawing.Color.White
        Me.CalculatorButton.Image = ImageResources.IconBlueCalculator20
        Me.CalculatorButton.Location = New System.Drawing.Point(56, 0)
        Me.CalculatorButton.Name = "btncalc"
        Me.CalculatorButton.Size = New System.Drawing.Size(50, 35)
        Me.CalculatorButton.TabIndex = 304
        Me.CalculatorButton.TabStop = False
        Me.CalculatorButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalculatorButton.UseVisualStyleBackColor = False
        '
        'ReminderButton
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
        Me.ReminderButton.TabStop = False
        Me.ReminderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ReminderButton.UseVisualStyleBackColor = False
        '
        'BalanceLabel
        '
        Me.BalanceLabel.BackColor = System.Drawing.Color.Gainsboro
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalanceLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BalanceLabel.Location = New System.Drawing.Point(629, 2)
        Me.BalanceLabel.Name = "lblloanbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(324, 30)
        Me.BalanceLabel.TabIndex = 3
        Me.BalanceLabel.Text = "-----"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LoadingPictureBox
        '
        Me.LoadingPictureBox.Image = ImageResources.IconLoading
        Me.LoadingPictureBox.Location = New System.Drawing.Point(454, 222)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 156
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'NoRecordsPictureBox
        '
        Me.NoRecordsPictureBox.Image = ImageResources.IconNoResult
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(391, 192)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 155
        Me.NoRecordsPictureBox.TabStop = False
        '
        'LedgerGrid
        '
        Me.LedgerGrid.AllowUserToAddRows = False
        Me.LedgerGrid.AllowUserToDeleteRows = False
        Me.LedgerGrid.AllowUserToResizeColumns = False
        Me.LedgerGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LedgerGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.LedgerGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.LedgerGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LedgerGrid.CausesValidation = False
        Me.LedgerGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LedgerGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.LedgerGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LedgerGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.TypeColumn, Me.PrincipalColumn, Me.InterestColumn, Me.TotalColumn})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LedgerGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.LedgerGrid.EnableHeadersVisualStyles = False
        Me.LedgerGrid.Location = New System.Drawing.Point(6, 19)
        Me.LedgerGrid.Name = "DataGridView1"
        Me.LedgerGrid.ReadOnly = True
        Me.LedgerGrid.RowHeadersVisible = False
        Me.LedgerGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LedgerGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.LedgerGrid.ShowCellErrors = False
        Me.LedgerGrid.ShowCellToolTips = False
        Me.LedgerGrid.ShowEditingIcon = False
        Me.LedgerGrid.ShowRowErrors = False
        Me.LedgerGrid.Size = New System.Drawing.Size(947, 511)
        Me.LedgerGrid.TabIndex = 100
        Me.LedgerGrid.TabStop = False
        '
        'LedgerPanel
        '
        Me.LedgerPanel.Controls.Add(Me.NoLoanMessage)
        Me.LedgerPanel.Controls.Add(Me.LoanLedgerGroup)
        Me.LedgerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LedgerPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LedgerPanel.Location = New System.Drawing.Point(203, 103)
        Me.LedgerPanel.Name = "Panel3"
        Me.LedgerPanel.Size = New System.Drawing.Size(978, 585)
        Me.LedgerPanel.TabIndex = 2
        '
        'NoLoanMessage
        '
        Me.NoLoanMessage.AutoSize = True
        Me.NoLoanMessage.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.NoLoanMessage.ForeColor = System.Drawing.Color.Gray
        Me.NoLoanMessage.Location = New System.Drawing.Point(227, 179)
        Me.NoLoanMessage.Name = "lblnoloan"
        Me.NoLoanMessage.Size = New System.Drawing.Size(515, 28)
        Me.NoLoanMessage.TabIndex = 32
        Me.NoLoanMessage.Text = "You need to add loan account first to activate this module"
        Me.NoLoanMessage.Visible = False
        '
        'AddLoanAccountLabel
        '
        Me.AddLoanAccountLabel.AutoSize = True
        Me.AddLoanAccountLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddLoanAccountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddLoanAccountLabel.ForeColor = System.Drawing.Color.White
        Me.AddLoanAccountLabel.Location = New System.Drawing.Point(45, 74)
        Me.AddLoanAccountLabel.Name = "lbladdloanac"
        Me.AddLoanAccountLabel.Size = New System.Drawing.Size(114, 17)
        Me.AddLoanAccountLabel.TabIndex = 2
        Me.AddLoanAccountLabel.Text = "Add Loan Account"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.HeaderPanel.Controls.Add(Me.LogoPictureBox)
        Me.HeaderPanel.Controls.Add(Me.AddLoanAccountLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderPanel.Name = "Panel2"
        Me.HeaderPanel.Size = New System.Drawing.Size(200, 100)
        Me.HeaderPanel.TabIndex = 1
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = ImageResources.IconMerchantAccountWhite52
        Me.LogoPictureBox.Location = New System.Drawing.Point(75, 13)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(52, 52)
        Me.LogoPictureBox.TabIndex = 3
        Me.LogoPictureBox.TabStop = False
        '
        'SummaryPanel
        '
        Me.SummaryPanel.Controls.Add(Me.AddChargesLink)
        Me.SummaryPanel.Controls.Add(Me.LoanTopUpLink)
        Me.SummaryPanel.Controls.Add(Me.AccountNumberLabel)
        Me.SummaryPanel.Controls.Add(Me.LendingBankLabel)
        Me.SummaryPanel.Controls.Add(Me.LoanNameLabel)
        Me.SummaryPanel.Controls.Add(Me.AddPaymentButton)
        Me.SummaryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SummaryPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaryPanel.Location = New System.Drawing.Point(200, 0)
        Me.SummaryPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SummaryPanel.Name = "Panel1"
        Me.SummaryPanel.Size = New System.Drawing.Size(984, 100)
        Me.SummaryPanel.TabIndex = 0
        '
        'AddChargesLink
        '
        Me.AddChargesLink.AutoSize = True
        Me.AddChargesLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddChargesLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddChargesLink.Location = New System.Drawing.Point(887, 74)
        Me.AddChargesLink.Name = "btncharge"
        Me.AddChargesLink.Size = New System.Drawing.Size(88, 19)
        Me.AddChargesLink.TabIndex = 242
        Me.AddChargesLink.TabStop = True
        Me.AddChargesLink.Text = "Add Charges"
        '
        'LoanTopUpLink
        '
        Me.LoanTopUpLink.AutoSize = True
        Me.LoanTopUpLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LoanTopUpLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LoanTopUpLink.Location = New System.Drawing.Point(888, 50)
        Me.LoanTopUpLink.Name = "btntopup"
        Me.LoanTopUpLink.Size = New System.Drawing.Size(87, 19)
        Me.LoanTopUpLink.TabIndex = 241
        Me.LoanTopUpLink.TabStop = True
        Me.LoanTopUpLink.Text = "Loan Top Up"
        '
        'AccountNumberLabel
        '
        Me.AccountNumberLabel.AutoSize = True
        Me.AccountNumberLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AccountNumberLabel.Location = New System.Drawing.Point(15, 58)
        Me.AccountNumberLabel.Name = "lblloanacno"
        Me.AccountNumberLabel.Size = New System.Drawing.Size(27, 19)
        Me.AccountNumberLabel.TabIndex = 7
        Me.AccountNumberLabel.Text = "---"
        '
        'LendingBankLabel
        '
        Me.LendingBankLabel.AutoSize = True
        Me.LendingBankLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LendingBankLabel.Location = New System.Drawing.Point(15, 31)
        Me.LendingBankLabel.Name = "lblloanname"
        Me.LendingBankLabel.Size = New System.Drawing.Size(27, 19)
        Me.LendingBankLabel.TabIndex = 6
        Me.LendingBankLabel.Text = "---"
        '
        'LoanNameLabel
        '
        Me.LoanNameLabel.AutoSize = True
        Me.LoanNameLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.LoanNameLabel.Location = New System.Drawing.Point(15, 6)
        Me.LoanNameLabel.Name = "lblacid"
        Me.LoanNameLabel.Size = New System.Drawing.Size(27, 19)
        Me.LoanNameLabel.TabIndex = 5
        Me.LoanNameLabel.Text = "---"
        '
        'AddPaymentButton
        '
        Me.AddPaymentButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddPaymentButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddPaymentButton.FlatAppearance.BorderSize = 0
        Me.AddPaymentButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddPaymentButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddPaymentButton.ForeColor = System.Drawing.Color.White
        Me.AddPaymentButton.Image = ImageResources.IconExit18
        Me.AddPaymentButton.Location = New System.Drawing.Point(834, 12)
        Me.AddPaymentButton.Name = "btnaddpayment"
        Me.AddPaymentButton.Size = New System.Drawing.Size(138, 30)
        Me.AddPaymentButton.TabIndex = 4
        Me.AddPaymentButton.Text = "   Add Payment"
        Me.AddPaymentButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AddPaymentButton.UseVisualStyleBackColor = False
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.ColumnCount = 2
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.Controls.Add(Me.SummaryPanel, 1, 0)
        Me.MainLayoutPanel.Controls.Add(Me.HeaderPanel, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.LedgerPanel, 1, 1)
        Me.MainLayoutPanel.Controls.Add(Me.CategoryPanel, 0, 1)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 2
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(1184, 691)
        Me.MainLayoutPanel.TabIndex = 1
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(108, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.EditMenuItem.Text = "Edit"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle10.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "DataGridViewTextBoxColumn7"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DateColumn.Width = 150
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "TranType"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 195
        '
        'PrincipalColumn
        '
        Me.PrincipalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrincipalColumn.DataPropertyName = "PrincipalAmt"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "c"
        Me.PrincipalColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.PrincipalColumn.HeaderText = "Principal Amount"
        Me.PrincipalColumn.Name = "PrincipalAmount"
        Me.PrincipalColumn.ReadOnly = True
        Me.PrincipalColumn.Width = 200
        '
        'InterestColumn
        '
        Me.InterestColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InterestColumn.DataPropertyName = "InterestAmt"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "c"
        Me.InterestColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.InterestColumn.HeaderText = "Interest Amount"
        Me.InterestColumn.Name = "InterestAmt"
        Me.InterestColumn.ReadOnly = True
        Me.InterestColumn.Width = 200
        '
        'TotalColumn
        '
        Me.TotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalColumn.DataPropertyName = "TotalAmt"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "c"
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.TotalColumn.HeaderText = "Total Amount"
        Me.TotalColumn.Name = "TotalAmount"
        Me.TotalColumn.ReadOnly = True
        Me.TotalColumn.Width = 200
        '
        'LoanAccountForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 691)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmanageloanaccounts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loan Account"
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryPanel.ResumeLayout(False)
        Me.LoanLedgerGroup.ResumeLayout(False)
        Me.ActionPanel.ResumeLayout(False)
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LedgerPanel.ResumeLayout(False)
        Me.LedgerPanel.PerformLayout()
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SummaryPanel.ResumeLayout(False)
        Me.SummaryPanel.PerformLayout()
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundSearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents CategoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CategoryPanel As System.Windows.Forms.Panel
    Friend WithEvents LoanLedgerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LedgerGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LedgerPanel As System.Windows.Forms.Panel
    Friend WithEvents NoLoanMessage As System.Windows.Forms.Label
    Friend WithEvents AddLoanAccountLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents AddPaymentButton As System.Windows.Forms.Button
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents SummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AccountNumberLabel As System.Windows.Forms.Label
    Friend WithEvents LendingBankLabel As System.Windows.Forms.Label
    Friend WithEvents LoanNameLabel As System.Windows.Forms.Label
    Friend WithEvents AddChargesLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LoanTopUpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ActionPanel As System.Windows.Forms.Panel
    Friend WithEvents CalculatorButton As System.Windows.Forms.Button
    Friend WithEvents ReminderButton As System.Windows.Forms.Button
    Friend WithEvents DeleteLoanButton As System.Windows.Forms.Button
    Friend WithEvents GroupNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrincipalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InterestColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
