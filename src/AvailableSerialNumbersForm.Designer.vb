<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AvailableSerialNumbersForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AvailableSerialNumbersForm))
        Me.GroupBoxSerials = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.SerialGrid = New System.Windows.Forms.DataGridView()
        Me.BatchNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Imei1Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Imei2Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.GroupBoxSerials.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxSerials
        '
        Me.GroupBoxSerials.Controls.Add(Me.LoadingImage)
        Me.GroupBoxSerials.Controls.Add(Me.NoRecordsImage)
        Me.GroupBoxSerials.Controls.Add(Me.CancelButton)
        Me.GroupBoxSerials.Controls.Add(Me.SerialGrid)
        Me.GroupBoxSerials.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxSerials.Location = New System.Drawing.Point(11, 12)
        Me.GroupBoxSerials.Name = "GroupBox4"
        Me.GroupBoxSerials.Size = New System.Drawing.Size(862, 502)
        Me.GroupBoxSerials.TabIndex = 175
        Me.GroupBoxSerials.TabStop = False
        Me.GroupBoxSerials.Text = "Select serial number you wish to include in bill"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(406, 226)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 177
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(343, 196)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 176
        Me.NoRecordsImage.TabStop = False
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Location = New System.Drawing.Point(500, -8)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(24, 13)
        Me.CancelButton.TabIndex = 173
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'SerialGrid
        '
        Me.SerialGrid.AllowUserToAddRows = False
        Me.SerialGrid.AllowUserToDeleteRows = False
        Me.SerialGrid.AllowUserToResizeColumns = False
        Me.SerialGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.SerialGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.SerialGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.SerialGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SerialGrid.CausesValidation = False
        Me.SerialGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SerialGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.SerialGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SerialGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BatchNoColumn, Me.Imei1Column, Me.Imei2Column, Me.SalePriceColumn, Me.MinSalePriceColumn, Me.MrpColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SerialGrid.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.SerialGrid.Size = New System.Drawing.Size(851, 476)
        Me.SerialGrid.TabIndex = 151
        Me.SerialGrid.TabStop = False
        '
        'BatchNoColumn
        '
        Me.BatchNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BatchNoColumn.DataPropertyName = "SerialNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.BatchNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.BatchNoColumn.HeaderText = "Serial No."
        Me.BatchNoColumn.Name = "BatchNo"
        Me.BatchNoColumn.ReadOnly = True
        Me.BatchNoColumn.Width = 150
        '
        'Imei1Column
        '
        Me.Imei1Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Imei1Column.DataPropertyName = "IMEI1"
        Me.Imei1Column.HeaderText = "IMEI1"
        Me.Imei1Column.Name = "IMEI1"
        Me.Imei1Column.ReadOnly = True
        Me.Imei1Column.Width = 125
        '
        'Imei2Column
        '
        Me.Imei2Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Imei2Column.DataPropertyName = "IMEI2"
        Me.Imei2Column.HeaderText = "IMEI2"
        Me.Imei2Column.Name = "IMEI2"
        Me.Imei2Column.ReadOnly = True
        Me.Imei2Column.Width = 125
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "c"
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePrice"
        Me.SalePriceColumn.ReadOnly = True
        Me.SalePriceColumn.Width = 150
        '
        'MinSalePriceColumn
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "MinSalePrice"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "c"
        Me.MinSalePriceColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePrice"
        Me.MinSalePriceColumn.ReadOnly = True
        Me.MinSalePriceColumn.Width = 150
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "c"
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.MrpColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.MrpColumn.HeaderText = "MRP"
        Me.MrpColumn.Name = "MRP"
        Me.MrpColumn.ReadOnly = True
        Me.MrpColumn.Width = 150
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'OkButton
        '
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Location = New System.Drawing.Point(468, 13)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(24, 13)
        Me.OkButton.TabIndex = 176
        Me.OkButton.TabStop = False
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'AvailableSerialNumbersForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(883, 526)
        Me.Controls.Add(Me.GroupBoxSerials)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmavailableimeinumbers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Available Serial Numbers"
        Me.GroupBoxSerials.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxSerials As System.Windows.Forms.GroupBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents SerialGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents BatchNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Imei1Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Imei2Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinSalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
