<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseOrderSearchForm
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
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseOrderSearchForm))
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PrintExportEmailMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertToBillMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkClosedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.ClosedLink = New System.Windows.Forms.LinkLabel()
        Me.LoadingPicture = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPicture = New System.Windows.Forms.PictureBox()
        Me.StatusFilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.OrdersGrid = New System.Windows.Forms.DataGridView()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidTillColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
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
        Me.KeywordMaskLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.OpenLabel = New System.Windows.Forms.Label()
        Me.OverdueLabel = New System.Windows.Forms.Label()
        Me.ClosedLabel = New System.Windows.Forms.Label()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.RowContextMenu.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrdersGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SelectPanel.SuspendLayout()
        Me.FromPanel.SuspendLayout()
        Me.ToPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.DetailsMenuItem.Text = "View / Modify"
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintExportEmailMenuItem, Me.ConvertToBillMenuItem, Me.MarkClosedMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(196, 114)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'PrintExportEmailMenuItem
        '
        Me.PrintExportEmailMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintExportEmailMenuItem.Image = ImageResources.IconPrint24
        Me.PrintExportEmailMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintExportEmailMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.PrintExportEmailMenuItem.Text = "Print / Export / Email"
        '
        'ConvertToBillMenuItem
        '
        Me.ConvertToBillMenuItem.BackColor = System.Drawing.Color.White
        Me.ConvertToBillMenuItem.Image = ImageResources.IconConvertNew24
        Me.ConvertToBillMenuItem.Name = "Convert2PurchaseBillToolStripMenuItem"
        Me.ConvertToBillMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ConvertToBillMenuItem.Text = "Convert 2 Purchase Bill"
        '
        'MarkClosedMenuItem
        '
        Me.MarkClosedMenuItem.BackColor = System.Drawing.Color.White
        Me.MarkClosedMenuItem.Image = ImageResources.IconPurchaseOrder24
        Me.MarkClosedMenuItem.Name = "MarkAsCLOSEDToolStripMenuItem"
        Me.MarkClosedMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.MarkClosedMenuItem.Text = "Mark as CLOSED"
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
        Me.KeywordTextBox.Size = New System.Drawing.Size(290, 33)
        Me.KeywordTextBox.TabIndex = 135
        Me.ToolTipHelper.SetToolTip(Me.KeywordTextBox, "Search in Supplier Name, Address, Order No., Item Name, Description and Remarks")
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
        Me.AddButton.Text = "Add New Purchase Order"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.AddButton, "Add new purchase order")
        Me.AddButton.UseVisualStyleBackColor = False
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
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.ClosedLink)
        Me.DataGroupBox.Controls.Add(Me.LoadingPicture)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsPicture)
        Me.DataGroupBox.Controls.Add(Me.StatusFilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.OrdersGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 566)
        Me.DataGroupBox.TabIndex = 167
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Purchase order(s)"
        '
        'ClosedLink
        '
        Me.ClosedLink.AutoSize = True
        Me.ClosedLink.LinkColor = System.Drawing.Color.Green
        Me.ClosedLink.Location = New System.Drawing.Point(143, 21)
        Me.ClosedLink.Name = "LinkClosed"
        Me.ClosedLink.Size = New System.Drawing.Size(89, 15)
        Me.ClosedLink.TabIndex = 181
        Me.ClosedLink.TabStop = True
        Me.ClosedLink.Text = "Mark As Closed"
        Me.ToolTipHelper.SetToolTip(Me.ClosedLink, "Mark selected purchase order(s) as 'CLOSED'")
        '
        'LoadingPicture
        '
        Me.LoadingPicture.Image = ImageResources.IconLoading
        Me.LoadingPicture.Location = New System.Drawing.Point(539, 258)
        Me.LoadingPicture.Name = "ImageLoading"
        Me.LoadingPicture.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPicture.TabIndex = 180
        Me.LoadingPicture.TabStop = False
        Me.LoadingPicture.Visible = False
        '
        'NoRecordsPicture
        '
        Me.NoRecordsPicture.Image = ImageResources.IconNoResult
        Me.NoRecordsPicture.Location = New System.Drawing.Point(476, 228)
        Me.NoRecordsPicture.Name = "ImageNoRecords"
        Me.NoRecordsPicture.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPicture.TabIndex = 179
        Me.NoRecordsPicture.TabStop = False
        '
        'StatusFilterComboBox
        '
        Me.StatusFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusFilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusFilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.StatusFilterComboBox.FormattingEnabled = True
        Me.StatusFilterComboBox.Items.AddRange(New Object() {"All", "Open", "Closed", "Overdue", "Non GST", "GST", "Bill of Supply"})
        Me.StatusFilterComboBox.Location = New System.Drawing.Point(1011, 15)
        Me.StatusFilterComboBox.Name = "cmbfilter"
        Me.StatusFilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.StatusFilterComboBox.TabIndex = 178
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 177
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(36, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 176
        Me.SelectAllLink.TabStop = True
        Me.SelectAllLink.Text = "Select All"
        Me.ToolTipHelper.SetToolTip(Me.SelectAllLink, "Select all visible record(s)")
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
        Me.ToolTipHelper.SetToolTip(Me.DeleteLink, "Delete selected purchase order(s)")
        '
        'OrdersGrid
        '
        Me.OrdersGrid.AllowUserToAddRows = False
        Me.OrdersGrid.AllowUserToDeleteRows = False
        Me.OrdersGrid.AllowUserToResizeColumns = False
        Me.OrdersGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.OrdersGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.OrdersGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrdersGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.OrdersGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OrdersGrid.CausesValidation = False
        Me.OrdersGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.OrdersGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OrdersGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.OrdersGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.OrdersGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.SerialColumn, Me.TypeColumn, Me.OrderNoColumn, Me.DateColumn, Me.SupplierColumn, Me.ContactColumn, Me.AddressColumn, Me.GstinColumn, Me.StateColumn, Me.TotalColumn, Me.ValidTillColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OrdersGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.OrdersGrid.EnableHeadersVisualStyles = False
        Me.OrdersGrid.Location = New System.Drawing.Point(6, 41)
        Me.OrdersGrid.Name = "DataGridView1"
        Me.OrdersGrid.RowHeadersVisible = False
        Me.OrdersGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.OrdersGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.OrdersGrid.ShowCellErrors = False
        Me.OrdersGrid.ShowCellToolTips = False
        Me.OrdersGrid.ShowEditingIcon = False
        Me.OrdersGrid.ShowRowErrors = False
        Me.OrdersGrid.Size = New System.Drawing.Size(1114, 519)
        Me.OrdersGrid.TabIndex = 2
        Me.OrdersGrid.TabStop = False
        '
        'SelectColumn
        '
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "SelectAll"
        Me.SelectColumn.Width = 40
        '
        'SerialColumn
        '
        Me.SerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialColumn.FillWeight = 50.0!
        Me.SerialColumn.HeaderText = "S.No."
        Me.SerialColumn.Name = "SerialNo"
        Me.SerialColumn.ReadOnly = True
        Me.SerialColumn.Width = 60
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Width = 120
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "OrderType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 85
        '
        'OrderNoColumn
        '
        Me.OrderNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OrderNoColumn.DataPropertyName = "OrderNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.OrderNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.OrderNoColumn.HeaderText = "Order No."
        Me.OrderNoColumn.Name = "QuotationNo"
        Me.OrderNoColumn.ReadOnly = True
        Me.OrderNoColumn.Width = 115
        '
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle7.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "QDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 125
        '
        'SupplierColumn
        '
        Me.SupplierColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierColumn.DataPropertyName = "SupplierName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.SupplierColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.SupplierColumn.HeaderText = "Supplier"
        Me.SupplierColumn.Name = "ClientName"
        Me.SupplierColumn.ReadOnly = True
        Me.SupplierColumn.Width = 250
        '
        'ContactColumn
        '
        Me.ContactColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ContactColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.ContactColumn.HeaderText = "Contact No."
        Me.ContactColumn.Name = "MobileNo"
        Me.ContactColumn.ReadOnly = True
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 300
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "GSTIN"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GstinColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "ClientGSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 125
        '
        'StateColumn
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "State"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.StateColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.StateColumn.HeaderText = "State (PoS)"
        Me.StateColumn.Name = "ClientState"
        Me.StateColumn.ReadOnly = True
        Me.StateColumn.Width = 150
        '
        'TotalColumn
        '
        Me.TotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.Format = "c"
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.TotalColumn.HeaderText = "Total Amount"
        Me.TotalColumn.Name = "TotalAmount"
        Me.TotalColumn.ReadOnly = True
        Me.TotalColumn.Width = 125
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
        Me.ValidTillColumn.Width = 125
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
        Me.MessagePanel.TabIndex = 170
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.HeaderPanel.Location = New System.Drawing.Point(-17, 0)
        Me.HeaderPanel.Name = "Panel2"
        Me.HeaderPanel.Size = New System.Drawing.Size(1200, 5)
        Me.HeaderPanel.TabIndex = 253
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
        Me.FilterPanel.TabIndex = 254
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
        Me.SearchButton.Location = New System.Drawing.Point(867, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 255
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
        Me.KeywordMaskLabel.TabIndex = 256
        Me.KeywordMaskLabel.Text = "Search keyword . . ."
        Me.ToolTipHelper.SetToolTip(Me.KeywordMaskLabel, "Enter either full or partial Supplier Name or Address or Order No or Item Name to search")
        '
        'TotalLabel
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel.Location = New System.Drawing.Point(7, 654)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(188, 19)
        Me.TotalLabel.TabIndex = 265
        Me.TotalLabel.Text = "Total : Rs.0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.ExportButton.TabIndex = 283
        Me.ExportButton.TabStop = False
        Me.ExportButton.Text = "Export 2 Excel"
        Me.ExportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipHelper.SetToolTip(Me.ExportButton, "Export data showing in Excel format")
        Me.ExportButton.UseVisualStyleBackColor = False
        '
        'OpenLabel
        '
        Me.OpenLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OpenLabel.ForeColor = System.Drawing.Color.DimGray
        Me.OpenLabel.Location = New System.Drawing.Point(201, 655)
        Me.OpenLabel.Name = "lblopen"
        Me.OpenLabel.Size = New System.Drawing.Size(165, 19)
        Me.OpenLabel.TabIndex = 266
        Me.OpenLabel.Text = "Open : 0"
        Me.OpenLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OverdueLabel
        '
        Me.OverdueLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.OverdueLabel.ForeColor = System.Drawing.Color.DimGray
        Me.OverdueLabel.Location = New System.Drawing.Point(372, 655)
        Me.OverdueLabel.Name = "lbloverdue"
        Me.OverdueLabel.Size = New System.Drawing.Size(165, 19)
        Me.OverdueLabel.TabIndex = 267
        Me.OverdueLabel.Text = "Overdue : 0"
        Me.OverdueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ClosedLabel
        '
        Me.ClosedLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ClosedLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ClosedLabel.Location = New System.Drawing.Point(543, 655)
        Me.ClosedLabel.Name = "lblclosed"
        Me.ClosedLabel.Size = New System.Drawing.Size(165, 19)
        Me.ClosedLabel.TabIndex = 268
        Me.ClosedLabel.Text = "Closed : 0"
        Me.ClosedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.FooterPanel.Location = New System.Drawing.Point(-18, 676)
        Me.FooterPanel.Name = "Panel5"
        Me.FooterPanel.Size = New System.Drawing.Size(1201, 5)
        Me.FooterPanel.TabIndex = 282
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'PurchaseOrderSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.ClosedLabel)
        Me.Controls.Add(Me.OverdueLabel)
        Me.Controls.Add(Me.OpenLabel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.KeywordMaskLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchpurchaseorders"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Purchase Orders"
        Me.RowContextMenu.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrdersGrid, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents DetailsMenuItem As ToolStripMenuItem
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents PrintExportEmailMenuItem As ToolStripMenuItem
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessageTimer As Timer
    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents AddButton As Button
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessageLabel As Label
    Friend WithEvents DataGroupBox As GroupBox
    Friend WithEvents OrdersGrid As DataGridView
    Friend WithEvents MessagePanel As Panel
    Friend WithEvents ConvertToBillMenuItem As ToolStripMenuItem
    Friend WithEvents MarkClosedMenuItem As ToolStripMenuItem
    Friend WithEvents HeaderPanel As Panel
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents ToDatePicker As DateTimePicker
    Friend WithEvents SelectPanel As Panel
    Friend WithEvents SelectLabel As Label
    Friend WithEvents FromPanel As Panel
    Friend WithEvents FromLabel As Label
    Friend WithEvents ToPanel As Panel
    Friend WithEvents ToLabel As Label
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents PeriodComboBox As ComboBox
    Friend WithEvents SearchButton As Button
    Friend WithEvents KeywordMaskLabel As Label
    Friend WithEvents TotalLabel As Label
    Friend WithEvents ToolTipHelper As ToolTip
    Friend WithEvents OpenLabel As Label
    Friend WithEvents OverdueLabel As Label
    Friend WithEvents ClosedLabel As Label
    Friend WithEvents SelectAllCheckBox As CheckBox
    Friend WithEvents SelectAllLink As LinkLabel
    Friend WithEvents DeleteLink As LinkLabel
    Friend WithEvents StatusFilterComboBox As ComboBox
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents ExportButton As Button
    Friend WithEvents LoadingPicture As PictureBox
    Friend WithEvents NoRecordsPicture As PictureBox
    Friend WithEvents SelectColumn As DataGridViewCheckBoxColumn
    Friend WithEvents SerialColumn As DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents OrderNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents SupplierColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactColumn As DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As DataGridViewTextBoxColumn
    Friend WithEvents ValidTillColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClosedLink As LinkLabel
End Class
