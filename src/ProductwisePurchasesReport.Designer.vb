<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductwisePurchasesReport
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductwisePurchasesReport))
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.ProductComboBox = New System.Windows.Forms.ComboBox()
        Me.ProductLabel = New System.Windows.Forms.Label()
        Me.UptoDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.CriteriaGroupBox = New System.Windows.Forms.GroupBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.ResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.ExportLink = New System.Windows.Forms.LinkLabel()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SupplierColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BillNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubTotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IgstColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShippingColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RoundOffColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CriteriaGroupBox.SuspendLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'cmbproduct
        '
        Me.ProductComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProductComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProductComboBox.FormattingEnabled = True
        Me.ProductComboBox.Location = New System.Drawing.Point(109, 37)
        Me.ProductComboBox.MaxLength = 50
        Me.ProductComboBox.Name = "cmbproduct"
        Me.ProductComboBox.Size = New System.Drawing.Size(200, 23)
        Me.ProductComboBox.TabIndex = 150
        '
        'Label2
        '
        Me.ProductLabel.AutoSize = True
        Me.ProductLabel.Location = New System.Drawing.Point(44, 40)
        Me.ProductLabel.Name = "Label2"
        Me.ProductLabel.Size = New System.Drawing.Size(49, 15)
        Me.ProductLabel.TabIndex = 149
        Me.ProductLabel.Text = "Product"
        '
        'dtpupto
        '
        Me.UptoDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoDatePicker.Location = New System.Drawing.Point(700, 37)
        Me.UptoDatePicker.Name = "dtpupto"
        Me.UptoDatePicker.Size = New System.Drawing.Size(180, 23)
        Me.UptoDatePicker.TabIndex = 148
        '
        'dtpfrom
        '
        Me.FromDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromDatePicker.Location = New System.Drawing.Point(415, 37)
        Me.FromDatePicker.Name = "dtpfrom"
        Me.FromDatePicker.Size = New System.Drawing.Size(180, 23)
        Me.FromDatePicker.TabIndex = 147
        '
        'Label1
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Location = New System.Drawing.Point(350, 40)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'Label24
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Location = New System.Drawing.Point(635, 40)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.UptoLabel.TabIndex = 145
        Me.UptoLabel.Text = "Upto"
        '
        'GroupBox1
        '
        Me.CriteriaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CriteriaGroupBox.Controls.Add(Me.ProductComboBox)
        Me.CriteriaGroupBox.Controls.Add(Me.ProductLabel)
        Me.CriteriaGroupBox.Controls.Add(Me.ResetButton)
        Me.CriteriaGroupBox.Controls.Add(Me.SearchButton)
        Me.CriteriaGroupBox.Controls.Add(Me.UptoDatePicker)
        Me.CriteriaGroupBox.Controls.Add(Me.FromDatePicker)
        Me.CriteriaGroupBox.Controls.Add(Me.FromLabel)
        Me.CriteriaGroupBox.Controls.Add(Me.UptoLabel)
        Me.CriteriaGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriteriaGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.CriteriaGroupBox.Name = "GroupBox1"
        Me.CriteriaGroupBox.Size = New System.Drawing.Size(1126, 81)
        Me.CriteriaGroupBox.TabIndex = 160
        Me.CriteriaGroupBox.TabStop = False
        Me.CriteriaGroupBox.Text = "Search criteria"
        '
        'btnreset
        '
        Me.ResetButton.BackColor = System.Drawing.Color.Red
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(1027, 28)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 40)
        Me.ResetButton.TabIndex = 8
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'btnsearch
        '
        Me.SearchButton.BackColor = System.Drawing.Color.Green
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(941, 28)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 40)
        Me.SearchButton.TabIndex = 7
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.AllowUserToDeleteRows = False
        Me.ResultsGrid.AllowUserToResizeColumns = False
        Me.ResultsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ResultsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ResultsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ResultsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ResultsGrid.CausesValidation = False
        Me.ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ResultsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResultsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TypeColumn, Me.SupplierColumn, Me.BillNoColumn, Me.DateColumn, Me.SubTotalColumn, Me.CgstColumn, Me.SgstColumn, Me.IgstColumn, Me.DiscountColumn, Me.ShippingColumn, Me.RoundOffColumn, Me.TotalColumn, Me.RemarksColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResultsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ResultsGrid.EnableHeadersVisualStyles = False
        Me.ResultsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ResultsGrid.Name = "DataGridView1"
        Me.ResultsGrid.ReadOnly = True
        Me.ResultsGrid.RowHeadersVisible = False
        Me.ResultsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ResultsGrid.ShowCellErrors = False
        Me.ResultsGrid.ShowCellToolTips = False
        Me.ResultsGrid.ShowEditingIcon = False
        Me.ResultsGrid.ShowRowErrors = False
        Me.ResultsGrid.Size = New System.Drawing.Size(1114, 523)
        Me.ResultsGrid.TabIndex = 162
        Me.ResultsGrid.TabStop = False
        '
        'GroupBoxData
        '
        Me.ResultsGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsGroupBox.Controls.Add(Me.LoadingImage)
        Me.ResultsGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ResultsGroupBox.Controls.Add(Me.ResultsGrid)
        Me.ResultsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ResultsGroupBox.Location = New System.Drawing.Point(12, 118)
        Me.ResultsGroupBox.Name = "GroupBoxData"
        Me.ResultsGroupBox.Size = New System.Drawing.Size(1126, 551)
        Me.ResultsGroupBox.TabIndex = 159
        Me.ResultsGroupBox.TabStop = False
        Me.ResultsGroupBox.Text = "Search Result(s)"
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(538, 250)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 174
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(475, 220)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 173
        Me.NoRecordsImage.TabStop = False
        '
        'btnexport
        '
        Me.ExportLink.AutoSize = True
        Me.ExportLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportLink.Location = New System.Drawing.Point(1039, 96)
        Me.ExportLink.Name = "btnexport"
        Me.ExportLink.Size = New System.Drawing.Size(99, 19)
        Me.ExportLink.TabIndex = 162
        Me.ExportLink.TabStop = True
        Me.ExportLink.Text = "Export To Excel"
        Me.ExportLink.Visible = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'Type
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "PurchaseType"
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "Type"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 125
        '
        'Supplier
        '
        Me.SupplierColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SupplierColumn.DataPropertyName = "CompanyName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SupplierColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SupplierColumn.HeaderText = "Supplier"
        Me.SupplierColumn.Name = "Supplier"
        Me.SupplierColumn.ReadOnly = True
        Me.SupplierColumn.Width = 200
        '
        'PBillNo
        '
        Me.BillNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BillNoColumn.DataPropertyName = "PBillNo"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BillNoColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.BillNoColumn.HeaderText = "Bill No."
        Me.BillNoColumn.Name = "PBillNo"
        Me.BillNoColumn.ReadOnly = True
        Me.BillNoColumn.Width = 105
        '
        'PurchaseDate
        '
        Me.DateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DateColumn.DataPropertyName = "PurchaseDate"
        DataGridViewCellStyle7.Format = "dd-MMM-yyyy"
        Me.DateColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.DateColumn.HeaderText = "Date"
        Me.DateColumn.Name = "PurchaseDate"
        Me.DateColumn.ReadOnly = True
        Me.DateColumn.Width = 105
        '
        'SubTotal
        '
        Me.SubTotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SubTotalColumn.DataPropertyName = "SubTotal"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.SubTotalColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.SubTotalColumn.HeaderText = "SubTotal"
        Me.SubTotalColumn.Name = "SubTotal"
        Me.SubTotalColumn.ReadOnly = True
        '
        'CGST
        '
        Me.CgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CgstColumn.DataPropertyName = "CGST"
        DataGridViewCellStyle9.Format = "C2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.CgstColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.CgstColumn.HeaderText = "CGST"
        Me.CgstColumn.Name = "CGST"
        Me.CgstColumn.ReadOnly = True
        '
        'SGST
        '
        Me.SgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SgstColumn.DataPropertyName = "SGST"
        DataGridViewCellStyle10.Format = "C2"
        Me.SgstColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.SgstColumn.HeaderText = "SGST"
        Me.SgstColumn.Name = "SGST"
        Me.SgstColumn.ReadOnly = True
        '
        'IGST
        '
        Me.IgstColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.IgstColumn.DataPropertyName = "IGST"
        DataGridViewCellStyle11.Format = "C2"
        Me.IgstColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.IgstColumn.HeaderText = "IGST"
        Me.IgstColumn.Name = "IGST"
        Me.IgstColumn.ReadOnly = True
        '
        'DiscountAmt
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "DiscountAmt"
        DataGridViewCellStyle12.Format = "C2"
        Me.DiscountColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.DiscountColumn.HeaderText = "Disc. Amt"
        Me.DiscountColumn.Name = "DiscountAmt"
        Me.DiscountColumn.ReadOnly = True
        Me.DiscountColumn.Width = 105
        '
        'Shipping
        '
        Me.ShippingColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ShippingColumn.DataPropertyName = "ShippingAmt"
        DataGridViewCellStyle13.Format = "C2"
        Me.ShippingColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.ShippingColumn.HeaderText = "Shipp. Amt"
        Me.ShippingColumn.Name = "Shipping"
        Me.ShippingColumn.ReadOnly = True
        Me.ShippingColumn.Width = 105
        '
        'RoundOff
        '
        Me.RoundOffColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RoundOffColumn.DataPropertyName = "RoundOff"
        DataGridViewCellStyle14.Format = "C2"
        Me.RoundOffColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.RoundOffColumn.HeaderText = "Round Off"
        Me.RoundOffColumn.Name = "RoundOff"
        Me.RoundOffColumn.ReadOnly = True
        '
        'TotalAmt
        '
        Me.TotalColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle15.Format = "C2"
        Me.TotalColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.TotalColumn.HeaderText = "Total Amt"
        Me.TotalColumn.Name = "TotalAmt"
        Me.TotalColumn.ReadOnly = True
        '
        'Remarks
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.RemarksColumn.HeaderText = "Remarks"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 200
        '
        'frmreportproductwisepurchases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1150, 681)
        Me.Controls.Add(Me.ExportLink)
        Me.Controls.Add(Me.CriteriaGroupBox)
        Me.Controls.Add(Me.ResultsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportproductwisepurchases"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Productwise Purchases - Report"
        Me.CriteriaGroupBox.ResumeLayout(False)
        Me.CriteriaGroupBox.PerformLayout()
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProductLabel As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents UptoDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents UptoLabel As System.Windows.Forms.Label
    Friend WithEvents CriteriaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ResultsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ExportLink As LinkLabel
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents SupplierColumn As DataGridViewTextBoxColumn
    Friend WithEvents BillNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateColumn As DataGridViewTextBoxColumn
    Friend WithEvents SubTotalColumn As DataGridViewTextBoxColumn
    Friend WithEvents CgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents SgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents IgstColumn As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As DataGridViewTextBoxColumn
    Friend WithEvents ShippingColumn As DataGridViewTextBoxColumn
    Friend WithEvents RoundOffColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalColumn As DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As DataGridViewTextBoxColumn
End Class
