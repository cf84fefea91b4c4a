<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BatchSelectionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BatchSelectionForm))
        Me.BatchGroupBox = New System.Windows.Forms.GroupBox()
        Me.CancelBatchButton = New System.Windows.Forms.Button()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.BatchGrid = New System.Windows.Forms.DataGridView()
        Me.BackgroundLoader = New System.ComponentModel.BackgroundWorker()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.BatchNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpiryDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AvailStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeLeftColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BatchGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BatchGroupBox
        '
        Me.BatchGroupBox.Controls.Add(Me.CancelBatchButton)
        Me.BatchGroupBox.Controls.Add(Me.LoadingImage)
        Me.BatchGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.BatchGroupBox.Controls.Add(Me.BatchGrid)
        Me.BatchGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BatchGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.BatchGroupBox.Name = "GroupBox4"
        Me.BatchGroupBox.Size = New System.Drawing.Size(813, 502)
        Me.BatchGroupBox.TabIndex = 140
        Me.BatchGroupBox.TabStop = False
        Me.BatchGroupBox.Text = "Select batch number you wish to include in bill"
        '
        'CancelBatchButton
        '
        Me.CancelBatchButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBatchButton.FlatAppearance.BorderSize = 0
        Me.CancelBatchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelBatchButton.Location = New System.Drawing.Point(500, -8)
        Me.CancelBatchButton.Name = "btncancel"
        Me.CancelBatchButton.Size = New System.Drawing.Size(24, 13)
        Me.CancelBatchButton.TabIndex = 173
        Me.CancelBatchButton.UseVisualStyleBackColor = True
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(381, 226)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 171
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(318, 196)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 170
        Me.NoRecordsImage.TabStop = False
        '
        'BatchGrid
        '
        Me.BatchGrid.AllowUserToAddRows = False
        Me.BatchGrid.AllowUserToDeleteRows = False
        Me.BatchGrid.AllowUserToResizeColumns = False
        Me.BatchGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BatchGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.BatchGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.BatchGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BatchGrid.CausesValidation = False
        Me.BatchGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BatchGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.BatchGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BatchGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BatchNoColumn, Me.ExpiryDateColumn, Me.SalePriceColumn, Me.MinSalePriceColumn, Me.MrpColumn, Me.AvailStockColumn, Me.TimeLeftColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BatchGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.BatchGrid.EnableHeadersVisualStyles = False
        Me.BatchGrid.Location = New System.Drawing.Point(6, 20)
        Me.BatchGrid.Name = "DataGridView1"
        Me.BatchGrid.ReadOnly = True
        Me.BatchGrid.RowHeadersVisible = False
        Me.BatchGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BatchGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BatchGrid.ShowCellErrors = False
        Me.BatchGrid.ShowCellToolTips = False
        Me.BatchGrid.ShowEditingIcon = False
        Me.BatchGrid.ShowRowErrors = False
        Me.BatchGrid.Size = New System.Drawing.Size(802, 476)
        Me.BatchGrid.TabIndex = 151
        Me.BatchGrid.TabStop = False
        '
        'BackgroundLoader
        '
        Me.BackgroundLoader.WorkerSupportsCancellation = True
        '
        'OkButton
        '
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(469, 13)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(24, 13)
        Me.OkButton.TabIndex = 172
        Me.OkButton.TabStop = False
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'BatchNoColumn
        '
        Me.BatchNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BatchNoColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BatchNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.BatchNoColumn.HeaderText = "Batch No."
        Me.BatchNoColumn.Name = "BatchNo"
        Me.BatchNoColumn.ReadOnly = True
        Me.BatchNoColumn.Width = 125
        '
        'ExpiryDateColumn
        '
        Me.ExpiryDateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpiryDateColumn.DataPropertyName = "ExpiryDate"
        DataGridViewCellStyle5.Format = "dd-MMM-yyyy"
        Me.ExpiryDateColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ExpiryDateColumn.HeaderText = "Expiry Date"
        Me.ExpiryDateColumn.Name = "ExpiryDate"
        Me.ExpiryDateColumn.ReadOnly = True
        Me.ExpiryDateColumn.Width = 125
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePrice"
        Me.SalePriceColumn.ReadOnly = True
        '
        'MinSalePriceColumn
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "MinSalePrice"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.MinSalePriceColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePrice"
        Me.MinSalePriceColumn.ReadOnly = True
        Me.MinSalePriceColumn.Width = 125
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.MrpColumn.HeaderText = "MRP"
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = True
        '
        'AvailStockColumn
        '
        Me.AvailStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AvailStockColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AvailStockColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.AvailStockColumn.HeaderText = "Avail. Stock"
        Me.AvailStockColumn.Name = "ProductCode"
        Me.AvailStockColumn.ReadOnly = True
        Me.AvailStockColumn.Width = 102
        '
        'TimeLeftColumn
        '
        Me.TimeLeftColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TimeLeftColumn.DataPropertyName = "TimeLeft"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle10.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.TimeLeftColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.TimeLeftColumn.HeaderText = "Time Left (days)"
        Me.TimeLeftColumn.Name = "TimeLeft"
        Me.TimeLeftColumn.ReadOnly = True
        Me.TimeLeftColumn.Width = 123
        '
        'frminvoicebatchnumbers
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.CancelBatchButton
        Me.ClientSize = New System.Drawing.Size(837, 526)
        Me.Controls.Add(Me.BatchGroupBox)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frminvoicebatchnumbers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Available Batch Numbers"
        Me.BatchGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BatchGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BatchGroupBox As GroupBox
    Friend WithEvents BatchGrid As DataGridView
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents BackgroundLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents CancelBatchButton As Button
    Friend WithEvents OkButton As Button
    Friend WithEvents BatchNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExpiryDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents MinSalePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As DataGridViewTextBoxColumn
    Friend WithEvents AvailStockColumn As DataGridViewTextBoxColumn
    Friend WithEvents TimeLeftColumn As DataGridViewTextBoxColumn
End Class
