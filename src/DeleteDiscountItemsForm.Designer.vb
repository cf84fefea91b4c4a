<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeleteDiscountItemsForm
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeleteDiscountItemsForm))
        Me.ItemsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.RemoveLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SelectCheckBox = New System.Windows.Forms.CheckBox()
        Me.SelectAllLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.ItemsGridView = New System.Windows.Forms.DataGridView()
        Me.SelectAllColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.ItemsGroupBox.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.ItemsGroupBox.Controls.Add(Me.LoadingPictureBox)
        Me.ItemsGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.ItemsGroupBox.Controls.Add(Me.RemoveLinkLabel)
        Me.ItemsGroupBox.Controls.Add(Me.SelectCheckBox)
        Me.ItemsGroupBox.Controls.Add(Me.SelectAllLinkLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsGridView)
        Me.ItemsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ItemsGroupBox.Name = "GroupBox4"
        Me.ItemsGroupBox.Size = New System.Drawing.Size(799, 505)
        Me.ItemsGroupBox.TabIndex = 264
        Me.ItemsGroupBox.TabStop = False
        Me.ItemsGroupBox.Text = "Item(s)"
        '
        'ImageLoading
        '
        Me.LoadingPictureBox.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingPictureBox.Location = New System.Drawing.Point(374, 227)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 281
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsPictureBox.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(311, 197)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 280
        Me.NoRecordsPictureBox.TabStop = False
        '
        'LinkRemove
        '
        Me.RemoveLinkLabel.AutoSize = True
        Me.RemoveLinkLabel.Location = New System.Drawing.Point(99, 21)
        Me.RemoveLinkLabel.Name = "LinkRemove"
        Me.RemoveLinkLabel.Size = New System.Drawing.Size(153, 15)
        Me.RemoveLinkLabel.TabIndex = 277
        Me.RemoveLinkLabel.TabStop = True
        Me.RemoveLinkLabel.Text = "Remove Item From Scheme"
        Me.RemoveLinkLabel.Visible = False
        '
        'chkselect
        '
        Me.SelectCheckBox.AutoSize = True
        Me.SelectCheckBox.Location = New System.Drawing.Point(22, 22)
        Me.SelectCheckBox.Name = "chkselect"
        Me.SelectCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectCheckBox.TabIndex = 275
        Me.SelectCheckBox.TabStop = False
        Me.SelectCheckBox.UseVisualStyleBackColor = True
        Me.SelectCheckBox.Visible = False
        '
        'LinkSelect
        '
        Me.SelectAllLinkLabel.AutoSize = True
        Me.SelectAllLinkLabel.Location = New System.Drawing.Point(38, 21)
        Me.SelectAllLinkLabel.Name = "LinkSelect"
        Me.SelectAllLinkLabel.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLinkLabel.TabIndex = 274
        Me.SelectAllLinkLabel.TabStop = True
        Me.SelectAllLinkLabel.Text = "Select All"
        Me.SelectAllLinkLabel.Visible = False
        '
        'DataGridView1
        '
        Me.ItemsGridView.AllowUserToAddRows = False
        Me.ItemsGridView.AllowUserToDeleteRows = False
        Me.ItemsGridView.AllowUserToResizeColumns = False
        Me.ItemsGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.ItemsGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGridView.CausesValidation = False
        Me.ItemsGridView.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ItemsGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.ItemsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectAllColumn, Me.ProductNameColumn, Me.RemarksColumn})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGridView.DefaultCellStyle = DataGridViewCellStyle9
        Me.ItemsGridView.EnableHeadersVisualStyles = False
        Me.ItemsGridView.Location = New System.Drawing.Point(6, 40)
        Me.ItemsGridView.Name = "DataGridView1"
        Me.ItemsGridView.RowHeadersVisible = False
        Me.ItemsGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.ItemsGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ItemsGridView.ShowCellErrors = False
        Me.ItemsGridView.ShowCellToolTips = False
        Me.ItemsGridView.ShowEditingIcon = False
        Me.ItemsGridView.ShowRowErrors = False
        Me.ItemsGridView.Size = New System.Drawing.Size(787, 459)
        Me.ItemsGridView.TabIndex = 0
        '
        'SelectAll
        '
        Me.SelectAllColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectAllColumn.HeaderText = ""
        Me.SelectAllColumn.Name = "SelectAll"
        Me.SelectAllColumn.Width = 40
        '
        'ProductName
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 300
        '
        'Remarks
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.RemarksColumn.HeaderText = "Existing Scheme"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 446
        '
        'BackgroundSearch
        '
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'frmdeletediscountitems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(822, 529)
        Me.Controls.Add(Me.ItemsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdeletediscountitems"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete Discount Items"
        Me.ItemsGroupBox.ResumeLayout(False)
        Me.ItemsGroupBox.PerformLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RemoveLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SelectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ItemsGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SelectAllColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ProductNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
End Class
