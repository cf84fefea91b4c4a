<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderListForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReminderListForm))
        Me.BackgroundLoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.ReminderGrid = New System.Windows.Forms.DataGridView()
        Me.ReminderGroupBox = New System.Windows.Forms.GroupBox()
        Me.DismissLink = New System.Windows.Forms.LinkLabel()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.StatusFilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DismissMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.KeywordPlaceholder = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemindOnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RepeatColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RepeatFrequencyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RepeatFlagColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DismissedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ReminderGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReminderGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SelectPanel.SuspendLayout()
        Me.FromPanel.SuspendLayout()
        Me.ToPanel.SuspendLayout()
        Me.SuspendLayout()
        'ReminderGrid
        Me.ReminderGrid.AllowUserToAddRows = False
        Me.ReminderGrid.AllowUserToDeleteRows = False
        Me.ReminderGrid.AllowUserToResizeColumns = False
        Me.ReminderGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ReminderGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ReminderGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ReminderGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReminderGrid.CausesValidation = False
        Me.ReminderGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReminderGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ReminderGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ReminderGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.SerialNoColumn, Me.RemindOnColumn, Me.MessageColumn, Me.RepeatFrequencyColumn, Me.RepeatFlagColumn, Me.IdColumn, Me.DismissedColumn, Me.StatusColumn, Me.RepeatColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReminderGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ReminderGrid.EnableHeadersVisualStyles = False
        Me.ReminderGrid.Location = New System.Drawing.Point(8, 46)
        Me.ReminderGrid.Name = "DataGridView1"
        Me.ReminderGrid.RowHeadersVisible = False
        Me.ReminderGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReminderGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ReminderGrid.ShowCellErrors = False
        Me.ReminderGrid.ShowCellToolTips = False
        Me.ReminderGrid.ShowEditingIcon = False
        Me.ReminderGrid.ShowRowErrors = False
        Me.ReminderGrid.Size = New System.Drawing.Size(1087, 444)
        Me.ReminderGrid.TabIndex = 151
        Me.ReminderGrid.TabStop = False
        'ReminderGroupBox
        Me.ReminderGroupBox.Controls.Add(Me.DismissLink)
        Me.ReminderGroupBox.Controls.Add(Me.LoadingImage)
        Me.ReminderGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ReminderGroupBox.Controls.Add(Me.StatusFilterComboBox)
        Me.ReminderGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.ReminderGroupBox.Controls.Add(Me.SelectAllLink)
        Me.ReminderGroupBox.Controls.Add(Me.DeleteLink)
        Me.ReminderGroupBox.Controls.Add(Me.ReminderGrid)
        Me.ReminderGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReminderGroupBox.Location = New System.Drawing.Point(12, 70)
        Me.ReminderGroupBox.Name = "GroupBox4"
        Me.ReminderGroupBox.Size = New System.Drawing.Size(1101, 496)
        Me.ReminderGroupBox.TabIndex = 132
        Me.ReminderGroupBox.TabStop = False
        Me.ReminderGroupBox.Text = "Reminder(s)"
        'DismissLink
        Me.DismissLink.AutoSize = True
        Me.DismissLink.LinkColor = System.Drawing.Color.OrangeRed
        Me.DismissLink.Location = New System.Drawing.Point(99, 26)
        Me.DismissLink.Name = "LinkDismiss"
        Me.DismissLink.Size = New System.Drawing.Size(47, 15)
        Me.DismissLink.TabIndex = 164
        Me.DismissLink.TabStop = True
        Me.DismissLink.Text = "Dismiss"
        'LoadingImage
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(525, 223)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 163
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        'NoRecordsImage
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(462, 193)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 162
        Me.NoRecordsImage.TabStop = False
        'StatusFilterComboBox
        Me.StatusFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusFilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusFilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.StatusFilterComboBox.FormattingEnabled = True
        Me.StatusFilterComboBox.Items.AddRange(New Object() {"All", "Active", "Not Active"})
        Me.StatusFilterComboBox.Location = New System.Drawing.Point(985, 21)
        Me.StatusFilterComboBox.Name = "cmbfilter"
        Me.StatusFilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.StatusFilterComboBox.TabIndex = 161
        'SelectAllCheckBox
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(22, 27)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 160
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        'SelectAllLink
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(38, 26)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 159
        Me.SelectAllLink.TabStop = True
        Me.SelectAllLink.Text = "Select All"
        'DeleteLink
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(152, 26)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 158
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        'RowContextMenu
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DismissMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(115, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        'DismissMenuItem
        Me.DismissMenuItem.BackColor = System.Drawing.Color.White
        Me.DismissMenuItem.Image = ImageResources.IconNewExpired24
        Me.DismissMenuItem.Name = "DismissToolStripMenuItem"
        Me.DismissMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.DismissMenuItem.Text = "Dismiss"
        'DeleteMenuItem
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.DeleteMenuItem.Text = "Delete"
        'FilterPanel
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
        Me.FilterPanel.TabIndex = 251
        'ToDatePicker
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(427, 3)
        Me.ToDatePicker.Name = "dtpto"
        Me.ToDatePicker.Size = New System.Drawing.Size(164, 25)
        Me.ToDatePicker.TabIndex = 242
        'SelectPanel
        Me.SelectPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SelectPanel.Controls.Add(Me.SelectLabel)
        Me.SelectPanel.Location = New System.Drawing.Point(-1, -1)
        Me.SelectPanel.Name = "Panel6"
        Me.SelectPanel.Size = New System.Drawing.Size(46, 33)
        Me.SelectPanel.TabIndex = 1
        'SelectLabel
        Me.SelectLabel.AutoSize = True
        Me.SelectLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.Location = New System.Drawing.Point(2, 8)
        Me.SelectLabel.Name = "Label4"
        Me.SelectLabel.Size = New System.Drawing.Size(42, 17)
        Me.SelectLabel.TabIndex = 0
        Me.SelectLabel.Text = "Select"
        'FromPanel
        Me.FromPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FromPanel.Controls.Add(Me.FromLabel)
        Me.FromPanel.Location = New System.Drawing.Point(162, -1)
        Me.FromPanel.Name = "Panel3"
        Me.FromPanel.Size = New System.Drawing.Size(46, 33)
        Me.FromPanel.TabIndex = 0
        'FromLabel
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromLabel.Location = New System.Drawing.Point(5, 8)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(38, 17)
        Me.FromLabel.TabIndex = 0
        Me.FromLabel.Text = "From"
        'ToPanel
        Me.ToPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToPanel.Controls.Add(Me.ToLabel)
        Me.ToPanel.Location = New System.Drawing.Point(378, -1)
        Me.ToPanel.Name = "Panel4"
        Me.ToPanel.Size = New System.Drawing.Size(46, 33)
        Me.ToPanel.TabIndex = 241
        'ToLabel
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToLabel.Location = New System.Drawing.Point(14, 8)
        Me.ToLabel.Name = "Label2"
        Me.ToLabel.Size = New System.Drawing.Size(22, 17)
        Me.ToLabel.TabIndex = 0
        Me.ToLabel.Text = "To"
        'FromDatePicker
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(211, 3)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(164, 25)
        Me.FromDatePicker.TabIndex = 240
        'PeriodComboBox
        Me.PeriodComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PeriodComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PeriodComboBox.FormattingEnabled = True
        Me.PeriodComboBox.Items.AddRange(New Object() {"Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year", "Custom"})
        Me.PeriodComboBox.Location = New System.Drawing.Point(49, 3)
        Me.PeriodComboBox.Name = "cmbperiodselect"
        Me.PeriodComboBox.Size = New System.Drawing.Size(109, 25)
        Me.PeriodComboBox.TabIndex = 148
        'TopAccentPanel
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-20, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 252
        'KeywordTextBox
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(613, 25)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(337, 33)
        Me.KeywordTextBox.TabIndex = 253
        'KeywordPlaceholder
        Me.KeywordPlaceholder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordPlaceholder.AutoSize = True
        Me.KeywordPlaceholder.BackColor = System.Drawing.Color.White
        Me.KeywordPlaceholder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.KeywordPlaceholder.ForeColor = System.Drawing.Color.DarkGray
        Me.KeywordPlaceholder.Location = New System.Drawing.Point(621, 33)
        Me.KeywordPlaceholder.Name = "lblmask"
        Me.KeywordPlaceholder.Size = New System.Drawing.Size(133, 17)
        Me.KeywordPlaceholder.TabIndex = 254
        Me.KeywordPlaceholder.Text = "Search keyword . . ."
        'SearchButton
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
        Me.SearchButton.TabIndex = 255
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        'AddButton
        Me.AddButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddButton.ForeColor = System.Drawing.Color.White
        Me.AddButton.Image = ImageResources.IconAddPlus24
        Me.AddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddButton.Location = New System.Drawing.Point(984, 0)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(142, 30)
        Me.AddButton.TabIndex = 256
        Me.AddButton.Text = "Add Reminder"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddButton.UseVisualStyleBackColor = False
        'BottomAccentPanel
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-74, 573)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 258
        'SelectColumn
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "SelectAll"
        Me.SelectColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SelectColumn.Width = 40
        'SerialNoColumn
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.HeaderText = "S.No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        'RemindOnColumn
        Me.RemindOnColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemindOnColumn.DataPropertyName = "ReminderDate"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.RemindOnColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.RemindOnColumn.HeaderText = "Remind On"
        Me.RemindOnColumn.Name = "TranDate"
        Me.RemindOnColumn.ReadOnly = True
        'MessageColumn
        Me.MessageColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MessageColumn.DataPropertyName = "Message"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MessageColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.MessageColumn.HeaderText = "Message"
        Me.MessageColumn.Name = "Message"
        Me.MessageColumn.ReadOnly = True
        Me.MessageColumn.Width = 530
        'RepeatColumn
        Me.RepeatColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RepeatColumn.DataPropertyName = "Repeat1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepeatColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.RepeatColumn.HeaderText = "Repeat"
        Me.RepeatColumn.Name = "Repeat"
        Me.RepeatColumn.ReadOnly = True
        'RepeatFrequencyColumn
        Me.RepeatFrequencyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RepeatFrequencyColumn.DataPropertyName = "RepeatAfter"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RepeatFrequencyColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.RepeatFrequencyColumn.HeaderText = "Repeat Freq."
        Me.RepeatFrequencyColumn.Name = "RepeatPeriod"
        Me.RepeatFrequencyColumn.ReadOnly = True
        Me.RepeatFrequencyColumn.Width = 150
        'StatusColumn
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        Me.RepeatFlagColumn.DataPropertyName = "Repeat"
        Me.RepeatFlagColumn.Name = "RepeatFlag"
        Me.IdColumn.DataPropertyName = "Id"
        Me.IdColumn.Name = "Id"
        Me.DismissedColumn.DataPropertyName = "Dismissed"
        Me.DismissedColumn.Name = "Dismissed"
        'ReminderListForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1125, 578)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.KeywordPlaceholder)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.ReminderGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmactivereminders"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reminders"
        CType(Me.ReminderGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReminderGroupBox.ResumeLayout(False)
        Me.ReminderGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.FilterPanel.ResumeLayout(False)
        Me.SelectPanel.ResumeLayout(False)
        Me.SelectPanel.PerformLayout()
        Me.FromPanel.ResumeLayout(False)
        Me.FromPanel.PerformLayout()
        Me.ToPanel.ResumeLayout(False)
        Me.ToPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundLoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ReminderGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReminderGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeywordPlaceholder As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusFilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents DismissLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DismissMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemindOnColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MessageColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RepeatColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RepeatFrequencyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RepeatFlagColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DismissedColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
