<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchCustomersForm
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchCustomersForm))
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.ClientsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RecordLimitComboBox = New System.Windows.Forms.ComboBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.StatusFilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DisableLink = New System.Windows.Forms.LinkLabel()
        Me.EnableLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.ClientsGrid = New System.Windows.Forms.DataGridView()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ClientIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewDetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.KeywordPlaceholderLabel = New System.Windows.Forms.Label()
        Me.HelpTooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportExcelButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.EnabledCountLabel = New System.Windows.Forms.Label()
        Me.NetBalanceLabel = New System.Windows.Forms.Label()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.DisabledCountLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.MessagePanel.SuspendLayout()
        Me.ClientsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(12, 4)
        Me.MessageLabel.Name = "lblmsg"
        Me.MessageLabel.Size = New System.Drawing.Size(22, 21)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "--"
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'MessagePanel
        '
        Me.MessagePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessagePanel.Controls.Add(Me.MessageLabel)
        Me.MessagePanel.Location = New System.Drawing.Point(-1, -1)
        Me.MessagePanel.Name = "PanelMessage"
        Me.MessagePanel.Size = New System.Drawing.Size(1153, 30)
        Me.MessagePanel.TabIndex = 63
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(11, 25)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(935, 33)
        Me.KeywordTextBox.TabIndex = 135
        Me.HelpTooltip.SetToolTip(Me.KeywordTextBox, "Search in Customer ID, Name, Address and Mobile Number")
        '
        'ClientsGroupBox
        '
        Me.ClientsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClientsGroupBox.Controls.Add(Me.RecordLimitComboBox)
        Me.ClientsGroupBox.Controls.Add(Me.LoadingImage)
        Me.ClientsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ClientsGroupBox.Controls.Add(Me.StatusFilterComboBox)
        Me.ClientsGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.ClientsGroupBox.Controls.Add(Me.SelectAllLink)
        Me.ClientsGroupBox.Controls.Add(Me.DisableLink)
        Me.ClientsGroupBox.Controls.Add(Me.EnableLink)
        Me.ClientsGroupBox.Controls.Add(Me.DeleteLink)
        Me.ClientsGroupBox.Controls.Add(Me.ClientsGrid)
        Me.ClientsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClientsGroupBox.Location = New System.Drawing.Point(11, 82)
        Me.ClientsGroupBox.Name = "GroupBox2"
        Me.ClientsGroupBox.Size = New System.Drawing.Size(1129, 565)
        Me.ClientsGroupBox.TabIndex = 60
        Me.ClientsGroupBox.TabStop = False
        Me.ClientsGroupBox.Text = "Client(s)"
        '
        'RecordLimitComboBox
        '
        Me.RecordLimitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecordLimitComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RecordLimitComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.RecordLimitComboBox.FormattingEnabled = True
        Me.RecordLimitComboBox.Items.AddRange(New Object() {"100 records", "200 records", "500 records", "1000 records", "All records"})
        Me.RecordLimitComboBox.Location = New System.Drawing.Point(899, 15)
        Me.RecordLimitComboBox.Name = "cmbrecordfilter"
        Me.RecordLimitComboBox.Size = New System.Drawing.Size(109, 21)
        Me.RecordLimitComboBox.TabIndex = 164
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 257)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 163
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 227)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 162
        Me.NoRecordsImage.TabStop = False
        '
        'StatusFilterComboBox
        '
        Me.StatusFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusFilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusFilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.StatusFilterComboBox.FormattingEnabled = True
        Me.StatusFilterComboBox.Items.AddRange(New Object() {"All", "Active", "Not Active", "Positive Balance", "Negative Balance"})
        Me.StatusFilterComboBox.Location = New System.Drawing.Point(1014, 15)
        Me.StatusFilterComboBox.Name = "cmbfilter"
        Me.StatusFilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.StatusFilterComboBox.TabIndex = 161
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 160
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(36, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 159
        Me.SelectAllLink.TabStop = True
        Me.SelectAllLink.Text = "Select All"
        '
        'DisableLink
        '
        Me.DisableLink.AutoSize = True
        Me.DisableLink.LinkColor = System.Drawing.Color.OrangeRed
        Me.DisableLink.Location = New System.Drawing.Point(191, 21)
        Me.DisableLink.Name = "LinkDisable"
        Me.DisableLink.Size = New System.Drawing.Size(45, 15)
        Me.DisableLink.TabIndex = 158
        Me.DisableLink.TabStop = True
        Me.DisableLink.Text = "Disable"
        Me.HelpTooltip.SetToolTip(Me.DisableLink, "Disable selected client(s)")
        '
        'EnableLink
        '
        Me.EnableLink.AutoSize = True
        Me.EnableLink.LinkColor = System.Drawing.Color.Green
        Me.EnableLink.Location = New System.Drawing.Point(143, 21)
        Me.EnableLink.Name = "LinkEnable"
        Me.EnableLink.Size = New System.Drawing.Size(42, 15)
        Me.EnableLink.TabIndex = 157
        Me.EnableLink.TabStop = True
        Me.EnableLink.Text = "Enable"
        Me.HelpTooltip.SetToolTip(Me.EnableLink, "Enable selected client(s)")
        '
        'DeleteLink
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(97, 21)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 156
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.HelpTooltip.SetToolTip(Me.DeleteLink, "Delete selected client(s)")
        '
        'ClientsGrid
        '
        Me.ClientsGrid.AllowUserToAddRows = False
        Me.ClientsGrid.AllowUserToDeleteRows = False
        Me.ClientsGrid.AllowUserToResizeColumns = False
        Me.ClientsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.ClientsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ClientsGrid.CausesValidation = False
        Me.ClientsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ClientsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClientsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ClientsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ClientsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.ClientIdColumn, Me.NameColumn, Me.AddressColumn, Me.ContactColumn, Me.StateColumn, Me.GstinColumn, Me.BalanceColumn, Me.StatusColumn})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ClientsGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.ClientsGrid.EnableHeadersVisualStyles = False
        Me.ClientsGrid.Location = New System.Drawing.Point(6, 41)
        Me.ClientsGrid.Name = "DataGridView1"
        Me.ClientsGrid.RowHeadersVisible = False
        Me.ClientsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ClientsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ClientsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ClientsGrid.ShowCellErrors = False
        Me.ClientsGrid.ShowCellToolTips = False
        Me.ClientsGrid.ShowEditingIcon = False
        Me.ClientsGrid.ShowRowErrors = False
        Me.ClientsGrid.Size = New System.Drawing.Size(1117, 518)
        Me.ClientsGrid.TabIndex = 2
        Me.ClientsGrid.TabStop = False
        '
        'SelectColumn
        '
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "SelectAll"
        Me.SelectColumn.Width = 40
        '
        'ClientIdColumn
        '
        Me.ClientIdColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientIdColumn.DataPropertyName = "ClientId"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ClientIdColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ClientIdColumn.HeaderText = "Customer ID"
        Me.ClientIdColumn.Name = "Session"
        Me.ClientIdColumn.ReadOnly = True
        '
        'NameColumn
        '
        Me.NameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NameColumn.DataPropertyName = "FullName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.NameColumn.HeaderText = "Customer Name"
        Me.NameColumn.Name = "ContactNumber"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.Width = 225
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.Format = "dd-MMM-yyyy"
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "FollowupDate"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 210
        '
        'ContactColumn
        '
        Me.ContactColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ContactColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.ContactColumn.HeaderText = "Contact No."
        Me.ContactColumn.Name = "Status"
        Me.ContactColumn.ReadOnly = True
        Me.ContactColumn.Width = 113
        '
        'StateColumn
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "State"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StateColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.StateColumn.HeaderText = "State"
        Me.StateColumn.Name = "Remarks"
        Me.StateColumn.ReadOnly = True
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "GSTIN"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GstinColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "Subscriptions"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 110
        '
        'BalanceColumn
        '
        Me.BalanceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BalanceColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "c"
        Me.BalanceColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.BalanceColumn.HeaderText = "A/c Balance"
        Me.BalanceColumn.Name = "Balance"
        Me.BalanceColumn.ReadOnly = True
        Me.BalanceColumn.Width = 118
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "ClientStatus"
        Me.StatusColumn.ReadOnly = True
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewDetailsMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(138, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'ViewDetailsMenuItem
        '
        Me.ViewDetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.ViewDetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ViewDetailsMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.ViewDetailsMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ViewDetailsMenuItem.Text = "View Details"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-25, 0)
        Me.TopAccentPanel.Name = "Panel5"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.TopAccentPanel.TabIndex = 258
        '
        'KeywordPlaceholderLabel
        '
        Me.KeywordPlaceholderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordPlaceholderLabel.AutoSize = True
        Me.KeywordPlaceholderLabel.BackColor = System.Drawing.Color.White
        Me.KeywordPlaceholderLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.KeywordPlaceholderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.KeywordPlaceholderLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.KeywordPlaceholderLabel.Location = New System.Drawing.Point(20, 33)
        Me.KeywordPlaceholderLabel.Name = "lblmask"
        Me.KeywordPlaceholderLabel.Size = New System.Drawing.Size(133, 17)
        Me.KeywordPlaceholderLabel.TabIndex = 260
        Me.KeywordPlaceholderLabel.Text = "Search keyword . . ."
        '
        'ExportExcelButton
        '
        Me.ExportExcelButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExportExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportExcelButton.FlatAppearance.BorderSize = 0
        Me.ExportExcelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExportExcelButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportExcelButton.ForeColor = System.Drawing.Color.DimGray
        Me.ExportExcelButton.Image = ImageResources.IconBlueExcel22
        Me.ExportExcelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExportExcelButton.Location = New System.Drawing.Point(1015, 649)
        Me.ExportExcelButton.Name = "btnexcel"
        Me.ExportExcelButton.Size = New System.Drawing.Size(125, 25)
        Me.ExportExcelButton.TabIndex = 271
        Me.ExportExcelButton.TabStop = False
        Me.ExportExcelButton.Text = "Export 2 Excel"
        Me.ExportExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpTooltip.SetToolTip(Me.ExportExcelButton, "Export data showing in Excel format")
        Me.ExportExcelButton.UseVisualStyleBackColor = False
        '
        'AddButton
        '
        Me.AddButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddButton.ForeColor = System.Drawing.Color.White
        Me.AddButton.Image = ImageResources.IconAddPlus24
        Me.AddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddButton.Location = New System.Drawing.Point(982, 0)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(168, 30)
        Me.AddButton.TabIndex = 7
        Me.AddButton.Text = "Add New Customer"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpTooltip.SetToolTip(Me.AddButton, "Add new client")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-25, 676)
        Me.BottomAccentPanel.Name = "Panel1"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 265
        '
        'EnabledCountLabel
        '
        Me.EnabledCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EnabledCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.EnabledCountLabel.Location = New System.Drawing.Point(424, 653)
        Me.EnabledCountLabel.Name = "lblenabled"
        Me.EnabledCountLabel.Size = New System.Drawing.Size(117, 19)
        Me.EnabledCountLabel.TabIndex = 270
        Me.EnabledCountLabel.Text = "Enabled : 0"
        Me.EnabledCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NetBalanceLabel
        '
        Me.NetBalanceLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.NetBalanceLabel.ForeColor = System.Drawing.Color.DimGray
        Me.NetBalanceLabel.Location = New System.Drawing.Point(7, 653)
        Me.NetBalanceLabel.Name = "lblbalance"
        Me.NetBalanceLabel.Size = New System.Drawing.Size(288, 19)
        Me.NetBalanceLabel.TabIndex = 269
        Me.NetBalanceLabel.Text = "Net A/c Balance : 0.00"
        Me.NetBalanceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CountLabel
        '
        Me.CountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CountLabel.Location = New System.Drawing.Point(301, 653)
        Me.CountLabel.Name = "lblcount"
        Me.CountLabel.Size = New System.Drawing.Size(117, 19)
        Me.CountLabel.TabIndex = 268
        Me.CountLabel.Text = "Count : 0"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DisabledCountLabel
        '
        Me.DisabledCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DisabledCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DisabledCountLabel.Location = New System.Drawing.Point(547, 653)
        Me.DisabledCountLabel.Name = "lbldisabled"
        Me.DisabledCountLabel.Size = New System.Drawing.Size(117, 19)
        Me.DisabledCountLabel.TabIndex = 272
        Me.DisabledCountLabel.Text = "Disabled : 0"
        Me.DisabledCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(910, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 259
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'SearchCustomersForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.DisabledCountLabel)
        Me.Controls.Add(Me.ExportExcelButton)
        Me.Controls.Add(Me.EnabledCountLabel)
        Me.Controls.Add(Me.NetBalanceLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.KeywordPlaceholderLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.ClientsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchmembers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Customers"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.ClientsGroupBox.ResumeLayout(False)
        Me.ClientsGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents ClientsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ClientsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents KeywordPlaceholderLabel As System.Windows.Forms.Label
    Friend WithEvents HelpTooltip As System.Windows.Forms.ToolTip
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents EnabledCountLabel As System.Windows.Forms.Label
    Friend WithEvents NetBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents ExportExcelButton As System.Windows.Forms.Button
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DisableLink As System.Windows.Forms.LinkLabel
    Friend WithEvents EnableLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusFilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DisabledCountLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecordLimitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SelectColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ClientIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
