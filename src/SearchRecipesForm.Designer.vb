<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchRecipesForm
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchRecipesForm))
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.MaskLabel = New System.Windows.Forms.Label()
        Me.Hints = New System.Windows.Forms.ToolTip(Me.components)
        Me.KeywordBox = New System.Windows.Forms.TextBox()
        Me.DeleteLink = New System.Windows.Forms.LinkLabel()
        Me.AddRecipeButton = New System.Windows.Forms.Button()
        Me.DisabledCountLabel = New System.Windows.Forms.Label()
        Me.EnabledCountLabel = New System.Windows.Forms.Label()
        Me.TotalCountLabel = New System.Windows.Forms.Label()
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.MessagePanel = New System.Windows.Forms.Panel()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.RecipeGrid = New System.Windows.Forms.DataGridView()
        Me.SelectColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreatedOnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.StatusFilter = New System.Windows.Forms.ComboBox()
        Me.SelectAllCheck = New System.Windows.Forms.CheckBox()
        Me.SelectAllLink = New System.Windows.Forms.LinkLabel()
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ViewDetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.MessagePanel.SuspendLayout()
        CType(Me.RecipeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(-25, 0)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 291
        '
        'MaskLabel
        '
        Me.MaskLabel.AutoSize = True
        Me.MaskLabel.BackColor = System.Drawing.Color.White
        Me.MaskLabel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MaskLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.MaskLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.MaskLabel.Location = New System.Drawing.Point(20, 33)
        Me.MaskLabel.Name = "lblmask"
        Me.MaskLabel.Size = New System.Drawing.Size(133, 17)
        Me.MaskLabel.TabIndex = 294
        Me.MaskLabel.Text = "Search keyword . . ."
        Me.Hints.SetToolTip(Me.MaskLabel, "Search in BoM No., Item Name and Remarks")
        '
        'KeywordBox
        '
        Me.KeywordBox.BackColor = System.Drawing.SystemColors.Window
        Me.KeywordBox.Font = New System.Drawing.Font("Segoe UI", 14.5!)
        Me.KeywordBox.Location = New System.Drawing.Point(11, 25)
        Me.KeywordBox.MaxLength = 30
        Me.KeywordBox.Name = "txtkeyword"
        Me.KeywordBox.Size = New System.Drawing.Size(859, 33)
        Me.KeywordBox.TabIndex = 288
        Me.Hints.SetToolTip(Me.KeywordBox, "Search in Prepared Item and Instructions")
        '
        'DeleteLink
        '
        Me.DeleteLink.AutoSize = True
        Me.DeleteLink.LinkColor = System.Drawing.Color.Red
        Me.DeleteLink.Location = New System.Drawing.Point(98, 21)
        Me.DeleteLink.Name = "LinkDelete"
        Me.DeleteLink.Size = New System.Drawing.Size(40, 15)
        Me.DeleteLink.TabIndex = 172
        Me.DeleteLink.TabStop = True
        Me.DeleteLink.Text = "Delete"
        Me.Hints.SetToolTip(Me.DeleteLink, "Delete selected bill of material(s)")
        '
        'AddRecipeButton
        '
        Me.AddRecipeButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AddRecipeButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddRecipeButton.FlatAppearance.BorderSize = 0
        Me.AddRecipeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddRecipeButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AddRecipeButton.ForeColor = System.Drawing.Color.White
        Me.AddRecipeButton.Image = ImageResources.IconAddPlus24
        Me.AddRecipeButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.AddRecipeButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AddRecipeButton.Location = New System.Drawing.Point(916, 3)
        Me.AddRecipeButton.Name = "btnadd"
        Me.AddRecipeButton.Size = New System.Drawing.Size(168, 30)
        Me.AddRecipeButton.TabIndex = 287
        Me.AddRecipeButton.Text = "Add New Recipe"
        Me.AddRecipeButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Hints.SetToolTip(Me.AddRecipeButton, "Add new recipe")
        Me.AddRecipeButton.UseVisualStyleBackColor = False
        '
        'DisabledCountLabel
        '
        Me.DisabledCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisabledCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DisabledCountLabel.Location = New System.Drawing.Point(344, 651)
        Me.DisabledCountLabel.Name = "lbldisabled"
        Me.DisabledCountLabel.Size = New System.Drawing.Size(162, 19)
        Me.DisabledCountLabel.TabIndex = 299
        Me.DisabledCountLabel.Text = "Disabled : 0"
        Me.DisabledCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EnabledCountLabel
        '
        Me.EnabledCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnabledCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.EnabledCountLabel.Location = New System.Drawing.Point(176, 651)
        Me.EnabledCountLabel.Name = "lblenabled"
        Me.EnabledCountLabel.Size = New System.Drawing.Size(162, 19)
        Me.EnabledCountLabel.TabIndex = 298
        Me.EnabledCountLabel.Text = "Enabled : 0"
        Me.EnabledCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalCountLabel
        '
        Me.TotalCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalCountLabel.Location = New System.Drawing.Point(8, 651)
        Me.TotalCountLabel.Name = "lblcount"
        Me.TotalCountLabel.Size = New System.Drawing.Size(162, 19)
        Me.TotalCountLabel.TabIndex = 297
        Me.TotalCountLabel.Text = "Count : 0"
        Me.TotalCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(-27, 673)
        Me.BottomAccentPanel.Name = "Panel5"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(1201, 5)
        Me.BottomAccentPanel.TabIndex = 295
        '
        'SearchWorker
        '
        '
        'LoadGridWorker
        '
        '
        'MessagePanel
        '
        Me.MessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MessagePanel.Controls.Add(Me.MessageLabel)
        Me.MessagePanel.Location = New System.Drawing.Point(-1, -1)
        Me.MessagePanel.Name = "PanelMessage"
        Me.MessagePanel.Size = New System.Drawing.Size(1085, 30)
        Me.MessagePanel.TabIndex = 290
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MessageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MessageLabel.Location = New System.Drawing.Point(12, 4)
        Me.MessageLabel.Name = "lblmsg"
        Me.MessageLabel.Size = New System.Drawing.Size(22, 21)
        Me.MessageLabel.TabIndex = 0
        Me.MessageLabel.Text = "--"
        '
        'RecipeGrid
        '
        Me.RecipeGrid.AllowUserToAddRows = False
        Me.RecipeGrid.AllowUserToDeleteRows = False
        Me.RecipeGrid.AllowUserToResizeColumns = False
        Me.RecipeGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RecipeGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.RecipeGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecipeGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RecipeGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RecipeGrid.CausesValidation = False
        Me.RecipeGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.RecipeGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RecipeGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.RecipeGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RecipeGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SelectColumn, Me.SerialNoColumn, Me.StatusColumn, Me.ItemNameColumn, Me.CreatedOnColumn})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RecipeGrid.DefaultCellStyle = DataGridViewCellStyle4
        Me.RecipeGrid.EnableHeadersVisualStyles = False
        Me.RecipeGrid.Location = New System.Drawing.Point(6, 41)
        Me.RecipeGrid.Name = "DataGridView1"
        Me.RecipeGrid.RowHeadersVisible = False
        Me.RecipeGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.RecipeGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecipeGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.RecipeGrid.ShowCellErrors = False
        Me.RecipeGrid.ShowCellToolTips = False
        Me.RecipeGrid.ShowEditingIcon = False
        Me.RecipeGrid.ShowRowErrors = False
        Me.RecipeGrid.Size = New System.Drawing.Size(1051, 517)
        Me.RecipeGrid.TabIndex = 1
        Me.RecipeGrid.TabStop = False
        '
        'SelectColumn
        '
        Me.SelectColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SelectColumn.HeaderText = ""
        Me.SelectColumn.Name = "SelectAll"
        Me.SelectColumn.Width = 40
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.SerialNoColumn.FillWeight = 50.0!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 65
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "Status"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Width = 125
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ItemNameColumn.HeaderText = "Item Name"
        Me.ItemNameColumn.Name = "ItemName"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.Width = 620
        '
        'CreatedOnColumn
        '
        Me.CreatedOnColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreatedOnColumn.DataPropertyName = "CreatedOn"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Format = "dd-MM-yy hh:mm tt"
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 0, 30, 0)
        Me.CreatedOnColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.CreatedOnColumn.HeaderText = "Created On"
        Me.CreatedOnColumn.Name = "CreatedOn"
        Me.CreatedOnColumn.ReadOnly = True
        Me.CreatedOnColumn.Width = 200
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.StatusFilter)
        Me.DataGroupBox.Controls.Add(Me.SelectAllCheck)
        Me.DataGroupBox.Controls.Add(Me.SelectAllLink)
        Me.DataGroupBox.Controls.Add(Me.DeleteLink)
        Me.DataGroupBox.Controls.Add(Me.RecipeGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(11, 79)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1063, 564)
        Me.DataGroupBox.TabIndex = 289
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Recipe(s)"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(506, 257)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 185
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(443, 227)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 184
        Me.NoRecordsImage.TabStop = False
        '
        'StatusFilter
        '
        Me.StatusFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusFilter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.StatusFilter.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.StatusFilter.FormattingEnabled = True
        Me.StatusFilter.Items.AddRange(New Object() {"All", "Active", "Not Active"})
        Me.StatusFilter.Location = New System.Drawing.Point(948, 19)
        Me.StatusFilter.Name = "cmbfilter"
        Me.StatusFilter.Size = New System.Drawing.Size(109, 21)
        Me.StatusFilter.TabIndex = 175
        '
        'SelectAllCheck
        '
        Me.SelectAllCheck.AutoSize = True
        Me.SelectAllCheck.Location = New System.Drawing.Point(21, 22)
        Me.SelectAllCheck.Name = "chkselect"
        Me.SelectAllCheck.Size = New System.Drawing.Size(15, 14)
        Me.SelectAllCheck.TabIndex = 174
        Me.SelectAllCheck.TabStop = False
        Me.SelectAllCheck.UseVisualStyleBackColor = True
        '
        'SelectAllLink
        '
        Me.SelectAllLink.AutoSize = True
        Me.SelectAllLink.Location = New System.Drawing.Point(37, 21)
        Me.SelectAllLink.Name = "LinkSelect"
        Me.SelectAllLink.Size = New System.Drawing.Size(55, 15)
        Me.SelectAllLink.TabIndex = 173
        Me.SelectAllLink.TabStop = True
        Me.SelectAllLink.Text = "Select All"
        '
        'MessageTimer
        '
        Me.MessageTimer.Interval = 3000
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewDetailsMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(138, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'ViewDetailsMenuItem
        '
        Me.ViewDetailsMenuItem.BackColor = System.Drawing.Color.White
        Me.ViewDetailsMenuItem.Image = ImageResources.IconInfoPopup24
        Me.ViewDetailsMenuItem.Name = "DetailsToolStripMenuItem"
        Me.ViewDetailsMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ViewDetailsMenuItem.Text = "View Details"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(834, 25)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(36, 33)
        Me.SearchButton.TabIndex = 293
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'SearchRecipesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1084, 678)
        Me.Controls.Add(Me.MessagePanel)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.MaskLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.DisabledCountLabel)
        Me.Controls.Add(Me.EnabledCountLabel)
        Me.Controls.Add(Me.TotalCountLabel)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.KeywordBox)
        Me.Controls.Add(Me.AddRecipeButton)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsearchrecipes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search and Manage Recipes"
        Me.MessagePanel.ResumeLayout(False)
        Me.MessagePanel.PerformLayout()
        CType(Me.RecipeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataGroupBox.ResumeLayout(False)
        Me.DataGroupBox.PerformLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents MaskLabel As System.Windows.Forms.Label
    Friend WithEvents Hints As System.Windows.Forms.ToolTip
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents KeywordBox As System.Windows.Forms.TextBox
    Friend WithEvents AddRecipeButton As System.Windows.Forms.Button
    Friend WithEvents DeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DisabledCountLabel As System.Windows.Forms.Label
    Friend WithEvents EnabledCountLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCountLabel As System.Windows.Forms.Label
    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents MessagePanel As System.Windows.Forms.Panel
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents RecipeGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents StatusFilter As System.Windows.Forms.ComboBox
    Friend WithEvents SelectAllCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SelectAllLink As System.Windows.Forms.LinkLabel
    Friend WithEvents MessageTimer As System.Windows.Forms.Timer
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ViewDetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SelectColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreatedOnColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
