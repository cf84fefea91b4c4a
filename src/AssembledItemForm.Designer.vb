<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssembledItemForm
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssembledItemForm))
        Me.ItemInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.QtyErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.QtyTextBox = New System.Windows.Forms.TextBox()
        Me.QtyLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.BomLabel = New System.Windows.Forms.Label()
        Me.BomComboBox = New System.Windows.Forms.ComboBox()
        Me.ItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.BomErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ComponentGroupBox = New System.Windows.Forms.GroupBox()
        Me.ComponentGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AvailableStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostPerUnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCostColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalancePanel = New System.Windows.Forms.Panel()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.ButtonsGroupBox = New System.Windows.Forms.GroupBox()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditParticularMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcessTypeLabel = New System.Windows.Forms.Label()
        Me.ItemInfoGroupBox.SuspendLayout()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BomErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComponentGroupBox.SuspendLayout()
        CType(Me.ComponentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BalancePanel.SuspendLayout()
        Me.ButtonsGroupBox.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemInfoGroupBox
        '
        Me.ItemInfoGroupBox.Controls.Add(Me.ProcessTypeLabel)
        Me.ItemInfoGroupBox.Controls.Add(Me.QtyErrorIcon)
        Me.ItemInfoGroupBox.Controls.Add(Me.DateLabel)
        Me.ItemInfoGroupBox.Controls.Add(Me.DatePicker)
        Me.ItemInfoGroupBox.Controls.Add(Me.QtyTextBox)
        Me.ItemInfoGroupBox.Controls.Add(Me.QtyLabel)
        Me.ItemInfoGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.ItemInfoGroupBox.Controls.Add(Me.BomLabel)
        Me.ItemInfoGroupBox.Controls.Add(Me.BomComboBox)
        Me.ItemInfoGroupBox.Controls.Add(Me.ItemNameTextBox)
        Me.ItemInfoGroupBox.Controls.Add(Me.RemarksLabel)
        Me.ItemInfoGroupBox.Controls.Add(Me.RemarksTextBox)
        Me.ItemInfoGroupBox.Controls.Add(Me.BomErrorIcon)
        Me.ItemInfoGroupBox.Controls.Add(Me.ItemNameLabel)
        Me.ItemInfoGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemInfoGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ItemInfoGroupBox.Name = "GroupBox7"
        Me.ItemInfoGroupBox.Size = New System.Drawing.Size(926, 164)
        Me.ItemInfoGroupBox.TabIndex = 220
        Me.ItemInfoGroupBox.TabStop = False
        Me.ItemInfoGroupBox.Text = "Assembled item information"
        '
        'QtyErrorIcon
        '
        Me.QtyErrorIcon.Image = ImageResources.IconError24
        Me.QtyErrorIcon.Location = New System.Drawing.Point(403, 129)
        Me.QtyErrorIcon.Name = "ErrorQty"
        Me.QtyErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QtyErrorIcon.TabIndex = 251
        Me.QtyErrorIcon.TabStop = False
        Me.QtyErrorIcon.Visible = False
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(41, 34)
        Me.DateLabel.Name = "Label6"
        Me.DateLabel.Size = New System.Drawing.Size(85, 15)
        Me.DateLabel.TabIndex = 250
        Me.DateLabel.Text = "Assembly Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 28)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(245, 23)
        Me.DatePicker.TabIndex = 0
        '
        'QtyTextBox
        '
        Me.QtyTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.QtyTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.QtyTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.QtyTextBox.Location = New System.Drawing.Point(152, 130)
        Me.QtyTextBox.MaxLength = 10
        Me.QtyTextBox.Name = "txtqty"
        Me.QtyTextBox.Size = New System.Drawing.Size(245, 23)
        Me.QtyTextBox.TabIndex = 2
        '
        'QtyLabel
        '
        Me.QtyLabel.AutoSize = True
        Me.QtyLabel.Location = New System.Drawing.Point(40, 134)
        Me.QtyLabel.Name = "Label5"
        Me.QtyLabel.Size = New System.Drawing.Size(90, 15)
        Me.QtyLabel.TabIndex = 248
        Me.QtyLabel.Text = "Assembled Qty."
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(120, 62)
        Me.RequiredMarkLabel.Name = "Label3"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 128
        Me.RequiredMarkLabel.Text = "*"
        '
        'BomLabel
        '
        Me.BomLabel.AutoSize = True
        Me.BomLabel.Location = New System.Drawing.Point(41, 65)
        Me.BomLabel.Name = "Label2"
        Me.BomLabel.Size = New System.Drawing.Size(83, 15)
        Me.BomLabel.TabIndex = 246
        Me.BomLabel.Text = "Bill of Material"
        '
        'BomComboBox
        '
        Me.BomComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BomComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BomComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.BomComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BomComboBox.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BomComboBox.FormattingEnabled = True
        Me.BomComboBox.Location = New System.Drawing.Point(152, 62)
        Me.BomComboBox.MaxLength = 50
        Me.BomComboBox.Name = "cmbbom"
        Me.BomComboBox.Size = New System.Drawing.Size(245, 23)
        Me.BomComboBox.TabIndex = 1
        '
        'ItemNameTextBox
        '
        Me.ItemNameTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemNameTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemNameTextBox.Enabled = False
        Me.ItemNameTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemNameTextBox.Location = New System.Drawing.Point(152, 96)
        Me.ItemNameTextBox.MaxLength = 100
        Me.ItemNameTextBox.Name = "txtitem"
        Me.ItemNameTextBox.Size = New System.Drawing.Size(245, 23)
        Me.ItemNameTextBox.TabIndex = 0
        Me.ItemNameTextBox.TabStop = False
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(516, 31)
        Me.RemarksLabel.Name = "Label4"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 226
        Me.RemarksLabel.Text = "Remarks"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(627, 31)
        Me.RemarksTextBox.MaxLength = 500
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(245, 88)
        Me.RemarksTextBox.TabIndex = 3
        '
        'BomErrorIcon
        '
        Me.BomErrorIcon.Image = ImageResources.IconError24
        Me.BomErrorIcon.Location = New System.Drawing.Point(403, 61)
        Me.BomErrorIcon.Name = "ErrorBoM"
        Me.BomErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.BomErrorIcon.TabIndex = 168
        Me.BomErrorIcon.TabStop = False
        Me.BomErrorIcon.Visible = False
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Location = New System.Drawing.Point(40, 100)
        Me.ItemNameLabel.Name = "Label1"
        Me.ItemNameLabel.Size = New System.Drawing.Size(92, 15)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Assembled Item"
        '
        'ComponentGroupBox
        '
        Me.ComponentGroupBox.Controls.Add(Me.ComponentGrid)
        Me.ComponentGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ComponentGroupBox.Location = New System.Drawing.Point(12, 182)
        Me.ComponentGroupBox.Name = "GroupBox1"
        Me.ComponentGroupBox.Size = New System.Drawing.Size(926, 335)
        Me.ComponentGroupBox.TabIndex = 221
        Me.ComponentGroupBox.TabStop = False
        Me.ComponentGroupBox.Text = "Component Items"
        '
        'ComponentGrid
        '
        Me.ComponentGrid.AllowUserToAddRows = False
        Me.ComponentGrid.AllowUserToDeleteRows = False
        Me.ComponentGrid.AllowUserToResizeColumns = False
        Me.ComponentGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ComponentGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.ComponentGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ComponentGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ComponentGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ComponentGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ComponentGrid.CausesValidation = False
        Me.ComponentGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ComponentGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.ComponentGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ComponentGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemNameColumn, Me.QuantityColumn, Me.UnitColumn, Me.AvailableStockColumn, Me.CostPerUnitColumn, Me.TotalCostColumn})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ComponentGrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.ComponentGrid.EnableHeadersVisualStyles = False
        Me.ComponentGrid.Location = New System.Drawing.Point(9, 19)
        Me.ComponentGrid.Name = "DataGridView1"
        Me.ComponentGrid.ReadOnly = True
        Me.ComponentGrid.RowHeadersVisible = False
        Me.ComponentGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ComponentGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ComponentGrid.ShowCellErrors = False
        Me.ComponentGrid.ShowCellToolTips = False
        Me.ComponentGrid.ShowEditingIcon = False
        Me.ComponentGrid.ShowRowErrors = False
        Me.ComponentGrid.Size = New System.Drawing.Size(909, 310)
        Me.ComponentGrid.TabIndex = 51
        Me.ComponentGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SerialNoColumn.Width = 65
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ItemNameColumn.DataPropertyName = "ItemName"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.ItemNameColumn.FillWeight = 97.46193!
        Me.ItemNameColumn.HeaderText = "Item Name"
        Me.ItemNameColumn.Name = "Session"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ItemNameColumn.Width = 325
        '
        'QuantityColumn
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
        'UnitColumn
        '
        Me.UnitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UnitColumn.DataPropertyName = "UoM"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UnitColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.UnitColumn.HeaderText = "Unit"
        Me.UnitColumn.Name = "UoM"
        Me.UnitColumn.ReadOnly = True
        Me.UnitColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UnitColumn.Width = 75
        '
        'AvailableStockColumn
        '
        Me.AvailableStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AvailableStockColumn.DataPropertyName = "Available"
        Me.AvailableStockColumn.HeaderText = "Available Stock"
        Me.AvailableStockColumn.Name = "Available"
        Me.AvailableStockColumn.ReadOnly = True
        Me.AvailableStockColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AvailableStockColumn.Width = 125
        '
        'CostPerUnitColumn
        '
        Me.CostPerUnitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CostPerUnitColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CostPerUnitColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.CostPerUnitColumn.HeaderText = "Cost/Unit"
        Me.CostPerUnitColumn.Name = "PurchasePrice"
        Me.CostPerUnitColumn.ReadOnly = True
        Me.CostPerUnitColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CostPerUnitColumn.Width = 125
        '
        'TotalCostColumn
        '
        Me.TotalCostColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TotalCostColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TotalCostColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TotalCostColumn.HeaderText = "Total Cost"
        Me.TotalCostColumn.Name = "TotalPrice"
        Me.TotalCostColumn.ReadOnly = True
        Me.TotalCostColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TotalCostColumn.Width = 125
        '
        'BalancePanel
        '
        Me.BalancePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BalancePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BalancePanel.Controls.Add(Me.BalanceLabel)
        Me.BalancePanel.Location = New System.Drawing.Point(12, 540)
        Me.BalancePanel.Name = "PanelBalance"
        Me.BalancePanel.Size = New System.Drawing.Size(264, 35)
        Me.BalancePanel.TabIndex = 248
        '
        'BalanceLabel
        '
        Me.BalanceLabel.AutoSize = True
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BalanceLabel.Location = New System.Drawing.Point(3, 7)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(108, 19)
        Me.BalanceLabel.TabIndex = 193
        Me.BalanceLabel.Text = "Total Cost : 0.00"
        '
        'ButtonsGroupBox
        '
        Me.ButtonsGroupBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonsGroupBox.Controls.Add(Me.PrintButton)
        Me.ButtonsGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonsGroupBox.Location = New System.Drawing.Point(664, 523)
        Me.ButtonsGroupBox.Name = "GroupBox3"
        Me.ButtonsGroupBox.Size = New System.Drawing.Size(274, 62)
        Me.ButtonsGroupBox.TabIndex = 247
        Me.ButtonsGroupBox.TabStop = False
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Image = ImageResources.IconPrintWhite20
        Me.PrintButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PrintButton.Location = New System.Drawing.Point(10, 17)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(145, 35)
        Me.PrintButton.TabIndex = 1
        Me.PrintButton.Text = "Save and Print"
        Me.PrintButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PrintButton.UseVisualStyleBackColor = False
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
        Me.SaveButton.Location = New System.Drawing.Point(183, 17)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditParticularMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(148, 26)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'EditParticularMenuItem
        '
        Me.EditParticularMenuItem.BackColor = System.Drawing.Color.White
        Me.EditParticularMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditParticularMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditParticularMenuItem.ShortcutKeyDisplayString = ""
        Me.EditParticularMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.EditParticularMenuItem.Text = "Edit Particular"
        '
        'ProcessTypeLabel
        '
        Me.ProcessTypeLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ProcessTypeLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ProcessTypeLabel.Location = New System.Drawing.Point(627, 132)
        Me.ProcessTypeLabel.Name = "lblprocesstype"
        Me.ProcessTypeLabel.Size = New System.Drawing.Size(245, 19)
        Me.ProcessTypeLabel.TabIndex = 252
        Me.ProcessTypeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AssembledItemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(949, 597)
        Me.Controls.Add(Me.BalancePanel)
        Me.Controls.Add(Me.ButtonsGroupBox)
        Me.Controls.Add(Me.ComponentGroupBox)
        Me.Controls.Add(Me.ItemInfoGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddassembled"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Assembled Item"
        Me.ItemInfoGroupBox.ResumeLayout(False)
        Me.ItemInfoGroupBox.PerformLayout()
        CType(Me.QtyErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BomErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComponentGroupBox.ResumeLayout(False)
        CType(Me.ComponentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BalancePanel.ResumeLayout(False)
        Me.BalancePanel.PerformLayout()
        Me.ButtonsGroupBox.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ItemNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BomErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents BomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BomLabel As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComponentGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ComponentGrid As System.Windows.Forms.DataGridView
    Friend WithEvents BalancePanel As System.Windows.Forms.Panel
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditParticularMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AvailableStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostPerUnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalCostColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProcessTypeLabel As System.Windows.Forms.Label
End Class
