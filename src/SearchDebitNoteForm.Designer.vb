<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchDebitNoteForm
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
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchDebitNoteForm))
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewModifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ExportExcelButton = New System.Windows.Forms.Button()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.TypeFilterComboBox = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.NotesGrid = New System.Windows.Forms.DataGridView()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FilterPanel = New System.Windows.Forms.Panel()
        Me.ToDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SelectHeaderPanel = New System.Windows.Forms.Panel()
        Me.SelectLabel = New System.Windows.Forms.Label()
        Me.FromHeaderPanel = New System.Windows.Forms.Panel()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.ToHeaderPanel = New System.Windows.Forms.Panel()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.PeriodComboBox = New System.Windows.Forms.ComboBox()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.SearchPlaceholderLabel = New System.Windows.Forms.Label()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.AddNoteButton = New System.Windows.Forms.Button()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.RowContextMenu.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NotesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MessagePanel.SuspendLayout()
        Me.FilterPanel.SuspendLayout()
        Me.SelectHeaderPanel.SuspendLayout()
        Me.FromHeaderPanel.SuspendLayout()
        Me.ToHeaderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-23, 675)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 315
        '
        'ClientState
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "ClientState"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.StateColumn.DefaultCellStyle = DataGridViewCellStyle55
        Me.StateColumn.HeaderText = "State (PoS)"
        Me.StateColumn.Name = "ClientState"
        Me.StateColumn.ReadOnly = True
        Me.StateColumn.Width = 150
        '
        'lbltotal
        '
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalLabel.Location = New System.Drawing.Point(7, 653)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(188, 19)
        Me.TotalLabel.TabIndex = 316
        Me.TotalLabel.Text = "Total : Rs.0.00"
        Me.TotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip1
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewModifyMenuItem, Me.PrintExportMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(185, 70)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'DetailsToolStripMenuItem
        '
        Me.ViewModifyMenuItem.BackColor = System.Drawing.Color.White
        Me.ViewModifyMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ViewModifyMenuItem.Name = "DetailsToolStripMenuItem"
        Me.ViewModifyMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ViewModifyMenuItem.Text = "View / Modify"
        '
        'PrintExportEmailToolStripMenuItem
        '
        Me.PrintExportMenuItem.BackColor = System.Drawing.Color.White
        Me.PrintExportMenuItem.Image = ImageResources.IconPrint24
        Me.PrintExportMenuItem.Name = "PrintExportEmailToolStripMenuItem"
        Me.PrintExportMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PrintExportMenuItem.Text = "Print / Export / Email"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DeleteMenuItem.Text = "Delete"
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
        Me.SearchButton.Location = New System.Drawing.Point(909, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 313
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'btnexcel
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
        Me.ExportExcelButton.TabIndex = 317
        Me.ExportExcelButton.TabStop = False
        Me.ExportExcelButton.Text = "Export 2 Excel"
        Me.ExportExcelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExportExcelButton.UseVisualStyleBackColor = False
        '
        'GroupBoxData
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.TypeFilterComboBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.NotesGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1129, 565)
        Me.DataGroupBox.TabIndex = 309
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Debit note(s)"
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(539, 257)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 192
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(476, 227)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 191
        Me.NoRecordsImage.TabStop = False
        '
        'cmbfilter
        '
        Me.TypeFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeFilterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TypeFilterComboBox.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TypeFilterComboBox.FormattingEnabled = True
        Me.TypeFilterComboBox.Items.AddRange(New Object() {"All", "Non GST", "GST", "Bill of Supply"})
        Me.TypeFilterComboBox.Location = New System.Drawing.Point(1013, 15)
        Me.TypeFilterComboBox.Name = "cmbfilter"
        Me.TypeFilterComboBox.Size = New System.Drawing.Size(109, 21)
        Me.TypeFilterComboBox.TabIndex = 190
        '
        'chkselect
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(20, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 189
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        '
        'LinkSelect
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(36, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 188
        Me.SelectAllLink.TabStop = True
        Me.SelectAllLink.Text = "Select All"
        '
        'LinkDelete
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(97, 21)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 187
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.ToolTips.SetToolTip(Me.DeleteLink, "Delete selected sale return(s)")
        '
        'DataGridView1
        '
        Me.NotesGrid.AllowUserToAddRows = False
        Me.NotesGrid.AllowUserToDeleteRows = False
        Me.NotesGrid.AllowUserToResizeColumns = False
        Me.NotesGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle56.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.NotesGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle56
        Me.NotesGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.NotesGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NotesGrid.CausesValidation = False
        Me.NotesGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.NotesGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle57.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle57.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle57.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle57.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NotesGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle57
        Me.NotesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NotesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.SerialNoColumn, Me.NoteTypeColumn, Me.NoteNoColumn, Me.DateColumn, Me.InvoiceNoColumn, Me.CustomerNameColumn, Me.ContactNoColumn, Me.AddressColumn, Me.GstinColumn, Me.StateColumn, Me.TotalAmountColumn})
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NotesGrid.DefaultCellStyle = DataGridViewCellStyle58
        Me.NotesGrid.EnableHeadersVisualStyles = False
        Me.NotesGrid.Location = New System.Drawing.Point(6, 41)
        Me.NotesGrid.Name = "DataGridView1"
        Me.NotesGrid.RowHeadersVisible = False
        Me.NotesGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.NotesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.NotesGrid.ShowCellErrors = False
        Me.NotesGrid.ShowCellToolTips = False
        Me.NotesGrid.ShowEditingIcon = False
        Me.NotesGrid.ShowRowErrors = False
        Me.NotesGrid.Size = New System.Drawing.Size(1116, 518)
        Me.NotesGrid.TabIndex = 2
        Me.NotesGrid.TabStop = False
        '
        'SelectAll
        '
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "SelectAll"
        Me.SelectColumn.Width = 40
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'Type
        '
        Me.NoteTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NoteTypeColumn.DataPropertyName = "NoteType"
        Me.NoteTypeColumn.HeaderText = "Type"
        Me.NoteTypeColumn.Name = "Type"
        Me.NoteTypeColumn.ReadOnly = True
        '
        'QuotationNo
        '
        Me.NoteNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NoteNoColumn.DataPropertyName = "NoteNo"
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NoteNoColumn.DefaultCellStyle = DataGridViewCellStyle59
        Me.NoteNoColumn.HeaderText = "Note No."
        Me.NoteNoColumn.Name = "QuotationNo"
        Me.NoteNoColumn.ReadOnly = True
        Me.NoteNoColumn.Width = 115
        '
        'QDate
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle60.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle60
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "QDate"
        Me.DateColumn.ReadOnly = True
        '
        'InvoiceNo
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "InvoiceNo"
        Me.InvoiceNoColumn.Width = 115
        '
        'ClientName
        '
        Me.CustomerNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CustomerNameColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CustomerNameColumn.DefaultCellStyle = DataGridViewCellStyle61
        Me.CustomerNameColumn.HeaderText = "Customer Name"
        Me.CustomerNameColumn.Name = "ClientName"
        Me.CustomerNameColumn.ReadOnly = True
        Me.CustomerNameColumn.Width = 200
        '
        'MobileNo
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "MobileNo"
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ContactNoColumn.DefaultCellStyle = DataGridViewCellStyle62
        Me.ContactNoColumn.HeaderText = "Contact No."
        Me.ContactNoColumn.Name = "MobileNo"
        Me.ContactNoColumn.ReadOnly = True
        '
        'Address
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.AddressColumn.DefaultCellStyle = DataGridViewCellStyle63
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 200
        '
        'ClientGSTIN
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "ClientGSTIN"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GstinColumn.DefaultCellStyle = DataGridViewCellStyle64
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "ClientGSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 150
        '
        'TotalAmount
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle65.Format = "c"
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle65
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "TotalAmount"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 125
        '
        'BackgroundSearch
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'BackgroundLoadGrid
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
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
        Me.MessagePanel.TabIndex = 310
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
        'TimerMessage
        '
        Me.MessageTimer.Interval = 3000
        '
        'Panel1
        '
        Me.FilterPanel.BackColor = System.Drawing.Color.White
        Me.FilterPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FilterPanel.Controls.Add(Me.ToDatePicker)
        Me.FilterPanel.Controls.Add(Me.SelectHeaderPanel)
        Me.FilterPanel.Controls.Add(Me.FromHeaderPanel)
        Me.FilterPanel.Controls.Add(Me.ToHeaderPanel)
        Me.FilterPanel.Controls.Add(Me.FromDatePicker)
        Me.FilterPanel.Controls.Add(Me.PeriodComboBox)
        Me.FilterPanel.Location = New System.Drawing.Point(11, 25)
        Me.FilterPanel.Name = "Panel1"
        Me.FilterPanel.Size = New System.Drawing.Size(596, 33)
        Me.FilterPanel.TabIndex = 312
        '
        'dtpto
        '
        Me.ToDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ToDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ToDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ToDatePicker.Location = New System.Drawing.Point(427, 3)
        Me.ToDatePicker.Name = "dtpto"
        Me.ToDatePicker.Size = New System.Drawing.Size(164, 25)
        Me.ToDatePicker.TabIndex = 242
        '
        'Panel6
        '
        Me.SelectHeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SelectHeaderPanel.Controls.Add(Me.SelectLabel)
        Me.SelectHeaderPanel.Location = New System.Drawing.Point(-1, -1)
        Me.SelectHeaderPanel.Name = "Panel6"
        Me.SelectHeaderPanel.Size = New System.Drawing.Size(46, 33)
        Me.SelectHeaderPanel.TabIndex = 1
        '
        'Label4
        '
        Me.SelectLabel.AutoSize = True
        Me.SelectLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectLabel.Location = New System.Drawing.Point(2, 8)
        Me.SelectLabel.Name = "Label4"
        Me.SelectLabel.Size = New System.Drawing.Size(42, 17)
        Me.SelectLabel.TabIndex = 0
        Me.SelectLabel.Text = "Select"
        '
        'Panel3
        '
        Me.FromHeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FromHeaderPanel.Controls.Add(Me.FromLabel)
        Me.FromHeaderPanel.Location = New System.Drawing.Point(162, -1)
        Me.FromHeaderPanel.Name = "Panel3"
        Me.FromHeaderPanel.Size = New System.Drawing.Size(46, 33)
        Me.FromHeaderPanel.TabIndex = 0
        '
        'Label1
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromLabel.Location = New System.Drawing.Point(5, 8)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(38, 17)
        Me.FromLabel.TabIndex = 0
        Me.FromLabel.Text = "From"
        '
        'Panel4
        '
        Me.ToHeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToHeaderPanel.Controls.Add(Me.ToLabel)
        Me.ToHeaderPanel.Location = New System.Drawing.Point(378, -1)
        Me.ToHeaderPanel.Name = "Panel4"
        Me.ToHeaderPanel.Size = New System.Drawing.Size(46, 33)
        Me.ToHeaderPanel.TabIndex = 241
        '
        'Label2
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToLabel.Location = New System.Drawing.Point(14, 8)
        Me.ToLabel.Name = "Label2"
        Me.ToLabel.Size = New System.Drawing.Size(22, 17)
        Me.ToLabel.TabIndex = 0
        Me.ToLabel.Text = "To"
        '
        'dtpfrom
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(211, 3)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(164, 25)
        Me.FromDatePicker.TabIndex = 240
        '
        'cmbperiodselect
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
        'Panel2
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-23, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 311
        '
        'lblmask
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
        Me.SearchPlaceholderLabel.TabIndex = 314
        Me.SearchPlaceholderLabel.Text = "Search keyword . . ."
        Me.ToolTips.SetToolTip(Me.SearchPlaceholderLabel, "Enter either full or partial Customer Name or Contact No or Return No or Item Nam" &
        "e to search")
        '
        'btnadd
        '
        Me.AddNoteButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddNoteButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddNoteButton.FlatAppearance.BorderSize = 0
        Me.AddNoteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddNoteButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddNoteButton.ForeColor = System.Drawing.Color.White
        Me.AddNoteButton.Image = ImageResources.IconAddPlus24
        Me.AddNoteButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddNoteButton.Location = New System.Drawing.Point(981, 0)
        Me.AddNoteButton.Name = "btnadd"
        Me.AddNoteButton.Size = New System.Drawing.Size(169, 30)
        Me.AddNoteButton.TabIndex = 307
        Me.AddNoteButton.Text = "Add New Debit Note"
        Me.AddNoteButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTips.SetToolTip(Me.AddNoteButton, "Add new debit note")
        Me.AddNoteButton.UseVisualStyleBackColor = False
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
        Me.KeywordTextBox.Size = New System.Drawing.Size(332, 33)
        Me.KeywordTextBox.TabIndex = 308
        Me.ToolTips.SetToolTip(Me.KeywordTextBox, "Search in Note No., Note No., Customer Name, Contact No., Item Name, Descriptio" &
        "n and Remarks")
        '
        'frmsearchdebitnote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.TotalLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ExportExcelButton)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.FilterPanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.SearchPlaceholderLabel)
        Me.Controls.Add(Me.AddNoteButton)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchdebitnote"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Debit Notes"
        Me.RowContextMenu.ResumeLayout(False)
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NotesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        Me.FilterPanel.ResumeLayout(False)
        Me.SelectHeaderPanel.ResumeLayout(False)
        Me.SelectHeaderPanel.PerformLayout()
        Me.FromHeaderPanel.ResumeLayout(False)
        Me.FromHeaderPanel.PerformLayout()
        Me.ToHeaderPanel.ResumeLayout(False)
        Me.ToHeaderPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BottomAccentPanel As Panel
    Friend WithEvents StateColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalLabel As Label
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents ViewModifyMenuItem As ToolStripMenuItem
    Friend WithEvents PrintExportMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents SearchButton As Button
    Friend WithEvents ExportExcelButton As Button
    Friend WithEvents DataGroupBox As GroupBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents TypeFilterComboBox As ComboBox
    Friend WithEvents SelectAllCheckBox As CheckBox
    Friend WithEvents SelectAllLink As LinkLabel
    Friend WithEvents DeleteLink As LinkLabel
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents NotesGrid As DataGridView
    Friend WithEvents SelectColumn As DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents NoteTypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents NoteNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents CustomerNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessagePanel As Panel
    Friend WithEvents MessageLabel As Label
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents ToDatePicker As DateTimePicker
    Friend WithEvents SelectHeaderPanel As Panel
    Friend WithEvents SelectLabel As Label
    Friend WithEvents FromHeaderPanel As Panel
    Friend WithEvents FromLabel As Label
    Friend WithEvents ToHeaderPanel As Panel
    Friend WithEvents ToLabel As Label
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents PeriodComboBox As ComboBox
    Friend WithEvents TopAccentPanel As Panel
    Friend WithEvents SearchPlaceholderLabel As Label
    Friend WithEvents AddNoteButton As Button
    Friend WithEvents KeywordTextBox As TextBox
End Class
