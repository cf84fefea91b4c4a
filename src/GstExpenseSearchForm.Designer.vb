<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GstExpenseSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GstExpenseSearchForm))
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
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
        Me.SearchHintLabel = New System.Windows.Forms.Label()
        Me.HintProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.AddExpenseButton = New System.Windows.Forms.Button()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.FilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.ExpenseGrid = New System.Windows.Forms.DataGridView()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpenseTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpenseCategoryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ExportExcelButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.PrintExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessagePanel.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SelectPanel.SuspendLayout()
        Me.FromPanel.SuspendLayout()
        Me.ToPanel.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpenseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.MessagePanel.Location = New System.Drawing.Point(-1, 0)
        Me.MessagePanel.Name = "PanelMessage"
        Me.MessagePanel.Size = New System.Drawing.Size(1153, 30)
        Me.MessagePanel.TabIndex = 321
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
        Me.FilterPanel.Location = New System.Drawing.Point(11, 26)
        Me.FilterPanel.Name = "Panel1"
        Me.FilterPanel.Size = New System.Drawing.Size(596, 33)
        Me.FilterPanel.TabIndex = 323
        '
        'ToDatePicker
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(427, 4)
        Me.ToDatePicker.Name = "dtpto"
        Me.ToDatePicker.Size = New System.Drawing.Size(164, 25)
        Me.ToDatePicker.TabIndex = 242
        '
        'SelectPanel
        '
        Me.SelectPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SelectPanel.Controls.Add(Me.SelectLabel)
        Me.SelectPanel.Location = New System.Drawing.Point(-1, 0)
        Me.SelectPanel.Name = "Panel6"
        Me.SelectPanel.Size = New System.Drawing.Size(46, 33)
        Me.SelectPanel.TabIndex = 1
        '
        'SelectLabel
        '
        Me.SelectLabel.AutoSize = True
        Me.SelectLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.Location = New System.Drawing.Point(2, 9)
        Me.SelectLabel.Name = "Label4"
        Me.SelectLabel.Size = New System.Drawing.Size(42, 17)
        Me.SelectLabel.TabIndex = 0
        Me.SelectLabel.Text = "Select"
        '
        'FromPanel
        '
        Me.FromPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FromPanel.Controls.Add(Me.FromLabel)
        Me.FromPanel.Location = New System.Drawing.Point(162, 0)
        Me.FromPanel.Name = "Panel3"
        Me.FromPanel.Size = New System.Drawing.Size(46, 33)
        Me.FromPanel.TabIndex = 0
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromLabel.Location = New System.Drawing.Point(5, 9)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(38, 17)
        Me.FromLabel.TabIndex = 0
        Me.FromLabel.Text = "From"
        '
        'ToPanel
        '
        Me.ToPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToPanel.Controls.Add(Me.ToLabel)
        Me.ToPanel.Location = New System.Drawing.Point(378, 0)
        Me.ToPanel.Name = "Panel4"
        Me.ToPanel.Size = New System.Drawing.Size(46, 33)
        Me.ToPanel.TabIndex = 241
        '
        'ToLabel
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToLabel.Location = New System.Drawing.Point(14, 9)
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
        Me.FromDatePicker.Location = New System.Drawing.Point(211, 4)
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
        Me.PeriodComboBox.Location = New System.Drawing.Point(49, 4)
        Me.PeriodComboBox.Name = "cmbperiodselect"
        Me.PeriodComboBox.Size = New System.Drawing.Size(109, 25)
        Me.PeriodComboBox.TabIndex = 148
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-23, 1)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 322
        '
        'SearchHintLabel
        '
        Me.SearchHintLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchHintLabel.AutoSize = True
        Me.SearchHintLabel.BackColor = System.Drawing.Color.White
        Me.SearchHintLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchHintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SearchHintLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchHintLabel.Location = New System.Drawing.Point(621, 34)
        Me.SearchHintLabel.Name = "lblmask"
        Me.SearchHintLabel.Size = New System.Drawing.Size(133, 17)
        Me.SearchHintLabel.TabIndex = 325
        Me.SearchHintLabel.Text = "Search keyword . . ."
        Me.HintProvider.SetToolTip(Me.SearchHintLabel, "Search in Supplier, Address, Item Name, Description and Remarks")
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(613, 26)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(298, 33)
        Me.KeywordTextBox.TabIndex = 319
        Me.HintProvider.SetToolTip(Me.KeywordTextBox, "Search in Supplier, Address, Item Name, Description and Remarks")
        '
        'DeleteLink
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(97, 22)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 187
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.HintProvider.SetToolTip(Me.DeleteLink, "Delete selected sale return(s)")
        '
        'AddExpenseButton
        '
        Me.AddExpenseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddExpenseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddExpenseButton.FlatAppearance.BorderSize = 0
        Me.AddExpenseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddExpenseButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddExpenseButton.ForeColor = System.Drawing.Color.White
        Me.AddExpenseButton.Image = ImageResources.IconAddPlus24
        Me.AddExpenseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddExpenseButton.Location = New System.Drawing.Point(981, 1)
        Me.AddExpenseButton.Name = "btnadd"
        Me.AddExpenseButton.Size = New System.Drawing.Size(169, 30)
        Me.AddExpenseButton.TabIndex = 318
        Me.AddExpenseButton.Text = "Add Indirect Expense"
        Me.AddExpenseButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintProvider.SetToolTip(Me.AddExpenseButton, "Add new indirect expense")
        Me.AddExpenseButton.UseVisualStyleBackColor = False
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintExportMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(185, 92)
        Me.RowContextMenu.Text = "Manage Subscription"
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
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-23, 676)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 326
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.FilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.ExpenseGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 80)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 565)
        Me.DataGroupBox.TabIndex = 320
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Indirect expense(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 258)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 192
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 228)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 191
        Me.NoRecordsImage.TabStop = False
        '
        'FilterComboBox
        '
        Me.FilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterComboBox.FormattingEnabled = True
        Me.FilterComboBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.FilterComboBox.Location = New System.Drawing.Point(1013, 16)
        Me.FilterComboBox.Name = "cmbfilter"
        Me.FilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.FilterComboBox.TabIndex = 190
        '
        'SelectCheckBox
        '
        Me.SelectCheckBox.AutoSize = True
        Me.SelectCheckBox.Location = New System.Drawing.Point(20, 23)
        Me.SelectCheckBox.Name = "chkselect"
        Me.SelectCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectCheckBox.TabIndex = 189
        Me.SelectCheckBox.TabStop = False
        Me.SelectCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(36, 22)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 188
        Me.SelectAllLink.TabStop = True
        Me.SelectAllLink.Text = "Select All"
        '
        'ExpenseGrid
        '
        Me.ExpenseGrid.AllowUserToAddRows = False
        Me.ExpenseGrid.AllowUserToDeleteRows = False
        Me.ExpenseGrid.AllowUserToResizeColumns = False
        Me.ExpenseGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ExpenseGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ExpenseGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExpenseGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ExpenseGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExpenseGrid.CausesValidation = False
        Me.ExpenseGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ExpenseGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExpenseGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ExpenseGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ExpenseGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.ExpenseTypeColumn, Me.ExpenseCategoryColumn, Me.DateColumn, Me.InvoiceNoColumn, Me.SupplierNameColumn, Me.MobileNoColumn, Me.AddressColumn, Me.GstinColumn, Me.StateColumn, Me.TotalAmountColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ExpenseGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ExpenseGrid.EnableHeadersVisualStyles = False
        Me.ExpenseGrid.Location = New System.Drawing.Point(6, 42)
        Me.ExpenseGrid.Name = "DataGridView1"
        Me.ExpenseGrid.RowHeadersVisible = False
        Me.ExpenseGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ExpenseGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ExpenseGrid.ShowCellErrors = False
        Me.ExpenseGrid.ShowCellToolTips = False
        Me.ExpenseGrid.ShowEditingIcon = False
        Me.ExpenseGrid.ShowRowErrors = False
        Me.ExpenseGrid.Size = New System.Drawing.Size(1116, 518)
        Me.ExpenseGrid.TabIndex = 2
        Me.ExpenseGrid.TabStop = False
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
        'ExpenseTypeColumn
        '
        Me.ExpenseTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpenseTypeColumn.DataPropertyName = "ExpenseType"
        Me.ExpenseTypeColumn.HeaderText = "Type"
        Me.ExpenseTypeColumn.Name = "Type"
        Me.ExpenseTypeColumn.ReadOnly = True
        '
        'ExpenseCategoryColumn
        '
        Me.ExpenseCategoryColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpenseCategoryColumn.DataPropertyName = "ExpenseCategory"
        Me.ExpenseCategoryColumn.HeaderText = "Expense Type"
        Me.ExpenseCategoryColumn.Name = "ExpenseType"
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "QDate"
        Me.DateColumn.ReadOnly = True
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "PurchaseBillNo"
        Me.InvoiceNoColumn.HeaderText = "Purchase Bill"
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.Width = 115
        '
        'SupplierNameColumn
        '
        Me.SupplierNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierNameColumn.DataPropertyName = "SupplierName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SupplierNameColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SupplierNameColumn.HeaderText = "Supplier"
        Me.SupplierNameColumn.Name = "ClientName"
        Me.SupplierNameColumn.ReadOnly = True
        Me.SupplierNameColumn.Width = 200
        '
        'MobileNoColumn
        '
        Me.MobileNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MobileNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.MobileNoColumn.HeaderText = "Contact No."
        Me.MobileNoColumn.Name = "MobileNo"
        Me.MobileNoColumn.ReadOnly = True
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 200
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "GSTIN"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GstinColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "ClientGSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 150
        '
        'StateColumn
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "State"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.StateColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.StateColumn.HeaderText = "State (PoS)"
        Me.StateColumn.Name = "ClientState"
        Me.StateColumn.ReadOnly = True
        Me.StateColumn.Width = 150
        '
        'TotalAmountColumn
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.Format = "c"
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "TotalAmount"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 125
        '
        'TotalLabel
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel.Location = New System.Drawing.Point(7, 654)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(188, 19)
        Me.TotalLabel.TabIndex = 327
        Me.TotalLabel.Text = "Total : Rs.0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.ExportExcelButton.TabIndex = 328
        Me.ExportExcelButton.TabStop = False
        Me.ExportExcelButton.Text = "Export 2 Excel"
        Me.ExportExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExportExcelButton.UseVisualStyleBackColor = False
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
        Me.SearchButton.Location = New System.Drawing.Point(909, 26)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 324
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'PrintExportMenuItem
        '
        Me.PrintExportMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintExportMenuItem.Image = ImageResources.IconPrint24
        Me.PrintExportMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintExportMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PrintExportMenuItem.Text = "Print / Export / Email"
        '
        'GstExpenseSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.SearchHintLabel)
        Me.Controls.Add(Me.AddExpenseButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.ExportExcelButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.TotalLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchgstexpenses"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Indirect Expenses"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.FilterPanel.ResumeLayout(False)
        Me.SelectPanel.ResumeLayout(False)
        Me.SelectPanel.PerformLayout()
        Me.FromPanel.ResumeLayout(False)
        Me.FromPanel.PerformLayout()
        Me.ToPanel.ResumeLayout(False)
        Me.ToPanel.PerformLayout()
        Me.RowContextMenu.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpenseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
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
    Friend WithEvents SearchHintLabel As System.Windows.Forms.Label
    Friend WithEvents HintProvider As System.Windows.Forms.ToolTip
    Friend WithEvents AddExpenseButton As System.Windows.Forms.Button
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportExcelButton As System.Windows.Forms.Button
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents FilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SelectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ExpenseGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents SelectAllColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpenseTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpenseCategoryColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SupplierNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintExportMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
