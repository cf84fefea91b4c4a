<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreditNoteSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreditNoteSearchForm))
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SelectPanel = New System.Windows.Forms.Panel()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.FromPanel = New System.Windows.Forms.Panel()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ToPanel = New System.Windows.Forms.Panel()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PeriodComboBox = New System.Windows.Forms.ComboBox()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.SearchMaskLabel = New System.Windows.Forms.Label()
        Me.ControlTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.DeleteLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintExportEmailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ExportExcelButton = New System.Windows.Forms.Button()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessagePanel.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SelectPanel.SuspendLayout()
        Me.FromPanel.SuspendLayout()
        Me.ToPanel.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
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
        Me.MessagePanel.TabIndex = 299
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
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'FilterPanel
        '
        Me.FilterPanel.BackColor = System.Drawing.Color.White
        Me.FilterPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FilterPanel.Controls.Add(Me.ToDatePicker)
        Me.FilterPanel.Controls.Add(Me.SelectPanel)
        Me.FilterPanel.Controls.Add(Me.FromPanel)
        Me.FilterPanel.Controls.Add(Me.ToPanel)
        Me.FilterPanel.Controls.Add(Me.FromDatePicker)
        Me.FilterPanel.Controls.Add(Me.PeriodComboBox)
        Me.FilterPanel.Location = New System.Drawing.Point(11, 25)
        Me.FilterPanel.Name = "Panel1"
        Me.FilterPanel.Size = New System.Drawing.Size(596, 33)
        Me.FilterPanel.TabIndex = 301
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
        'SelectPanel
        '
        Me.SelectPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SelectPanel.Controls.Add(Me.SelectLabel)
        Me.SelectPanel.Location = New System.Drawing.Point(-1, -1)
        Me.SelectPanel.Name = "Panel6"
        Me.SelectPanel.Size = New System.Drawing.Size(46, 33)
        Me.SelectPanel.TabIndex = 1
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
        'FromPanel
        '
        Me.FromPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FromPanel.Controls.Add(Me.FromLabel)
        Me.FromPanel.Location = New System.Drawing.Point(162, -1)
        Me.FromPanel.Name = "Panel3"
        Me.FromPanel.Size = New System.Drawing.Size(46, 33)
        Me.FromPanel.TabIndex = 0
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
        'ToPanel
        '
        Me.ToPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToPanel.Controls.Add(Me.ToLabel)
        Me.ToPanel.Location = New System.Drawing.Point(378, -1)
        Me.ToPanel.Name = "Panel4"
        Me.ToPanel.Size = New System.Drawing.Size(46, 33)
        Me.ToPanel.TabIndex = 241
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
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-23, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 300
        '
        'SearchMaskLabel
        '
        Me.SearchMaskLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchMaskLabel.AutoSize = True
        Me.SearchMaskLabel.BackColor = System.Drawing.Color.White
        Me.SearchMaskLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchMaskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SearchMaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchMaskLabel.Location = New System.Drawing.Point(621, 33)
        Me.SearchMaskLabel.Name = "lblmask"
        Me.SearchMaskLabel.Size = New System.Drawing.Size(133, 17)
        Me.SearchMaskLabel.TabIndex = 303
        Me.SearchMaskLabel.Text = "Search keyword . . ."
        Me.ControlTips.SetToolTip(Me.SearchMaskLabel, "Enter either full or partial Customer Name or Contact No or Return No or Item Nam" &
        "e to search")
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
        Me.KeywordTextBox.Size = New System.Drawing.Size(332, 33)
        Me.KeywordTextBox.TabIndex = 297
        Me.ControlTips.SetToolTip(Me.KeywordTextBox, "Search in Note No., Note No., Customer Name, Contact No., Item Name, Description " &
        "and Remarks")
        '
        'DeleteLinkLabel
        '
        Me.DeleteLinkLabel.AutoSize = True
        Me.DeleteLinkLabel.LinkColor = System.Drawing.Color.Red
        Me.DeleteLinkLabel.Location = New System.Drawing.Point(97, 21)
        Me.DeleteLinkLabel.Name = "LinkDelete"
        Me.DeleteLinkLabel.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLinkLabel.TabIndex = 187
        Me.DeleteLinkLabel.TabStop = True
        Me.DeleteLinkLabel.Text = "Delete"
        Me.ControlTips.SetToolTip(Me.DeleteLinkLabel, "Delete selected sale return(s)")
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
        Me.AddButton.Location = New System.Drawing.Point(981, 0)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(169, 30)
        Me.AddButton.TabIndex = 296
        Me.AddButton.Text = "Add New Credit Note"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ControlTips.SetToolTip(Me.AddButton, "Add new credit note")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-23, 675)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 304
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingPictureBox)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.DataGroupBox.Controls.Add(Me.FilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLinkLabel)
        Me.DataGroupBox.Controls.Add(Me.DeleteLinkLabel)
        Me.DataGroupBox.Controls.Add(Me.ResultGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 565)
        Me.DataGroupBox.TabIndex = 298
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Credit note(s)"
        '
        'LoadingPictureBox
        '
        Me.LoadingPictureBox.Image = ImageResources.IconLoading
        Me.LoadingPictureBox.Location = New System.Drawing.Point(539, 257)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 192
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'NoRecordsPictureBox
        '
        Me.NoRecordsPictureBox.Image = ImageResources.IconNoResult
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(476, 227)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 191
        Me.NoRecordsPictureBox.TabStop = False
        '
        'FilterComboBox
        '
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.FilterComboBox.Location = New System.Drawing.Point(1013, 15)
        Me.FilterComboBox.Name = "cmbfilter"
        Me.FilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.FilterComboBox.TabIndex = 190
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 189
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLinkLabel
        '
        Me.SelectAllLinkLabel.AutoSize = True
        Me.SelectAllLinkLabel.Location = New System.Drawing.Point(36, 21)
        Me.SelectAllLinkLabel.Name = "LinkSelect"
        Me.SelectAllLinkLabel.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLinkLabel.TabIndex = 188
        Me.SelectAllLinkLabel.TabStop = True
        Me.SelectAllLinkLabel.Text = "Select All"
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
        Me.ResultGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.TypeColumn, Me.NoteNoColumn, Me.DateColumn, Me.InvoiceNoColumn, Me.ClientNameColumn, Me.MobileNoColumn, Me.AddressColumn, Me.GstinColumn, Me.StateColumn, Me.TotalAmountColumn})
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
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultGrid.ShowCellErrors = False
        Me.ResultGrid.ShowCellToolTips = False
        Me.ResultGrid.ShowEditingIcon = False
        Me.ResultGrid.ShowRowErrors = False
        Me.ResultGrid.Size = New System.Drawing.Size(1116, 518)
        Me.ResultGrid.TabIndex = 2
        Me.ResultGrid.TabStop = False
        '
        'TotalLabel
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel.Location = New System.Drawing.Point(7, 653)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(188, 19)
        Me.TotalLabel.TabIndex = 305
        Me.TotalLabel.Text = "Total : Rs.0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintExportEmailMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(185, 70)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DetailsMenuItem.Text = "View / Modify"
        '
        'PrintExportEmailMenuItem
        '
        Me.PrintExportEmailMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintExportEmailMenuItem.Image = ImageResources.IconPrint24
        Me.PrintExportEmailMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintExportEmailMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PrintExportEmailMenuItem.Text = "Print / Export / Email"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DeleteMenuItem.Text = "Delete"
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
        Me.SearchButton.Location = New System.Drawing.Point(909, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 302
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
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
        Me.ExportExcelButton.Location = New System.Drawing.Point(1015, 648)
        Me.ExportExcelButton.Name = "btnexcel"
        Me.ExportExcelButton.Size = New System.Drawing.Size(125, 25)
        Me.ExportExcelButton.TabIndex = 306
        Me.ExportExcelButton.TabStop = False
        Me.ExportExcelButton.Text = "Export 2 Excel"
        Me.ExportExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExportExcelButton.UseVisualStyleBackColor = False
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
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "NoteType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        '
        'NoteNoColumn
        '
        Me.NoteNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NoteNoColumn.DataPropertyName = "NoteNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NoteNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.NoteNoColumn.HeaderText = "Note No."
        Me.NoteNoColumn.Name = "QuotationNo"
        Me.NoteNoColumn.ReadOnly = True
        Me.NoteNoColumn.Width = 115
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "QDate"
        Me.DateColumn.ReadOnly = True
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 115
        '
        'ClientNameColumn
        '
        Me.ClientNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientNameColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientNameColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ClientNameColumn.HeaderText = "Customer Name"
        Me.ClientNameColumn.Name = "ClientName"
        Me.ClientNameColumn.ReadOnly = True
        Me.ClientNameColumn.Width = 200
        '
        'MobileNoColumn
        '
        Me.MobileNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MobileNoColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.MobileNoColumn.HeaderText = "Contact No."
        Me.MobileNoColumn.Name = "MobileNo"
        Me.MobileNoColumn.ReadOnly = True
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 200
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "ClientGSTIN"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GstinColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "ClientGSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 150
        '
        'StateColumn
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "ClientState"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.StateColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.StateColumn.HeaderText = "State (PoS)"
        Me.StateColumn.Name = "ClientState"
        Me.StateColumn.ReadOnly = True
        Me.StateColumn.Width = 150
        '
        'TotalAmountColumn
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.Format = "c"
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "TotalAmount"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 125
        '
        'CreditNoteSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.SearchMaskLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.ExportExcelButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.TotalLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchcreditnotes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Credit Notes"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.FilterPanel.ResumeLayout(False)
        Me.SelectPanel.ResumeLayout(False)
        Me.SelectPanel.PerformLayout()
        Me.FromPanel.ResumeLayout(False)
        Me.FromPanel.PerformLayout()
        Me.ToPanel.ResumeLayout(False)
        Me.ToPanel.PerformLayout()
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PrintExportEmailMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Friend WithEvents ToDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SelectPanel As System.Windows.Forms.Panel
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
    Friend WithEvents FromPanel As System.Windows.Forms.Panel
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ToPanel As System.Windows.Forms.Panel
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PeriodComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchMaskLabel As System.Windows.Forms.Label
    Friend WithEvents ControlTips As System.Windows.Forms.ToolTip
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeleteLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportExcelButton As System.Windows.Forms.Button
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ResultGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectAllColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
