<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BillOfMaterialForm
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BillOfMaterialForm))
        Me.BillOfMaterialGroup = New System.Windows.Forms.GroupBox()
        Me.ReverseBomCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowFinishItemsIcon = New System.Windows.Forms.PictureBox()
        Me.FinishedItemTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.ActiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.FinishedItemErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AssembledItemRequiredMark = New System.Windows.Forms.Label()
        Me.AssembledItemLabel = New System.Windows.Forms.Label()
        Me.ComponentItemsGroup = New System.Windows.Forms.GroupBox()
        Me.UnitRequiredMark = New System.Windows.Forms.Label()
        Me.UnitCostRequiredMark = New System.Windows.Forms.Label()
        Me.UnitErrorIcon = New System.Windows.Forms.PictureBox()
        Me.RawItemsList = New System.Windows.Forms.ListBox()
        Me.ShowRawItemsIcon = New System.Windows.Forms.PictureBox()
        Me.RawItemTextBox = New System.Windows.Forms.TextBox()
        Me.UnitComboBox = New System.Windows.Forms.ComboBox()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SalePriceErrorIcon = New System.Windows.Forms.PictureBox()
        Me.QuantityErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ProductErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CostSignLabel = New System.Windows.Forms.Label()
        Me.AmountSignLabel = New System.Windows.Forms.Label()
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.ItemNameRequiredMark = New System.Windows.Forms.Label()
        Me.AddComponentButton = New System.Windows.Forms.Button()
        Me.QuantityRequiredMark = New System.Windows.Forms.Label()
        Me.ComponentsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostPerUnitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCostColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPriceTextBox = New System.Windows.Forms.TextBox()
        Me.TotalPriceLabel = New System.Windows.Forms.Label()
        Me.UnitCostTextBox = New System.Windows.Forms.TextBox()
        Me.UnitCostLabel = New System.Windows.Forms.Label()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.QuantityTextBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.FinishedItemsList = New System.Windows.Forms.ListBox()
        Me.BalancePanel = New System.Windows.Forms.Panel()
        Me.BalanceLabel = New System.Windows.Forms.Label()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditParticularMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveParticularMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillOfMaterialGroup.SuspendLayout()
        CType(Me.ShowFinishItemsIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinishedItemErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComponentItemsGroup.SuspendLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShowRawItemsIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComponentsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroup.SuspendLayout()
        Me.BalancePanel.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'BillOfMaterialGroup
        '
        Me.BillOfMaterialGroup.Controls.Add(Me.ReverseBomCheckBox)
        Me.BillOfMaterialGroup.Controls.Add(Me.ShowFinishItemsIcon)
        Me.BillOfMaterialGroup.Controls.Add(Me.FinishedItemTextBox)
        Me.BillOfMaterialGroup.Controls.Add(Me.RemarksLabel)
        Me.BillOfMaterialGroup.Controls.Add(Me.RemarksTextBox)
        Me.BillOfMaterialGroup.Controls.Add(Me.ActiveCheckBox)
        Me.BillOfMaterialGroup.Controls.Add(Me.FinishedItemErrorIcon)
        Me.BillOfMaterialGroup.Controls.Add(Me.AssembledItemRequiredMark)
        Me.BillOfMaterialGroup.Controls.Add(Me.AssembledItemLabel)
        Me.BillOfMaterialGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BillOfMaterialGroup.Location = New System.Drawing.Point(12, 12)
        Me.BillOfMaterialGroup.Name = "GroupBox7"
        Me.BillOfMaterialGroup.Size = New System.Drawing.Size(926, 121)
        Me.BillOfMaterialGroup.TabIndex = 219
        Me.BillOfMaterialGroup.TabStop = False
        Me.BillOfMaterialGroup.Text = "Bill of material information"
        '
        'ReverseBomCheckBox
        '
        Me.ReverseBomCheckBox.AutoSize = True
        Me.ReverseBomCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ReverseBomCheckBox.Location = New System.Drawing.Point(696, 32)
        Me.ReverseBomCheckBox.Name = "chkreversebom"
        Me.ReverseBomCheckBox.Size = New System.Drawing.Size(132, 19)
        Me.ReverseBomCheckBox.TabIndex = 2
        Me.ReverseBomCheckBox.Text = "Is one to many BoM"
        Me.ReverseBomCheckBox.UseVisualStyleBackColor = True
        '
        'ShowFinishItemsIcon
        '
        Me.ShowFinishItemsIcon.BackColor = System.Drawing.Color.White
        Me.ShowFinishItemsIcon.BackgroundImage = ImageResources.IconSuggestDrop
        Me.ShowFinishItemsIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ShowFinishItemsIcon.Location = New System.Drawing.Point(408, 22)
        Me.ShowFinishItemsIcon.Name = "imgShowFinishItems"
        Me.ShowFinishItemsIcon.Size = New System.Drawing.Size(21, 21)
        Me.ShowFinishItemsIcon.TabIndex = 244
        Me.ShowFinishItemsIcon.TabStop = False
        Me.ShowFinishItemsIcon.Visible = False
        '
        'FinishedItemTextBox
        '
        Me.FinishedItemTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.FinishedItemTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.FinishedItemTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FinishedItemTextBox.Location = New System.Drawing.Point(118, 28)
        Me.FinishedItemTextBox.MaxLength = 50
        Me.FinishedItemTextBox.Name = "txtfinishitems"
        Me.FinishedItemTextBox.Size = New System.Drawing.Size(245, 23)
        Me.FinishedItemTextBox.TabIndex = 0
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(7, 68)
        Me.RemarksLabel.Name = "Label4"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 226
        Me.RemarksLabel.Text = "Remarks"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(118, 68)
        Me.RemarksTextBox.MaxLength = 500
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(771, 41)
        Me.RemarksTextBox.TabIndex = 3
        '
        'ActiveCheckBox
        '
        Me.ActiveCheckBox.AutoSize = True
        Me.ActiveCheckBox.Checked = True
        Me.ActiveCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ActiveCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActiveCheckBox.Location = New System.Drawing.Point(496, 33)
        Me.ActiveCheckBox.Name = "chkactive"
        Me.ActiveCheckBox.Size = New System.Drawing.Size(149, 19)
        Me.ActiveCheckBox.TabIndex = 1
        Me.ActiveCheckBox.Text = "Is Bill of Material Active"
        Me.ActiveCheckBox.UseVisualStyleBackColor = True
        '
        'FinishedItemErrorIcon
        '
        Me.FinishedItemErrorIcon.Image = ImageResources.IconError24
        Me.FinishedItemErrorIcon.Location = New System.Drawing.Point(369, 28)
        Me.FinishedItemErrorIcon.Name = "ErrorFinished"
        Me.FinishedItemErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.FinishedItemErrorIcon.TabIndex = 168
        Me.FinishedItemErrorIcon.TabStop = False
        Me.FinishedItemErrorIcon.Visible = False
        '
        'AssembledItemRequiredMark
        '
        Me.AssembledItemRequiredMark.AutoSize = True
        Me.AssembledItemRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssembledItemRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.AssembledItemRequiredMark.Location = New System.Drawing.Point(95, 29)
        Me.AssembledItemRequiredMark.Name = "Label3"
        Me.AssembledItemRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.AssembledItemRequiredMark.TabIndex = 128
        Me.AssembledItemRequiredMark.Text = "*"
        '
        'AssembledItemLabel
        '
        Me.AssembledItemLabel.AutoSize = True
        Me.AssembledItemLabel.Location = New System.Drawing.Point(6, 32)
        Me.AssembledItemLabel.Name = "Label1"
        Me.AssembledItemLabel.Size = New System.Drawing.Size(92, 15)
        Me.AssembledItemLabel.TabIndex = 10
        Me.AssembledItemLabel.Text = "Assembled Item"
        '
        'ComponentItemsGroup
        '
        Me.ComponentItemsGroup.Controls.Add(Me.UnitRequiredMark)
        Me.ComponentItemsGroup.Controls.Add(Me.UnitCostRequiredMark)
        Me.ComponentItemsGroup.Controls.Add(Me.UnitErrorIcon)
        Me.ComponentItemsGroup.Controls.Add(Me.RawItemsList)
        Me.ComponentItemsGroup.Controls.Add(Me.ShowRawItemsIcon)
        Me.ComponentItemsGroup.Controls.Add(Me.RawItemTextBox)
        Me.ComponentItemsGroup.Controls.Add(Me.UnitComboBox)
        Me.ComponentItemsGroup.Controls.Add(Me.AmountErrorIcon)
        Me.ComponentItemsGroup.Controls.Add(Me.SalePriceErrorIcon)
        Me.ComponentItemsGroup.Controls.Add(Me.QuantityErrorIcon)
        Me.ComponentItemsGroup.Controls.Add(Me.ProductErrorIcon)
        Me.ComponentItemsGroup.Controls.Add(Me.CostSignLabel)
        Me.ComponentItemsGroup.Controls.Add(Me.AmountSignLabel)
        Me.ComponentItemsGroup.Controls.Add(Me.UnitLabel)
        Me.ComponentItemsGroup.Controls.Add(Me.ItemNameRequiredMark)
        Me.ComponentItemsGroup.Controls.Add(Me.AddComponentButton)
        Me.ComponentItemsGroup.Controls.Add(Me.QuantityRequiredMark)
        Me.ComponentItemsGroup.Controls.Add(Me.ComponentsGrid)
        Me.ComponentItemsGroup.Controls.Add(Me.TotalPriceTextBox)
        Me.ComponentItemsGroup.Controls.Add(Me.TotalPriceLabel)
        Me.ComponentItemsGroup.Controls.Add(Me.UnitCostTextBox)
        Me.ComponentItemsGroup.Controls.Add(Me.UnitCostLabel)
        Me.ComponentItemsGroup.Controls.Add(Me.ItemNameLabel)
        Me.ComponentItemsGroup.Controls.Add(Me.QuantityTextBox)
        Me.ComponentItemsGroup.Controls.Add(Me.QuantityLabel)
        Me.ComponentItemsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ComponentItemsGroup.Location = New System.Drawing.Point(12, 139)
        Me.ComponentItemsGroup.Name = "GroupBox1"
        Me.ComponentItemsGroup.Size = New System.Drawing.Size(926, 379)
        Me.ComponentItemsGroup.TabIndex = 220
        Me.ComponentItemsGroup.TabStop = False
        Me.ComponentItemsGroup.Text = "Component Items"
        '
        'UnitRequiredMark
        '
        Me.UnitRequiredMark.AutoSize = True
        Me.UnitRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UnitRequiredMark.Location = New System.Drawing.Point(314, 21)
        Me.UnitRequiredMark.Name = "Label40"
        Me.UnitRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UnitRequiredMark.TabIndex = 312
        Me.UnitRequiredMark.Text = "*"
        '
        'UnitCostRequiredMark
        '
        Me.UnitCostRequiredMark.AutoSize = True
        Me.UnitCostRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitCostRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UnitCostRequiredMark.Location = New System.Drawing.Point(630, 21)
        Me.UnitCostRequiredMark.Name = "Label2"
        Me.UnitCostRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UnitCostRequiredMark.TabIndex = 244
        Me.UnitCostRequiredMark.Text = "*"
        '
        'UnitErrorIcon
        '
        Me.UnitErrorIcon.Image = ImageResources.IconError24
        Me.UnitErrorIcon.Location = New System.Drawing.Point(405, 40)
        Me.UnitErrorIcon.Name = "ErrorUnit"
        Me.UnitErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.UnitErrorIcon.TabIndex = 243
        Me.UnitErrorIcon.TabStop = False
        Me.UnitErrorIcon.Visible = False
        '
        'RawItemsList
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
        'ShowRawItemsIcon
        '
        Me.ShowRawItemsIcon.BackColor = System.Drawing.Color.White
        Me.ShowRawItemsIcon.BackgroundImage = ImageResources.IconSuggestDrop
        Me.ShowRawItemsIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ShowRawItemsIcon.Location = New System.Drawing.Point(203, 17)
        Me.ShowRawItemsIcon.Name = "imgShowRawItems"
        Me.ShowRawItemsIcon.Size = New System.Drawing.Size(21, 21)
        Me.ShowRawItemsIcon.TabIndex = 241
        Me.ShowRawItemsIcon.TabStop = False
        Me.ShowRawItemsIcon.Visible = False
        '
        'RawItemTextBox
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
        'UnitComboBox
        '
        Me.UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.UnitComboBox.FormattingEnabled = True
        Me.UnitComboBox.ItemHeight = 15
        Me.UnitComboBox.Location = New System.Drawing.Point(289, 41)
        Me.UnitComboBox.MaxLength = 10
        Me.UnitComboBox.Name = "cmbuom"
        Me.UnitComboBox.Size = New System.Drawing.Size(110, 23)
        Me.UnitComboBox.TabIndex = 4
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(841, 40)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 190
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'SalePriceErrorIcon
        '
        Me.SalePriceErrorIcon.Image = ImageResources.IconError24
        Me.SalePriceErrorIcon.Location = New System.Drawing.Point(696, 40)
        Me.SalePriceErrorIcon.Name = "ErrorSalePrice"
        Me.SalePriceErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.SalePriceErrorIcon.TabIndex = 189
        Me.SalePriceErrorIcon.TabStop = False
        Me.SalePriceErrorIcon.Visible = False
        '
        'QuantityErrorIcon
        '
        Me.QuantityErrorIcon.Image = ImageResources.IconError24
        Me.QuantityErrorIcon.Location = New System.Drawing.Point(551, 40)
        Me.QuantityErrorIcon.Name = "ErrorQty"
        Me.QuantityErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.QuantityErrorIcon.TabIndex = 188
        Me.QuantityErrorIcon.TabStop = False
        Me.QuantityErrorIcon.Visible = False
        '
        'ProductErrorIcon
        '
        Me.ProductErrorIcon.Image = ImageResources.IconError24
        Me.ProductErrorIcon.Location = New System.Drawing.Point(259, 40)
        Me.ProductErrorIcon.Name = "ErrorProduct"
        Me.ProductErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ProductErrorIcon.TabIndex = 166
        Me.ProductErrorIcon.TabStop = False
        Me.ProductErrorIcon.Visible = False
        '
        'CostSignLabel
        '
        Me.CostSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CostSignLabel.ForeColor = System.Drawing.Color.White
        Me.CostSignLabel.Location = New System.Drawing.Point(581, 41)
        Me.CostSignLabel.Name = "lblsign1"
        Me.CostSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.CostSignLabel.TabIndex = 186
        Me.CostSignLabel.Text = "Rs."
        Me.CostSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountSignLabel
        '
        Me.AmountSignLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AmountSignLabel.ForeColor = System.Drawing.Color.White
        Me.AmountSignLabel.Location = New System.Drawing.Point(726, 41)
        Me.AmountSignLabel.Name = "lblsign2"
        Me.AmountSignLabel.Size = New System.Drawing.Size(30, 23)
        Me.AmountSignLabel.TabIndex = 184
        Me.AmountSignLabel.Text = "Rs."
        Me.AmountSignLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UnitLabel
        '
        Me.UnitLabel.AutoSize = True
        Me.UnitLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitLabel.Location = New System.Drawing.Point(288, 25)
        Me.UnitLabel.Name = "Label9"
        Me.UnitLabel.Size = New System.Drawing.Size(29, 13)
        Me.UnitLabel.TabIndex = 139
        Me.UnitLabel.Text = "Unit"
        '
        'ItemNameRequiredMark
        '
        Me.ItemNameRequiredMark.AutoSize = True
        Me.ItemNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.ItemNameRequiredMark.Location = New System.Drawing.Point(64, 21)
        Me.ItemNameRequiredMark.Name = "Label10"
        Me.ItemNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.ItemNameRequiredMark.TabIndex = 131
        Me.ItemNameRequiredMark.Text = "*"
        '
        'AddComponentButton
        '
        Me.AddComponentButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddComponentButton.FlatAppearance.BorderSize = 0
        Me.AddComponentButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddComponentButton.Image = ImageResources.IconAddNew35
        Me.AddComponentButton.Location = New System.Drawing.Point(868, 33)
        Me.AddComponentButton.Name = "btnadd"
        Me.AddComponentButton.Size = New System.Drawing.Size(35, 35)
        Me.AddComponentButton.TabIndex = 7
        Me.AddComponentButton.UseVisualStyleBackColor = True
        '
        'QuantityRequiredMark
        '
        Me.QuantityRequiredMark.AutoSize = True
        Me.QuantityRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.QuantityRequiredMark.Location = New System.Drawing.Point(480, 21)
        Me.QuantityRequiredMark.Name = "Label11"
        Me.QuantityRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.QuantityRequiredMark.TabIndex = 132
        Me.QuantityRequiredMark.Text = "*"
        '
        'ComponentsGrid
        '
        Me.ComponentsGrid.AllowUserToAddRows = False
        Me.ComponentsGrid.AllowUserToDeleteRows = False
        Me.ComponentsGrid.AllowUserToResizeColumns = False
        Me.ComponentsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ComponentsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ComponentsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ComponentsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ComponentsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ComponentsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ComponentsGrid.CausesValidation = False
        Me.ComponentsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ComponentsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ComponentsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ComponentsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemNameColumn, Me.QuantityColumn, Me.UnitColumn, Me.CostPerUnitColumn, Me.TotalCostColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ComponentsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ComponentsGrid.EnableHeadersVisualStyles = False
        Me.ComponentsGrid.Location = New System.Drawing.Point(10, 84)
        Me.ComponentsGrid.MultiSelect = False
        Me.ComponentsGrid.Name = "DataGridView1"
        Me.ComponentsGrid.ReadOnly = True
        Me.ComponentsGrid.RowHeadersVisible = False
        Me.ComponentsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ComponentsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ComponentsGrid.ShowCellErrors = False
        Me.ComponentsGrid.ShowCellToolTips = False
        Me.ComponentsGrid.ShowEditingIcon = False
        Me.ComponentsGrid.ShowRowErrors = False
        Me.ComponentsGrid.Size = New System.Drawing.Size(909, 289)
        Me.ComponentsGrid.TabIndex = 51
        Me.ComponentsGrid.TabStop = False
        '
        'SerialNoColumn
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
        'ItemNameColumn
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
        Me.ItemNameColumn.Width = 400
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
        Me.CostPerUnitColumn.Width = 141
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
        Me.TotalCostColumn.Width = 150
        '
        'TotalPriceTextBox
        '
        Me.TotalPriceTextBox.Location = New System.Drawing.Point(755, 41)
        Me.TotalPriceTextBox.MaxLength = 10
        Me.TotalPriceTextBox.Name = "txttotalprice"
        Me.TotalPriceTextBox.ReadOnly = True
        Me.TotalPriceTextBox.Size = New System.Drawing.Size(80, 23)
        Me.TotalPriceTextBox.TabIndex = 16
        Me.TotalPriceTextBox.TabStop = False
        '
        'TotalPriceLabel
        '
        Me.TotalPriceLabel.AutoSize = True
        Me.TotalPriceLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.TotalPriceLabel.Location = New System.Drawing.Point(724, 25)
        Me.TotalPriceLabel.Name = "Label14"
        Me.TotalPriceLabel.Size = New System.Drawing.Size(48, 13)
        Me.TotalPriceLabel.TabIndex = 49
        Me.TotalPriceLabel.Text = "Amount"
        '
        'UnitCostTextBox
        '
        Me.UnitCostTextBox.Location = New System.Drawing.Point(610, 41)
        Me.UnitCostTextBox.MaxLength = 10
        Me.UnitCostTextBox.Name = "txtsaleprice"
        Me.UnitCostTextBox.Size = New System.Drawing.Size(80, 23)
        Me.UnitCostTextBox.TabIndex = 6
        '
        'UnitCostLabel
        '
        Me.UnitCostLabel.AutoSize = True
        Me.UnitCostLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.UnitCostLabel.Location = New System.Drawing.Point(579, 25)
        Me.UnitCostLabel.Name = "Label17"
        Me.UnitCostLabel.Size = New System.Drawing.Size(55, 13)
        Me.UnitCostLabel.TabIndex = 47
        Me.UnitCostLabel.Text = "Unit Cost"
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(7, 25)
        Me.ItemNameLabel.Name = "Label22"
        Me.ItemNameLabel.Size = New System.Drawing.Size(61, 13)
        Me.ItemNameLabel.TabIndex = 10
        Me.ItemNameLabel.Text = "Item Name"
        '
        'QuantityTextBox
        '
        Me.QuantityTextBox.Location = New System.Drawing.Point(435, 41)
        Me.QuantityTextBox.MaxLength = 10
        Me.QuantityTextBox.Name = "txtqty"
        Me.QuantityTextBox.Size = New System.Drawing.Size(110, 23)
        Me.QuantityTextBox.TabIndex = 5
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.QuantityLabel.Location = New System.Drawing.Point(433, 25)
        Me.QuantityLabel.Name = "Label24"
        Me.QuantityLabel.Size = New System.Drawing.Size(51, 13)
        Me.QuantityLabel.TabIndex = 12
        Me.QuantityLabel.Text = "Quantity"
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ActionsGroup.Controls.Add(Me.PrintButton)
        Me.ActionsGroup.Controls.Add(Me.SaveButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(664, 524)
        Me.ActionsGroup.Name = "GroupBox3"
        Me.ActionsGroup.Size = New System.Drawing.Size(274, 62)
        Me.ActionsGroup.TabIndex = 8
        Me.ActionsGroup.TabStop = False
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
        'FinishedItemsList
        '
        Me.FinishedItemsList.CausesValidation = False
        Me.FinishedItemsList.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FinishedItemsList.ItemHeight = 15
        Me.FinishedItemsList.Location = New System.Drawing.Point(130, 62)
        Me.FinishedItemsList.Name = "listfinishitems"
        Me.FinishedItemsList.Size = New System.Drawing.Size(164, 289)
        Me.FinishedItemsList.TabIndex = 245
        Me.FinishedItemsList.TabStop = False
        Me.FinishedItemsList.UseTabStops = False
        Me.FinishedItemsList.Visible = False
        '
        'BalancePanel
        '
        Me.BalancePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BalancePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BalancePanel.Controls.Add(Me.BalanceLabel)
        Me.BalancePanel.Location = New System.Drawing.Point(12, 541)
        Me.BalancePanel.Name = "PanelBalance"
        Me.BalancePanel.Size = New System.Drawing.Size(264, 35)
        Me.BalancePanel.TabIndex = 246
        '
        'BalanceLabel
        '
        Me.BalanceLabel.AutoSize = True
        Me.BalanceLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BalanceLabel.Location = New System.Drawing.Point(3, 7)
        Me.BalanceLabel.Name = "lblbalance"
        Me.BalanceLabel.Size = New System.Drawing.Size(128, 19)
        Me.BalanceLabel.TabIndex = 193
        Me.BalanceLabel.Text = "Cost Per Unit : 0.00"
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditParticularMenuItem, Me.RemoveParticularMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(148, 48)
        Me.GridContextMenu.Text = "Manage Subscription"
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
        'RemoveParticularMenuItem
        '
        Me.RemoveParticularMenuItem.BackColor = System.Drawing.Color.White
        Me.RemoveParticularMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RemoveParticularMenuItem.Image = ImageResources.IconDelete24
        Me.RemoveParticularMenuItem.Name = "DeleteToolStripMenuItem"
        Me.RemoveParticularMenuItem.ShortcutKeyDisplayString = ""
        Me.RemoveParticularMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.RemoveParticularMenuItem.Text = "Remove"
        '
        'BillOfMaterialForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(949, 597)
        Me.Controls.Add(Me.BalancePanel)
        Me.Controls.Add(Me.FinishedItemsList)
        Me.Controls.Add(Me.ActionsGroup)
        Me.Controls.Add(Me.BillOfMaterialGroup)
        Me.Controls.Add(Me.ComponentItemsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddbom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bill of Material"
        Me.BillOfMaterialGroup.ResumeLayout(False)
        Me.BillOfMaterialGroup.PerformLayout()
        CType(Me.ShowFinishItemsIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinishedItemErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComponentItemsGroup.ResumeLayout(False)
        Me.ComponentItemsGroup.PerformLayout()
        CType(Me.UnitErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShowRawItemsIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalePriceErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuantityErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProductErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComponentsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroup.ResumeLayout(False)
        Me.BalancePanel.ResumeLayout(False)
        Me.BalancePanel.PerformLayout()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BillOfMaterialGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AssembledItemRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AssembledItemLabel As System.Windows.Forms.Label
    Friend WithEvents ComponentItemsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UnitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SalePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CostSignLabel As System.Windows.Forms.Label
    Friend WithEvents AmountSignLabel As System.Windows.Forms.Label
    Friend WithEvents UnitLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents AddComponentButton As System.Windows.Forms.Button
    Friend WithEvents QuantityRequiredMark As System.Windows.Forms.Label
    Friend WithEvents ComponentsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalPriceLabel As System.Windows.Forms.Label
    Friend WithEvents UnitCostTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents FinishedItemErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UnitCostLabel As System.Windows.Forms.Label
    Friend WithEvents ActiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RemarksLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ActionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents RawItemsList As System.Windows.Forms.ListBox
    Friend WithEvents ShowRawItemsIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RawItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ShowFinishItemsIcon As System.Windows.Forms.PictureBox
    Friend WithEvents FinishedItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FinishedItemsList As System.Windows.Forms.ListBox
    Friend WithEvents BalancePanel As System.Windows.Forms.Panel
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditParticularMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveParticularMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnitCostRequiredMark As System.Windows.Forms.Label
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostPerUnitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalCostColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitRequiredMark As System.Windows.Forms.Label
    Friend WithEvents ReverseBomCheckBox As System.Windows.Forms.CheckBox
End Class
