<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvailableSerialNumbersForm2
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
        Dim dataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AvailableSerialNumbersForm2))
        Me.SerialGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.CancelSelectButton = New System.Windows.Forms.Button()
        Me.SerialGrid = New System.Windows.Forms.DataGridView()
        Me.BatchNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.SerialGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.SerialGroupBox.Controls.Add(Me.LoadingImage)
        Me.SerialGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.SerialGroupBox.Controls.Add(Me.CancelSelectButton)
        Me.SerialGroupBox.Controls.Add(Me.SerialGrid)
        Me.SerialGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SerialGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.SerialGroupBox.Name = "GroupBox4"
        Me.SerialGroupBox.Size = New System.Drawing.Size(612, 502)
        Me.SerialGroupBox.TabIndex = 173
        Me.SerialGroupBox.TabStop = False
        Me.SerialGroupBox.Text = "Select serial number you wish to include in bill"
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(281, 226)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 175
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(218, 196)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 174
        Me.NoRecordsImage.TabStop = False
        '
        'btncancel
        '
        Me.CancelSelectButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelSelectButton.FlatAppearance.BorderSize = 0
        Me.CancelSelectButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelSelectButton.Location = New System.Drawing.Point(500, -8)
        Me.CancelSelectButton.Name = "btncancel"
        Me.CancelSelectButton.Size = New System.Drawing.Size(24, 13)
        Me.CancelSelectButton.TabIndex = 173
        Me.CancelSelectButton.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.SerialGrid.AllowUserToAddRows = False
        Me.SerialGrid.AllowUserToDeleteRows = False
        Me.SerialGrid.AllowUserToResizeColumns = False
        Me.SerialGrid.AllowUserToResizeRows = False
        dataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SerialGrid.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle4
        Me.SerialGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SerialGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SerialGrid.CausesValidation = False
        Me.SerialGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SerialGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.SerialGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SerialGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BatchNoColumn, Me.SalePriceColumn, Me.MinSalePriceColumn, Me.MrpColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.SerialGrid.EnableHeadersVisualStyles = False
        Me.SerialGrid.Location = New System.Drawing.Point(6, 20)
        Me.SerialGrid.Name = "DataGridView1"
        Me.SerialGrid.ReadOnly = True
        Me.SerialGrid.RowHeadersVisible = False
        Me.SerialGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SerialGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SerialGrid.ShowCellErrors = False
        Me.SerialGrid.ShowCellToolTips = False
        Me.SerialGrid.ShowEditingIcon = False
        Me.SerialGrid.ShowRowErrors = False
        Me.SerialGrid.Size = New System.Drawing.Size(602, 476)
        Me.SerialGrid.TabIndex = 151
        Me.SerialGrid.TabStop = False
        '
        'BatchNo
        '
        Me.BatchNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BatchNoColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BatchNoColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.BatchNoColumn.HeaderText = "Serial No."
        Me.BatchNoColumn.Name = "BatchNo"
        Me.BatchNoColumn.ReadOnly = True
        Me.BatchNoColumn.Width = 150
        '
        'SalePrice
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePrice"
        Me.SalePriceColumn.ReadOnly = True
        Me.SalePriceColumn.Width = 150
        '
        'MinSalePrice
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "MinSalePrice"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        Me.MinSalePriceColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePrice"
        Me.MinSalePriceColumn.ReadOnly = True
        Me.MinSalePriceColumn.Width = 150
        '
        'MRP
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "c"
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.MrpColumn.HeaderText = "MRP"
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = True
        Me.MrpColumn.Width = 150
        '
        'BackgroundLoadGrid
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'btnok
        '
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(469, 13)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(24, 13)
        Me.OkButton.TabIndex = 174
        Me.OkButton.TabStop = False
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'frmavailableserialnumbers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(635, 526)
        Me.Controls.Add(Me.SerialGroupBox)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmavailableserialnumbers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Available Serial Numbers"
        Me.SerialGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SerialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CancelSelectButton As System.Windows.Forms.Button
    Friend WithEvents SerialGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents BatchNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinSalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
