<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AssetAccountForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssetAccountForm))
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.AccountPanel = New System.Windows.Forms.Panel()
        Me.SellLink = New System.Windows.Forms.LinkLabel()
        Me.DepreciateLink = New System.Windows.Forms.LinkLabel()
        Me.AppreciateLink = New System.Windows.Forms.LinkLabel()
        Me.AccountNameLabel = New System.Windows.Forms.Label()
        Me.AccountIdLabel = New System.Windows.Forms.Label()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.AccountPicture = New System.Windows.Forms.PictureBox()
        Me.AddAccountLink = New System.Windows.Forms.Label()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.NoDataLabel = New System.Windows.Forms.Label()
        Me.LedgerGroup = New System.Windows.Forms.GroupBox()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.ReminderButton = New System.Windows.Forms.Button()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.RegisterGrid = New System.Windows.Forms.DataGridView()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.CategoryGrid = New System.Windows.Forms.DataGridView()
        Me.GroupNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RefNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PartyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayModeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenu.SuspendLayout()
        Me.MainTableLayout.SuspendLayout()
        Me.AccountPanel.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        CType(Me.AccountPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RightPanel.SuspendLayout()
        Me.LedgerGroup.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RegisterGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CategoryPanel.SuspendLayout()
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(108, 48)
        Me.ContextMenu.Text = "Manage Subscription"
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
        'MainTableLayout
        '
        Me.MainTableLayout.ColumnCount = 2
        Me.MainTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.MainTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTableLayout.Controls.Add(Me.AccountPanel, 1, 0)
        Me.MainTableLayout.Controls.Add(Me.SidePanel, 0, 0)
        Me.MainTableLayout.Controls.Add(Me.RightPanel, 1, 1)
        Me.MainTableLayout.Controls.Add(Me.CategoryPanel, 0, 1)
        Me.MainTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTableLayout.Location = New System.Drawing.Point(0, 0)
        Me.MainTableLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.MainTableLayout.Name = "TableLayoutPanel1"
        Me.MainTableLayout.RowCount = 2
        Me.MainTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.MainTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainTableLayout.Size = New System.Drawing.Size(1184, 691)
        Me.MainTableLayout.TabIndex = 2
        '
        'AccountPanel
        '
        Me.AccountPanel.Controls.Add(Me.SellLink)
        Me.AccountPanel.Controls.Add(Me.DepreciateLink)
        Me.AccountPanel.Controls.Add(Me.AppreciateLink)
        Me.AccountPanel.Controls.Add(Me.AccountNameLabel)
        Me.AccountPanel.Controls.Add(Me.AccountIdLabel)
        Me.AccountPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccountPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountPanel.Location = New System.Drawing.Point(200, 0)
        Me.AccountPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.AccountPanel.Name = "Panel1"
        Me.AccountPanel.Size = New System.Drawing.Size(984, 100)
        Me.AccountPanel.TabIndex = 0
        '
        'SellLink
        '
        Me.SellLink.AutoSize = True
        Me.SellLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SellLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SellLink.Location = New System.Drawing.Point(906, 71)
        Me.SellLink.Name = "btnsell"
        Me.SellLink.Size = New System.Drawing.Size(66, 19)
        Me.SellLink.TabIndex = 243
        Me.SellLink.TabStop = True
        Me.SellLink.Text = "Sell Asset"
        '
        'DepreciateLink
        '
        Me.DepreciateLink.AutoSize = True
        Me.DepreciateLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DepreciateLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DepreciateLink.Location = New System.Drawing.Point(861, 42)
        Me.DepreciateLink.Name = "btndep"
        Me.DepreciateLink.Size = New System.Drawing.Size(111, 19)
        Me.DepreciateLink.TabIndex = 242
        Me.DepreciateLink.TabStop = True
        Me.DepreciateLink.Text = "Depreciate Value"
        '
        'AppreciateLink
        '
        Me.AppreciateLink.AutoSize = True
        Me.AppreciateLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AppreciateLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AppreciateLink.Location = New System.Drawing.Point(861, 13)
        Me.AppreciateLink.Name = "btnapp"
        Me.AppreciateLink.Size = New System.Drawing.Size(111, 19)
        Me.AppreciateLink.TabIndex = 241
        Me.AppreciateLink.TabStop = True
        Me.AppreciateLink.Text = "Appreciate Value"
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
        'SidePanel
        '
        Me.SidePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.SidePanel.Controls.Add(Me.AccountPicture)
        Me.SidePanel.Controls.Add(Me.AddAccountLink)
        Me.SidePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SidePanel.Location = New System.Drawing.Point(0, 0)
        Me.SidePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SidePanel.Name = "Panel2"
        Me.SidePanel.Size = New System.Drawing.Size(200, 100)
        Me.SidePanel.TabIndex = 1
        '
        'AccountPicture
        '
        Me.AccountPicture.Image = ImageResources.IconMerchantAccountWhite52
        Me.AccountPicture.Location = New System.Drawing.Point(75, 13)
        Me.AccountPicture.Name = "PictureBox1"
        Me.AccountPicture.Size = New System.Drawing.Size(52, 52)
        Me.AccountPicture.TabIndex = 3
        Me.AccountPicture.TabStop = False
        '
        'AddAccountLink
        '
        Me.AddAccountLink.AutoSize = True
        Me.AddAccountLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddAccountLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddAccountLink.ForeColor = System.Drawing.Color.White
        Me.AddAccountLink.Location = New System.Drawing.Point(45, 74)
        Me.AddAccountLink.Name = "lbladdassetac"
        Me.AddAccountLink.Size = New System.Drawing.Size(117, 17)
        Me.AddAccountLink.TabIndex = 2
        Me.AddAccountLink.Text = "Add Asset Account"
        '
        'RightPanel
        '
        Me.RightPanel.Controls.Add(Me.NoDataLabel)
        Me.RightPanel.Controls.Add(Me.LedgerGroup)
        Me.RightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightPanel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RightPanel.Location = New System.Drawing.Point(203, 103)
        Me.RightPanel.Name = "Panel3"
        Me.RightPanel.Size = New System.Drawing.Size(978, 585)
        Me.RightPanel.TabIndex = 2
        '
        'NoDataLabel
        '
        Me.NoDataLabel.AutoSize = True
        Me.NoDataLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.NoDataLabel.ForeColor = System.Drawing.Color.Gray
        Me.NoDataLabel.Location = New System.Drawing.Point(227, 179)
        Me.NoDataLabel.Name = "lblnodata"
        Me.NoDataLabel.Size = New System.Drawing.Size(520, 28)
        Me.NoDataLabel.TabIndex = 32
        Me.NoDataLabel.Text = "You need to add asset account first to activate this module"
        Me.NoDataLabel.Visible = False
        '
        'LedgerGroup
        '
        Me.LedgerGroup.Controls.Add(Me.ButtonPanel)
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
        'ButtonPanel
        '
        Me.ButtonPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonPanel.Controls.Add(Me.DeleteButton)
        Me.ButtonPanel.Controls.Add(Me.CalcButton)
        Me.ButtonPanel.Controls.Add(Me.ReminderButton)
        Me.ButtonPanel.Controls.Add(Me.BalanceLabel)
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 536)
        Me.ButtonPanel.Name = "Panel5"
        Me.ButtonPanel.Size = New System.Drawing.Size(959, 35)
        Me.ButtonPanel.TabIndex = 308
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
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RegisterGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RegisterGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RegisterGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RegisterGrid.CausesValidation = False
        Me.RegisterGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RegisterGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RegisterGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RegisterGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DateColumn, Me.TypeColumn, Me.RefNoColumn, Me.PartyColumn, Me.PayModeColumn, Me.AmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RegisterGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.RegisterGrid.EnableHeadersVisualStyles = False
        Me.RegisterGrid.Location = New System.Drawing.Point(6, 19)
        Me.RegisterGrid.Name = "DataGridView1"
        Me.RegisterGrid.ReadOnly = True
        Me.RegisterGrid.RowHeadersVisible = False
        Me.RegisterGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RegisterGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RegisterGrid.ShowCellErrors = False
        Me.RegisterGrid.ShowCellToolTips = False
        Me.RegisterGrid.ShowEditingIcon = False
        Me.RegisterGrid.ShowRowErrors = False
        Me.RegisterGrid.Size = New System.Drawing.Size(947, 511)
        Me.RegisterGrid.TabIndex = 100
        Me.RegisterGrid.TabStop = False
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
        Me.CategoryGrid.Size = New System.Drawing.Size(200, 591)
        Me.CategoryGrid.TabIndex = 1
        Me.CategoryGrid.TabStop = False
        '
        'GroupNameColumn
        '
        Me.GroupNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GroupNameColumn.DataPropertyName = "AssetName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupNameColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.GroupNameColumn.HeaderText = "AccountName"
        Me.GroupNameColumn.Name = "GroupName"
        Me.GroupNameColumn.ReadOnly = True
        Me.GroupNameColumn.Width = 200
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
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
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "TranType"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 150
        '
        'RefNoColumn
        '
        Me.RefNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RefNoColumn.DataPropertyName = "RefNo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RefNoColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.RefNoColumn.HeaderText = "Ref. No."
        Me.RefNoColumn.Name = "RefNo"
        Me.RefNoColumn.ReadOnly = True
        '
        'PartyColumn
        '
        Me.PartyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PartyColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PartyColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.PartyColumn.HeaderText = "Name"
        Me.PartyColumn.Name = "Party"
        Me.PartyColumn.ReadOnly = True
        Me.PartyColumn.Width = 346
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
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'AssetAccountForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1184, 691)
        Me.Controls.Add(Me.MainTableLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmanageassetaccounts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asset Account"
        Me.ContextMenu.ResumeLayout(False)
        Me.MainTableLayout.ResumeLayout(False)
        Me.AccountPanel.ResumeLayout(False)
        Me.AccountPanel.PerformLayout()
        Me.SidePanel.ResumeLayout(False)
        Me.SidePanel.PerformLayout()
        CType(Me.AccountPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RightPanel.ResumeLayout(False)
        Me.RightPanel.PerformLayout()
        Me.LedgerGroup.ResumeLayout(False)
        Me.ButtonPanel.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RegisterGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CategoryPanel.ResumeLayout(False)
        CType(Me.CategoryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents AccountPanel As System.Windows.Forms.Panel
    Friend WithEvents DepreciateLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AppreciateLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AccountNameLabel As System.Windows.Forms.Label
    Friend WithEvents AccountIdLabel As System.Windows.Forms.Label
    Friend WithEvents SidePanel As System.Windows.Forms.Panel
    Friend WithEvents AccountPicture As System.Windows.Forms.PictureBox
    Friend WithEvents AddAccountLink As System.Windows.Forms.Label
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents NoDataLabel As System.Windows.Forms.Label
    Friend WithEvents LedgerGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CalcButton As System.Windows.Forms.Button
    Friend WithEvents ReminderButton As System.Windows.Forms.Button
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents RegisterGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CategoryPanel As System.Windows.Forms.Panel
    Friend WithEvents CategoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SellLink As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RefNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PartyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayModeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
