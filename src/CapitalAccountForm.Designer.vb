<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CapitalAccountForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CapitalAccountForm))
        Me.CellContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkPanel = New System.Windows.Forms.Panel()
        Me.DrawingInterestLink = New System.Windows.Forms.LinkLabel()
        Me.CapitalInterestLink = New System.Windows.Forms.LinkLabel()
        Me.ProfitShareLink = New System.Windows.Forms.LinkLabel()
        Me.DrawingLink = New System.Windows.Forms.LinkLabel()
        Me.AccountNameLabel = New System.Windows.Forms.Label()
        Me.AccountIdLabel = New System.Windows.Forms.Label()
        Me.CapitalPanel = New System.Windows.Forms.Panel()
        Me.AddCapitalAccountLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.NoDataLabel = New System.Windows.Forms.Label()
        Me.LedgerGroupBox = New System.Windows.Forms.GroupBox()
        Me.LedgerButtonPanel = New System.Windows.Forms.Panel()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.LedgerGrid = New System.Windows.Forms.DataGridView()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.CategoryGrid = New System.Windows.Forms.DataGridView()
        Me.GroupNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.AddCapitalButton = New System.Windows.Forms.Button()
        Me.CapitalPictureBox = New System.Windows.Forms.PictureBox()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CellContextMenu.SuspendLayout()
        Me.MainLayoutPanel.SuspendLayout()
        Me.LinkPanel.SuspendLayout()
        Me.CapitalPanel.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.LedgerGroupBox.SuspendLayout()
        Me.LedgerButtonPanel.SuspendLayout()
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryPanel.SuspendLayout()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CapitalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CellContextMenu
        '
        Me.CellContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.CellContextMenu.Name = "ContextMenuStrip1"
        Me.CellContextMenu.Size = New System.Drawing.Size(108, 48)
        Me.CellContextMenu.Text = "Manage Subscription"
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.ColumnCount = 2
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.Controls.Add(Me.LinkPanel, 1, 0)
        Me.MainLayoutPanel.Controls.Add(Me.CapitalPanel, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.ContentPanel, 1, 1)
        Me.MainLayoutPanel.Controls.Add(Me.CategoryPanel, 0, 1)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainLayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 2
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(1184, 691)
        Me.MainLayoutPanel.TabIndex = 2
        '
        'LinkPanel
        '
        Me.LinkPanel.Controls.Add(Me.DrawingInterestLink)
        Me.LinkPanel.Controls.Add(Me.CapitalInterestLink)
        Me.LinkPanel.Controls.Add(Me.ProfitShareLink)
        Me.LinkPanel.Controls.Add(Me.DrawingLink)
        Me.LinkPanel.Controls.Add(Me.AccountNameLabel)
        Me.LinkPanel.Controls.Add(Me.AccountIdLabel)
        Me.LinkPanel.Controls.Add(Me.AddCapitalButton)
        Me.LinkPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkPanel.Location = New System.Drawing.Point(200, 0)
        Me.LinkPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LinkPanel.Name = "Panel1"
        Me.LinkPanel.Size = New System.Drawing.Size(984, 100)
        Me.LinkPanel.TabIndex = 0
        '
        'DrawingInterestLink
        '
        Me.DrawingInterestLink.AutoSize = True
        Me.DrawingInterestLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DrawingInterestLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DrawingInterestLink.Location = New System.Drawing.Point(758, 75)
        Me.DrawingInterestLink.Name = "btndrawinginterest"
        Me.DrawingInterestLink.Size = New System.Drawing.Size(111, 19)
        Me.DrawingInterestLink.TabIndex = 244
        Me.DrawingInterestLink.TabStop = True
        Me.DrawingInterestLink.Text = "Drawing Interest"
        Me.DrawingInterestLink.Visible = False
        '
        'CapitalInterestLink
        '
        Me.CapitalInterestLink.AutoSize = True
        Me.CapitalInterestLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CapitalInterestLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CapitalInterestLink.Location = New System.Drawing.Point(875, 75)
        Me.CapitalInterestLink.Name = "btncapitalinterest"
        Me.CapitalInterestLink.Size = New System.Drawing.Size(102, 19)
        Me.CapitalInterestLink.TabIndex = 243
        Me.CapitalInterestLink.TabStop = True
        Me.CapitalInterestLink.Text = "Capital Interest"
        Me.CapitalInterestLink.Visible = False
        '
        'ProfitShareLink
        '
        Me.ProfitShareLink.AutoSize = True
        Me.ProfitShareLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProfitShareLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ProfitShareLink.Location = New System.Drawing.Point(860, 50)
        Me.ProfitShareLink.Name = "btnprofit"
        Me.ProfitShareLink.Size = New System.Drawing.Size(112, 19)
        Me.ProfitShareLink.TabIndex = 242
        Me.ProfitShareLink.TabStop = True
        Me.ProfitShareLink.Text = "Profit/Loss Share"
        Me.ProfitShareLink.Visible = False
        '
        'DrawingLink
        '
        Me.DrawingLink.AutoSize = True
        Me.DrawingLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DrawingLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DrawingLink.Location = New System.Drawing.Point(794, 50)
        Me.DrawingLink.Name = "btndrawing"
        Me.DrawingLink.Size = New System.Drawing.Size(60, 19)
        Me.DrawingLink.TabIndex = 241
        Me.DrawingLink.TabStop = True
        Me.DrawingLink.Text = "Drawing"
        Me.DrawingLink.Visible = False
        '
        'AccountNameLabel
        '
        Me.AccountNameLabel.AutoSize = True
        Me.AccountNameLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AccountNameLabel.Location = New System.Drawing.Point(15, 31)
        Me.AccountNameLabel.Name = "lblacname"
        Me.AccountNameLabel.Size = New System.Drawing.Size(27, 19)
        Me.AccountNameLabel.TabIndex = 6
        Me.AccountNameLabel.Text = "---"
        '
        'AccountIdLabel
        '
        Me.AccountIdLabel.AutoSize = True
        Me.AccountIdLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AccountIdLabel.Location = New System.Drawing.Point(15, 6)
        Me.AccountIdLabel.Name = "lblacid"
        Me.AccountIdLabel.Size = New System.Drawing.Size(27, 19)
        Me.AccountIdLabel.TabIndex = 5
        Me.AccountIdLabel.Text = "---"
        '
        'CapitalPanel
        '
        Me.CapitalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CapitalPanel.Controls.Add(Me.CapitalPictureBox)
        Me.CapitalPanel.Controls.Add(Me.AddCapitalAccountLabel)
        Me.CapitalPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CapitalPanel.Location = New System.Drawing.Point(0, 0)
        Me.CapitalPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.CapitalPanel.Name = "Panel2"
        Me.CapitalPanel.Size = New System.Drawing.Size(200, 100)
        Me.CapitalPanel.TabIndex = 1
        '
        'AddCapitalAccountLabel
        '
        Me.AddCapitalAccountLabel.AutoSize = True
        Me.AddCapitalAccountLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddCapitalAccountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddCapitalAccountLabel.ForeColor = System.Drawing.Color.White
        Me.AddCapitalAccountLabel.Location = New System.Drawing.Point(38, 74)
        Me.AddCapitalAccountLabel.Name = "lbladdcapitalac"
        Me.AddCapitalAccountLabel.Size = New System.Drawing.Size(126, 17)
        Me.AddCapitalAccountLabel.TabIndex = 2
        Me.AddCapitalAccountLabel.Text = "Add Capital Account"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.NoDataLabel)
        Me.ContentPanel.Controls.Add(Me.LedgerGroupBox)
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContentPanel.Location = New System.Drawing.Point(203, 103)
        Me.ContentPanel.Name = "Panel3"
        Me.ContentPanel.Size = New System.Drawing.Size(978, 585)
        Me.ContentPanel.TabIndex = 2
        '
        'NoDataLabel
        '
        Me.NoDataLabel.AutoSize = True
        Me.NoDataLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.NoDataLabel.ForeColor = System.Drawing.Color.Gray
        Me.NoDataLabel.Location = New System.Drawing.Point(227, 179)
        Me.NoDataLabel.Name = "lblnodata"
        Me.NoDataLabel.Size = New System.Drawing.Size(535, 28)
        Me.NoDataLabel.TabIndex = 32
        Me.NoDataLabel.Text = "You need to add capital account first to activate this module"
        Me.NoDataLabel.Visible = False
        '
        'LedgerGroupBox
        '
        Me.LedgerGroupBox.Controls.Add(Me.LedgerButtonPanel)
        Me.LedgerGroupBox.Controls.Add(Me.LoadingPictureBox)
        Me.LedgerGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.LedgerGroupBox.Controls.Add(Me.LedgerGrid)
        Me.LedgerGroupBox.Location = New System.Drawing.Point(10, 3)
        Me.LedgerGroupBox.Name = "GroupLedger"
        Me.LedgerGroupBox.Size = New System.Drawing.Size(959, 573)
        Me.LedgerGroupBox.TabIndex = 31
        Me.LedgerGroupBox.TabStop = False
        Me.LedgerGroupBox.Text = "Existing Record(s)"
        '
        'LedgerButtonPanel
        '
        Me.LedgerButtonPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.LedgerButtonPanel.Controls.Add(Me.DeleteButton)
        Me.LedgerButtonPanel.Controls.Add(Me.CalcButton)
        Me.LedgerButtonPanel.Controls.Add(Me.ReminderButton)
        Me.LedgerButtonPanel.Controls.Add(Me.BalanceLabel)
        Me.LedgerButtonPanel.Location = New System.Drawing.Point(0, 536)
        Me.LedgerButtonPanel.Name = "Panel5"
        Me.LedgerButtonPanel.Size = New System.Drawing.Size(959, 35)
        Me.LedgerButtonPanel.TabIndex = 308
        '
        'BalanceLabel
        '
        Me.BalanceLabel.BackColor = System.Drawing.Color.Gainsboro
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalanceLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BalanceLabel.Location = New System.Drawing.Point(629, 2)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(324, 30)
        Me.BalanceLabel.TabIndex = 3
        Me.BalanceLabel.Text = "-----"
        Me.BalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LedgerGrid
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
        Me.LedgerGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.TypeColumn, Me.AmountColumn, Me.PayModeColumn, Me.RemarksColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LedgerGrid.DefaultCellStyle = DataGridViewCellStyle3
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
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 196
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "TotalAmount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PayMode"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.PayModeColumn.HeaderText = "Pay Mode"
        Me.PayModeColumn.Name = "PayMode"
        Me.PayModeColumn.ReadOnly = True
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 350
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
        'CategoryGrid
        '
        Me.CategoryGrid.AllowUserToAddRows = False
        Me.CategoryGrid.AllowUserToDeleteRows = False
        Me.CategoryGrid.AllowUserToOrderColumns = True
        Me.CategoryGrid.AllowUserToResizeColumns = False
        Me.CategoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.CategoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.CategoryGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CategoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CategoryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.CategoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CategoryGrid.ColumnHeadersVisible = False
        Me.CategoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupNameColumn})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CategoryGrid.DefaultCellStyle = DataGridViewCellStyle10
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
        Me.GroupNameColumn.DataPropertyName = "CapitalAcName"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupNameColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.GroupNameColumn.HeaderText = "AccountName"
        Me.GroupNameColumn.Name = "GroupName"
        Me.GroupNameColumn.ReadOnly = True
        Me.GroupNameColumn.Width = 200
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'AddCapitalButton
        '
        Me.AddCapitalButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddCapitalButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddCapitalButton.FlatAppearance.BorderSize = 0
        Me.AddCapitalButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddCapitalButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddCapitalButton.ForeColor = System.Drawing.Color.White
        Me.AddCapitalButton.Image = ImageResources.IconExit18
        Me.AddCapitalButton.Location = New System.Drawing.Point(786, 12)
        Me.AddCapitalButton.Name = "btnaddcapital"
        Me.AddCapitalButton.Size = New System.Drawing.Size(186, 30)
        Me.AddCapitalButton.TabIndex = 4
        Me.AddCapitalButton.Text = "   Add Capital A/c Entry"
        Me.AddCapitalButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AddCapitalButton.UseVisualStyleBackColor = False
        '
        'CapitalPictureBox
        '
        Me.CapitalPictureBox.Image = ImageResources.IconBankAccountWhite52
        Me.CapitalPictureBox.Location = New System.Drawing.Point(75, 13)
        Me.CapitalPictureBox.Name = "PictureBox1"
        Me.CapitalPictureBox.Size = New System.Drawing.Size(52, 52)
        Me.CapitalPictureBox.TabIndex = 3
        Me.CapitalPictureBox.TabStop = False
        '
        'DeleteButton
        '
        Me.DeleteButton.BackColor = System.Drawing.Color.Gainsboro
        Me.DeleteButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.DeleteButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DeleteButton.ForeColor = System.Drawing.Color.White
        Me.DeleteButton.Image = ImageResources.IconDelete24
        Me.DeleteButton.Location = New System.Drawing.Point(112, 0)
        Me.DeleteButton.Name = "btndelete"
        Me.DeleteButton.Size = New System.Drawing.Size(50, 35)
        Me.DeleteButton.TabIndex = 305
        Me.DeleteButton.TabStop = False
        Me.DeleteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DeleteButton.UseVisualStyleBackColor = False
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
        Me.CalcButton.Location = New System.Drawing.Point(56, 0)
        Me.CalcButton.Name = "btncalc"
        Me.CalcButton.Size = New System.Drawing.Size(50, 35)
        Me.CalcButton.TabIndex = 304
        Me.CalcButton.TabStop = False
        Me.CalcButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalcButton.UseVisualStyleBackColor = False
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
        'CapitalAccountForm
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
        Me.Name = "frmmanagecapitalaccounts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capital Account"
        Me.CellContextMenu.ResumeLayout(False)
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.LinkPanel.ResumeLayout(False)
        Me.LinkPanel.PerformLayout()
        Me.CapitalPanel.ResumeLayout(False)
        Me.CapitalPanel.PerformLayout()
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.LedgerGroupBox.ResumeLayout(False)
        Me.LedgerButtonPanel.ResumeLayout(False)
        CType(Me.LedgerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryPanel.ResumeLayout(False)
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CapitalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CellContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LinkPanel As System.Windows.Forms.Panel
    Friend WithEvents ProfitShareLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DrawingLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AccountNameLabel As System.Windows.Forms.Label
    Friend WithEvents AccountIdLabel As System.Windows.Forms.Label
    Friend WithEvents AddCapitalButton As System.Windows.Forms.Button
    Friend WithEvents CapitalPanel As System.Windows.Forms.Panel
    Friend WithEvents CapitalPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AddCapitalAccountLabel As System.Windows.Forms.Label
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents NoDataLabel As System.Windows.Forms.Label
    Friend WithEvents LedgerGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LedgerButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CalcButton As System.Windows.Forms.Button
    Friend WithEvents ReminderButton As System.Windows.Forms.Button
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LedgerGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CategoryPanel As System.Windows.Forms.Panel
    Friend WithEvents CategoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents CapitalInterestLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DrawingInterestLink As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
