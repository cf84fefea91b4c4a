<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddItemsToSchemeForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddItemsToSchemeForm))
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordTextBox = New System.Windows.Forms.TextBox()
        Me.SelectLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.AddLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.RackComboBox = New System.Windows.Forms.ComboBox()
        Me.SearchHintLabel = New System.Windows.Forms.Label()
        Me.BrandComboBox = New System.Windows.Forms.ComboBox()
        Me.BrandLabel = New System.Windows.Forms.Label()
        Me.GroupComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupLabel = New System.Windows.Forms.Label()
        Me.ItemsGridView = New System.Windows.Forms.DataGridView()
        Me.ItemsGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.SelectAllCheckBox = New System.Windows.Forms.CheckBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.RackLabel = New System.Windows.Forms.Label()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemarksColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemsGroupBox.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'KeywordTextBox
        '
        Me.KeywordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KeywordTextBox.Location = New System.Drawing.Point(480, 26)
        Me.KeywordTextBox.MaxLength = 20
        Me.KeywordTextBox.Name = "txtkeyword"
        Me.KeywordTextBox.Size = New System.Drawing.Size(245, 23)
        Me.KeywordTextBox.TabIndex = 261
        Me.ToolTipHelper.SetToolTip(Me.KeywordTextBox, "Search in Item Name and Print Name")
        '
        'SelectLinkLabel
        '
        Me.SelectLinkLabel.AutoSize = True
        Me.SelectLinkLabel.Location = New System.Drawing.Point(38, 21)
        Me.SelectLinkLabel.Name = "LinkSelect"
        Me.SelectLinkLabel.Size = New System.Drawing.Size(55, 15)
        Me.SelectLinkLabel.TabIndex = 274
        Me.SelectLinkLabel.TabStop = True
        Me.SelectLinkLabel.Text = "Select All"
        Me.ToolTipHelper.SetToolTip(Me.SelectLinkLabel, "Select all visible record(s)")
        Me.SelectLinkLabel.Visible = False
        '
        'AddLinkLabel
        '
        Me.AddLinkLabel.AutoSize = True
        Me.AddLinkLabel.Location = New System.Drawing.Point(99, 21)
        Me.AddLinkLabel.Name = "LinkAdd"
        Me.AddLinkLabel.Size = New System.Drawing.Size(116, 15)
        Me.AddLinkLabel.TabIndex = 277
        Me.AddLinkLabel.TabStop = True
        Me.AddLinkLabel.Text = "Add Item To Scheme"
        Me.ToolTipHelper.SetToolTip(Me.AddLinkLabel, "Add item to scheme")
        Me.AddLinkLabel.Visible = False
        '
        'RackComboBox
        '
        Me.RackComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.RackComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.RackComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RackComboBox.FormattingEnabled = True
        Me.RackComboBox.Location = New System.Drawing.Point(324, 26)
        Me.RackComboBox.MaxLength = 50
        Me.RackComboBox.Name = "cmbrack"
        Me.RackComboBox.Size = New System.Drawing.Size(150, 23)
        Me.RackComboBox.TabIndex = 260
        '
        'SearchHintLabel
        '
        Me.SearchHintLabel.AutoSize = True
        Me.SearchHintLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SearchHintLabel.Location = New System.Drawing.Point(477, 8)
        Me.SearchHintLabel.Name = "Label1"
        Me.SearchHintLabel.Size = New System.Drawing.Size(108, 15)
        Me.SearchHintLabel.TabIndex = 266
        Me.SearchHintLabel.Text = "Enter text to search"
        '
        'BrandComboBox
        '
        Me.BrandComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BrandComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BrandComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandComboBox.FormattingEnabled = True
        Me.BrandComboBox.Location = New System.Drawing.Point(168, 26)
        Me.BrandComboBox.MaxLength = 50
        Me.BrandComboBox.Name = "cmbbrand"
        Me.BrandComboBox.Size = New System.Drawing.Size(150, 23)
        Me.BrandComboBox.TabIndex = 259
        '
        'BrandLabel
        '
        Me.BrandLabel.AutoSize = True
        Me.BrandLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandLabel.Location = New System.Drawing.Point(165, 8)
        Me.BrandLabel.Name = "Label4"
        Me.BrandLabel.Size = New System.Drawing.Size(38, 15)
        Me.BrandLabel.TabIndex = 265
        Me.BrandLabel.Text = "Brand"
        '
        'GroupComboBox
        '
        Me.GroupComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.GroupComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.GroupComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupComboBox.FormattingEnabled = True
        Me.GroupComboBox.Location = New System.Drawing.Point(12, 26)
        Me.GroupComboBox.MaxLength = 50
        Me.GroupComboBox.Name = "cmbgroup"
        Me.GroupComboBox.Size = New System.Drawing.Size(150, 23)
        Me.GroupComboBox.TabIndex = 258
        '
        'GroupLabel
        '
        Me.GroupLabel.AutoSize = True
        Me.GroupLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLabel.Location = New System.Drawing.Point(9, 8)
        Me.GroupLabel.Name = "Label3"
        Me.GroupLabel.Size = New System.Drawing.Size(40, 15)
        Me.GroupLabel.TabIndex = 264
        Me.GroupLabel.Text = "Group"
        '
        'ItemsGridView
        '
        Me.ItemsGridView.AllowUserToAddRows = False
        Me.ItemsGridView.AllowUserToDeleteRows = False
        Me.ItemsGridView.AllowUserToResizeColumns = False
        Me.ItemsGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ItemsGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ItemsGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGridView.CausesValidation = False
        Me.ItemsGridView.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ItemsGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemsGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ItemsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ItemsGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.ProductNameColumn, Me.RemarksColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGridView.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.ItemsGridView.Size = New System.Drawing.Size(787, 442)
        Me.ItemsGridView.TabIndex = 0
        '
        'ItemsGroupBox
        '
        Me.ItemsGroupBox.Controls.Add(Me.LoadingPictureBox)
        Me.ItemsGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.ItemsGroupBox.Controls.Add(Me.AddLinkLabel)
        Me.ItemsGroupBox.Controls.Add(Me.SelectAllCheckBox)
        Me.ItemsGroupBox.Controls.Add(Me.SelectLinkLabel)
        Me.ItemsGroupBox.Controls.Add(Me.ItemsGridView)
        Me.ItemsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemsGroupBox.Location = New System.Drawing.Point(12, 59)
        Me.ItemsGroupBox.Name = "GroupBox4"
        Me.ItemsGroupBox.Size = New System.Drawing.Size(799, 490)
        Me.ItemsGroupBox.TabIndex = 263
        Me.ItemsGroupBox.TabStop = False
        Me.ItemsGroupBox.Text = "Item(s)"
        '
        'LoadingPictureBox
        '
        Me.LoadingPictureBox.Image = Global.ImageResources.IconLoading
        Me.LoadingPictureBox.Location = New System.Drawing.Point(374, 220)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 279
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'NoRecordsPictureBox
        '
        Me.NoRecordsPictureBox.Image = Global.ImageResources.IconNoResult
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(311, 190)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 278
        Me.NoRecordsPictureBox.TabStop = False
        '
        'SelectAllCheckBox
        '
        Me.SelectAllCheckBox.AutoSize = True
        Me.SelectAllCheckBox.Location = New System.Drawing.Point(22, 22)
        Me.SelectAllCheckBox.Name = "chkselect"
        Me.SelectAllCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheckBox.TabIndex = 275
        Me.SelectAllCheckBox.TabStop = False
        Me.SelectAllCheckBox.UseVisualStyleBackColor = True
        Me.SelectAllCheckBox.Visible = False
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = Global.ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(731, 18)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 262
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'RackLabel
        '
        Me.RackLabel.AutoSize = True
        Me.RackLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RackLabel.Location = New System.Drawing.Point(321, 8)
        Me.RackLabel.Name = "Label6"
        Me.RackLabel.Size = New System.Drawing.Size(83, 15)
        Me.RackLabel.TabIndex = 267
        Me.RackLabel.Text = "Location/Rack"
        '
        'SelectColumn
        '
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "SelectAll"
        Me.SelectColumn.Width = 40
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductName"
        Me.ProductNameColumn.ReadOnly = True
        Me.ProductNameColumn.Width = 300
        '
        'RemarksColumn
        '
        Me.RemarksColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.RemarksColumn.DataPropertyName = "Remarks"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.RemarksColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.RemarksColumn.HeaderText = "Existing Scheme"
        Me.RemarksColumn.Name = "Remarks"
        Me.RemarksColumn.ReadOnly = True
        Me.RemarksColumn.Width = 446
        '
        'AddItemsToSchemeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(822, 560)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.RackComboBox)
        Me.Controls.Add(Me.RackLabel)
        Me.Controls.Add(Me.KeywordTextBox)
        Me.Controls.Add(Me.SearchHintLabel)
        Me.Controls.Add(Me.BrandComboBox)
        Me.Controls.Add(Me.BrandLabel)
        Me.Controls.Add(Me.GroupComboBox)
        Me.Controls.Add(Me.GroupLabel)
        Me.Controls.Add(Me.ItemsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmanagediscountitems"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add item to schemes"
        CType(Me.ItemsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemsGroupBox.ResumeLayout(False)
        Me.ItemsGroupBox.PerformLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents KeywordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents RackComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SearchHintLabel As System.Windows.Forms.Label
    Friend WithEvents BrandComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BrandLabel As System.Windows.Forms.Label
    Friend WithEvents GroupComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ItemsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SelectAllCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SelectLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents AddLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents LoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RackLabel As System.Windows.Forms.Label
    Friend WithEvents SelectColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ProductNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemarksColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
