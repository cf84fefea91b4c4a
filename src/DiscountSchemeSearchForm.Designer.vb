<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiscountSchemeSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiscountSchemeSearchForm))
        Me.ExpiredLabel = New System.Windows.Forms.Label()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.AccentPanel = New System.Windows.Forms.Panel()
        Me.MaskLabel = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.SelectLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.ExcelButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ActiveLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectCheckBox = New System.Windows.Forms.CheckBox()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StartDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EndDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SchemeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.MessagePanel.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExpiredLabel
        '
        Me.ExpiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExpiredLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ExpiredLabel.Location = New System.Drawing.Point(350, 655)
        Me.ExpiredLabel.Name = "lblexpired"
        Me.ExpiredLabel.Size = New System.Drawing.Size(165, 19)
        Me.ExpiredLabel.TabIndex = 295
        Me.ExpiredLabel.Text = "Expired : 0"
        Me.ExpiredLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MessagePanel
        '
        Me.MessagePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessagePanel.Controls.Add(Me.MessageLabel)
        Me.MessagePanel.Location = New System.Drawing.Point(-1, -1)
        Me.MessagePanel.Name = "PanelMessage"
        Me.MessagePanel.Size = New System.Drawing.Size(1151, 30)
        Me.MessagePanel.TabIndex = 287
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(12, 3)
        Me.MessageLabel.Name = "lblmsg"
        Me.MessageLabel.Size = New System.Drawing.Size(22, 21)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "--"
        '
        'AccentPanel
        '
        Me.AccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AccentPanel.Location = New System.Drawing.Point(-17, 0)
        Me.AccentPanel.Name = "Panel2"
        Me.AccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.AccentPanel.TabIndex = 288
        '
        'MaskLabel
        '
        Me.MaskLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskLabel.AutoSize = True
        Me.MaskLabel.BackColor = System.Drawing.Color.White
        Me.MaskLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MaskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.MaskLabel.Location = New System.Drawing.Point(26, 33)
        Me.MaskLabel.Name = "lblmask"
        Me.MaskLabel.Size = New System.Drawing.Size(133, 17)
        Me.MaskLabel.TabIndex = 291
        Me.MaskLabel.Text = "Search keyword . . ."
        Me.ToolTip.SetToolTip(Me.MaskLabel, "Enter either full or partial Supplier Name or Address or Order No or Item Name t" &
        "o search")
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(17, 25)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(886, 33)
        Me.KeywordTextBox.TabIndex = 285
        Me.ToolTip.SetToolTip(Me.KeywordTextBox, "Search in Scheme Type, Scheme Name and Remarks")
        '
        'SelectLink
        '
        Me.SelectLink.AutoSize = True
        Me.SelectLink.Location = New System.Drawing.Point(36, 21)
        Me.SelectLink.Name = "LinkSelect"
        Me.SelectLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectLink.TabIndex = 176
        Me.SelectLink.TabStop = True
        Me.SelectLink.Text = "Select All"
        Me.ToolTip.SetToolTip(Me.SelectLink, "Select all visible record(s)")
        '
        'DeleteLink
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(97, 21)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 175
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.ToolTip.SetToolTip(Me.DeleteLink, "Delete selected purchase order(s)")
        '
        'ExcelButton
        '
        Me.ExcelButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExcelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelButton.FlatAppearance.BorderSize = 0
        Me.ExcelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExcelButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExcelButton.ForeColor = System.Drawing.Color.DimGray
        Me.ExcelButton.Image = ImageResources.IconBlueExcel22
        Me.ExcelButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExcelButton.Location = New System.Drawing.Point(1015, 649)
        Me.ExcelButton.Name = "btnexcel"
        Me.ExcelButton.Size = New System.Drawing.Size(125, 25)
        Me.ExcelButton.TabIndex = 297
        Me.ExcelButton.TabStop = False
        Me.ExcelButton.Text = "Export 2 Excel"
        Me.ExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.ExcelButton, "Export data showing in Excel format")
        Me.ExcelButton.UseVisualStyleBackColor = False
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
        Me.AddButton.Location = New System.Drawing.Point(937, 0)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(213, 30)
        Me.AddButton.TabIndex = 284
        Me.AddButton.Text = "Add New Discount Scheme"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip.SetToolTip(Me.AddButton, "Add new discount scheme")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'ActiveLabel
        '
        Me.ActiveLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActiveLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ActiveLabel.Location = New System.Drawing.Point(179, 655)
        Me.ActiveLabel.Name = "lblactive"
        Me.ActiveLabel.Size = New System.Drawing.Size(165, 19)
        Me.ActiveLabel.TabIndex = 294
        Me.ActiveLabel.Text = "Active : 0"
        Me.ActiveLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalLabel
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel.Location = New System.Drawing.Point(8, 655)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(165, 19)
        Me.TotalLabel.TabIndex = 293
        Me.TotalLabel.Text = "Total : 0"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Location = New System.Drawing.Point(-18, 676)
        Me.FooterPanel.Name = "Panel5"
        Me.FooterPanel.Size = New System.Drawing.Size(1201, 5)
        Me.FooterPanel.TabIndex = 296
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(149, 48)
        Me.ContextMenu.Text = "Manage Subscription"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.DetailsMenuItem.Text = "View / Modify"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'SearchWorker
        '
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'LoadWorker
        '
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.FilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.DataGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 566)
        Me.DataGroupBox.TabIndex = 286
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Discount Schemes(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 258)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 180
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 228)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 179
        Me.NoRecordsImage.TabStop = False
        '
        'FilterComboBox
        '
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Items.AddRange(New Object() {"All", "Active", "Expired", "Percent", "Amount", "Buy X Get X Free"})
        Me.FilterComboBox.Location = New System.Drawing.Point(1011, 15)
        Me.FilterComboBox.Name = "cmbfilter"
        Me.FilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.FilterComboBox.TabIndex = 178
        '
        'SelectCheckBox
        '
        Me.SelectCheckBox.AutoSize = True
        Me.SelectCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectCheckBox.Name = "chkselect"
        Me.SelectCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectCheckBox.TabIndex = 177
        Me.SelectCheckBox.TabStop = False
        Me.SelectCheckBox.UseVisualStyleBackColor = True
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeColumns = False
        Me.DataGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DataGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid.CausesValidation = False
        Me.DataGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.StatusColumn, Me.StartDateColumn, Me.EndDateColumn, Me.TypeColumn, Me.SchemeColumn, Me.TranDateColumn})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGrid.EnableHeadersVisualStyles = False
        Me.DataGrid.Location = New System.Drawing.Point(6, 41)
        Me.DataGrid.Name = "DataGridView1"
        Me.DataGrid.RowHeadersVisible = False
        Me.DataGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGrid.ShowCellErrors = False
        Me.DataGrid.ShowCellToolTips = False
        Me.DataGrid.ShowEditingIcon = False
        Me.DataGrid.ShowRowErrors = False
        Me.DataGrid.Size = New System.Drawing.Size(1114, 519)
        Me.DataGrid.TabIndex = 2
        Me.DataGrid.TabStop = False
        '
        'SelectAllColumn
        '
        Me.SelectAllColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectAllColumn.HeaderText = ""
        Me.SelectAllColumn.Name = "SelectAll"
        Me.SelectAllColumn.Width = 40
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 60
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Width = 125
        '
        'StartDateColumn
        '
        Me.StartDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StartDateColumn.DataPropertyName = "StartDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.StartDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.StartDateColumn.HeaderText = "Start Date"
        Me.StartDateColumn.Name = "CreatedOn"
        Me.StartDateColumn.ReadOnly = True
        Me.StartDateColumn.Width = 150
        '
        'EndDateColumn
        '
        Me.EndDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EndDateColumn.DataPropertyName = "EndDate"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.EndDateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.EndDateColumn.HeaderText = "End Date"
        Me.EndDateColumn.Name = "ExpiryDate"
        Me.EndDateColumn.ReadOnly = True
        Me.EndDateColumn.Width = 150
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "SchemeType"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 125
        '
        'SchemeColumn
        '
        Me.SchemeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SchemeColumn.DataPropertyName = "SchemeName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SchemeColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.SchemeColumn.HeaderText = "Scheme Name"
        Me.SchemeColumn.Name = "Scheme"
        Me.SchemeColumn.ReadOnly = True
        Me.SchemeColumn.Width = 313
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle10.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.TranDateColumn.HeaderText = "Created On"
        Me.TranDateColumn.Name = "tranDate"
        Me.TranDateColumn.ReadOnly = True
        Me.TranDateColumn.Width = 150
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
        Me.SearchButton.Location = New System.Drawing.Point(867, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 290
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'DiscountSchemeSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ExpiredLabel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.AccentPanel)
        Me.Controls.Add(Me.MaskLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ExcelButton)
        Me.Controls.Add(Me.ActiveLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchdiscountschemes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Discount Schemes"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ExpiredLabel As Label
    Friend WithEvents MessagePanel As Panel
    Friend WithEvents MessageLabel As Label
    Friend WithEvents AccentPanel As Panel
    Friend WithEvents MaskLabel As Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SearchButton As Button
    Friend WithEvents ExcelButton As Button
    Friend WithEvents AddButton As Button
    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents SelectLink As LinkLabel
    Friend WithEvents DeleteLink As LinkLabel
    Friend WithEvents ActiveLabel As Label
    Friend WithEvents TotalLabel As Label
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents DetailsMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenu As ContextMenuStrip
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessageTimer As Timer
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataGroupBox As GroupBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents FilterComboBox As ComboBox
    Friend WithEvents SelectCheckBox As CheckBox
    Friend WithEvents DataGrid As DataGridView
    Friend WithEvents SelectAllColumn As DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As DataGridViewTextBoxColumn
    Friend WithEvents StartDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents EndDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents SchemeColumn As DataGridViewTextBoxColumn
    Friend WithEvents TranDateColumn As DataGridViewTextBoxColumn
End Class
