Partial Class InvoiceListForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvoiceListForm))
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuotationNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileNoColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientGstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientStateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DueDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreatedOnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShowStatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.ItemNameCheckBox = New System.Windows.Forms.CheckBox()
        Me.InvoiceNoCheckBox = New System.Windows.Forms.CheckBox()
        Me.MobileCheckBox = New System.Windows.Forms.CheckBox()
        Me.ClientCheckBox = New System.Windows.Forms.CheckBox()
        Me.MaskLabel2 = New System.Windows.Forms.Label()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.DataGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.LinkCancel = New System.Windows.Forms.LinkLabel()
        Me.WaitLabel = New System.Windows.Forms.Label()
        Me.LinkPrint = New System.Windows.Forms.LinkLabel()
        Me.PaidLink = New System.Windows.Forms.LinkLabel()
        Me.LoadingImage2 = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.FilterComboBox2 = New System.Windows.Forms.ComboBox()
        Me.SelectCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.SelectLink2 = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink2 = New System.Windows.Forms.LinkLabel()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintExportEmailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateInvoiceCloneMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertToDeliveryNoteMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkAsPaidMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.PeriodComboBox2 = New System.Windows.Forms.ComboBox()
        Me.SecondPanel = New System.Windows.Forms.Panel()
        Me.FirstPanel = New System.Windows.Forms.Panel()
        Me.ToDatePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.SixthPanel = New System.Windows.Forms.Panel()
        Me.FourthLabel = New System.Windows.Forms.Label()
        Me.ThirdPanel = New System.Windows.Forms.Panel()
        Me.FirstLabel = New System.Windows.Forms.Label()
        Me.FourthPanel = New System.Windows.Forms.Panel()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.FifthPanel = New System.Windows.Forms.Panel()
        Me.PaidLabel2 = New System.Windows.Forms.Label()
        Me.UnpaidLabel = New System.Windows.Forms.Label()
        Me.TotalLabel2 = New System.Windows.Forms.Label()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExcelButton = New System.Windows.Forms.Button()
        Me.OverdueLabel2 = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ResetButton2 = New System.Windows.Forms.Button()
        Me.QuickSearchButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.PrintWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.DataGroupBox2.SuspendLayout()
        Me.PrintPanel.SuspendLayout()
        CType(Me.LoadingImage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        Me.FirstPanel.SuspendLayout()
        Me.SixthPanel.SuspendLayout()
        Me.ThirdPanel.SuspendLayout()
        Me.FourthPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.ResultsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.TypeColumn, Me.QuotationNoColumn, Me.QDateColumn, Me.ClientNameColumn, Me.MobileNoColumn2, Me.AddressColumn, Me.ClientStateColumn, Me.ClientGstinColumn, Me.TotalAmountColumn, Me.IdColumn, Me.ShowStatusColumn, Me.StatusColumn, Me.CreatedOnColumn, Me.DueDateColumn})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle21
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 41)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(1116, 523)
        Me.ResultsGrid.TabIndex = 2
        Me.ResultsGrid.TabStop = False
        '
        'SelectAll
        '
        Me.SelectAllColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectAllColumn.HeaderText = ""
        Me.SelectAllColumn.Name = "SelectAll"
        Me.SelectAllColumn.Width = 40
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'Status
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle23
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Width = 125
        '
        'Type
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "InvoiceType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 85
        '
        'QuotationNo
        '
        Me.QuotationNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuotationNoColumn.DataPropertyName = "InvoiceNo"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.QuotationNoColumn.DefaultCellStyle = DataGridViewCellStyle24
        Me.QuotationNoColumn.HeaderText = "Invoice No."
        Me.QuotationNoColumn.Name = "QuotationNo"
        Me.QuotationNoColumn.ReadOnly = True
        Me.QuotationNoColumn.Width = 115
        '
        'QDate
        '
        Me.QDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QDateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.Format = "dd-MMM-yyyy"
        Me.QDateColumn.DefaultCellStyle = DataGridViewCellStyle25
        Me.QDateColumn.HeaderText = "Date"
        Me.QDateColumn.Name = "QDate"
        Me.QDateColumn.ReadOnly = True
        '
        'ClientName
        '
        Me.ClientNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientNameColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientNameColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.ClientNameColumn.HeaderText = "Customer Name"
        Me.ClientNameColumn.Name = "ClientName"
        Me.ClientNameColumn.ReadOnly = True
        Me.ClientNameColumn.Width = 200
        '
        'MobileNo
        '
        Me.MobileNoColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileNoColumn2.DataPropertyName = "MobileNo"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MobileNoColumn2.DefaultCellStyle = DataGridViewCellStyle27
        Me.MobileNoColumn2.HeaderText = "Contact No."
        Me.MobileNoColumn2.Name = "MobileNo"
        Me.MobileNoColumn2.ReadOnly = True
        '
        'Address
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle28
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 200
        '
        'ClientGSTIN
        '
        Me.ClientGstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientGstinColumn.DataPropertyName = "ClientGSTIN"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ClientGstinColumn.DefaultCellStyle = DataGridViewCellStyle29
        Me.ClientGstinColumn.HeaderText = "GSTIN"
        Me.ClientGstinColumn.Name = "ClientGSTIN"
        Me.ClientGstinColumn.ReadOnly = True
        Me.ClientGstinColumn.Width = 150
        '
        'ClientState
        '
        Me.ClientStateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientStateColumn.DataPropertyName = "ClientState"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ClientStateColumn.DefaultCellStyle = DataGridViewCellStyle30
        Me.ClientStateColumn.HeaderText = "State (PoS)"
        Me.ClientStateColumn.Name = "ClientState"
        Me.ClientStateColumn.ReadOnly = True
        Me.ClientStateColumn.Width = 150
        '
        'TotalAmount
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.Format = "c"
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle31
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "TotalAmount"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 125
        '
        'DueDate
        '
        Me.DueDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DueDateColumn.DataPropertyName = "DueDate"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "dd-MM-yyyy"
        Me.DueDateColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.DueDateColumn.HeaderText = "Due Date"
        Me.DueDateColumn.Name = "DueDate"
        Me.DueDateColumn.ReadOnly = True
        Me.DueDateColumn.Width = 140
        '
        'CreatedOn
        '
        Me.CreatedOnColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreatedOnColumn.DataPropertyName = "CreatedOn"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "dd-MM-yyyy HH:mm:ss"
        Me.CreatedOnColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.CreatedOnColumn.HeaderText = "Created On"
        Me.CreatedOnColumn.Name = "CreatedOn"
        Me.CreatedOnColumn.ReadOnly = True
        Me.CreatedOnColumn.Width = 140
        Me.IdColumn.DataPropertyName = "Id"
        Me.IdColumn.Name = "Id"
        Me.ShowStatusColumn.DataPropertyName = "ShowStatus"
        Me.ShowStatusColumn.Name = "ShowStatus"
        '
        'PanelMessage
        '
        Me.MessagePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessagePanel.Controls.Add(Me.MessageLabel)
        Me.MessagePanel.Location = New System.Drawing.Point(-1, -1)
        Me.MessagePanel.Name = "PanelMessage"
        Me.MessagePanel.Size = New System.Drawing.Size(1153, 30)
        Me.MessagePanel.TabIndex = 165
        '
        'lblmsg
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(12, 3)
        Me.MessageLabel.Name = "lblmsg"
        Me.MessageLabel.Size = New System.Drawing.Size(22, 21)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "--"
        '
        'chkitemname
        '
        Me.ItemNameCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemNameCheckBox.AutoSize = True
        Me.ItemNameCheckBox.Checked = True
        Me.ItemNameCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ItemNameCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameCheckBox.Location = New System.Drawing.Point(870, 65)
        Me.ItemNameCheckBox.Name = "chkitemname"
        Me.ItemNameCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.ItemNameCheckBox.TabIndex = 147
        Me.ItemNameCheckBox.Text = "Item Name"
        Me.ItemNameCheckBox.UseVisualStyleBackColor = True
        Me.ItemNameCheckBox.Visible = False
        '
        'chkinvoiceno
        '
        Me.InvoiceNoCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InvoiceNoCheckBox.AutoSize = True
        Me.InvoiceNoCheckBox.Checked = True
        Me.InvoiceNoCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InvoiceNoCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InvoiceNoCheckBox.Location = New System.Drawing.Point(784, 65)
        Me.InvoiceNoCheckBox.Name = "chkinvoiceno"
        Me.InvoiceNoCheckBox.Size = New System.Drawing.Size(80, 17)
        Me.InvoiceNoCheckBox.TabIndex = 144
        Me.InvoiceNoCheckBox.Text = "Invoice No"
        Me.InvoiceNoCheckBox.UseVisualStyleBackColor = True
        Me.InvoiceNoCheckBox.Visible = False
        '
        'chkmobile
        '
        Me.MobileCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MobileCheckBox.AutoSize = True
        Me.MobileCheckBox.Checked = True
        Me.MobileCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MobileCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MobileCheckBox.Location = New System.Drawing.Point(694, 65)
        Me.MobileCheckBox.Name = "chkmobile"
        Me.MobileCheckBox.Size = New System.Drawing.Size(84, 17)
        Me.MobileCheckBox.TabIndex = 143
        Me.MobileCheckBox.Text = "Contact No"
        Me.MobileCheckBox.UseVisualStyleBackColor = True
        Me.MobileCheckBox.Visible = False
        '
        'chkclient
        '
        Me.ClientCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClientCheckBox.AutoSize = True
        Me.ClientCheckBox.Checked = True
        Me.ClientCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ClientCheckBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ClientCheckBox.Location = New System.Drawing.Point(604, 65)
        Me.ClientCheckBox.Name = "chkclient"
        Me.ClientCheckBox.Size = New System.Drawing.Size(88, 17)
        Me.ClientCheckBox.TabIndex = 142
        Me.ClientCheckBox.Text = "Client Name"
        Me.ClientCheckBox.UseVisualStyleBackColor = True
        Me.ClientCheckBox.Visible = False
        '
        'lblmask
        '
        Me.MaskLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskLabel2.AutoSize = True
        Me.MaskLabel2.BackColor = System.Drawing.Color.White
        Me.MaskLabel2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MaskLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MaskLabel2.ForeColor = System.Drawing.Color.DarkGray
        Me.MaskLabel2.Location = New System.Drawing.Point(621, 33)
        Me.MaskLabel2.Name = "lblmask"
        Me.MaskLabel2.Size = New System.Drawing.Size(133, 17)
        Me.MaskLabel2.TabIndex = 136
        Me.MaskLabel2.Text = "Search keyword . . ."
        '
        'txtkeyword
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
        Me.HintToolTip.SetToolTip(Me.KeywordTextBox, "Search in Invoice No., Customer Name, Address, Contact No., Item Name, Item Tag, " &
        "Description and Remarks")
        '
        'GroupBoxData
        '
        Me.DataGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox2.Controls.Add(Me.PrintPanel)
        Me.DataGroupBox2.Controls.Add(Me.LinkPrint)
        Me.DataGroupBox2.Controls.Add(Me.PaidLink)
        Me.DataGroupBox2.Controls.Add(Me.LoadingImage2)
        Me.DataGroupBox2.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox2.Controls.Add(Me.FilterComboBox2)
        Me.DataGroupBox2.Controls.Add(Me.SelectCheckBox2)
        Me.DataGroupBox2.Controls.Add(Me.SelectLink2)
        Me.DataGroupBox2.Controls.Add(Me.DeleteLink2)
        Me.DataGroupBox2.Controls.Add(Me.ResultsGrid)
        Me.DataGroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox2.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox2.Name = "GroupBoxData"
        Me.DataGroupBox2.Size = New System.Drawing.Size(1129, 568)
        Me.DataGroupBox2.TabIndex = 162
        Me.DataGroupBox2.TabStop = False
        Me.DataGroupBox2.Text = "Invoice(s)"
        '
        'PanelPrint
        '
        Me.PrintPanel.BackColor = System.Drawing.SystemColors.Info
        Me.PrintPanel.Controls.Add(Me.LinkCancel)
        Me.PrintPanel.Controls.Add(Me.WaitLabel)
        Me.PrintPanel.Location = New System.Drawing.Point(399, 269)
        Me.PrintPanel.Name = "PanelPrint"
        Me.PrintPanel.Size = New System.Drawing.Size(317, 30)
        Me.PrintPanel.TabIndex = 334
        Me.PrintPanel.Visible = False
        '
        'LinkCancel
        '
        Me.LinkCancel.AutoSize = True
        Me.LinkCancel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.LinkCancel.Location = New System.Drawing.Point(257, 4)
        Me.LinkCancel.Name = "LinkCancel"
        Me.LinkCancel.Size = New System.Drawing.Size(56, 21)
        Me.LinkCancel.TabIndex = 334
        Me.LinkCancel.TabStop = True
        Me.LinkCancel.Text = "Cancel"
        '
        'lblmsgwait
        '
        Me.WaitLabel.BackColor = System.Drawing.SystemColors.Info
        Me.WaitLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.WaitLabel.ForeColor = System.Drawing.Color.Gray
        Me.WaitLabel.Location = New System.Drawing.Point(3, 3)
        Me.WaitLabel.Name = "lblmsgwait"
        Me.WaitLabel.Size = New System.Drawing.Size(259, 23)
        Me.WaitLabel.TabIndex = 333
        Me.WaitLabel.Text = "Please wait......preparing"
        Me.WaitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkPrint
        '
        Me.LinkPrint.AutoSize = True
        Me.LinkPrint.Location = New System.Drawing.Point(225, 21)
        Me.LinkPrint.Name = "LinkPrint"
        Me.LinkPrint.Size = New System.Drawing.Size(32, 15)
        Me.LinkPrint.TabIndex = 282
        Me.LinkPrint.TabStop = True
        Me.LinkPrint.Text = "Print"
        Me.HintToolTip.SetToolTip(Me.LinkPrint, "Print selected invoice(s)")
        '
        'LinkPaid
        '
        Me.PaidLink.AutoSize = True
        Me.PaidLink.LinkColor = System.Drawing.Color.Green
        Me.PaidLink.Location = New System.Drawing.Point(143, 21)
        Me.PaidLink.Name = "LinkPaid"
        Me.PaidLink.Size = New System.Drawing.Size(76, 15)
        Me.PaidLink.TabIndex = 281
        Me.PaidLink.TabStop = True
        Me.PaidLink.Text = "Mark As Paid"
        Me.HintToolTip.SetToolTip(Me.PaidLink, "Mark selected invoice(s) as 'PAID'")
        '
        'ImageLoading
        '
        Me.LoadingImage2.Image = ImageResources.IconLoading
        Me.LoadingImage2.Location = New System.Drawing.Point(539, 259)
        Me.LoadingImage2.Name = "ImageLoading"
        Me.LoadingImage2.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage2.TabIndex = 280
        Me.LoadingImage2.TabStop = False
        Me.LoadingImage2.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 229)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 279
        Me.NoRecordsImage.TabStop = False
        '
        'cmbfilter
        '
        Me.FilterComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FilterComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FilterComboBox2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.FilterComboBox2.FormattingEnabled = True
        Me.FilterComboBox2.Items.AddRange(New Object() {"All", "Paid", "Unpaid", "Overdue", "Non GST", "GST", "Bill of Supply"})
        Me.FilterComboBox2.Location = New System.Drawing.Point(1013, 15)
        Me.FilterComboBox2.Name = "cmbfilter"
        Me.FilterComboBox2.Size = New System.Drawing.Size(109, 21)
        Me.FilterComboBox2.TabIndex = 278
        '
        'chkselect
        '
        Me.SelectCheckBox2.AutoSize = True
        Me.SelectCheckBox2.Location = New System.Drawing.Point(20, 22)
        Me.SelectCheckBox2.Name = "chkselect"
        Me.SelectCheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.SelectCheckBox2.TabIndex = 277
        Me.SelectCheckBox2.TabStop = False
        Me.SelectCheckBox2.UseVisualStyleBackColor = True
        '
        'LinkSelect
        '
        Me.SelectLink2.AutoSize = True
        Me.SelectLink2.Location = New System.Drawing.Point(36, 21)
        Me.SelectLink2.Name = "LinkSelect"
        Me.SelectLink2.Size = New System.Drawing.Size(55, 15)
        Me.SelectLink2.TabIndex = 276
        Me.SelectLink2.TabStop = True
        Me.SelectLink2.Text = "Select All"
        '
        'LinkDelete
        '
        Me.DeleteLink2.AutoSize = True
        Me.DeleteLink2.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink2.Location = New System.Drawing.Point(97, 21)
        Me.DeleteLink2.Name = "LinkDelete"
        Me.DeleteLink2.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink2.TabIndex = 275
        Me.DeleteLink2.TabStop = True
        Me.DeleteLink2.Text = "Delete"
        Me.HintToolTip.SetToolTip(Me.DeleteLink2, "Delete selected invoice(s)")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintExportEmailMenuItem, Me.CreateInvoiceCloneMenuItem2, Me.ConvertToDeliveryNoteMenuItem2, Me.MarkAsPaidMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(205, 136)
        Me.ContextMenu.Text = "Manage Subscription"
        '
        'DetailsToolStripMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.DetailsMenuItem.Text = "View / Modify"
        '
        'PrintExportEmailToolStripMenuItem
        '
        Me.PrintExportEmailMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintExportEmailMenuItem.Image = ImageResources.IconPrint24
        Me.PrintExportEmailMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintExportEmailMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.PrintExportEmailMenuItem.Text = "Print / Export / Email"
        '
        'CreateInvoiceCloneToolStripMenuItem
        '
        Me.CreateInvoiceCloneMenuItem2.BackColor = System.Drawing.Color.White
        Me.CreateInvoiceCloneMenuItem2.Image = ImageResources.IconClone24
        Me.CreateInvoiceCloneMenuItem2.Name = "CreateInvoiceCloneToolStripMenuItem"
        Me.CreateInvoiceCloneMenuItem2.Size = New System.Drawing.Size(204, 22)
        Me.CreateInvoiceCloneMenuItem2.Text = "Create Invoice Clone"
        '
        'ConvertToDeliveryNoteToolStripMenuItem
        '
        Me.ConvertToDeliveryNoteMenuItem2.BackColor = System.Drawing.Color.White
        Me.ConvertToDeliveryNoteMenuItem2.Image = ImageResources.IconConvertNew24
        Me.ConvertToDeliveryNoteMenuItem2.Name = "ConvertToDeliveryNoteToolStripMenuItem"
        Me.ConvertToDeliveryNoteMenuItem2.Size = New System.Drawing.Size(204, 22)
        Me.ConvertToDeliveryNoteMenuItem2.Text = "Convert to Delivery Note"
        '
        'MarkAsPAIDToolStripMenuItem
        '
        Me.MarkAsPaidMenuItem.BackColor = System.Drawing.Color.White
        Me.MarkAsPaidMenuItem.Image = ImageResources.IconPurchaseOrder24
        Me.MarkAsPaidMenuItem.Name = "MarkAsPAIDToolStripMenuItem"
        Me.MarkAsPaidMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.MarkAsPaidMenuItem.Text = "Mark as PAID"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'BackgroundWorker1
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'Timer1
        '
        Me.MessageTimer.Interval = 3000
        '
        'BackgroundWorker2
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'cmbperiodselect
        '
        Me.PeriodComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PeriodComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PeriodComboBox2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PeriodComboBox2.FormattingEnabled = True
        Me.PeriodComboBox2.Items.AddRange(New Object() {"Today", "Yesterday", "This week", "Last 7 days", "Last 14 days", "This month", "Last 30 days", "Last month", "This year", "Custom"})
        Me.PeriodComboBox2.Location = New System.Drawing.Point(49, 3)
        Me.PeriodComboBox2.Name = "cmbperiodselect"
        Me.PeriodComboBox2.Size = New System.Drawing.Size(109, 25)
        Me.PeriodComboBox2.TabIndex = 148
        '
        'Panel2
        '
        Me.SecondPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SecondPanel.Location = New System.Drawing.Point(0, 0)
        Me.SecondPanel.Name = "Panel2"
        Me.SecondPanel.Size = New System.Drawing.Size(1200, 5)
        Me.SecondPanel.TabIndex = 249
        '
        'Panel1
        '
        Me.FirstPanel.BackColor = System.Drawing.Color.White
        Me.FirstPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FirstPanel.Controls.Add(Me.ToDatePicker2)
        Me.FirstPanel.Controls.Add(Me.SixthPanel)
        Me.FirstPanel.Controls.Add(Me.ThirdPanel)
        Me.FirstPanel.Controls.Add(Me.FourthPanel)
        Me.FirstPanel.Controls.Add(Me.FromDatePicker2)
        Me.FirstPanel.Controls.Add(Me.PeriodComboBox2)
        Me.FirstPanel.Location = New System.Drawing.Point(11, 25)
        Me.FirstPanel.Name = "Panel1"
        Me.FirstPanel.Size = New System.Drawing.Size(596, 33)
        Me.FirstPanel.TabIndex = 250
        '
        'dtpto
        '
        Me.ToDatePicker2.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToDatePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker2.Location = New System.Drawing.Point(427, 3)
        Me.ToDatePicker2.Name = "dtpto"
        Me.ToDatePicker2.Size = New System.Drawing.Size(164, 25)
        Me.ToDatePicker2.TabIndex = 242
        '
        'Panel6
        '
        Me.SixthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SixthPanel.Controls.Add(Me.FourthLabel)
        Me.SixthPanel.Location = New System.Drawing.Point(-1, -1)
        Me.SixthPanel.Name = "Panel6"
        Me.SixthPanel.Size = New System.Drawing.Size(46, 33)
        Me.SixthPanel.TabIndex = 1
        '
        'Label4
        '
        Me.FourthLabel.AutoSize = True
        Me.FourthLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthLabel.Location = New System.Drawing.Point(2, 8)
        Me.FourthLabel.Name = "Label4"
        Me.FourthLabel.Size = New System.Drawing.Size(42, 17)
        Me.FourthLabel.TabIndex = 0
        Me.FourthLabel.Text = "Select"
        '
        'Panel3
        '
        Me.ThirdPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ThirdPanel.Controls.Add(Me.FirstLabel)
        Me.ThirdPanel.Location = New System.Drawing.Point(162, -1)
        Me.ThirdPanel.Name = "Panel3"
        Me.ThirdPanel.Size = New System.Drawing.Size(46, 33)
        Me.ThirdPanel.TabIndex = 0
        '
        'Label1
        '
        Me.FirstLabel.AutoSize = True
        Me.FirstLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstLabel.Location = New System.Drawing.Point(5, 8)
        Me.FirstLabel.Name = "Label1"
        Me.FirstLabel.Size = New System.Drawing.Size(38, 17)
        Me.FirstLabel.TabIndex = 0
        Me.FirstLabel.Text = "From"
        '
        'Panel4
        '
        Me.FourthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FourthPanel.Controls.Add(Me.SecondLabel)
        Me.FourthPanel.Location = New System.Drawing.Point(378, -1)
        Me.FourthPanel.Name = "Panel4"
        Me.FourthPanel.Size = New System.Drawing.Size(46, 33)
        Me.FourthPanel.TabIndex = 241
        '
        'Label2
        '
        Me.SecondLabel.AutoSize = True
        Me.SecondLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondLabel.Location = New System.Drawing.Point(14, 8)
        Me.SecondLabel.Name = "Label2"
        Me.SecondLabel.Size = New System.Drawing.Size(22, 17)
        Me.SecondLabel.TabIndex = 0
        Me.SecondLabel.Text = "To"
        '
        'dtpfrom
        '
        Me.FromDatePicker2.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FromDatePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker2.Location = New System.Drawing.Point(211, 3)
        Me.FromDatePicker2.Name = "dtpfrom"
        Me.FromDatePicker2.Size = New System.Drawing.Size(164, 25)
        Me.FromDatePicker2.TabIndex = 240
        '
        'Panel5
        '
        Me.FifthPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FifthPanel.Location = New System.Drawing.Point(-25, 676)
        Me.FifthPanel.Name = "Panel5"
        Me.FifthPanel.Size = New System.Drawing.Size(1201, 5)
        Me.FifthPanel.TabIndex = 257
        '
        'lblpaid
        '
        Me.PaidLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PaidLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.PaidLabel2.Location = New System.Drawing.Point(228, 654)
        Me.PaidLabel2.Name = "lblpaid"
        Me.PaidLabel2.Size = New System.Drawing.Size(165, 19)
        Me.PaidLabel2.TabIndex = 259
        Me.PaidLabel2.Text = "Paid : 0"
        Me.PaidLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblunpaid
        '
        Me.UnpaidLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UnpaidLabel.ForeColor = System.Drawing.Color.DimGray
        Me.UnpaidLabel.Location = New System.Drawing.Point(399, 654)
        Me.UnpaidLabel.Name = "lblunpaid"
        Me.UnpaidLabel.Size = New System.Drawing.Size(165, 19)
        Me.UnpaidLabel.TabIndex = 260
        Me.UnpaidLabel.Text = "Unpaid : 0"
        Me.UnpaidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltotal
        '
        Me.TotalLabel2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel2.Location = New System.Drawing.Point(8, 654)
        Me.TotalLabel2.Name = "lbltotal"
        Me.TotalLabel2.Size = New System.Drawing.Size(214, 19)
        Me.TotalLabel2.TabIndex = 262
        Me.TotalLabel2.Text = "Total : Rs.0.00"
        Me.TotalLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnexcel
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
        Me.ExcelButton.TabIndex = 285
        Me.ExcelButton.TabStop = False
        Me.ExcelButton.Text = "Export 2 Excel"
        Me.ExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.ExcelButton, "Export data showing in Excel format")
        Me.ExcelButton.UseVisualStyleBackColor = False
        '
        'lbloverdue
        '
        Me.OverdueLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OverdueLabel2.ForeColor = System.Drawing.Color.DimGray
        Me.OverdueLabel2.Location = New System.Drawing.Point(570, 654)
        Me.OverdueLabel2.Name = "lbloverdue"
        Me.OverdueLabel2.Size = New System.Drawing.Size(165, 19)
        Me.OverdueLabel2.TabIndex = 263
        Me.OverdueLabel2.Text = "Overdue : 0"
        Me.OverdueLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnsearch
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
        Me.SearchButton.TabIndex = 136
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'btnreset
        '
        Me.ResetButton2.BackColor = System.Drawing.Color.Red
        Me.ResetButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton2.FlatAppearance.BorderSize = 0
        Me.ResetButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton2.ForeColor = System.Drawing.Color.White
        Me.ResetButton2.Image = ImageResources.IconRestart24
        Me.ResetButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton2.Location = New System.Drawing.Point(1060, 41)
        Me.ResetButton2.Name = "btnreset"
        Me.ResetButton2.Size = New System.Drawing.Size(80, 40)
        Me.ResetButton2.TabIndex = 8
        Me.ResetButton2.Text = "Reset"
        Me.ResetButton2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton2.UseVisualStyleBackColor = False
        Me.ResetButton2.Visible = False
        '
        'btnsearch1
        '
        Me.QuickSearchButton.BackColor = System.Drawing.Color.Green
        Me.QuickSearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QuickSearchButton.FlatAppearance.BorderSize = 0
        Me.QuickSearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.QuickSearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.QuickSearchButton.ForeColor = System.Drawing.Color.White
        Me.QuickSearchButton.Image = ImageResources.IconSearch24
        Me.QuickSearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.QuickSearchButton.Location = New System.Drawing.Point(974, 42)
        Me.QuickSearchButton.Name = "btnsearch1"
        Me.QuickSearchButton.Size = New System.Drawing.Size(80, 40)
        Me.QuickSearchButton.TabIndex = 7
        Me.QuickSearchButton.Text = "Search"
        Me.QuickSearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.QuickSearchButton.UseVisualStyleBackColor = False
        Me.QuickSearchButton.Visible = False
        '
        'btnadd
        '
        Me.AddButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddButton.ForeColor = System.Drawing.Color.White
        Me.AddButton.Image = ImageResources.IconAddPlus24
        Me.AddButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddButton.Location = New System.Drawing.Point(981, 5)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(169, 30)
        Me.AddButton.TabIndex = 7
        Me.AddButton.Text = "Add New Invoice"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'BackgroundWorker3
        '
        Me.PrintWorker.WorkerReportsProgress = True
        Me.PrintWorker.WorkerSupportsCancellation = True
        '
        'frmsearchinvoices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ExcelButton)
        Me.Controls.Add(Me.OverdueLabel2)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.TotalLabel2)
        Me.Controls.Add(Me.UnpaidLabel)
        Me.Controls.Add(Me.PaidLabel2)
        Me.Controls.Add(Me.FifthPanel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ResetButton2)
        Me.Controls.Add(Me.MaskLabel2)
        Me.Controls.Add(Me.QuickSearchButton)
        Me.Controls.Add(Me.ItemNameCheckBox)
        Me.Controls.Add(Me.InvoiceNoCheckBox)
        Me.Controls.Add(Me.FirstPanel)
        Me.Controls.Add(Me.MobileCheckBox)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.ClientCheckBox)
        Me.Controls.Add(Me.SecondPanel)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.DataGroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchinvoices"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Invoices"
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.DataGroupBox2.ResumeLayout(False)
        Me.DataGroupBox2.PerformLayout()
        Me.PrintPanel.ResumeLayout(False)
        Me.PrintPanel.PerformLayout()
        CType(Me.LoadingImage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        Me.FirstPanel.ResumeLayout(False)
        Me.SixthPanel.ResumeLayout(False)
        Me.SixthPanel.PerformLayout()
        Me.ThirdPanel.ResumeLayout(False)
        Me.ThirdPanel.PerformLayout()
        Me.FourthPanel.ResumeLayout(False)
        Me.FourthPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
