<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DeliveryNoteSearchForm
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim Dgvscd As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeliveryNoteSearchForm))
        Me.DataGroupBox = New System.Windows.Forms.GroupBox
        Me.MergeInvoiceLink = New System.Windows.Forms.LinkLabel
        Me.LoadingImage = New System.Windows.Forms.PictureBox
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox
        Me.TypeFilterComboBox = New System.Windows.Forms.ComboBox
        Me.SelectCheckBox = New System.Windows.Forms.CheckBox
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel
        Me.DeleteLink = New System.Windows.Forms.LinkLabel
        Me.DeliveryGrid = New System.Windows.Forms.DataGridView
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NoteNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ClientNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MobileColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ShippingDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MessagePanel = New System.Windows.Forms.Panel
        Me.MessageLabel = New System.Windows.Forms.Label
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker
        Me.AddButton = New System.Windows.Forms.Button
        Me.SearchBox = New System.Windows.Forms.TextBox
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConvertMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TopAccentPanel = New System.Windows.Forms.Panel
        Me.FilterPanel = New System.Windows.Forms.Panel
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker
        Me.SelectLabelPanel = New System.Windows.Forms.Panel
        Me.SelectLabel = New System.Windows.Forms.Label
        Me.FromLabelPanel = New System.Windows.Forms.Panel
        Me.FromLabel = New System.Windows.Forms.Label
        Me.ToLabelPanel = New System.Windows.Forms.Panel
        Me.ToLabel = New System.Windows.Forms.Label
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker
        Me.PeriodComboBox = New System.Windows.Forms.ComboBox
        Me.SearchButton = New System.Windows.Forms.Button
        Me.SearchPlaceholderLabel = New System.Windows.Forms.Label
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.TotalLabel = New System.Windows.Forms.Label
        Me.BottomAccentPanel = New System.Windows.Forms.Panel
        Me.ExcelButton = New System.Windows.Forms.Button
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeliveryGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SelectLabelPanel.SuspendLayout()
        Me.FromLabelPanel.SuspendLayout()
        Me.ToLabelPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.MergeInvoiceLink)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.TypeFilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.DeliveryGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 566)
        Me.DataGroupBox.TabIndex = 162
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Delivery note(s)"
        '
        'MergeInvoiceLink
        '
        Me.MergeInvoiceLink.AutoSize = True
        Me.MergeInvoiceLink.Location = New System.Drawing.Point(143, 21)
        Me.MergeInvoiceLink.Name = "LinkMergedInvoice"
        Me.MergeInvoiceLink.Size = New System.Drawing.Size(89, 15)
        Me.MergeInvoiceLink.TabIndex = 190
        Me.MergeInvoiceLink.TabStop = True
        Me.MergeInvoiceLink.Text = "Merged Invoice"
        Me.ToolTips.SetToolTip(Me.MergeInvoiceLink, "Create merged invoice from selected delivery notes")
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 258)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 189
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 228)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 188
        Me.NoRecordsImage.TabStop = False
        '
        'TypeFilterComboBox
        '
        Me.TypeFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeFilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TypeFilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TypeFilterComboBox.FormattingEnabled = True
        Me.TypeFilterComboBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeFilterComboBox.Location = New System.Drawing.Point(1011, 15)
        Me.TypeFilterComboBox.Name = "cmbfilter"
        Me.TypeFilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.TypeFilterComboBox.TabIndex = 187
        '
        'SelectCheckBox
        '
        Me.SelectCheckBox.AutoSize = True
        Me.SelectCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectCheckBox.Name = "chkselect"
        Me.SelectCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectCheckBox.TabIndex = 186
        Me.SelectCheckBox.TabStop = False
        Me.SelectCheckBox.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(36, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 185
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
        Me.DeleteLink.TabIndex = 184
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.ToolTips.SetToolTip(Me.DeleteLink, "Delete delivery note(s)")
        '
        'DeliveryGrid
        '
        Me.DeliveryGrid.AllowUserToAddRows = False
        Me.DeliveryGrid.AllowUserToDeleteRows = False
        Me.DeliveryGrid.AllowUserToResizeColumns = False
        Me.DeliveryGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DeliveryGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DeliveryGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeliveryGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DeliveryGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DeliveryGrid.CausesValidation = False
        Me.DeliveryGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DeliveryGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DeliveryGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DeliveryGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DeliveryGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.SerialNoColumn, Me.TypeColumn, Me.NoteNoColumn, Me.DateColumn, Me.ClientNameColumn, Me.MobileColumn, Me.AddressColumn, Me.GstinColumn, Me.StateColumn, Me.TotalAmountColumn, Me.ShippingDateColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DeliveryGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.DeliveryGrid.EnableHeadersVisualStyles = False
        Me.DeliveryGrid.Location = New System.Drawing.Point(6, 41)
        Me.DeliveryGrid.MultiSelect = False
        Me.DeliveryGrid.Name = "DataGridView1"
        Me.DeliveryGrid.RowHeadersVisible = False
        Me.DeliveryGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DeliveryGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DeliveryGrid.ShowCellErrors = False
        Me.DeliveryGrid.ShowCellToolTips = False
        Me.DeliveryGrid.ShowEditingIcon = False
        Me.DeliveryGrid.ShowRowErrors = False
        Me.DeliveryGrid.Size = New System.Drawing.Size(1114, 520)
        Me.DeliveryGrid.TabIndex = 2
        Me.DeliveryGrid.TabStop = False
        '
        'SelectColumn
        '
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "SelectAll"
        Me.SelectColumn.Width = 40
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle5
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NoteNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.NoteNoColumn.HeaderText = "Note No."
        Me.NoteNoColumn.Name = "QuotationNo"
        Me.NoteNoColumn.ReadOnly = True
        Me.NoteNoColumn.Width = 115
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
        'MobileColumn
        '
        Me.MobileColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.MobileColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.MobileColumn.HeaderText = "Contact No."
        Me.MobileColumn.Name = "MobileNo"
        Me.MobileColumn.ReadOnly = True
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 200
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "ClientGSTIN"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GstinColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "ClientGSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 150
        '
        'StateColumn
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "State"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.StateColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.StateColumn.HeaderText = "State (PoS)"
        Me.StateColumn.Name = "ClientState"
        Me.StateColumn.ReadOnly = True
        Me.StateColumn.Width = 150
        '
        'TotalAmountColumn
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        Dgvscd.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Dgvscd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Dgvscd.Format = "c"
        Me.TotalAmountColumn.DefaultCellStyle = Dgvscd
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "TotalAmount"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 125
        '
        'ShippingDateColumn
        '
        Me.ShippingDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ShippingDateColumn.DataPropertyName = "ShippingDate"
        DataGridViewCellStyle4.Format = "dd-MMM-yyyy"
        Me.ShippingDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ShippingDateColumn.HeaderText = "Shipping Date"
        Me.ShippingDateColumn.Name = "ValidTill"
        Me.ShippingDateColumn.ReadOnly = True
        Me.ShippingDateColumn.Width = 125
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
        Me.MessagePanel.TabIndex = 165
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
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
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
        Me.AddButton.Text = "Add New Delivery Note"
        Me.AddButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTips.SetToolTip(Me.AddButton, "Add new delivery note")
        Me.AddButton.UseVisualStyleBackColor = False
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
        Me.SearchBox.Size = New System.Drawing.Size(287, 33)
        Me.SearchBox.TabIndex = 135
        Me.ToolTips.SetToolTip(Me.SearchBox, "Search in Invoice No., Customer Name, Address, Contact No., Item Name, Descriptio" & _
                "n and Remarks")
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DetailsMenuItem, Me.PrintMenuItem, Me.ConvertMenuItem, Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(185, 92)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'DetailsMenuItem
        '
        Me.DetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.DetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.DetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.DetailsMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DetailsMenuItem.Text = "View / Modify"
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintMenuItem.Image = ImageResources.IconPrint24
        Me.PrintMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PrintMenuItem.Text = "Print / Export / Email"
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
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-13, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 255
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
        Me.FilterPanel.TabIndex = 256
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
        Me.SearchButton.Location = New System.Drawing.Point(864, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 257
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'SearchPlaceholderLabel
        '
        Me.SearchPlaceholderLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SearchPlaceholderLabel.AutoSize = True
        Me.SearchPlaceholderLabel.BackColor = System.Drawing.Color.White
        Me.SearchPlaceholderLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.SearchPlaceholderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.SearchPlaceholderLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.SearchPlaceholderLabel.Location = New System.Drawing.Point(621, 33)
        Me.SearchPlaceholderLabel.Name = "lblmask"
        Me.SearchPlaceholderLabel.Size = New System.Drawing.Size(133, 17)
        Me.SearchPlaceholderLabel.TabIndex = 258
        Me.SearchPlaceholderLabel.Text = "Search keyword . . ."
        Me.ToolTips.SetToolTip(Me.SearchPlaceholderLabel, "Enter either full or partial Note No. or Customer Name or Address or Contact No." & _
                " or Item Name to search")
        '
        'TotalLabel
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel.Location = New System.Drawing.Point(7, 654)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(188, 19)
        Me.TotalLabel.TabIndex = 290
        Me.TotalLabel.Text = "Total : Rs.0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-19, 676)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 294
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
        Me.ExcelButton.TabIndex = 295
        Me.ExcelButton.TabStop = False
        Me.ExcelButton.Text = "Export 2 Excel"
        Me.ExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExcelButton.UseVisualStyleBackColor = False
        '
        'DeliveryNoteSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ExcelButton)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.SearchPlaceholderLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.SearchBox)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchdeliverychallan"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Delivery Notes"
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeliveryGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.GridContextMenu.ResumeLayout(False)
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
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DeliveryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents SearchBox As System.Windows.Forms.TextBox
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents SearchPlaceholderLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents SelectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents TypeFilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelButton As System.Windows.Forms.Button
    Friend WithEvents SelectColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShippingDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MergeInvoiceLink As System.Windows.Forms.LinkLabel
End Class
