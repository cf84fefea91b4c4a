<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ProformaInvoiceSearchForm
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProformaInvoiceSearchForm))
        Me.GridLoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.InvoiceContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.StatusFilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.InvoiceGrid = New System.Windows.Forms.DataGridView()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuotationNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidTillColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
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
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.SearchMaskLabel = New System.Windows.Forms.Label()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.ClosedCountLabel = New System.Windows.Forms.Label()
        Me.OverdueCountLabel = New System.Windows.Forms.Label()
        Me.OpenCountLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.MarkClosedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoiceContextMenu.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SelectPanel.SuspendLayout()
        Me.FromPanel.SuspendLayout()
        Me.ToPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridLoadWorker
        '
        Me.GridLoadWorker.WorkerSupportsCancellation = True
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
        Me.AddButton.TabIndex = 7
        Me.AddButton.Text = "Add New Proforma Invoice"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.AddButton, "Add new proforma invoice")
        Me.AddButton.UseVisualStyleBackColor = False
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
        Me.KeywordTextBox.Size = New System.Drawing.Size(293, 33)
        Me.KeywordTextBox.TabIndex = 135
        Me.HintToolTip.SetToolTip(Me.KeywordTextBox, "Search in Invoice No., Customer Name, Address, Contact No., Item Name, Descriptio" &
        "n and Remarks")
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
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
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'InvoiceContextMenu
        '
        Me.InvoiceContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintExportMenuItem, Me.ConvertMenuItem, Me.MarkClosedMenuItem, Me.DeleteMenuItem})
        Me.InvoiceContextMenu.Name = "ContextMenuStrip1"
        Me.InvoiceContextMenu.Size = New System.Drawing.Size(185, 136)
        Me.InvoiceContextMenu.Text = "Manage Subscription"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DetailsMenuItem.Text = "View / Modify"
        '
        'PrintExportMenuItem
        '
        Me.PrintExportMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintExportMenuItem.Image = ImageResources.IconPrint24
        Me.PrintExportMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintExportMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PrintExportMenuItem.Text = "Print / Export / Email"
        '
        'ConvertMenuItem
        '
        Me.ConvertMenuItem.BackColor = System.Drawing.Color.White
        Me.ConvertMenuItem.Image = ImageResources.IconConvertNew24
        Me.ConvertMenuItem.Name = "Convert2InvoiceToolStripMenuItem"
        Me.ConvertMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ConvertMenuItem.Text = "Convert 2 Invoice"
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
        'DataGroupBox
        '
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.StatusFilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.InvoiceGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 566)
        Me.DataGroupBox.TabIndex = 157
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Proforma invoice(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 258)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 183
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 228)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 182
        Me.NoRecordsImage.TabStop = False
        '
        'StatusFilterComboBox
        '
        Me.StatusFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusFilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusFilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.StatusFilterComboBox.FormattingEnabled = True
        Me.StatusFilterComboBox.Items.AddRange(New Object() {"All", "Open", "Closed", "Overdue", "Non GST", "GST", "Bill of Supply"})
        Me.StatusFilterComboBox.Location = New System.Drawing.Point(1013, 15)
        Me.StatusFilterComboBox.Name = "cmbfilter"
        Me.StatusFilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.StatusFilterComboBox.TabIndex = 181
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 180
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(36, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 179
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
        Me.DeleteLink.TabIndex = 178
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.HintToolTip.SetToolTip(Me.DeleteLink, "Delete selected proforma invoice(s)")
        '
        'InvoiceGrid
        '
        Me.InvoiceGrid.AllowUserToAddRows = False
        Me.InvoiceGrid.AllowUserToDeleteRows = False
        Me.InvoiceGrid.AllowUserToResizeColumns = False
        Me.InvoiceGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.InvoiceGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.InvoiceGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InvoiceGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.InvoiceGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InvoiceGrid.CausesValidation = False
        Me.InvoiceGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.InvoiceGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.InvoiceGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.InvoiceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.InvoiceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.SerialNoColumn, Me.StatusColumn, Me.TypeColumn, Me.QuotationNoColumn, Me.DateColumn, Me.ClientNameColumn, Me.MobileNoColumn, Me.AddressColumn, Me.GstinColumn, Me.StateColumn, Me.TotalAmountColumn, Me.ValidTillColumn})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.InvoiceGrid.DefaultCellStyle = DataGridViewCellStyle7
        Me.InvoiceGrid.EnableHeadersVisualStyles = False
        Me.InvoiceGrid.Location = New System.Drawing.Point(6, 41)
        Me.InvoiceGrid.Name = "DataGridView1"
        Me.InvoiceGrid.RowHeadersVisible = False
        Me.InvoiceGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.InvoiceGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.InvoiceGrid.ShowCellErrors = False
        Me.InvoiceGrid.ShowCellToolTips = False
        Me.InvoiceGrid.ShowEditingIcon = False
        Me.InvoiceGrid.ShowRowErrors = False
        Me.InvoiceGrid.Size = New System.Drawing.Size(1116, 519)
        Me.InvoiceGrid.TabIndex = 2
        Me.InvoiceGrid.TabStop = False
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle8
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
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Width = 120
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "InvoiceType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 85
        '
        'QuotationNoColumn
        '
        Me.QuotationNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuotationNoColumn.DataPropertyName = "PerformaInvNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.QuotationNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.QuotationNoColumn.HeaderText = "P. Invoice No."
        Me.QuotationNoColumn.Name = "QuotationNo"
        Me.QuotationNoColumn.ReadOnly = True
        Me.QuotationNoColumn.Width = 115
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle9.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "QDate"
        Me.DateColumn.ReadOnly = True
        '
        'ClientNameColumn
        '
        Me.ClientNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientNameColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ClientNameColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.ClientNameColumn.HeaderText = "Customer Name"
        Me.ClientNameColumn.Name = "ClientName"
        Me.ClientNameColumn.ReadOnly = True
        Me.ClientNameColumn.Width = 200
        '
        'MobileNoColumn
        '
        Me.MobileNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MobileNoColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.MobileNoColumn.HeaderText = "Contact No."
        Me.MobileNoColumn.Name = "MobileNo"
        Me.MobileNoColumn.ReadOnly = True
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 200
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "ClientGSTIN"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GstinColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "ClientGSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 150
        '
        'StateColumn
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "State"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.StateColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.StateColumn.HeaderText = "State (PoS)"
        Me.StateColumn.Name = "ClientState"
        Me.StateColumn.ReadOnly = True
        Me.StateColumn.Width = 150
        '
        'TotalAmountColumn
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.Format = "c"
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "TotalAmount"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 125
        '
        'ValidTillColumn
        '
        Me.ValidTillColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ValidTillColumn.DataPropertyName = "ValidTill"
        DataGridViewCellStyle14.Format = "dd-MMM-yyyy"
        Me.ValidTillColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.ValidTillColumn.HeaderText = "Valid Till"
        Me.ValidTillColumn.Name = "ValidTill"
        Me.ValidTillColumn.ReadOnly = True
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
        Me.MessagePanel.TabIndex = 160
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-20, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 257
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
        Me.FilterPanel.TabIndex = 258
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
        Me.SearchButton.Location = New System.Drawing.Point(870, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 259
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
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
        Me.SearchMaskLabel.TabIndex = 260
        Me.SearchMaskLabel.Text = "Search keyword . . ."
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
        Me.ExportButton.TabIndex = 284
        Me.ExportButton.TabStop = False
        Me.ExportButton.Text = "Export 2 Excel"
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HintToolTip.SetToolTip(Me.ExportButton, "Export data showing in Excel format")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'ClosedCountLabel
        '
        Me.ClosedCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClosedCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ClosedCountLabel.Location = New System.Drawing.Point(543, 655)
        Me.ClosedCountLabel.Name = "lblclosed"
        Me.ClosedCountLabel.Size = New System.Drawing.Size(165, 19)
        Me.ClosedCountLabel.TabIndex = 272
        Me.ClosedCountLabel.Text = "Closed : 0"
        Me.ClosedCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OverdueCountLabel
        '
        Me.OverdueCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OverdueCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.OverdueCountLabel.Location = New System.Drawing.Point(372, 655)
        Me.OverdueCountLabel.Name = "lbloverdue"
        Me.OverdueCountLabel.Size = New System.Drawing.Size(165, 19)
        Me.OverdueCountLabel.TabIndex = 271
        Me.OverdueCountLabel.Text = "Overdue : 0"
        Me.OverdueCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenCountLabel
        '
        Me.OpenCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OpenCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.OpenCountLabel.Location = New System.Drawing.Point(201, 655)
        Me.OpenCountLabel.Name = "lblopen"
        Me.OpenCountLabel.Size = New System.Drawing.Size(165, 19)
        Me.OpenCountLabel.TabIndex = 270
        Me.OpenCountLabel.Text = "Open : 0"
        Me.OpenCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalLabel
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel.Location = New System.Drawing.Point(7, 654)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(188, 19)
        Me.TotalLabel.TabIndex = 269
        Me.TotalLabel.Text = "Total : Rs.0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-25, 676)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 283
        '
        'MarkClosedMenuItem
        '
        Me.MarkClosedMenuItem.BackColor = System.Drawing.Color.White
        Me.MarkClosedMenuItem.Image = ImageResources.IconPurchaseOrder24
        Me.MarkClosedMenuItem.Name = "MarkAsCLOSEDToolStripMenuItem"
        Me.MarkClosedMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.MarkClosedMenuItem.Text = "Mark as CLOSED"
        '
        'ProformaInvoiceSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.ClosedCountLabel)
        Me.Controls.Add(Me.OverdueCountLabel)
        Me.Controls.Add(Me.OpenCountLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.SearchMaskLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchperformainvoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Proforma Invoices"
        Me.InvoiceContextMenu.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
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
    Friend WithEvents GridLoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InvoiceContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents InvoiceGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents PrintExportMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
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
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents SearchMaskLabel As System.Windows.Forms.Label
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusFilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ClosedCountLabel As System.Windows.Forms.Label
    Friend WithEvents OverdueCountLabel As System.Windows.Forms.Label
    Friend WithEvents OpenCountLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SelectAllColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuotationNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValidTillColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarkClosedMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
