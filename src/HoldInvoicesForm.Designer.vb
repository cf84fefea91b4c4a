<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HoldInvoicesForm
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HoldInvoicesForm))
        Me.ItemsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContactNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalAmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClearAllLink = New System.Windows.Forms.LinkLabel()
        Me.ItemsGroupBox.SuspendLayout()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ItemsGroupBox
        '
        Me.ItemsGroupBox.Controls.Add(Me.ItemsGrid)
        Me.ItemsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsGroupBox.Location = New System.Drawing.Point(12, 11)
        Me.ItemsGroupBox.Name = "GroupBox4"
        Me.ItemsGroupBox.Size = New System.Drawing.Size(937, 458)
        Me.ItemsGroupBox.TabIndex = 129
        Me.ItemsGroupBox.TabStop = False
        Me.ItemsGroupBox.Text = "Select item you wish to include"
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.ItemsGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
        Me.ItemsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TypeColumn, Me.ClientNameColumn, Me.AddressColumn, Me.ContactNoColumn, Me.TotalAmountColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(6, 22)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(925, 430)
        Me.ItemsGrid.TabIndex = 0
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "InvoiceType"
        DataGridViewCellStyle3.Format = "c"
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "SalePrice"
        Me.TypeColumn.ReadOnly = True
        '
        'ClientNameColumn
        '
        Me.ClientNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ClientNameColumn.DataPropertyName = "ClientName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ClientNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ClientNameColumn.HeaderText = "Client Name"
        Me.ClientNameColumn.Name = "ProductName"
        Me.ClientNameColumn.ReadOnly = True
        Me.ClientNameColumn.Width = 250
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "MinSalePrice"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 300
        '
        'ContactNoColumn
        '
        Me.ContactNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ContactNoColumn.DataPropertyName = "MobileNo"
        Me.ContactNoColumn.HeaderText = "Contact No"
        Me.ContactNoColumn.Name = "SerialNo"
        Me.ContactNoColumn.ReadOnly = True
        Me.ContactNoColumn.Width = 125
        '
        'TotalAmountColumn
        '
        Me.TotalAmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalAmountColumn.DataPropertyName = "TotalAmount"
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TotalAmountColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.TotalAmountColumn.HeaderText = "Total Amount"
        Me.TotalAmountColumn.Name = "MRP"
        Me.TotalAmountColumn.ReadOnly = True
        Me.TotalAmountColumn.Width = 150
        '
        'ClearAllLink
        '
        Me.ClearAllLink.AutoSize = True
        Me.ClearAllLink.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearAllLink.Location = New System.Drawing.Point(884, 472)
        Me.ClearAllLink.Name = "btnclear"
        Me.ClearAllLink.Size = New System.Drawing.Size(65, 20)
        Me.ClearAllLink.TabIndex = 130
        Me.ClearAllLink.TabStop = True
        Me.ClearAllLink.Text = "Clear All"
        '
        'HoldInvoicesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(961, 498)
        Me.Controls.Add(Me.ClearAllLink)
        Me.Controls.Add(Me.ItemsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmholddocs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoices / Bills on Hold"
        Me.ItemsGroupBox.ResumeLayout(False)
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ItemsGroupBox As GroupBox
    Friend WithEvents ItemsGrid As DataGridView
    Friend WithEvents TypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClientNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClearAllLink As LinkLabel
End Class
