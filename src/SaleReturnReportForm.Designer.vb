<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaleReturnReportForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaleReturnReportForm))
        Me.BillOfSupplyRadio = New System.Windows.Forms.RadioButton()
        Me.GstRadio = New System.Windows.Forms.RadioButton()
        Me.NonGstRadio = New System.Windows.Forms.RadioButton()
        Me.AllRadio = New System.Windows.Forms.RadioButton()
        Me.MaskLabel = New System.Windows.Forms.Label()
        Me.InvoiceNoCheck = New System.Windows.Forms.CheckBox()
        Me.ContactNoCheck = New System.Windows.Forms.CheckBox()
        Me.ClientNameCheck = New System.Windows.Forms.CheckBox()
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ExportLink = New System.Windows.Forms.LinkLabel()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.TotalLabel = New System.Windows.Forms.Label()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.ResultGrid = New System.Windows.Forms.DataGridView()
        Me.TotalPanel = New System.Windows.Forms.Panel()
        Me.ResultGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.CriteriaGroup = New System.Windows.Forms.GroupBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReturnNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalPanel.SuspendLayout()
        Me.ResultGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CriteriaGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'BillOfSupplyRadio
        '
        Me.BillOfSupplyRadio.AutoSize = True
        Me.BillOfSupplyRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BillOfSupplyRadio.Location = New System.Drawing.Point(744, 100)
        Me.BillOfSupplyRadio.Name = "rbbill"
        Me.BillOfSupplyRadio.Size = New System.Drawing.Size(94, 19)
        Me.BillOfSupplyRadio.TabIndex = 176
        Me.BillOfSupplyRadio.Text = "Bill of Supply"
        Me.BillOfSupplyRadio.UseVisualStyleBackColor = True
        '
        'GstRadio
        '
        Me.GstRadio.AutoSize = True
        Me.GstRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstRadio.Location = New System.Drawing.Point(692, 100)
        Me.GstRadio.Name = "rbgst"
        Me.GstRadio.Size = New System.Drawing.Size(46, 19)
        Me.GstRadio.TabIndex = 175
        Me.GstRadio.Text = "GST"
        Me.GstRadio.UseVisualStyleBackColor = True
        '
        'NonGstRadio
        '
        Me.NonGstRadio.AutoSize = True
        Me.NonGstRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NonGstRadio.Location = New System.Drawing.Point(614, 100)
        Me.NonGstRadio.Name = "rbnongst"
        Me.NonGstRadio.Size = New System.Drawing.Size(72, 19)
        Me.NonGstRadio.TabIndex = 174
        Me.NonGstRadio.Text = "Non GST"
        Me.NonGstRadio.UseVisualStyleBackColor = True
        '
        'AllRadio
        '
        Me.AllRadio.AutoSize = True
        Me.AllRadio.Checked = True
        Me.AllRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllRadio.Location = New System.Drawing.Point(569, 100)
        Me.AllRadio.Name = "rball"
        Me.AllRadio.Size = New System.Drawing.Size(39, 19)
        Me.AllRadio.TabIndex = 173
        Me.AllRadio.TabStop = True
        Me.AllRadio.Text = "All"
        Me.AllRadio.UseVisualStyleBackColor = True
        '
        'MaskLabel
        '
        Me.MaskLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskLabel.AutoSize = True
        Me.MaskLabel.BackColor = System.Drawing.Color.White
        Me.MaskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.MaskLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MaskLabel.Location = New System.Drawing.Point(846, 31)
        Me.MaskLabel.Name = "lblmask"
        Me.MaskLabel.Size = New System.Drawing.Size(262, 17)
        Me.MaskLabel.TabIndex = 154
        Me.MaskLabel.Text = "Client Name or Contact No or Invoice No"
        '
        'InvoiceNoCheck
        '
        Me.InvoiceNoCheck.AutoSize = True
        Me.InvoiceNoCheck.Checked = True
        Me.InvoiceNoCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InvoiceNoCheck.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InvoiceNoCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InvoiceNoCheck.Location = New System.Drawing.Point(1031, 60)
        Me.InvoiceNoCheck.Name = "chkinvoiceno"
        Me.InvoiceNoCheck.Size = New System.Drawing.Size(80, 17)
        Me.InvoiceNoCheck.TabIndex = 153
        Me.InvoiceNoCheck.Text = "Invoice No"
        Me.InvoiceNoCheck.UseVisualStyleBackColor = True
        '
        'ContactNoCheck
        '
        Me.ContactNoCheck.AutoSize = True
        Me.ContactNoCheck.Checked = True
        Me.ContactNoCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ContactNoCheck.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ContactNoCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ContactNoCheck.Location = New System.Drawing.Point(945, 60)
        Me.ContactNoCheck.Name = "chkmobileno"
        Me.ContactNoCheck.Size = New System.Drawing.Size(84, 17)
        Me.ContactNoCheck.TabIndex = 152
        Me.ContactNoCheck.Text = "Contact No"
        Me.ContactNoCheck.UseVisualStyleBackColor = True
        '
        'ClientNameCheck
        '
        Me.ClientNameCheck.AutoSize = True
        Me.ClientNameCheck.Checked = True
        Me.ClientNameCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ClientNameCheck.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ClientNameCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ClientNameCheck.Location = New System.Drawing.Point(851, 60)
        Me.ClientNameCheck.Name = "chkclientname"
        Me.ClientNameCheck.Size = New System.Drawing.Size(88, 17)
        Me.ClientNameCheck.TabIndex = 150
        Me.ClientNameCheck.Text = "Client Name"
        Me.ClientNameCheck.UseVisualStyleBackColor = True
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeywordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(12, 24)
        Me.KeywordTextBox.MaxLength = 30
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(1099, 30)
        Me.KeywordTextBox.TabIndex = 149
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'ExportLink
        '
        Me.ExportLink.AutoSize = True
        Me.ExportLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportLink.Location = New System.Drawing.Point(1039, 645)
        Me.ExportLink.Name = "btnexport"
        Me.ExportLink.Size = New System.Drawing.Size(99, 19)
        Me.ExportLink.TabIndex = 166
        Me.ExportLink.TabStop = True
        Me.ExportLink.Text = "Export To Excel"
        Me.ExportLink.Visible = False
        '
        'UptoPicker
        '
        Me.UptoPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoPicker.Location = New System.Drawing.Point(305, 98)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(210, 23)
        Me.UptoPicker.TabIndex = 148
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(50, 98)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(210, 23)
        Me.FromPicker.TabIndex = 147
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Location = New System.Drawing.Point(9, 103)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'TotalLabel
        '
        Me.TotalLabel.AutoSize = True
        Me.TotalLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TotalLabel.Location = New System.Drawing.Point(3, 8)
        Me.TotalLabel.Name = "lbltotal"
        Me.TotalLabel.Size = New System.Drawing.Size(115, 15)
        Me.TotalLabel.TabIndex = 9
        Me.TotalLabel.Text = "Total Amount : 0.00"
        '
        'UptoLabel
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Location = New System.Drawing.Point(266, 102)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.UptoLabel.TabIndex = 145
        Me.UptoLabel.Text = "Upto"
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DateColumn, Me.TypeColumn, Me.ReturnNoColumn, Me.InvoiceNoColumn, Me.ClientColumn, Me.MobileColumn, Me.AmountColumn, Me.RemarksColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ResultGrid.EnableHeadersVisualStyles = False
        Me.ResultGrid.Location = New System.Drawing.Point(6, 19)
        Me.ResultGrid.MultiSelect = False
        Me.ResultGrid.Name = "DataGridView1"
        Me.ResultGrid.ReadOnly = True
        Me.ResultGrid.RowHeadersVisible = False
        Me.ResultGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultGrid.ShowCellErrors = False
        Me.ResultGrid.ShowCellToolTips = False
        Me.ResultGrid.ShowEditingIcon = False
        Me.ResultGrid.ShowRowErrors = False
        Me.ResultGrid.Size = New System.Drawing.Size(1113, 442)
        Me.ResultGrid.TabIndex = 1
        Me.ResultGrid.TabStop = False
        '
        'TotalPanel
        '
        Me.TotalPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TotalPanel.Controls.Add(Me.TotalLabel)
        Me.TotalPanel.Location = New System.Drawing.Point(12, 639)
        Me.TotalPanel.Name = "Panel1"
        Me.TotalPanel.Size = New System.Drawing.Size(193, 30)
        Me.TotalPanel.TabIndex = 167
        '
        'ResultGroup
        '
        Me.ResultGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultGroup.Controls.Add(Me.LoadingImage)
        Me.ResultGroup.Controls.Add(Me.NoRecordsImage)
        Me.ResultGroup.Controls.Add(Me.ResultGrid)
        Me.ResultGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultGroup.Location = New System.Drawing.Point(12, 158)
        Me.ResultGroup.Name = "GroupBoxData"
        Me.ResultGroup.Size = New System.Drawing.Size(1126, 470)
        Me.ResultGroup.TabIndex = 165
        Me.ResultGroup.TabStop = False
        Me.ResultGroup.Text = "Search Result(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(538, 223)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 163
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(475, 193)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 162
        Me.NoRecordsImage.TabStop = False
        '
        'CriteriaGroup
        '
        Me.CriteriaGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CriteriaGroup.Controls.Add(Me.BillOfSupplyRadio)
        Me.CriteriaGroup.Controls.Add(Me.GstRadio)
        Me.CriteriaGroup.Controls.Add(Me.NonGstRadio)
        Me.CriteriaGroup.Controls.Add(Me.AllRadio)
        Me.CriteriaGroup.Controls.Add(Me.MaskLabel)
        Me.CriteriaGroup.Controls.Add(Me.InvoiceNoCheck)
        Me.CriteriaGroup.Controls.Add(Me.ContactNoCheck)
        Me.CriteriaGroup.Controls.Add(Me.ClientNameCheck)
        Me.CriteriaGroup.Controls.Add(Me.KeywordTextBox)
        Me.CriteriaGroup.Controls.Add(Me.ResetButton)
        Me.CriteriaGroup.Controls.Add(Me.SearchButton)
        Me.CriteriaGroup.Controls.Add(Me.UptoPicker)
        Me.CriteriaGroup.Controls.Add(Me.FromPicker)
        Me.CriteriaGroup.Controls.Add(Me.FromLabel)
        Me.CriteriaGroup.Controls.Add(Me.UptoLabel)
        Me.CriteriaGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriteriaGroup.Location = New System.Drawing.Point(12, 12)
        Me.CriteriaGroup.Name = "GroupBox1"
        Me.CriteriaGroup.Size = New System.Drawing.Size(1126, 140)
        Me.CriteriaGroup.TabIndex = 164
        Me.CriteriaGroup.TabStop = False
        Me.CriteriaGroup.Text = "Search criteria"
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.Red
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(1031, 88)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 40)
        Me.ResetButton.TabIndex = 8
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.Green
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(945, 88)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 40)
        Me.SearchButton.TabIndex = 7
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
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
        'DateColumn
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "TranDate"
        DataGridViewCellStyle2.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "TDate"
        Me.DateColumn.ReadOnly = True
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "ReturnType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "IType"
        Me.TypeColumn.ReadOnly = True
        '
        'ReturnNoColumn
        '
        Me.ReturnNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReturnNoColumn.DataPropertyName = "ReturnNo"
        Me.ReturnNoColumn.HeaderText = "Sale Return No."
        Me.ReturnNoColumn.Name = "ReturnNo"
        Me.ReturnNoColumn.ReadOnly = True
        Me.ReturnNoColumn.Width = 125
        '
        'InvoiceNoColumn
        '
        Me.InvoiceNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.InvoiceNoColumn.DataPropertyName = "InvoiceNo"
        Me.InvoiceNoColumn.HeaderText = "Invoice No."
        Me.InvoiceNoColumn.Name = "InvN"
        Me.InvoiceNoColumn.ReadOnly = True
        Me.InvoiceNoColumn.Width = 120
        '
        'ClientColumn
        '
        Me.ClientColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientColumn.DataPropertyName = "ClientName"
        Me.ClientColumn.HeaderText = "Client Name"
        Me.ClientColumn.Name = "Client"
        Me.ClientColumn.ReadOnly = True
        Me.ClientColumn.Width = 250
        '
        'MobileColumn
        '
        Me.MobileColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileColumn.DataPropertyName = "MobileNo"
        Me.MobileColumn.HeaderText = "Contact No"
        Me.MobileColumn.Name = "Mobile"
        Me.MobileColumn.ReadOnly = True
        Me.MobileColumn.Width = 120
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle5.Format = "c"
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Total"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 125
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 300
        '
        'SaleReturnReportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ExportLink)
        Me.Controls.Add(Me.TotalPanel)
        Me.Controls.Add(Me.ResultGroup)
        Me.Controls.Add(Me.CriteriaGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportsalereturn"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Sale Returns - Report"
        CType(Me.ResultGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalPanel.ResumeLayout(False)
        Me.TotalPanel.PerformLayout()
        Me.ResultGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CriteriaGroup.ResumeLayout(False)
        Me.CriteriaGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BillOfSupplyRadio As RadioButton
    Friend WithEvents GstRadio As RadioButton
    Friend WithEvents NonGstRadio As RadioButton
    Friend WithEvents AllRadio As RadioButton
    Friend WithEvents MaskLabel As Label
    Friend WithEvents InvoiceNoCheck As CheckBox
    Friend WithEvents ContactNoCheck As CheckBox
    Friend WithEvents ClientNameCheck As CheckBox
    Friend WithEvents KeywordTextBox As TextBox
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ExportLink As LinkLabel
    Friend WithEvents ResetButton As Button
    Friend WithEvents SearchButton As Button
    Friend WithEvents UptoPicker As DateTimePicker
    Friend WithEvents FromPicker As DateTimePicker
    Friend WithEvents FromLabel As Label
    Friend WithEvents TotalLabel As Label
    Friend WithEvents UptoLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents ResultGrid As DataGridView
    Friend WithEvents TotalPanel As Panel
    Friend WithEvents ResultGroup As GroupBox
    Friend WithEvents CriteriaGroup As GroupBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReturnNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClientColumn As DataGridViewTextBoxColumn
    Friend WithEvents MobileColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
End Class
