<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockAdjustmentSearchForm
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StockAdjustmentSearchForm))
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewDetailsItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AdjustmentsGrid = New System.Windows.Forms.DataGridView()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AdjustTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AdjustReasonColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.SearchBox = New System.Windows.Forms.TextBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.FilterCombo = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheck = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.DateToPicker = New System.Windows.Forms.DateTimePicker()
        Me.SelectHeaderPanel = New System.Windows.Forms.Panel()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.FromLabelPanel = New System.Windows.Forms.Panel()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ToLabelPanel = New System.Windows.Forms.Panel()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.DateFromPicker = New System.Windows.Forms.DateTimePicker()
        Me.PeriodCombo = New System.Windows.Forms.ComboBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.SearchPlaceholder = New System.Windows.Forms.Label()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.CreditQtyLabel = New System.Windows.Forms.Label()
        Me.DebitQtyLabel = New System.Windows.Forms.Label()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.CreditAmountLabel = New System.Windows.Forms.Label()
        Me.DebitAmountLabel = New System.Windows.Forms.Label()
        Me.RowContextMenu.SuspendLayout()
        CType(Me.AdjustmentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterPanel.SuspendLayout()
        Me.SelectHeaderPanel.SuspendLayout()
        Me.FromLabelPanel.SuspendLayout()
        Me.ToLabelPanel.SuspendLayout()
        Me.SuspendLayout()
        Me.SearchWorker.WorkerSupportsCancellation = True
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewDetailsItem, Me.DeleteItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(138, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'ViewDetailsItem
        '
        Me.ViewDetailsItem.BackColor = System.Drawing.Color.White
        Me.ViewDetailsItem.Image = ImageResources.IconInfoPopup24
        Me.ViewDetailsItem.Name = "DetailsToolStripMenuItem"
        Me.ViewDetailsItem.Size = New System.Drawing.Size(137, 22)
        Me.ViewDetailsItem.Text = "View Details"
        '
        'DeleteItem
        '
        Me.DeleteItem.BackColor = System.Drawing.Color.White
        Me.DeleteItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteItem.Image = ImageResources.IconDelete24
        Me.DeleteItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteItem.Text = "Delete"
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'AdjustmentsGrid
        '
        Me.AdjustmentsGrid.AllowUserToAddRows = False
        Me.AdjustmentsGrid.AllowUserToDeleteRows = False
        Me.AdjustmentsGrid.AllowUserToResizeColumns = False
        Me.AdjustmentsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.AdjustmentsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.AdjustmentsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdjustmentsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.AdjustmentsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AdjustmentsGrid.CausesValidation = False
        Me.AdjustmentsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.AdjustmentsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AdjustmentsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.AdjustmentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AdjustmentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.TranDateColumn, Me.AdjustTypeColumn, Me.ProductNameColumn, Me.AdjustReasonColumn, Me.QtyColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AdjustmentsGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.AdjustmentsGrid.EnableHeadersVisualStyles = False
        Me.AdjustmentsGrid.Location = New System.Drawing.Point(6, 41)
        Me.AdjustmentsGrid.Name = "DataGridView1"
        Me.AdjustmentsGrid.RowHeadersVisible = False
        Me.AdjustmentsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AdjustmentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.AdjustmentsGrid.ShowCellErrors = False
        Me.AdjustmentsGrid.ShowCellToolTips = False
        Me.AdjustmentsGrid.ShowEditingIcon = False
        Me.AdjustmentsGrid.ShowRowErrors = False
        Me.AdjustmentsGrid.Size = New System.Drawing.Size(1114, 520)
        Me.AdjustmentsGrid.TabIndex = 1
        Me.AdjustmentsGrid.TabStop = False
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'TranDateColumn
        '
        Me.TranDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TranDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.TranDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TranDateColumn.HeaderText = "Date"
        Me.TranDateColumn.Name = "TranDate"
        Me.TranDateColumn.ReadOnly = True
        '
        'AdjustTypeColumn
        '
        Me.AdjustTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AdjustTypeColumn.DataPropertyName = "AdjustType"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AdjustTypeColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AdjustTypeColumn.HeaderText = "Adjust Type"
        Me.AdjustTypeColumn.Name = "AdjustType"
        Me.AdjustTypeColumn.ReadOnly = True
        Me.AdjustTypeColumn.Width = 115
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 200
        '
        'AdjustReasonColumn
        '
        Me.AdjustReasonColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AdjustReasonColumn.DataPropertyName = "AdjustReason"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AdjustReasonColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AdjustReasonColumn.HeaderText = "Reason"
        Me.AdjustReasonColumn.Name = "AdjustReason"
        Me.AdjustReasonColumn.ReadOnly = True
        Me.AdjustReasonColumn.Width = 220
        '
        'QtyColumn
        '
        Me.QtyColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QtyColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.QtyColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.QtyColumn.HeaderText = "Quantity"
        Me.QtyColumn.Name = "Qty"
        Me.QtyColumn.ReadOnly = True
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Amount"
        Me.AmountColumn.ReadOnly = True
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 273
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
        Me.MessagePanel.TabIndex = 62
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
        'SearchBox
        '
        Me.SearchBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchBox.BackColor = System.Drawing.SystemColors.Window
        Me.SearchBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.SearchBox.Location = New System.Drawing.Point(613, 25)
        Me.SearchBox.MaxLength = 30
        Me.SearchBox.Name = "txtkeyword"
        Me.SearchBox.Size = New System.Drawing.Size(337, 33)
        Me.SearchBox.TabIndex = 135
        Me.ToolTipHelper.SetToolTip(Me.SearchBox, "Search in Adjust Type, Item Name, Reason and Remarks")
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
        Me.AddButton.Text = "Add New Stock Adj."
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.AddButton, "Add new stock adjustment")
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.FilterCombo)
        Me.DataGroupBox.Controls.Add(Me.SelectAllCheck)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.AdjustmentsGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 566)
        Me.DataGroupBox.TabIndex = 61
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Stock adjustment(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 258)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 174
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 228)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 173
        Me.NoRecordsImage.TabStop = False
        '
        'FilterCombo
        '
        Me.FilterCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterCombo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterCombo.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterCombo.FormattingEnabled = True
        Me.FilterCombo.Items.AddRange(New Object() {"All", "Credit", "Debit"})
        Me.FilterCombo.Location = New System.Drawing.Point(1012, 15)
        Me.FilterCombo.Name = "cmbfilter"
        Me.FilterCombo.Size = New System.Drawing.Size(109, 21)
        Me.FilterCombo.TabIndex = 172
        '
        'SelectAllCheck
        '
        Me.SelectAllCheck.AutoSize = True
        Me.SelectAllCheck.Location = New System.Drawing.Point(20, 22)
        Me.SelectAllCheck.Name = "chkselect"
        Me.SelectAllCheck.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheck.TabIndex = 171
        Me.SelectAllCheck.TabStop = False
        Me.SelectAllCheck.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(36, 21)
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
        Me.DeleteLink.Location = New System.Drawing.Point(97, 21)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 169
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.ToolTipHelper.SetToolTip(Me.DeleteLink, "Delete selected stock adjustment(s)")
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
        Me.FilterPanel.Controls.Add(Me.DateToPicker)
        Me.FilterPanel.Controls.Add(Me.SelectHeaderPanel)
        Me.FilterPanel.Controls.Add(Me.FromLabelPanel)
        Me.FilterPanel.Controls.Add(Me.ToLabelPanel)
        Me.FilterPanel.Controls.Add(Me.DateFromPicker)
        Me.FilterPanel.Controls.Add(Me.PeriodCombo)
        Me.FilterPanel.Location = New System.Drawing.Point(11, 25)
        Me.FilterPanel.Name = "Panel1"
        Me.FilterPanel.Size = New System.Drawing.Size(596, 33)
        Me.FilterPanel.TabIndex = 252
        '
        'DateToPicker
        '
        Me.DateToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DateToPicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DateToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateToPicker.Location = New System.Drawing.Point(427, 3)
        Me.DateToPicker.Name = "dtpto"
        Me.DateToPicker.Size = New System.Drawing.Size(164, 25)
        Me.DateToPicker.TabIndex = 242
        '
        'SelectHeaderPanel
        '
        Me.SelectHeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SelectHeaderPanel.Controls.Add(Me.SelectLabel)
        Me.SelectHeaderPanel.Location = New System.Drawing.Point(-1, -1)
        Me.SelectHeaderPanel.Name = "Panel6"
        Me.SelectHeaderPanel.Size = New System.Drawing.Size(46, 33)
        Me.SelectHeaderPanel.TabIndex = 1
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
        'DateFromPicker
        '
        Me.DateFromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DateFromPicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DateFromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateFromPicker.Location = New System.Drawing.Point(211, 3)
        Me.DateFromPicker.Name = "dtpfrom"
        Me.DateFromPicker.Size = New System.Drawing.Size(164, 25)
        Me.DateFromPicker.TabIndex = 240
        '
        'PeriodCombo
        '
        Me.PeriodCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodCombo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PeriodCombo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PeriodCombo.FormattingEnabled = True
        Me.PeriodCombo.Items.AddRange(New Object() {"Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year", "Custom"})
        Me.PeriodCombo.Location = New System.Drawing.Point(49, 3)
        Me.PeriodCombo.Name = "cmbperiodselect"
        Me.PeriodCombo.Size = New System.Drawing.Size(109, 25)
        Me.PeriodCombo.TabIndex = 148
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
        'SearchPlaceholder
        '
        Me.SearchPlaceholder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchPlaceholder.AutoSize = True
        Me.SearchPlaceholder.BackColor = System.Drawing.Color.White
        Me.SearchPlaceholder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchPlaceholder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SearchPlaceholder.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchPlaceholder.Location = New System.Drawing.Point(621, 33)
        Me.SearchPlaceholder.Name = "lblmask"
        Me.SearchPlaceholder.Size = New System.Drawing.Size(133, 17)
        Me.SearchPlaceholder.TabIndex = 254
        Me.SearchPlaceholder.Text = "Search keyword . . ."
        Me.ToolTipHelper.SetToolTip(Me.SearchPlaceholder, "Enter either full or partial Adjust Type or Item Name or Reason or Remarks to se" &
        "arch")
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
        Me.ExportButton.Location = New System.Drawing.Point(1015, 649)
        Me.ExportButton.Name = "btnexcel"
        Me.ExportButton.Size = New System.Drawing.Size(125, 25)
        Me.ExportButton.TabIndex = 281
        Me.ExportButton.TabStop = False
        Me.ExportButton.Text = "Export 2 Excel"
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.ExportButton, "Export data showing in Excel format")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'CreditQtyLabel
        '
        Me.CreditQtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CreditQtyLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CreditQtyLabel.Location = New System.Drawing.Point(11, 654)
        Me.CreditQtyLabel.Name = "lblcredit"
        Me.CreditQtyLabel.Size = New System.Drawing.Size(159, 19)
        Me.CreditQtyLabel.TabIndex = 265
        Me.CreditQtyLabel.Text = "Credit Qty. : 0"
        Me.CreditQtyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DebitQtyLabel
        '
        Me.DebitQtyLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DebitQtyLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DebitQtyLabel.Location = New System.Drawing.Point(381, 654)
        Me.DebitQtyLabel.Name = "lbldebit"
        Me.DebitQtyLabel.Size = New System.Drawing.Size(159, 19)
        Me.DebitQtyLabel.TabIndex = 266
        Me.DebitQtyLabel.Text = "Debit Qty. : 0"
        Me.DebitQtyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-22, 676)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 280
        '
        'CreditAmountLabel
        '
        Me.CreditAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CreditAmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CreditAmountLabel.Location = New System.Drawing.Point(176, 654)
        Me.CreditAmountLabel.Name = "lblcreditamt"
        Me.CreditAmountLabel.Size = New System.Drawing.Size(199, 19)
        Me.CreditAmountLabel.TabIndex = 282
        Me.CreditAmountLabel.Text = "Credit Amt. : 0"
        Me.CreditAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DebitAmountLabel
        '
        Me.DebitAmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DebitAmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DebitAmountLabel.Location = New System.Drawing.Point(546, 654)
        Me.DebitAmountLabel.Name = "lbldebitamount"
        Me.DebitAmountLabel.Size = New System.Drawing.Size(199, 19)
        Me.DebitAmountLabel.TabIndex = 283
        Me.DebitAmountLabel.Text = "Debit Amt. : 0"
        Me.DebitAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StockAdjustmentSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.DebitAmountLabel)
        Me.Controls.Add(Me.CreditAmountLabel)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.DebitQtyLabel)
        Me.Controls.Add(Me.CreditQtyLabel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.SearchPlaceholder)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.SearchBox)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchstockadjustments"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Stock Adjustments"
        Me.RowContextMenu.ResumeLayout(False)
        CType(Me.AdjustmentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterPanel.ResumeLayout(False)
        Me.SelectHeaderPanel.ResumeLayout(False)
        Me.SelectHeaderPanel.PerformLayout()
        Me.FromLabelPanel.ResumeLayout(False)
        Me.FromLabelPanel.PerformLayout()
        Me.ToLabelPanel.ResumeLayout(False)
        Me.ToLabelPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewDetailsItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents AdjustmentsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents SearchBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents FilterPanel As System.Windows.Forms.Panel
    Friend WithEvents DateToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SelectHeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents SelectLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabelPanel As System.Windows.Forms.Panel
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ToLabelPanel As System.Windows.Forms.Panel
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents DateFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents PeriodCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents SearchPlaceholder As System.Windows.Forms.Label
    Friend WithEvents CreditQtyLabel As System.Windows.Forms.Label
    Friend WithEvents DebitQtyLabel As System.Windows.Forms.Label
    Friend WithEvents SelectAllCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents FilterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SelectAllColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TranDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdjustTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdjustReasonColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditAmountLabel As System.Windows.Forms.Label
    Friend WithEvents DebitAmountLabel As System.Windows.Forms.Label
End Class
