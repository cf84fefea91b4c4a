<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickSaleForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuickSaleForm))
        Me.ProductGrid = New System.Windows.Forms.DataGridView()
        Me.ProductMsgColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.ServiceGrid = New System.Windows.Forms.DataGridView()
        Me.ServiceMsgColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ServiceButton = New System.Windows.Forms.Button()
        Me.ProductButton = New System.Windows.Forms.Button()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServiceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProductGrid
        '
        Me.ProductGrid.AllowUserToAddRows = False
        Me.ProductGrid.AllowUserToDeleteRows = False
        Me.ProductGrid.AllowUserToResizeColumns = False
        Me.ProductGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.ProductGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ProductGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProductGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ProductGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ProductGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ProductGrid.CausesValidation = False
        Me.ProductGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ProductGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProductGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ProductGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ProductGrid.ColumnHeadersVisible = False
        Me.ProductGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProductMsgColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ProductGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ProductGrid.EnableHeadersVisualStyles = False
        Me.ProductGrid.Location = New System.Drawing.Point(12, 82)
        Me.ProductGrid.MultiSelect = False
        Me.ProductGrid.Name = "DataGridViewProduct"
        Me.ProductGrid.ReadOnly = True
        Me.ProductGrid.RowHeadersVisible = False
        Me.ProductGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProductGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ProductGrid.ShowCellErrors = False
        Me.ProductGrid.ShowCellToolTips = False
        Me.ProductGrid.ShowEditingIcon = False
        Me.ProductGrid.ShowRowErrors = False
        Me.ProductGrid.Size = New System.Drawing.Size(336, 606)
        Me.ProductGrid.TabIndex = 9
        Me.ProductGrid.TabStop = False
        '
        'ProductMsgColumn
        '
        Me.ProductMsgColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProductMsgColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ProductMsgColumn.HeaderText = "Msg"
        Me.ProductMsgColumn.Name = "Msg"
        Me.ProductMsgColumn.ReadOnly = True
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.ForeColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(12, 9)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(108, 17)
        Me.TitleLabel.TabIndex = 7
        Me.TitleLabel.Text = "ONE CLICK SALE"
        '
        'ServiceGrid
        '
        Me.ServiceGrid.AllowUserToAddRows = False
        Me.ServiceGrid.AllowUserToDeleteRows = False
        Me.ServiceGrid.AllowUserToResizeColumns = False
        Me.ServiceGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.ServiceGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.ServiceGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ServiceGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ServiceGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ServiceGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ServiceGrid.CausesValidation = False
        Me.ServiceGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ServiceGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ServiceGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.ServiceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ServiceGrid.ColumnHeadersVisible = False
        Me.ServiceGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ServiceMsgColumn})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ServiceGrid.DefaultCellStyle = DataGridViewCellStyle7
        Me.ServiceGrid.EnableHeadersVisualStyles = False
        Me.ServiceGrid.Location = New System.Drawing.Point(12, 82)
        Me.ServiceGrid.MultiSelect = False
        Me.ServiceGrid.Name = "DataGridViewService"
        Me.ServiceGrid.ReadOnly = True
        Me.ServiceGrid.RowHeadersVisible = False
        Me.ServiceGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ServiceGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ServiceGrid.ShowCellErrors = False
        Me.ServiceGrid.ShowCellToolTips = False
        Me.ServiceGrid.ShowEditingIcon = False
        Me.ServiceGrid.ShowRowErrors = False
        Me.ServiceGrid.Size = New System.Drawing.Size(336, 606)
        Me.ServiceGrid.TabIndex = 12
        Me.ServiceGrid.TabStop = False
        Me.ServiceGrid.Visible = False
        '
        'ServiceMsgColumn
        '
        Me.ServiceMsgColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ServiceMsgColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.ServiceMsgColumn.HeaderText = "Msg"
        Me.ServiceMsgColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ServiceMsgColumn.ReadOnly = True
        '
        'ServiceButton
        '
        Me.ServiceButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ServiceButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ServiceButton.FlatAppearance.BorderSize = 0
        Me.ServiceButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ServiceButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServiceButton.ForeColor = System.Drawing.Color.White
        Me.ServiceButton.Location = New System.Drawing.Point(179, 40)
        Me.ServiceButton.Name = "btnservice"
        Me.ServiceButton.Size = New System.Drawing.Size(180, 25)
        Me.ServiceButton.TabIndex = 11
        Me.ServiceButton.Text = "Service"
        Me.ServiceButton.UseVisualStyleBackColor = False
        '
        'ProductButton
        '
        Me.ProductButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProductButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProductButton.FlatAppearance.BorderSize = 0
        Me.ProductButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ProductButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductButton.ForeColor = System.Drawing.Color.Black
        Me.ProductButton.Location = New System.Drawing.Point(-1, 40)
        Me.ProductButton.Name = "ButtonGeneral"
        Me.ProductButton.Size = New System.Drawing.Size(180, 25)
        Me.ProductButton.TabIndex = 10
        Me.ProductButton.Text = "Product"
        Me.ProductButton.UseVisualStyleBackColor = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconSad100
        Me.NoRecordsImage.Location = New System.Drawing.Point(130, 300)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(100, 100)
        Me.NoRecordsImage.TabIndex = 147
        Me.NoRecordsImage.TabStop = False
        '
        'QuickSaleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(360, 700)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.ProductGrid)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ServiceGrid)
        Me.Controls.Add(Me.ServiceButton)
        Me.Controls.Add(Me.ProductButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmviewquicksale"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "One Click Sale"
        CType(Me.ProductGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServiceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProductGrid As DataGridView
    Friend WithEvents TitleLabel As Label
    Friend WithEvents ServiceGrid As DataGridView
    Friend WithEvents ServiceButton As Button
    Friend WithEvents ProductButton As Button
    Friend WithEvents ProductMsgColumn As DataGridViewTextBoxColumn
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents ServiceMsgColumn As DataGridViewTextBoxColumn
End Class
