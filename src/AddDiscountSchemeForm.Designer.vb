<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AddDiscountSchemeForm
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddDiscountSchemeForm))
        Me.SchemeTab = New System.Windows.Forms.TabPage()
        Me.SchemeInfoBox = New System.Windows.Forms.GroupBox()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.FreeQtyStarLabel = New System.Windows.Forms.Label()
        Me.ValueErrorIcon = New System.Windows.Forms.PictureBox()
        Me.FreeQtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ApplyToCombo = New System.Windows.Forms.ComboBox()
        Me.FreeQtyTextBox = New System.Windows.Forms.TextBox()
        Me.FreeQtyLabel = New System.Windows.Forms.Label()
        Me.QtySymbolCombo = New System.Windows.Forms.ComboBox()
        Me.EndDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.EndDateLabel = New System.Windows.Forms.Label()
        Me.ValueSignLabel = New System.Windows.Forms.Label()
        Me.ValueStarLabel = New System.Windows.Forms.Label()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ValueTextLabel = New System.Windows.Forms.Label()
        Me.ValueTextBox = New System.Windows.Forms.TextBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.DiscountTypeLabel = New System.Windows.Forms.Label()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.StartDateLabel = New System.Windows.Forms.Label()
        Me.DiscountTypeCombo = New System.Windows.Forms.ComboBox()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameStarLabel = New System.Windows.Forms.Label()
        Me.SymbolStarLabel = New System.Windows.Forms.Label()
        Me.ApplyToLabel = New System.Windows.Forms.Label()
        Me.SpacerLabel = New System.Windows.Forms.Label()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.SaveButtonBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.MappedItemsTab = New System.Windows.Forms.TabPage()
        Me.DeleteItemsButton = New System.Windows.Forms.Button()
        Me.ClearItemsButton = New System.Windows.Forms.Button()
        Me.AddItemsButton = New System.Windows.Forms.Button()
        Me.MappedItemsBox = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.MappedItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tooltips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SchemeTab.SuspendLayout()
        Me.SchemeInfoBox.SuspendLayout()
        CType(Me.ValueErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FreeQtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveButtonBox.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.MappedItemsTab.SuspendLayout()
        Me.MappedItemsBox.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MappedItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'SchemeTab
        '
        Me.SchemeTab.AccessibleName = ""
        Me.SchemeTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SchemeTab.Controls.Add(Me.SchemeInfoBox)
        Me.SchemeTab.Controls.Add(Me.SaveButtonBox)
        Me.SchemeTab.Location = New System.Drawing.Point(4, 22)
        Me.SchemeTab.Name = "TabPage1"
        Me.SchemeTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SchemeTab.Size = New System.Drawing.Size(567, 486)
        Me.SchemeTab.TabIndex = 0
        Me.SchemeTab.Text = "Scheme"
        '
        'SchemeInfoBox
        '
        Me.SchemeInfoBox.Controls.Add(Me.PercentLabel)
        Me.SchemeInfoBox.Controls.Add(Me.FreeQtyStarLabel)
        Me.SchemeInfoBox.Controls.Add(Me.ValueErrorIcon)
        Me.SchemeInfoBox.Controls.Add(Me.FreeQtyErrorIcon)
        Me.SchemeInfoBox.Controls.Add(Me.ApplyToCombo)
        Me.SchemeInfoBox.Controls.Add(Me.FreeQtyTextBox)
        Me.SchemeInfoBox.Controls.Add(Me.FreeQtyLabel)
        Me.SchemeInfoBox.Controls.Add(Me.QtySymbolCombo)
        Me.SchemeInfoBox.Controls.Add(Me.EndDatePicker)
        Me.SchemeInfoBox.Controls.Add(Me.EndDateLabel)
        Me.SchemeInfoBox.Controls.Add(Me.ValueSignLabel)
        Me.SchemeInfoBox.Controls.Add(Me.ValueStarLabel)
        Me.SchemeInfoBox.Controls.Add(Me.NameErrorIcon)
        Me.SchemeInfoBox.Controls.Add(Me.ValueTextLabel)
        Me.SchemeInfoBox.Controls.Add(Me.ValueTextBox)
        Me.SchemeInfoBox.Controls.Add(Me.NameTextBox)
        Me.SchemeInfoBox.Controls.Add(Me.DiscountTypeLabel)
        Me.SchemeInfoBox.Controls.Add(Me.StartDatePicker)
        Me.SchemeInfoBox.Controls.Add(Me.StartDateLabel)
        Me.SchemeInfoBox.Controls.Add(Me.DiscountTypeCombo)
        Me.SchemeInfoBox.Controls.Add(Me.RemarksTextBox)
        Me.SchemeInfoBox.Controls.Add(Me.RemarksLabel)
        Me.SchemeInfoBox.Controls.Add(Me.NameLabel)
        Me.SchemeInfoBox.Controls.Add(Me.QtyErrorIcon)
        Me.SchemeInfoBox.Controls.Add(Me.NameStarLabel)
        Me.SchemeInfoBox.Controls.Add(Me.SymbolStarLabel)
        Me.SchemeInfoBox.Controls.Add(Me.ApplyToLabel)
        Me.SchemeInfoBox.Controls.Add(Me.SpacerLabel)
        Me.SchemeInfoBox.Controls.Add(Me.QtyTextBox)
        Me.SchemeInfoBox.Controls.Add(Me.QtyLabel)
        Me.SchemeInfoBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SchemeInfoBox.Location = New System.Drawing.Point(16, 12)
        Me.SchemeInfoBox.Name = "GroupBox1"
        Me.SchemeInfoBox.Size = New System.Drawing.Size(535, 404)
        Me.SchemeInfoBox.TabIndex = 192
        Me.SchemeInfoBox.TabStop = False
        Me.SchemeInfoBox.Text = "Scheme information"
        '
        'PercentLabel
        '
        Me.PercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentLabel.ForeColor = System.Drawing.Color.White
        Me.PercentLabel.Location = New System.Drawing.Point(409, 269)
        Me.PercentLabel.Name = "lblvaluepercent"
        Me.PercentLabel.Size = New System.Drawing.Size(30, 23)
        Me.PercentLabel.TabIndex = 289
        Me.PercentLabel.Text = "%"
        Me.PercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FreeQtyStarLabel
        '
        Me.FreeQtyStarLabel.AutoSize = True
        Me.FreeQtyStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FreeQtyStarLabel.ForeColor = System.Drawing.Color.Red
        Me.FreeQtyStarLabel.Location = New System.Drawing.Point(132, 230)
        Me.FreeQtyStarLabel.Name = "lblfreeqtystar"
        Me.FreeQtyStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.FreeQtyStarLabel.TabIndex = 288
        Me.FreeQtyStarLabel.Text = "*"
        '
        'ValueErrorIcon
        '
        Me.ValueErrorIcon.Image = ImageResources.IconError24
        Me.ValueErrorIcon.Location = New System.Drawing.Point(445, 268)
        Me.ValueErrorIcon.Name = "ErrorValue"
        Me.ValueErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ValueErrorIcon.TabIndex = 287
        Me.ValueErrorIcon.TabStop = False
        Me.ValueErrorIcon.Visible = False
        '
        'FreeQtyErrorIcon
        '
        Me.FreeQtyErrorIcon.Image = ImageResources.IconError24
        Me.FreeQtyErrorIcon.Location = New System.Drawing.Point(445, 229)
        Me.FreeQtyErrorIcon.Name = "ErrorFreeQty"
        Me.FreeQtyErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.FreeQtyErrorIcon.TabIndex = 286
        Me.FreeQtyErrorIcon.TabStop = False
        Me.FreeQtyErrorIcon.Visible = False
        '
        'ApplyToCombo
        '
        Me.ApplyToCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ApplyToCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ApplyToCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ApplyToCombo.FormattingEnabled = True
        Me.ApplyToCombo.Items.AddRange(New Object() {"All", "Walk-in Customers", "Member Customers"})
        Me.ApplyToCombo.Location = New System.Drawing.Point(195, 308)
        Me.ApplyToCombo.MaxLength = 50
        Me.ApplyToCombo.Name = "cmbapplyto"
        Me.ApplyToCombo.Size = New System.Drawing.Size(244, 23)
        Me.ApplyToCombo.TabIndex = 8
        '
        'FreeQtyTextBox
        '
        Me.FreeQtyTextBox.Location = New System.Drawing.Point(195, 230)
        Me.FreeQtyTextBox.MaxLength = 5
        Me.FreeQtyTextBox.Name = "txtfreeqty"
        Me.FreeQtyTextBox.Size = New System.Drawing.Size(244, 23)
        Me.FreeQtyTextBox.TabIndex = 6
        '
        'FreeQtyLabel
        '
        Me.FreeQtyLabel.AutoSize = True
        Me.FreeQtyLabel.Location = New System.Drawing.Point(57, 233)
        Me.FreeQtyLabel.Name = "Label8"
        Me.FreeQtyLabel.Size = New System.Drawing.Size(78, 15)
        Me.FreeQtyLabel.TabIndex = 283
        Me.FreeQtyLabel.Text = "Free Quantity"
        '
        'QtySymbolCombo
        '
        Me.QtySymbolCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.QtySymbolCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.QtySymbolCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QtySymbolCombo.FormattingEnabled = True
        Me.QtySymbolCombo.Items.AddRange(New Object() {"Equal to (=)", "Greater than (>)"})
        Me.QtySymbolCombo.Location = New System.Drawing.Point(195, 191)
        Me.QtySymbolCombo.MaxLength = 50
        Me.QtySymbolCombo.Name = "cmbsymbol"
        Me.QtySymbolCombo.Size = New System.Drawing.Size(107, 23)
        Me.QtySymbolCombo.TabIndex = 4
        '
        'EndDatePicker
        '
        Me.EndDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.EndDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.EndDatePicker.Location = New System.Drawing.Point(195, 74)
        Me.EndDatePicker.Name = "dtpenddate"
        Me.EndDatePicker.Size = New System.Drawing.Size(244, 23)
        Me.EndDatePicker.TabIndex = 1
        '
        'EndDateLabel
        '
        Me.EndDateLabel.AutoSize = True
        Me.EndDateLabel.Location = New System.Drawing.Point(57, 80)
        Me.EndDateLabel.Name = "Label1"
        Me.EndDateLabel.Size = New System.Drawing.Size(54, 15)
        Me.EndDateLabel.TabIndex = 281
        Me.EndDateLabel.Text = "End Date"
        '
        'ValueSignLabel
        '
        Me.ValueSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ValueSignLabel.ForeColor = System.Drawing.Color.White
        Me.ValueSignLabel.Location = New System.Drawing.Point(196, 269)
        Me.ValueSignLabel.Name = "lblvaluesign"
        Me.ValueSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.ValueSignLabel.TabIndex = 279
        Me.ValueSignLabel.Text = "Rs."
        Me.ValueSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ValueStarLabel
        '
        Me.ValueStarLabel.AutoSize = True
        Me.ValueStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueStarLabel.ForeColor = System.Drawing.Color.Red
        Me.ValueStarLabel.Location = New System.Drawing.Point(103, 270)
        Me.ValueStarLabel.Name = "lblvaluestar"
        Me.ValueStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.ValueStarLabel.TabIndex = 278
        Me.ValueStarLabel.Text = "*"
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(445, 112)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 277
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'ValueTextLabel
        '
        Me.ValueTextLabel.AutoSize = True
        Me.ValueTextLabel.Location = New System.Drawing.Point(57, 273)
        Me.ValueTextLabel.Name = "lblvaluetext"
        Me.ValueTextLabel.Size = New System.Drawing.Size(47, 15)
        Me.ValueTextLabel.TabIndex = 276
        Me.ValueTextLabel.Text = "Percent"
        '
        'ValueTextBox
        '
        Me.ValueTextBox.Location = New System.Drawing.Point(225, 269)
        Me.ValueTextBox.MaxLength = 10
        Me.ValueTextBox.Name = "txtvalue"
        Me.ValueTextBox.Size = New System.Drawing.Size(214, 23)
        Me.ValueTextBox.TabIndex = 7
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(195, 113)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "txtname"
        Me.NameTextBox.Size = New System.Drawing.Size(244, 23)
        Me.NameTextBox.TabIndex = 3
        '
        'DiscountTypeLabel
        '
        Me.DiscountTypeLabel.AutoSize = True
        Me.DiscountTypeLabel.Location = New System.Drawing.Point(57, 155)
        Me.DiscountTypeLabel.Name = "Label12"
        Me.DiscountTypeLabel.Size = New System.Drawing.Size(81, 15)
        Me.DiscountTypeLabel.TabIndex = 196
        Me.DiscountTypeLabel.Text = "Discount Type"
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(195, 35)
        Me.StartDatePicker.Name = "dtpstartdate"
        Me.StartDatePicker.Size = New System.Drawing.Size(244, 23)
        Me.StartDatePicker.TabIndex = 0
        '
        'StartDateLabel
        '
        Me.StartDateLabel.AutoSize = True
        Me.StartDateLabel.Location = New System.Drawing.Point(57, 41)
        Me.StartDateLabel.Name = "Label5"
        Me.StartDateLabel.Size = New System.Drawing.Size(58, 15)
        Me.StartDateLabel.TabIndex = 194
        Me.StartDateLabel.Text = "Start Date"
        '
        'DiscountTypeCombo
        '
        Me.DiscountTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.DiscountTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.DiscountTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DiscountTypeCombo.FormattingEnabled = True
        Me.DiscountTypeCombo.Items.AddRange(New Object() {"Percent", "Amount", "Buy X Get X Free"})
        Me.DiscountTypeCombo.Location = New System.Drawing.Point(195, 152)
        Me.DiscountTypeCombo.MaxLength = 50
        Me.DiscountTypeCombo.Name = "cmbtype"
        Me.DiscountTypeCombo.Size = New System.Drawing.Size(244, 23)
        Me.DiscountTypeCombo.TabIndex = 3
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Location = New System.Drawing.Point(195, 347)
        Me.RemarksTextBox.MaxLength = 200
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RemarksTextBox.Size = New System.Drawing.Size(244, 45)
        Me.RemarksTextBox.TabIndex = 9
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(57, 350)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 190
        Me.RemarksLabel.Text = "Remarks"
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(57, 116)
        Me.NameLabel.Name = "Label2"
        Me.NameLabel.Size = New System.Drawing.Size(39, 15)
        Me.NameLabel.TabIndex = 188
        Me.NameLabel.Text = "Name"
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError24
        Me.QtyErrorIcon.Location = New System.Drawing.Point(445, 190)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QtyErrorIcon.TabIndex = 136
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'NameStarLabel
        '
        Me.NameStarLabel.AutoSize = True
        Me.NameStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameStarLabel.ForeColor = System.Drawing.Color.Red
        Me.NameStarLabel.Location = New System.Drawing.Point(93, 113)
        Me.NameStarLabel.Name = "Label10"
        Me.NameStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.NameStarLabel.TabIndex = 131
        Me.NameStarLabel.Text = "*"
        '
        'SymbolStarLabel
        '
        Me.SymbolStarLabel.AutoSize = True
        Me.SymbolStarLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SymbolStarLabel.ForeColor = System.Drawing.Color.Red
        Me.SymbolStarLabel.Location = New System.Drawing.Point(107, 191)
        Me.SymbolStarLabel.Name = "Label11"
        Me.SymbolStarLabel.Size = New System.Drawing.Size(12, 15)
        Me.SymbolStarLabel.TabIndex = 132
        Me.SymbolStarLabel.Text = "*"
        '
        'ApplyToLabel
        '
        Me.ApplyToLabel.AutoSize = True
        Me.ApplyToLabel.Location = New System.Drawing.Point(57, 311)
        Me.ApplyToLabel.Name = "Label9"
        Me.ApplyToLabel.Size = New System.Drawing.Size(53, 15)
        Me.ApplyToLabel.TabIndex = 49
        Me.ApplyToLabel.Text = "Apply To"
        '
        'SpacerLabel
        '
        Me.SpacerLabel.AutoSize = True
        Me.SpacerLabel.Location = New System.Drawing.Point(57, 188)
        Me.SpacerLabel.Name = "Label7"
        Me.SpacerLabel.Size = New System.Drawing.Size(0, 15)
        Me.SpacerLabel.TabIndex = 10
        '
        'QtyTextBox
        '
        Me.QtyTextBox.Location = New System.Drawing.Point(308, 191)
        Me.QtyTextBox.MaxLength = 5
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(131, 23)
        Me.QtyTextBox.TabIndex = 5
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Location = New System.Drawing.Point(57, 194)
        Me.QtyLabel.Name = "Label6"
        Me.QtyLabel.Size = New System.Drawing.Size(53, 15)
        Me.QtyLabel.TabIndex = 12
        Me.QtyLabel.Text = "Quantity"
        '
        'SaveButtonBox
        '
        Me.SaveButtonBox.Controls.Add(Me.SaveButton)
        Me.SaveButtonBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveButtonBox.Location = New System.Drawing.Point(457, 420)
        Me.SaveButtonBox.Name = "GroupBox7"
        Me.SaveButtonBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveButtonBox.TabIndex = 193
        Me.SaveButtonBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(5, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 7
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.SchemeTab)
        Me.MainTabControl.Controls.Add(Me.MappedItemsTab)
        Me.MainTabControl.Location = New System.Drawing.Point(11, 12)
        Me.MainTabControl.Name = "TabControl1"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(575, 512)
        Me.MainTabControl.TabIndex = 196
        '
        'MappedItemsTab
        '
        Me.MappedItemsTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MappedItemsTab.Controls.Add(Me.DeleteItemsButton)
        Me.MappedItemsTab.Controls.Add(Me.ClearItemsButton)
        Me.MappedItemsTab.Controls.Add(Me.AddItemsButton)
        Me.MappedItemsTab.Controls.Add(Me.MappedItemsBox)
        Me.MappedItemsTab.Location = New System.Drawing.Point(4, 22)
        Me.MappedItemsTab.Name = "TabSerials"
        Me.MappedItemsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.MappedItemsTab.Size = New System.Drawing.Size(567, 486)
        Me.MappedItemsTab.TabIndex = 1
        Me.MappedItemsTab.Text = "Mapped Items"
        '
        'DeleteItemsButton
        '
        Me.DeleteItemsButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteItemsButton.Location = New System.Drawing.Point(211, 15)
        Me.DeleteItemsButton.Name = "btndelete"
        Me.DeleteItemsButton.Size = New System.Drawing.Size(150, 35)
        Me.DeleteItemsButton.TabIndex = 198
        Me.DeleteItemsButton.Text = "Delete Scheme Items"
        Me.Tooltips.SetToolTip(Me.DeleteItemsButton, "Add new item to scheme or modify existing one")
        Me.DeleteItemsButton.UseVisualStyleBackColor = True
        '
        'ClearItemsButton
        '
        Me.ClearItemsButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearItemsButton.Location = New System.Drawing.Point(367, 15)
        Me.ClearItemsButton.Name = "btnclear"
        Me.ClearItemsButton.Size = New System.Drawing.Size(150, 35)
        Me.ClearItemsButton.TabIndex = 197
        Me.ClearItemsButton.Text = "Clear All Scheme Items"
        Me.Tooltips.SetToolTip(Me.ClearItemsButton, "Clear/delete all scheme items")
        Me.ClearItemsButton.UseVisualStyleBackColor = True
        '
        'AddItemsButton
        '
        Me.AddItemsButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddItemsButton.Location = New System.Drawing.Point(55, 15)
        Me.AddItemsButton.Name = "btnadd"
        Me.AddItemsButton.Size = New System.Drawing.Size(150, 35)
        Me.AddItemsButton.TabIndex = 196
        Me.AddItemsButton.Text = "Add Scheme Items"
        Me.Tooltips.SetToolTip(Me.AddItemsButton, "Add new item to scheme or modify existing one")
        Me.AddItemsButton.UseVisualStyleBackColor = True
        '
        'MappedItemsBox
        '
        Me.MappedItemsBox.Controls.Add(Me.NoRecordsImage)
        Me.MappedItemsBox.Controls.Add(Me.MappedItemsGrid)
        Me.MappedItemsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MappedItemsBox.Location = New System.Drawing.Point(16, 60)
        Me.MappedItemsBox.Name = "GroupBox5"
        Me.MappedItemsBox.Size = New System.Drawing.Size(536, 423)
        Me.MappedItemsBox.TabIndex = 195
        Me.MappedItemsBox.TabStop = False
        Me.MappedItemsBox.Text = "Mapped Item(s)"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResultSmall
        Me.NoRecordsImage.Location = New System.Drawing.Point(218, 190)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(100, 60)
        Me.NoRecordsImage.TabIndex = 147
        Me.NoRecordsImage.TabStop = False
        '
        'MappedItemsGrid
        '
        Me.MappedItemsGrid.AllowUserToAddRows = False
        Me.MappedItemsGrid.AllowUserToDeleteRows = False
        Me.MappedItemsGrid.AllowUserToResizeColumns = False
        Me.MappedItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.MappedItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.MappedItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.MappedItemsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.MappedItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MappedItemsGrid.CausesValidation = False
        Me.MappedItemsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MappedItemsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.MappedItemsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MappedItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNumberColumn, Me.ItemNameColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MappedItemsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.MappedItemsGrid.EnableHeadersVisualStyles = False
        Me.MappedItemsGrid.Location = New System.Drawing.Point(6, 20)
        Me.MappedItemsGrid.MultiSelect = False
        Me.MappedItemsGrid.Name = "DataGridView1"
        Me.MappedItemsGrid.ReadOnly = True
        Me.MappedItemsGrid.RowHeadersVisible = False
        Me.MappedItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MappedItemsGrid.ShowCellErrors = False
        Me.MappedItemsGrid.ShowCellToolTips = False
        Me.MappedItemsGrid.ShowEditingIcon = False
        Me.MappedItemsGrid.ShowRowErrors = False
        Me.MappedItemsGrid.Size = New System.Drawing.Size(523, 397)
        Me.MappedItemsGrid.TabIndex = 1
        Me.MappedItemsGrid.TabStop = False
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNumberColumn.HeaderText = "S.No."
        Me.SerialNumberColumn.Name = "SNo"
        Me.SerialNumberColumn.ReadOnly = True
        Me.SerialNumberColumn.Width = 65
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemNameColumn.HeaderText = "Item Name"
        Me.ItemNameColumn.Name = "ItemName"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.Width = 456
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(108, 26)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'AddDiscountSchemeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(596, 536)
        Me.Controls.Add(Me.MainTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmadddiscountscheme"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unsaved Discount Scheme"
        Me.SchemeTab.ResumeLayout(False)
        Me.SchemeInfoBox.ResumeLayout(False)
        Me.SchemeInfoBox.PerformLayout()
        CType(Me.ValueErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FreeQtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveButtonBox.ResumeLayout(False)
        Me.MainTabControl.ResumeLayout(False)
        Me.MappedItemsTab.ResumeLayout(False)
        Me.MappedItemsBox.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MappedItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SchemeTab As System.Windows.Forms.TabPage
    Friend WithEvents SchemeInfoBox As System.Windows.Forms.GroupBox
    Friend WithEvents ValueSignLabel As System.Windows.Forms.Label
    Friend WithEvents ValueStarLabel As System.Windows.Forms.Label
    Friend WithEvents NameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ValueTextLabel As System.Windows.Forms.Label
    Friend WithEvents ValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountTypeLabel As System.Windows.Forms.Label
    Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StartDateLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents NameStarLabel As System.Windows.Forms.Label
    Friend WithEvents SymbolStarLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyToLabel As System.Windows.Forms.Label
    Friend WithEvents SpacerLabel As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButtonBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents MappedItemsTab As System.Windows.Forms.TabPage
    Friend WithEvents MappedItemsBox As System.Windows.Forms.GroupBox
    Friend WithEvents MappedItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Tooltips As System.Windows.Forms.ToolTip
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EndDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EndDateLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyToCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FreeQtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FreeQtyLabel As System.Windows.Forms.Label
    Friend WithEvents QtySymbolCombo As System.Windows.Forms.ComboBox
    Friend WithEvents FreeQtyStarLabel As System.Windows.Forms.Label
    Friend WithEvents ValueErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents FreeQtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ClearItemsButton As System.Windows.Forms.Button
    Friend WithEvents AddItemsButton As System.Windows.Forms.Button
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents DeleteItemsButton As System.Windows.Forms.Button
    Friend WithEvents SerialNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
