<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OtherIncomeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OtherIncomeForm))
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.CategoryGrid = New System.Windows.Forms.DataGridView()
        Me.GroupNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.LedgerGroup = New System.Windows.Forms.GroupBox()
        Me.LedgerSummaryPanel = New System.Windows.Forms.Panel()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.RegisterGrid = New System.Windows.Forms.DataGridView()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RefNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PartyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.AddIncomeButton = New System.Windows.Forms.Button()
        Me.AccountNameLabel = New System.Windows.Forms.Label()
        Me.AccountIdLabel = New System.Windows.Forms.Label()
        Me.SidebarPanel = New System.Windows.Forms.Panel()
        Me.SidebarPicture = New System.Windows.Forms.PictureBox()
        Me.AddIncomeAccountLabel = New System.Windows.Forms.Label()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.NoDataLabel = New System.Windows.Forms.Label()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryPanel.SuspendLayout()
        Me.LedgerGroup.SuspendLayout()
        Me.LedgerSummaryPanel.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RegisterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.LayoutPanel.SuspendLayout()
        Me.HeaderPanel.SuspendLayout()
        Me.SidebarPanel.SuspendLayout()
        CType(Me.SidebarPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'CategoryGrid
        '
        Me.CategoryGrid.AllowUserToAddRows = False
        Me.CategoryGrid.AllowUserToDeleteRows = False
        Me.CategoryGrid.AllowUserToOrderColumns = True
        Me.CategoryGrid.AllowUserToResizeColumns = False
        Me.CategoryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.CategoryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.CategoryGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CategoryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CategoryGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.CategoryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CategoryGrid.ColumnHeadersVisible = False
        Me.CategoryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupNameColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CategoryGrid.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.GroupNameColumn.DataPropertyName = "IncomeAcName"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupNameColumn.DefaultCellStyle = DataGridViewCellStyle2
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
        'LedgerGroup
        '
        Me.LedgerGroup.Controls.Add(Me.LedgerSummaryPanel)
        Me.LedgerGroup.Controls.Add(Me.LoadingImage)
        Me.LedgerGroup.Controls.Add(Me.NoRecordsImage)
        Me.LedgerGroup.Controls.Add(Me.RegisterGrid)
        Me.LedgerGroup.Location = New System.Drawing.Point(10, 3)
        Me.LedgerGroup.Name = "GroupLedger"
        Me.LedgerGroup.Size = New System.Drawing.Size(959, 573)
        Me.LedgerGroup.TabIndex = 31
        Me.LedgerGroup.TabStop = False
        Me.LedgerGroup.Text = "Existing Record(s)"
        '
        'LedgerSummaryPanel
        '
        Me.LedgerSummaryPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.LedgerSummaryPanel.Controls.Add(Me.DeleteButton)
        Me.LedgerSummaryPanel.Controls.Add(Me.CalcButton)
        Me.LedgerSummaryPanel.Controls.Add(Me.ReminderButton)
        Me.LedgerSummaryPanel.Controls.Add(Me.BalanceLabel)
        Me.LedgerSummaryPanel.Location = New System.Drawing.Point(0, 536)
        Me.LedgerSummaryPanel.Name = "Panel5"
        Me.LedgerSummaryPanel.Size = New System.Drawing.Size(959, 35)
        Me.LedgerSummaryPanel.TabIndex = 308
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(454, 222)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 156
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(391, 192)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 155
        Me.NoRecordsImage.TabStop = False
        '
        'RegisterGrid
        '
        Me.RegisterGrid.AllowUserToAddRows = False
        Me.RegisterGrid.AllowUserToDeleteRows = False
        Me.RegisterGrid.AllowUserToResizeColumns = False
        Me.RegisterGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RegisterGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.RegisterGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RegisterGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RegisterGrid.CausesValidation = False
        Me.RegisterGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RegisterGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.RegisterGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RegisterGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.RefNoColumn, Me.PartyColumn, Me.ContactNoColumn, Me.PayModeColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RegisterGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.RegisterGrid.EnableHeadersVisualStyles = False
        Me.RegisterGrid.Location = New System.Drawing.Point(6, 19)
        Me.RegisterGrid.Name = "DataGridView1"
        Me.RegisterGrid.ReadOnly = True
        Me.RegisterGrid.RowHeadersVisible = False
        Me.RegisterGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RegisterGrid.ShowCellErrors = False
        Me.RegisterGrid.ShowCellToolTips = False
        Me.RegisterGrid.ShowEditingIcon = False
        Me.RegisterGrid.ShowRowErrors = False
        Me.RegisterGrid.Size = New System.Drawing.Size(947, 511)
        Me.RegisterGrid.TabIndex = 100
        Me.RegisterGrid.TabStop = False
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle7.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "DataGridViewTextBoxColumn7"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RefNoColumn
        '
        Me.RefNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RefNoColumn.DataPropertyName = "RefNo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RefNoColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.RefNoColumn.HeaderText = "Ref. No."
        Me.RefNoColumn.Name = "RefNo"
        Me.RefNoColumn.ReadOnly = True
        '
        'PartyColumn
        '
        Me.PartyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PartyColumn.DataPropertyName = "CustomerName"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PartyColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.PartyColumn.HeaderText = "Name"
        Me.PartyColumn.Name = "Party"
        Me.PartyColumn.ReadOnly = True
        Me.PartyColumn.Width = 200
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "ContactNo"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.ContactNoColumn.HeaderText = "Contact No."
        Me.ContactNoColumn.Name = "ContactNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'PayModeColumn
        '
        Me.PayModeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PayModeColumn.DataPropertyName = "PayMode"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PayModeColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.PayModeColumn.HeaderText = "Pay Mode"
        Me.PayModeColumn.Name = "PayMode"
        Me.PayModeColumn.ReadOnly = True
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 130
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 300
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(153, 70)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.EditMenuItem.Text = "Edit"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'LayoutPanel
        '
        Me.LayoutPanel.ColumnCount = 2
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.LayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Controls.Add(Me.HeaderPanel, 1, 0)
        Me.LayoutPanel.Controls.Add(Me.SidebarPanel, 0, 0)
        Me.LayoutPanel.Controls.Add(Me.ContentPanel, 1, 1)
        Me.LayoutPanel.Controls.Add(Me.CategoryPanel, 0, 1)
        Me.LayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.LayoutPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LayoutPanel.Name = "TableLayoutPanel1"
        Me.LayoutPanel.RowCount = 2
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.LayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayoutPanel.Size = New System.Drawing.Size(1184, 691)
        Me.LayoutPanel.TabIndex = 3
        '
        'HeaderPanel
        '
        Me.HeaderPanel.Controls.Add(Me.AddIncomeButton)
        Me.HeaderPanel.Controls.Add(Me.AccountNameLabel)
        Me.HeaderPanel.Controls.Add(Me.AccountIdLabel)
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderPanel.Location = New System.Drawing.Point(200, 0)
        Me.HeaderPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(984, 100)
        Me.HeaderPanel.TabIndex = 0
        '
        'AddIncomeButton
        '
        Me.AddIncomeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddIncomeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddIncomeButton.FlatAppearance.BorderSize = 0
        Me.AddIncomeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddIncomeButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddIncomeButton.ForeColor = System.Drawing.Color.White
        Me.AddIncomeButton.Image = ImageResources.IconExit18
        Me.AddIncomeButton.Location = New System.Drawing.Point(846, 10)
        Me.AddIncomeButton.Name = "btnaddincome"
        Me.AddIncomeButton.Size = New System.Drawing.Size(126, 30)
        Me.AddIncomeButton.TabIndex = 244
        Me.AddIncomeButton.Text = "   Add Income"
        Me.AddIncomeButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AddIncomeButton.UseVisualStyleBackColor = False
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
        'SidebarPanel
        '
        Me.SidebarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.SidebarPanel.Controls.Add(Me.SidebarPicture)
        Me.SidebarPanel.Controls.Add(Me.AddIncomeAccountLabel)
        Me.SidebarPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SidebarPanel.Location = New System.Drawing.Point(0, 0)
        Me.SidebarPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SidebarPanel.Name = "Panel2"
        Me.SidebarPanel.Size = New System.Drawing.Size(200, 100)
        Me.SidebarPanel.TabIndex = 1
        '
        'SidebarPicture
        '
        Me.SidebarPicture.Image = ImageResources.IconMerchantAccountWhite52
        Me.SidebarPicture.Location = New System.Drawing.Point(75, 13)
        Me.SidebarPicture.Name = "PictureBox1"
        Me.SidebarPicture.Size = New System.Drawing.Size(52, 52)
        Me.SidebarPicture.TabIndex = 3
        Me.SidebarPicture.TabStop = False
        '
        'AddIncomeAccountLabel
        '
        Me.AddIncomeAccountLabel.AutoSize = True
        Me.AddIncomeAccountLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddIncomeAccountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddIncomeAccountLabel.ForeColor = System.Drawing.Color.White
        Me.AddIncomeAccountLabel.Location = New System.Drawing.Point(34, 74)
        Me.AddIncomeAccountLabel.Name = "lbladdincomeac"
        Me.AddIncomeAccountLabel.Size = New System.Drawing.Size(128, 17)
        Me.AddIncomeAccountLabel.TabIndex = 2
        Me.AddIncomeAccountLabel.Text = "Add Income Account"
        '
        'ContentPanel
        '
        Me.ContentPanel.Controls.Add(Me.NoDataLabel)
        Me.ContentPanel.Controls.Add(Me.LedgerGroup)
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
        Me.NoDataLabel.Size = New System.Drawing.Size(541, 28)
        Me.NoDataLabel.TabIndex = 32
        Me.NoDataLabel.Text = "You need to add income account first to activate this module"
        Me.NoDataLabel.Visible = False
        '
        'OtherIncomeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 691)
        Me.Controls.Add(Me.LayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmanageotherincome"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Other Income"
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryPanel.ResumeLayout(False)
        Me.LedgerGroup.ResumeLayout(False)
        Me.LedgerSummaryPanel.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RegisterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.LayoutPanel.ResumeLayout(False)
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.SidebarPanel.ResumeLayout(False)
        Me.SidebarPanel.PerformLayout()
        CType(Me.SidebarPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContentPanel.ResumeLayout(False)
        Me.ContentPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents CategoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CategoryPanel As System.Windows.Forms.Panel
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CalcButton As System.Windows.Forms.Button
    Friend WithEvents ReminderButton As System.Windows.Forms.Button
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents LedgerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LedgerSummaryPanel As System.Windows.Forms.Panel
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents RegisterGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents AccountNameLabel As System.Windows.Forms.Label
    Friend WithEvents AccountIdLabel As System.Windows.Forms.Label
    Friend WithEvents SidebarPanel As System.Windows.Forms.Panel
    Friend WithEvents SidebarPicture As System.Windows.Forms.PictureBox
    Friend WithEvents AddIncomeAccountLabel As System.Windows.Forms.Label
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents NoDataLabel As System.Windows.Forms.Label
    Friend WithEvents AddIncomeButton As System.Windows.Forms.Button
    Friend WithEvents GroupNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RefNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PartyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
