<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddRecipeForm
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddRecipeForm))
        Me.RawItemsList = New System.Windows.Forms.ListBox()
        Me.ShowRawItemsImage = New System.Windows.Forms.PictureBox()
        Me.RemoveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditParticularMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.RawItemTextBox = New System.Windows.Forms.TextBox()
        Me.FinishItemsList = New System.Windows.Forms.ListBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductRequiredLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.RecipeInfoGroup = New System.Windows.Forms.GroupBox()
        Me.FinishItemTextBox = New System.Windows.Forms.TextBox()
        Me.InstructionsLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.FinishErrorIcon = New System.Windows.Forms.PictureBox()
        Me.FinishRequiredLabel = New System.Windows.Forms.Label()
        Me.PreparedItemLabel = New System.Windows.Forms.Label()
        Me.QtyRequiredLabel = New System.Windows.Forms.Label()
        Me.IngredientsGrid = New System.Windows.Forms.DataGridView()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.IngredientsGroup = New System.Windows.Forms.GroupBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.DescriptionErrorIcon = New System.Windows.Forms.PictureBox()
        Me.UomTextBox = New System.Windows.Forms.TextBox()
        Me.UomLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ShowRawItemsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ItemContextMenu.SuspendLayout()
        Me.SaveGroup.SuspendLayout()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RecipeInfoGroup.SuspendLayout()
        CType(Me.FinishErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IngredientsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IngredientsGroup.SuspendLayout()
        CType(Me.DescriptionErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'listrawitems
        '
        Me.RawItemsList.CausesValidation = False
        Me.RawItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RawItemsList.ItemHeight = 15
        Me.RawItemsList.Location = New System.Drawing.Point(9, 63)
        Me.RawItemsList.Name = "listrawitems"
        Me.RawItemsList.Size = New System.Drawing.Size(245, 289)
        Me.RawItemsList.TabIndex = 242
        Me.RawItemsList.TabStop = False
        Me.RawItemsList.UseTabStops = False
        Me.RawItemsList.Visible = False
        '
        'imgShowRawItems
        '
        Me.ShowRawItemsImage.BackColor = System.Drawing.Color.White
        Me.ShowRawItemsImage.BackgroundImage = ImageResources.IconSuggestDrop
        Me.ShowRawItemsImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ShowRawItemsImage.Location = New System.Drawing.Point(203, 17)
        Me.ShowRawItemsImage.Name = "imgShowRawItems"
        Me.ShowRawItemsImage.Size = New System.Drawing.Size(21, 21)
        Me.ShowRawItemsImage.TabIndex = 241
        Me.ShowRawItemsImage.TabStop = False
        Me.ShowRawItemsImage.Visible = False
        '
        'DeleteToolStripMenuItem
        '
        Me.RemoveMenuItem.BackColor = System.Drawing.Color.White
        Me.RemoveMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RemoveMenuItem.Image = ImageResources.IconDelete24
        Me.RemoveMenuItem.Name = "DeleteToolStripMenuItem"
        Me.RemoveMenuItem.ShortcutKeyDisplayString = ""
        Me.RemoveMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.RemoveMenuItem.Text = "Remove"
        '
        'ContextMenuStrip1
        '
        Me.ItemContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditParticularMenuItem, Me.RemoveMenuItem})
        Me.ItemContextMenu.Name = "ContextMenuStrip1"
        Me.ItemContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.ItemContextMenu.Text = "Manage Subscription"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.EditParticularMenuItem.BackColor = System.Drawing.Color.White
        Me.EditParticularMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditParticularMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditParticularMenuItem.ShortcutKeyDisplayString = ""
        Me.EditParticularMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.EditParticularMenuItem.Text = "Edit Particular"
        '
        'GroupBox3
        '
        Me.SaveGroup.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(838, 524)
        Me.SaveGroup.Name = "GroupBox3"
        Me.SaveGroup.Size = New System.Drawing.Size(100, 62)
        Me.SaveGroup.TabIndex = 247
        Me.SaveGroup.TabStop = False
        '
        'btnsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(10, 17)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'txtrawitem
        '
        Me.RawItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.RawItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.RawItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RawItemTextBox.Location = New System.Drawing.Point(9, 41)
        Me.RawItemTextBox.MaxLength = 50
        Me.RawItemTextBox.Name = "txtrawitem"
        Me.RawItemTextBox.Size = New System.Drawing.Size(245, 23)
        Me.RawItemTextBox.TabIndex = 3
        '
        'listfinishitems
        '
        Me.FinishItemsList.CausesValidation = False
        Me.FinishItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FinishItemsList.ItemHeight = 15
        Me.FinishItemsList.Location = New System.Drawing.Point(130, 62)
        Me.FinishItemsList.Name = "listfinishitems"
        Me.FinishItemsList.Size = New System.Drawing.Size(245, 289)
        Me.FinishItemsList.TabIndex = 250
        Me.FinishItemsList.TabStop = False
        Me.FinishItemsList.UseTabStops = False
        Me.FinishItemsList.Visible = False
        '
        'ErrorQty
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError24
        Me.QtyErrorIcon.Location = New System.Drawing.Point(405, 40)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QtyErrorIcon.TabIndex = 188
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'ErrorProduct
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError24
        Me.ProductErrorIcon.Location = New System.Drawing.Point(259, 40)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ProductErrorIcon.TabIndex = 166
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'Label10
        '
        Me.ProductRequiredLabel.AutoSize = True
        Me.ProductRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ProductRequiredLabel.Location = New System.Drawing.Point(64, 21)
        Me.ProductRequiredLabel.Name = "Label10"
        Me.ProductRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ProductRequiredLabel.TabIndex = 131
        Me.ProductRequiredLabel.Text = "*"
        '
        'btnadd
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(884, 34)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 6
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.RecipeInfoGroup.Controls.Add(Me.FinishItemTextBox)
        Me.RecipeInfoGroup.Controls.Add(Me.InstructionsLabel)
        Me.RecipeInfoGroup.Controls.Add(Me.RemarksTextBox)
        Me.RecipeInfoGroup.Controls.Add(Me.ActiveCheckBox)
        Me.RecipeInfoGroup.Controls.Add(Me.FinishErrorIcon)
        Me.RecipeInfoGroup.Controls.Add(Me.FinishRequiredLabel)
        Me.RecipeInfoGroup.Controls.Add(Me.PreparedItemLabel)
        Me.RecipeInfoGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RecipeInfoGroup.Location = New System.Drawing.Point(12, 12)
        Me.RecipeInfoGroup.Name = "GroupBox7"
        Me.RecipeInfoGroup.Size = New System.Drawing.Size(926, 121)
        Me.RecipeInfoGroup.TabIndex = 248
        Me.RecipeInfoGroup.TabStop = False
        Me.RecipeInfoGroup.Text = "Recipe information"
        '
        'txtfinishitems
        '
        Me.FinishItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.FinishItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.FinishItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FinishItemTextBox.Location = New System.Drawing.Point(118, 28)
        Me.FinishItemTextBox.MaxLength = 50
        Me.FinishItemTextBox.Name = "txtfinishitems"
        Me.FinishItemTextBox.Size = New System.Drawing.Size(245, 23)
        Me.FinishItemTextBox.TabIndex = 0
        '
        'Label4
        '
        Me.InstructionsLabel.AutoSize = True
        Me.InstructionsLabel.Location = New System.Drawing.Point(7, 68)
        Me.InstructionsLabel.Name = "Label4"
        Me.InstructionsLabel.Size = New System.Drawing.Size(69, 15)
        Me.InstructionsLabel.TabIndex = 226
        Me.InstructionsLabel.Text = "Instructions"
        '
        'txtremarks
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(118, 68)
        Me.RemarksTextBox.MaxLength = 500
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(801, 41)
        Me.RemarksTextBox.TabIndex = 2
        '
        'chkactive
        '
        Me.ActiveCheckBox.AutoSize = True
        Me.ActiveCheckBox.Checked = True
        Me.ActiveCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ActiveCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActiveCheckBox.Location = New System.Drawing.Point(496, 33)
        Me.ActiveCheckBox.Name = "chkactive"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(108, 19)
        Me.ActiveCheckBox.TabIndex = 1
        Me.ActiveCheckBox.Text = "Is Recipe Active"
        Me.ActiveCheckBox.UseVisualStyleBackColor = True
        '
        'ErrorFinished
        '
        Me.FinishErrorIcon.Image = ImageResources.IconError24
        Me.FinishErrorIcon.Location = New System.Drawing.Point(369, 28)
        Me.FinishErrorIcon.Name = "ErrorFinished"
        Me.FinishErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.FinishErrorIcon.TabIndex = 168
        Me.FinishErrorIcon.TabStop = False
        Me.FinishErrorIcon.Visible = False
        '
        'Label3
        '
        Me.FinishRequiredLabel.AutoSize = True
        Me.FinishRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FinishRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.FinishRequiredLabel.Location = New System.Drawing.Point(83, 29)
        Me.FinishRequiredLabel.Name = "Label3"
        Me.FinishRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.FinishRequiredLabel.TabIndex = 128
        Me.FinishRequiredLabel.Text = "*"
        '
        'Label1
        '
        Me.PreparedItemLabel.AutoSize = True
        Me.PreparedItemLabel.Location = New System.Drawing.Point(6, 32)
        Me.PreparedItemLabel.Name = "Label1"
        Me.PreparedItemLabel.Size = New System.Drawing.Size(81, 15)
        Me.PreparedItemLabel.TabIndex = 10
        Me.PreparedItemLabel.Text = "Prepared Item"
        '
        'Label11
        '
        Me.QtyRequiredLabel.AutoSize = True
        Me.QtyRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QtyRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.QtyRequiredLabel.Location = New System.Drawing.Point(334, 21)
        Me.QtyRequiredLabel.Name = "Label11"
        Me.QtyRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.QtyRequiredLabel.TabIndex = 132
        Me.QtyRequiredLabel.Text = "*"
        '
        'DataGridView1
        '
        Me.IngredientsGrid.AllowUserToAddRows = False
        Me.IngredientsGrid.AllowUserToDeleteRows = False
        Me.IngredientsGrid.AllowUserToResizeColumns = False
        Me.IngredientsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.IngredientsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.IngredientsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.IngredientsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.IngredientsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.IngredientsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IngredientsGrid.CausesValidation = False
        Me.IngredientsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IngredientsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.IngredientsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.IngredientsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemNameColumn, Me.QuantityColumn, Me.UomColumn, Me.DescriptionColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IngredientsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.IngredientsGrid.EnableHeadersVisualStyles = False
        Me.IngredientsGrid.Location = New System.Drawing.Point(10, 84)
        Me.IngredientsGrid.MultiSelect = False
        Me.IngredientsGrid.Name = "DataGridView1"
        Me.IngredientsGrid.ReadOnly = True
        Me.IngredientsGrid.RowHeadersVisible = False
        Me.IngredientsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.IngredientsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.IngredientsGrid.ShowCellErrors = False
        Me.IngredientsGrid.ShowCellToolTips = False
        Me.IngredientsGrid.ShowEditingIcon = False
        Me.IngredientsGrid.ShowRowErrors = False
        Me.IngredientsGrid.Size = New System.Drawing.Size(909, 289)
        Me.IngredientsGrid.TabIndex = 51
        Me.IngredientsGrid.TabStop = False
        '
        'Label24
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QuantityLabel.Location = New System.Drawing.Point(287, 25)
        Me.QuantityLabel.Name = "Label24"
        Me.QuantityLabel.Size = New System.Drawing.Size(51, 13)
        Me.QuantityLabel.TabIndex = 12
        Me.QuantityLabel.Text = "Quantity"
        '
        'GroupBox1
        '
        Me.IngredientsGroup.Controls.Add(Me.DescriptionTextBox)
        Me.IngredientsGroup.Controls.Add(Me.DescriptionLabel)
        Me.IngredientsGroup.Controls.Add(Me.DescriptionErrorIcon)
        Me.IngredientsGroup.Controls.Add(Me.UomTextBox)
        Me.IngredientsGroup.Controls.Add(Me.UomLabel)
        Me.IngredientsGroup.Controls.Add(Me.RawItemsList)
        Me.IngredientsGroup.Controls.Add(Me.ShowRawItemsImage)
        Me.IngredientsGroup.Controls.Add(Me.RawItemTextBox)
        Me.IngredientsGroup.Controls.Add(Me.QtyErrorIcon)
        Me.IngredientsGroup.Controls.Add(Me.ProductErrorIcon)
        Me.IngredientsGroup.Controls.Add(Me.ProductRequiredLabel)
        Me.IngredientsGroup.Controls.Add(Me.AddButton)
        Me.IngredientsGroup.Controls.Add(Me.QtyRequiredLabel)
        Me.IngredientsGroup.Controls.Add(Me.IngredientsGrid)
        Me.IngredientsGroup.Controls.Add(Me.ItemNameLabel)
        Me.IngredientsGroup.Controls.Add(Me.QuantityTextBox)
        Me.IngredientsGroup.Controls.Add(Me.QuantityLabel)
        Me.IngredientsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.IngredientsGroup.Location = New System.Drawing.Point(12, 139)
        Me.IngredientsGroup.Name = "GroupBox1"
        Me.IngredientsGroup.Size = New System.Drawing.Size(926, 379)
        Me.IngredientsGroup.TabIndex = 249
        Me.IngredientsGroup.TabStop = False
        Me.IngredientsGroup.Text = "Ingredient(s)"
        '
        'txtdescription
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(581, 41)
        Me.DescriptionTextBox.MaxLength = 200
        Me.DescriptionTextBox.Name = "txtdescription"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(282, 23)
        Me.DescriptionTextBox.TabIndex = 5
        '
        'Label6
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.DescriptionLabel.Location = New System.Drawing.Point(579, 25)
        Me.DescriptionLabel.Name = "Label6"
        Me.DescriptionLabel.Size = New System.Drawing.Size(66, 13)
        Me.DescriptionLabel.TabIndex = 248
        Me.DescriptionLabel.Text = "Description"
        '
        'PictureBox1
        '
        Me.DescriptionErrorIcon.Image = ImageResources.IconError24
        Me.DescriptionErrorIcon.Location = New System.Drawing.Point(551, 40)
        Me.DescriptionErrorIcon.Name = "PictureBox1"
        Me.DescriptionErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.DescriptionErrorIcon.TabIndex = 246
        Me.DescriptionErrorIcon.TabStop = False
        Me.DescriptionErrorIcon.Visible = False
        '
        'txtuom
        '
        Me.UomTextBox.Enabled = False
        Me.UomTextBox.Location = New System.Drawing.Point(435, 41)
        Me.UomTextBox.MaxLength = 10
        Me.UomTextBox.Name = "txtuom"
        Me.UomTextBox.Size = New System.Drawing.Size(110, 23)
        Me.UomTextBox.TabIndex = 243
        Me.UomTextBox.TabStop = False
        '
        'Label5
        '
        Me.UomLabel.AutoSize = True
        Me.UomLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UomLabel.Location = New System.Drawing.Point(433, 25)
        Me.UomLabel.Name = "Label5"
        Me.UomLabel.Size = New System.Drawing.Size(29, 13)
        Me.UomLabel.TabIndex = 244
        Me.UomLabel.Text = "Unit"
        '
        'Label22
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(7, 25)
        Me.ItemNameLabel.Name = "Label22"
        Me.ItemNameLabel.Size = New System.Drawing.Size(61, 13)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'txtqty
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(289, 41)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(110, 23)
        Me.QuantityTextBox.TabIndex = 4
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'Session
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ItemNameColumn.FillWeight = 97.46193!
        Me.ItemNameColumn.HeaderText = "Item Name"
        Me.ItemNameColumn.Name = "Session"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ItemNameColumn.Width = 300
        '
        'Quantity
        '
        Me.QuantityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.QuantityColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.QuantityColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.QuantityColumn.HeaderText = "Quantity"
        Me.QuantityColumn.Name = "Quantity"
        Me.QuantityColumn.ReadOnly = True
        Me.QuantityColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.QuantityColumn.Width = 75
        '
        'UoM
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UomColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.UomColumn.HeaderText = "Unit"
        Me.UomColumn.Name = "UoM"
        Me.UomColumn.ReadOnly = True
        Me.UomColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UomColumn.Width = 75
        '
        'Description
        '
        Me.DescriptionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DescriptionColumn.DataPropertyName = "Description"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DescriptionColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.DescriptionColumn.HeaderText = "Description"
        Me.DescriptionColumn.Name = "Description"
        Me.DescriptionColumn.ReadOnly = True
        Me.DescriptionColumn.Width = 393
        '
        'frmaddrecipe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(947, 597)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.FinishItemsList)
        Me.Controls.Add(Me.RecipeInfoGroup)
        Me.Controls.Add(Me.IngredientsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddrecipe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recipe"
        CType(Me.ShowRawItemsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ItemContextMenu.ResumeLayout(False)
        Me.SaveGroup.ResumeLayout(False)
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RecipeInfoGroup.ResumeLayout(False)
        Me.RecipeInfoGroup.PerformLayout()
        CType(Me.FinishErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IngredientsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IngredientsGroup.ResumeLayout(False)
        Me.IngredientsGroup.PerformLayout()
        CType(Me.DescriptionErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RawItemsList As System.Windows.Forms.ListBox
    Friend WithEvents ShowRawItemsImage As System.Windows.Forms.PictureBox
    Friend WithEvents RemoveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditParticularMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents RawItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FinishItemsList As System.Windows.Forms.ListBox
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents RecipeInfoGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FinishItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InstructionsLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ActiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FinishErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents FinishRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents PreparedItemLabel As System.Windows.Forms.Label
    Friend WithEvents QtyRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents IngredientsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents IngredientsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UomTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UomLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
