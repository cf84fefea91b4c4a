<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssembledSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssembledSearchForm))
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.Hints = New System.Windows.Forms.ToolTip(Me.components)
        Me.SearchHintLabel = New System.Windows.Forms.Label()
        Me.ExportButton = New System.Windows.Forms.Button()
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
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.TotalQuantityLabel = New System.Windows.Forms.Label()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchaseDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AssembledNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BomNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCostColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RowContextMenu.SuspendLayout()
        Me.MessagePanel.SuspendLayout()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterPanel.SuspendLayout()
        Me.SelectLabelPanel.SuspendLayout()
        Me.FromLabelPanel.SuspendLayout()
        Me.ToLabelPanel.SuspendLayout()
        Me.SuspendLayout()
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(172, 70)
        Me.RowContextMenu.Text = "Manage Subscription"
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
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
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
        Me.Hints.SetToolTip(Me.KeywordTextBox, "Search in Assembled No., BoM No. and Item Name")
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
        Me.MessagePanel.TabIndex = 159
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
        'ResultGrid
        '
        Me.ResultGrid.AllowUserToAddRows = False
        Me.ResultGrid.AllowUserToDeleteRows = False
        Me.ResultGrid.AllowUserToResizeColumns = False
        Me.ResultGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultGrid.CausesValidation = False
        Me.ResultGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.PurchaseDateColumn, Me.AssembledNoColumn, Me.BomNoColumn, Me.ItemNameColumn, Me.QuantityColumn, Me.TotalCostColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ResultGrid.EnableHeadersVisualStyles = False
        Me.ResultGrid.Location = New System.Drawing.Point(6, 41)
        Me.ResultGrid.Name = "DataGridView1"
        Me.ResultGrid.RowHeadersVisible = False
        Me.ResultGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultGrid.ShowCellErrors = False
        Me.ResultGrid.ShowCellToolTips = False
        Me.ResultGrid.ShowEditingIcon = False
        Me.ResultGrid.ShowRowErrors = False
        Me.ResultGrid.Size = New System.Drawing.Size(1114, 518)
        Me.ResultGrid.TabIndex = 1
        Me.ResultGrid.TabStop = False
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
        Me.AddButton.Text = "Add Assembled Item"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Hints.SetToolTip(Me.AddButton, "Add new assembled item")
        Me.AddButton.UseVisualStyleBackColor = False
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
        Me.DataGroupBox.Controls.Add(Me.ResultGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 565)
        Me.DataGroupBox.TabIndex = 158
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Assembled Item(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 256)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 174
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 226)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 173
        Me.NoRecordsImage.TabStop = False
        '
        'FilterComboBox
        '
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Items.AddRange(New Object() {"All", "0-5000", "5000-10000", "10000-50000", "50000-100000", "Greater than 100000"})
        Me.FilterComboBox.Location = New System.Drawing.Point(1012, 15)
        Me.FilterComboBox.Name = "cmbfilter"
        Me.FilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.FilterComboBox.TabIndex = 172
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(21, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 171
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(37, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 170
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
        Me.DeleteLink.TabIndex = 169
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.Hints.SetToolTip(Me.DeleteLink, "Delete selected assembled item(s)")
        '
        'SearchHintLabel
        '
        Me.SearchHintLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchHintLabel.AutoSize = True
        Me.SearchHintLabel.BackColor = System.Drawing.Color.White
        Me.SearchHintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SearchHintLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchHintLabel.Location = New System.Drawing.Point(621, 33)
        Me.SearchHintLabel.Name = "lblmask"
        Me.SearchHintLabel.Size = New System.Drawing.Size(133, 17)
        Me.SearchHintLabel.TabIndex = 254
        Me.SearchHintLabel.Text = "Search keyword . . ."
        Me.Hints.SetToolTip(Me.SearchHintLabel, "Enter either full or partial Assembled No. or BoM No. or Item Name to search")
        '
        'ExportButton
        '
        Me.ExportButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportButton.FlatAppearance.BorderSize = 0
        Me.ExportButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExportButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportButton.ForeColor = System.Drawing.Color.DimGray
        Me.ExportButton.Image = ImageResources.IconBlueExcel22
        Me.ExportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExportButton.Location = New System.Drawing.Point(1015, 646)
        Me.ExportButton.Name = "btnexcel"
        Me.ExportButton.Size = New System.Drawing.Size(125, 25)
        Me.ExportButton.TabIndex = 282
        Me.ExportButton.TabStop = False
        Me.ExportButton.Text = "Export 2 Excel"
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Hints.SetToolTip(Me.ExportButton, "Export data showing in Excel format")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-25, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 251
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
        Me.FilterPanel.TabIndex = 252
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
        Me.SearchButton.TabIndex = 253
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-25, 673)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 280
        '
        'TotalAmountLabel
        '
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalAmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalAmountLabel.Location = New System.Drawing.Point(7, 651)
        Me.TotalAmountLabel.Name = "lbltotal"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(277, 19)
        Me.TotalAmountLabel.TabIndex = 281
        Me.TotalAmountLabel.Text = "Total Amount : 0.00"
        Me.TotalAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalQuantityLabel
        '
        Me.TotalQuantityLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalQuantityLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalQuantityLabel.Location = New System.Drawing.Point(290, 651)
        Me.TotalQuantityLabel.Name = "lbltotalqty"
        Me.TotalQuantityLabel.Size = New System.Drawing.Size(219, 19)
        Me.TotalQuantityLabel.TabIndex = 283
        Me.TotalQuantityLabel.Text = "Total Quantity : 0.00"
        Me.TotalQuantityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'PurchaseDateColumn
        '
        Me.PurchaseDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchaseDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.PurchaseDateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.PurchaseDateColumn.HeaderText = "Date"
        Me.PurchaseDateColumn.Name = "PurchaseDate"
        Me.PurchaseDateColumn.ReadOnly = True
        Me.PurchaseDateColumn.Width = 125
        '
        'AssembledNoColumn
        '
        Me.AssembledNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AssembledNoColumn.DataPropertyName = "AssembledNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AssembledNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AssembledNoColumn.HeaderText = "Assembled No."
        Me.AssembledNoColumn.Name = "Assembled"
        Me.AssembledNoColumn.ReadOnly = True
        Me.AssembledNoColumn.Width = 125
        '
        'BomNoColumn
        '
        Me.BomNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BomNoColumn.DataPropertyName = "BoMNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BomNoColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.BomNoColumn.HeaderText = "BoM No"
        Me.BomNoColumn.Name = "PurchaseId"
        Me.BomNoColumn.ReadOnly = True
        Me.BomNoColumn.Width = 125
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.ItemNameColumn.HeaderText = "Assembled Item"
        Me.ItemNameColumn.Name = "Type"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.Width = 358
        '
        'QuantityColumn
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "AssembledQuantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.Width = 125
        '
        'TotalCostColumn
        '
        Me.TotalCostColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalCostColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.Format = "C2"
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TotalCostColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.TotalCostColumn.HeaderText = "Total Cost"
        Me.TotalCostColumn.Name = "TotalAmt"
        Me.TotalCostColumn.ReadOnly = True
        Me.TotalCostColumn.Width = 150
        '
        'AssembledSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 678)
        Me.Controls.Add(Me.TotalQuantityLabel)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.TotalAmountLabel)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.SearchHintLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchassembled"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Assembled Items"
        Me.RowContextMenu.ResumeLayout(False)
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Hints As System.Windows.Forms.ToolTip
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SelectLabelPanel As System.Windows.Forms.Panel
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabelPanel As System.Windows.Forms.Panel
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ToLabelPanel As System.Windows.Forms.Panel
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PeriodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents SearchHintLabel As System.Windows.Forms.Label
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalAmountLabel As System.Windows.Forms.Label
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents TotalQuantityLabel As System.Windows.Forms.Label
    Friend WithEvents SelectAllColumn As DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents PurchaseDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents AssembledNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents BomNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalCostColumn As DataGridViewTextBoxColumn
End Class
