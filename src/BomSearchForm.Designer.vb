<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BomSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BomSearchForm))
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.BomGrid = New System.Windows.Forms.DataGridView()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SelectLabelPanel = New System.Windows.Forms.Panel()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.FromLabelPanel = New System.Windows.Forms.Panel()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ToLabelPanel = New System.Windows.Forms.Panel()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PeriodComboBox = New System.Windows.Forms.ComboBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.KeywordMaskLabel = New System.Windows.Forms.Label()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExcelButton = New System.Windows.Forms.Button()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.EnabledCountLabel = New System.Windows.Forms.Label()
        Me.DisabledCountLabel = New System.Windows.Forms.Label()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BomNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessagePanel.SuspendLayout()
        CType(Me.BomGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterPanel.SuspendLayout()
        Me.SelectLabelPanel.SuspendLayout()
        Me.FromLabelPanel.SuspendLayout()
        Me.ToLabelPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(613, 25)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(337, 33)
        Me.KeywordTextBox.TabIndex = 135
        Me.ToolTipHelper.SetToolTip(Me.KeywordTextBox, "Search in BoM No., Assembled Item and Remarks")
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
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
        Me.MessagePanel.TabIndex = 152
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MessageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MessageLabel.Location = New System.Drawing.Point(12, 4)
        Me.MessageLabel.Name = "lblmsg"
        Me.MessageLabel.Size = New System.Drawing.Size(22, 21)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "--"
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
        Me.AddButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AddButton.Location = New System.Drawing.Point(982, 0)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(168, 30)
        Me.AddButton.TabIndex = 7
        Me.AddButton.Text = "Add New BoM"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.AddButton, "Add new bill of material")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'BomGrid
        '
        Me.BomGrid.AllowUserToAddRows = False
        Me.BomGrid.AllowUserToDeleteRows = False
        Me.BomGrid.AllowUserToResizeColumns = False
        Me.BomGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BomGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.BomGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BomGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.BomGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BomGrid.CausesValidation = False
        Me.BomGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.BomGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BomGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.BomGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BomGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.StatusColumn, Me.BomNoColumn, Me.ItemNameColumn, Me.DateColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BomGrid.DefaultCellStyle = DataGridViewCellStyle23
        Me.BomGrid.EnableHeadersVisualStyles = False
        Me.BomGrid.Location = New System.Drawing.Point(6, 41)
        Me.BomGrid.Name = "DataGridView1"
        Me.BomGrid.RowHeadersVisible = False
        Me.BomGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.BomGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BomGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.BomGrid.ShowCellErrors = False
        Me.BomGrid.ShowCellToolTips = False
        Me.BomGrid.ShowEditingIcon = False
        Me.BomGrid.ShowRowErrors = False
        Me.BomGrid.Size = New System.Drawing.Size(1114, 517)
        Me.BomGrid.TabIndex = 1
        Me.BomGrid.TabStop = False
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintMenuItem, Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(172, 70)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DetailsMenuItem.Text = "View Details"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintMenuItem.Image = ImageResources.IconPrint24
        Me.PrintMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.PrintMenuItem.Text = "Print/Export/Email"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.FilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.BomGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 564)
        Me.DataGroupBox.TabIndex = 151
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Bill of Material(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 257)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 177
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 227)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 176
        Me.NoRecordsImage.TabStop = False
        '
        'FilterComboBox
        '
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Items.AddRange(New Object() {"All", "Active", "Not Active"})
        Me.FilterComboBox.Location = New System.Drawing.Point(1011, 15)
        Me.FilterComboBox.Name = "cmbfilter"
        Me.FilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.FilterComboBox.TabIndex = 175
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(21, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 174
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(37, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 173
        Me.SelectAllLink.TabStop = True
        Me.SelectAllLink.Text = "Select All"
        '
        'DeleteLink
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(98, 21)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 172
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.ToolTipHelper.SetToolTip(Me.DeleteLink, "Delete selected bill of material(s)")
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-25, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 252
        '
        'FilterPanel
        '
        Me.FilterPanel.BackColor = System.Drawing.Color.White
        Me.FilterPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FilterPanel.Controls.Add(Me.ToDatePicker)
        Me.FilterPanel.Controls.Add(Me.SelectLabelPanel)
        Me.FilterPanel.Controls.Add(Me.FromLabelPanel)
        Me.FilterPanel.Controls.Add(Me.ToLabelPanel)
        Me.FilterPanel.Controls.Add(Me.FromDatePicker)
        Me.FilterPanel.Controls.Add(Me.PeriodComboBox)
        Me.FilterPanel.Location = New System.Drawing.Point(11, 25)
        Me.FilterPanel.Name = "Panel1"
        Me.FilterPanel.Size = New System.Drawing.Size(596, 33)
        Me.FilterPanel.TabIndex = 253
        '
        'ToDatePicker
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(427, 3)
        Me.ToDatePicker.Name = "dtpto"
        Me.ToDatePicker.Size = New System.Drawing.Size(164, 25)
        Me.ToDatePicker.TabIndex = 242
        '
        'SelectLabelPanel
        '
        Me.SelectLabelPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SelectLabelPanel.Controls.Add(Me.SelectLabel)
        Me.SelectLabelPanel.Location = New System.Drawing.Point(-1, -1)
        Me.SelectLabelPanel.Name = "Panel6"
        Me.SelectLabelPanel.Size = New System.Drawing.Size(46, 33)
        Me.SelectLabelPanel.TabIndex = 1
        '
        'SelectLabel
        '
        Me.SelectLabel.AutoSize = True
        Me.SelectLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.Location = New System.Drawing.Point(2, 8)
        Me.SelectLabel.Name = "Label4"
        Me.SelectLabel.Size = New System.Drawing.Size(42, 17)
        Me.SelectLabel.TabIndex = 0
        Me.SelectLabel.Text = "Select"
        '
        'FromLabelPanel
        '
        Me.FromLabelPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FromLabelPanel.Controls.Add(Me.FromLabel)
        Me.FromLabelPanel.Location = New System.Drawing.Point(162, -1)
        Me.FromLabelPanel.Name = "Panel3"
        Me.FromLabelPanel.Size = New System.Drawing.Size(46, 33)
        Me.FromLabelPanel.TabIndex = 0
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromLabel.Location = New System.Drawing.Point(5, 8)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(38, 17)
        Me.FromLabel.TabIndex = 0
        Me.FromLabel.Text = "From"
        '
        'ToLabelPanel
        '
        Me.ToLabelPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToLabelPanel.Controls.Add(Me.ToLabel)
        Me.ToLabelPanel.Location = New System.Drawing.Point(378, -1)
        Me.ToLabelPanel.Name = "Panel4"
        Me.ToLabelPanel.Size = New System.Drawing.Size(46, 33)
        Me.ToLabelPanel.TabIndex = 241
        '
        'ToLabel
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToLabel.Location = New System.Drawing.Point(14, 8)
        Me.ToLabel.Name = "Label2"
        Me.ToLabel.Size = New System.Drawing.Size(22, 17)
        Me.ToLabel.TabIndex = 0
        Me.ToLabel.Text = "To"
        '
        'FromDatePicker
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(211, 3)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(164, 25)
        Me.FromDatePicker.TabIndex = 240
        '
        'PeriodComboBox
        '
        Me.PeriodComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PeriodComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PeriodComboBox.FormattingEnabled = True
        Me.PeriodComboBox.Items.AddRange(New Object() {"Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year", "Custom"})
        Me.PeriodComboBox.Location = New System.Drawing.Point(49, 3)
        Me.PeriodComboBox.Name = "cmbperiodselect"
        Me.PeriodComboBox.Size = New System.Drawing.Size(109, 25)
        Me.PeriodComboBox.TabIndex = 148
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
        Me.SearchButton.Location = New System.Drawing.Point(914, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 254
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'KeywordMaskLabel
        '
        Me.KeywordMaskLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordMaskLabel.AutoSize = True
        Me.KeywordMaskLabel.BackColor = System.Drawing.Color.White
        Me.KeywordMaskLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.KeywordMaskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.KeywordMaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.KeywordMaskLabel.Location = New System.Drawing.Point(621, 33)
        Me.KeywordMaskLabel.Name = "lblmask"
        Me.KeywordMaskLabel.Size = New System.Drawing.Size(133, 17)
        Me.KeywordMaskLabel.TabIndex = 255
        Me.KeywordMaskLabel.Text = "Search keyword . . ."
        Me.ToolTipHelper.SetToolTip(Me.KeywordMaskLabel, "Search in BoM No., Item Name and Remarks")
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
        Me.ExcelButton.Location = New System.Drawing.Point(1015, 646)
        Me.ExcelButton.Name = "btnexcel"
        Me.ExcelButton.Size = New System.Drawing.Size(125, 25)
        Me.ExcelButton.TabIndex = 283
        Me.ExcelButton.TabStop = False
        Me.ExcelButton.Text = "Export 2 Excel"
        Me.ExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.ExcelButton, "Export data showing in Excel format")
        Me.ExcelButton.UseVisualStyleBackColor = False
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-27, 673)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 281
        '
        'CountLabel
        '
        Me.CountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CountLabel.Location = New System.Drawing.Point(8, 651)
        Me.CountLabel.Name = "lblcount"
        Me.CountLabel.Size = New System.Drawing.Size(162, 19)
        Me.CountLabel.TabIndex = 284
        Me.CountLabel.Text = "Count : 0"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EnabledCountLabel
        '
        Me.EnabledCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnabledCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.EnabledCountLabel.Location = New System.Drawing.Point(176, 651)
        Me.EnabledCountLabel.Name = "lblenabled"
        Me.EnabledCountLabel.Size = New System.Drawing.Size(162, 19)
        Me.EnabledCountLabel.TabIndex = 285
        Me.EnabledCountLabel.Text = "Enabled : 0"
        Me.EnabledCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DisabledCountLabel
        '
        Me.DisabledCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisabledCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DisabledCountLabel.Location = New System.Drawing.Point(344, 651)
        Me.DisabledCountLabel.Name = "lbldisabled"
        Me.DisabledCountLabel.Size = New System.Drawing.Size(162, 19)
        Me.DisabledCountLabel.TabIndex = 286
        Me.DisabledCountLabel.Text = "Disabled : 0"
        Me.DisabledCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Width = 97
        '
        'BomNoColumn
        '
        Me.BomNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BomNoColumn.DataPropertyName = "BoMNo"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BomNoColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.BomNoColumn.HeaderText = "BoM No"
        Me.BomNoColumn.Name = "PurchaseId"
        Me.BomNoColumn.ReadOnly = True
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle27
        Me.ItemNameColumn.HeaderText = "Assembled Item"
        Me.ItemNameColumn.Name = "Type"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.Width = 300
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "CreatedOn"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "PurchaseDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 125
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.Format = "C2"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.AmountColumn.HeaderText = "Item Cost"
        Me.AmountColumn.Name = "TotalAmt"
        Me.AmountColumn.ReadOnly = True
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle30
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "ClientState"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 286
        '
        'BomSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 678)
        Me.Controls.Add(Me.DisabledCountLabel)
        Me.Controls.Add(Me.EnabledCountLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.ExcelButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.KeywordMaskLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchbom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Bill of Materials"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        CType(Me.BomGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterPanel.ResumeLayout(False)
        Me.SelectLabelPanel.ResumeLayout(False)
        Me.SelectLabelPanel.PerformLayout()
        Me.FromLabelPanel.ResumeLayout(False)
        Me.FromLabelPanel.PerformLayout()
        Me.ToLabelPanel.ResumeLayout(False)
        Me.ToLabelPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents SearchWorker As ComponentModel.BackgroundWorker
    Friend WithEvents LoadWorker As ComponentModel.BackgroundWorker
    Friend WithEvents MessagePanel As Panel
    Friend WithEvents MessageLabel As Label
    Friend WithEvents AddButton As Button
    Friend WithEvents BomGrid As DataGridView
    Friend WithEvents MessageTimer As Timer
    Friend WithEvents DetailsMenuItem As ToolStripMenuItem
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents DataGroupBox As GroupBox
    Friend WithEvents PrintMenuItem As ToolStripMenuItem
    Friend WithEvents TopAccentPanel As Panel
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents ToDatePicker As DateTimePicker
    Friend WithEvents SelectLabelPanel As Panel
    Friend WithEvents SelectLabel As Label
    Friend WithEvents FromLabelPanel As Panel
    Friend WithEvents FromLabel As Label
    Friend WithEvents ToLabelPanel As Panel
    Friend WithEvents ToLabel As Label
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents PeriodComboBox As ComboBox
    Friend WithEvents SearchButton As Button
    Friend WithEvents KeywordMaskLabel As Label
    Friend WithEvents ToolTipHelper As ToolTip
    Friend WithEvents SelectAllCheckBox As CheckBox
    Friend WithEvents SelectAllLink As LinkLabel
    Friend WithEvents DeleteLink As LinkLabel
    Friend WithEvents FilterComboBox As ComboBox
    Friend WithEvents BottomAccentPanel As Panel
    Friend WithEvents ExcelButton As Button
    Friend WithEvents CountLabel As Label
    Friend WithEvents EnabledCountLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents DisabledCountLabel As Label
    Friend WithEvents SelectAllColumn As DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As DataGridViewTextBoxColumn
    Friend WithEvents BomNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
End Class
