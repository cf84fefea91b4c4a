<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhysicalStockReconcileForm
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PhysicalStockReconcileForm))
        Me.ItemRequiredMarkLabel = New System.Windows.Forms.Label()
        Me.ItemNameTextBox = New System.Windows.Forms.TextBox()
        Me.ItemNameLabel = New System.Windows.Forms.Label()
        Me.ItemsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AvailableStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PhysicalStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChangeStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FinalStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProcessGroupBox = New System.Windows.Forms.GroupBox()
        Me.ProcessButton = New System.Windows.Forms.Button()
        Me.ProcessModeComboBox = New System.Windows.Forms.ComboBox()
        Me.ProcessModeLabel = New System.Windows.Forms.Label()
        Me.PhysicalStockTextBox = New System.Windows.Forms.TextBox()
        Me.PhysicalStockLabel = New System.Windows.Forms.Label()
        Me.AvailableStockTextBox = New System.Windows.Forms.TextBox()
        Me.AvailableStockLabel = New System.Windows.Forms.Label()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.ItemSuggestionsListBox = New System.Windows.Forms.ListBox()
        Me.PhysicalStockRequiredLabel = New System.Windows.Forms.Label()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProcessGroupBox.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ItemRequiredMarkLabel
        '
        Me.ItemRequiredMarkLabel.AutoSize = True
        Me.ItemRequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemRequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.ItemRequiredMarkLabel.Location = New System.Drawing.Point(77, 3)
        Me.ItemRequiredMarkLabel.Name = "Label43"
        Me.ItemRequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.ItemRequiredMarkLabel.TabIndex = 480
        Me.ItemRequiredMarkLabel.Text = "*"
        '
        'ItemNameTextBox
        '
        Me.ItemNameTextBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ItemNameTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ItemNameTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ItemNameTextBox.Location = New System.Drawing.Point(12, 23)
        Me.ItemNameTextBox.MaxLength = 50
        Me.ItemNameTextBox.Name = "txtitem"
        Me.ItemNameTextBox.Size = New System.Drawing.Size(300, 25)
        Me.ItemNameTextBox.TabIndex = 0
        '
        'ItemNameLabel
        '
        Me.ItemNameLabel.AutoSize = True
        Me.ItemNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.ItemNameLabel.Location = New System.Drawing.Point(9, 4)
        Me.ItemNameLabel.Name = "Label36"
        Me.ItemNameLabel.Size = New System.Drawing.Size(72, 17)
        Me.ItemNameLabel.TabIndex = 479
        Me.ItemNameLabel.Text = "Item Name"
        '
        'ItemsGrid
        '
        Me.ItemsGrid.AllowUserToAddRows = False
        Me.ItemsGrid.AllowUserToDeleteRows = False
        Me.ItemsGrid.AllowUserToResizeColumns = False
        Me.ItemsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ItemsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.ItemsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ItemsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ItemsGrid.BackgroundColor = System.Drawing.SystemColors.Info
        Me.ItemsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItemsGrid.CausesValidation = False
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
        Me.ItemsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ItemNameColumn, Me.AvailableStockColumn, Me.PhysicalStockColumn, Me.ChangeStockColumn, Me.FinalStockColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ItemsGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.ItemsGrid.EnableHeadersVisualStyles = False
        Me.ItemsGrid.Location = New System.Drawing.Point(12, 64)
        Me.ItemsGrid.MultiSelect = False
        Me.ItemsGrid.Name = "DataGridView1"
        Me.ItemsGrid.ReadOnly = True
        Me.ItemsGrid.RowHeadersVisible = False
        Me.ItemsGrid.RowTemplate.Height = 35
        Me.ItemsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ItemsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ItemsGrid.ShowCellErrors = False
        Me.ItemsGrid.ShowCellToolTips = False
        Me.ItemsGrid.ShowEditingIcon = False
        Me.ItemsGrid.ShowRowErrors = False
        Me.ItemsGrid.Size = New System.Drawing.Size(752, 475)
        Me.ItemsGrid.TabIndex = 481
        Me.ItemsGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "Id"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ItemNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ItemNameColumn.HeaderText = "Item Name"
        Me.ItemNameColumn.Name = "ItemName"
        Me.ItemNameColumn.ReadOnly = True
        Me.ItemNameColumn.Width = 235
        '
        'AvailableStockColumn
        '
        Me.AvailableStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AvailableStockColumn.DataPropertyName = "AvailableStock"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.AvailableStockColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AvailableStockColumn.HeaderText = "Avail. Stock"
        Me.AvailableStockColumn.Name = "AvailableStock"
        Me.AvailableStockColumn.ReadOnly = True
        '
        'PhysicalStockColumn
        '
        Me.PhysicalStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PhysicalStockColumn.DataPropertyName = "PhysicalStock"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PhysicalStockColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.PhysicalStockColumn.HeaderText = "Physical Stock"
        Me.PhysicalStockColumn.Name = "PhysicalStock"
        Me.PhysicalStockColumn.ReadOnly = True
        Me.PhysicalStockColumn.Width = 125
        '
        'ChangeStockColumn
        '
        Me.ChangeStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ChangeStockColumn.DataPropertyName = "Change"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ChangeStockColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.ChangeStockColumn.HeaderText = "Change in Stock"
        Me.ChangeStockColumn.Name = "ChangeStock"
        Me.ChangeStockColumn.ReadOnly = True
        Me.ChangeStockColumn.Width = 125
        '
        'FinalStockColumn
        '
        Me.FinalStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FinalStockColumn.DataPropertyName = "FinalStock"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.FinalStockColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.FinalStockColumn.HeaderText = "Final Stock"
        Me.FinalStockColumn.Name = "FinalStock"
        Me.FinalStockColumn.ReadOnly = True
        '
        'ProcessGroupBox
        '
        Me.ProcessGroupBox.Controls.Add(Me.ProcessButton)
        Me.ProcessGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ProcessGroupBox.Location = New System.Drawing.Point(600, 542)
        Me.ProcessGroupBox.Name = "GroupBox7"
        Me.ProcessGroupBox.Size = New System.Drawing.Size(164, 60)
        Me.ProcessGroupBox.TabIndex = 4
        Me.ProcessGroupBox.TabStop = False
        '
        'ProcessButton
        '
        Me.ProcessButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ProcessButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ProcessButton.FlatAppearance.BorderSize = 0
        Me.ProcessButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ProcessButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ProcessButton.ForeColor = System.Drawing.Color.White
        Me.ProcessButton.Image = ImageResources.IconServices24
        Me.ProcessButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ProcessButton.Location = New System.Drawing.Point(7, 16)
        Me.ProcessButton.Name = "btnsave"
        Me.ProcessButton.Size = New System.Drawing.Size(150, 35)
        Me.ProcessButton.TabIndex = 8
        Me.ProcessButton.Text = "Process Items"
        Me.ProcessButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ProcessButton.UseVisualStyleBackColor = False
        '
        'ProcessModeComboBox
        '
        Me.ProcessModeComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ProcessModeComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ProcessModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProcessModeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcessModeComboBox.FormattingEnabled = True
        Me.ProcessModeComboBox.Items.AddRange(New Object() {"Adjust / Reconcile", "Credit Stock / Add Stock"})
        Me.ProcessModeComboBox.Location = New System.Drawing.Point(12, 570)
        Me.ProcessModeComboBox.MaxLength = 10
        Me.ProcessModeComboBox.Name = "cmbmode"
        Me.ProcessModeComboBox.Size = New System.Drawing.Size(160, 23)
        Me.ProcessModeComboBox.TabIndex = 3
        '
        'ProcessModeLabel
        '
        Me.ProcessModeLabel.AutoSize = True
        Me.ProcessModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProcessModeLabel.Location = New System.Drawing.Point(9, 552)
        Me.ProcessModeLabel.Name = "Label2"
        Me.ProcessModeLabel.Size = New System.Drawing.Size(81, 15)
        Me.ProcessModeLabel.TabIndex = 484
        Me.ProcessModeLabel.Text = "Process Mode"
        '
        'PhysicalStockTextBox
        '
        Me.PhysicalStockTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PhysicalStockTextBox.Location = New System.Drawing.Point(459, 23)
        Me.PhysicalStockTextBox.MaxLength = 10
        Me.PhysicalStockTextBox.Name = "txtphysicalstock"
        Me.PhysicalStockTextBox.Size = New System.Drawing.Size(125, 25)
        Me.PhysicalStockTextBox.TabIndex = 1
        '
        'PhysicalStockLabel
        '
        Me.PhysicalStockLabel.AutoSize = True
        Me.PhysicalStockLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.PhysicalStockLabel.Location = New System.Drawing.Point(457, 4)
        Me.PhysicalStockLabel.Name = "Label20"
        Me.PhysicalStockLabel.Size = New System.Drawing.Size(88, 17)
        Me.PhysicalStockLabel.TabIndex = 490
        Me.PhysicalStockLabel.Text = "Physical Stock"
        '
        'AvailableStockTextBox
        '
        Me.AvailableStockTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.AvailableStockTextBox.Location = New System.Drawing.Point(323, 23)
        Me.AvailableStockTextBox.MaxLength = 10
        Me.AvailableStockTextBox.Name = "txtavailstock"
        Me.AvailableStockTextBox.ReadOnly = True
        Me.AvailableStockTextBox.Size = New System.Drawing.Size(125, 25)
        Me.AvailableStockTextBox.TabIndex = 487
        Me.AvailableStockTextBox.TabStop = False
        '
        'AvailableStockLabel
        '
        Me.AvailableStockLabel.AutoSize = True
        Me.AvailableStockLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.AvailableStockLabel.Location = New System.Drawing.Point(321, 4)
        Me.AvailableStockLabel.Name = "Label37"
        Me.AvailableStockLabel.Size = New System.Drawing.Size(95, 17)
        Me.AvailableStockLabel.TabIndex = 489
        Me.AvailableStockLabel.Text = "Available Stock"
        '
        'AddButton
        '
        Me.AddButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = ImageResources.IconAddNew35
        Me.AddButton.Location = New System.Drawing.Point(600, 17)
        Me.AddButton.Name = "btnadd"
        Me.AddButton.Size = New System.Drawing.Size(35, 35)
        Me.AddButton.TabIndex = 2
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'ItemSuggestionsListBox
        '
        Me.ItemSuggestionsListBox.CausesValidation = False
        Me.ItemSuggestionsListBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ItemSuggestionsListBox.ItemHeight = 15
        Me.ItemSuggestionsListBox.Location = New System.Drawing.Point(12, 49)
        Me.ItemSuggestionsListBox.Name = "listitems"
        Me.ItemSuggestionsListBox.Size = New System.Drawing.Size(300, 124)
        Me.ItemSuggestionsListBox.TabIndex = 492
        Me.ItemSuggestionsListBox.TabStop = False
        Me.ItemSuggestionsListBox.UseTabStops = False
        Me.ItemSuggestionsListBox.Visible = False
        '
        'PhysicalStockRequiredLabel
        '
        Me.PhysicalStockRequiredLabel.AutoSize = True
        Me.PhysicalStockRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhysicalStockRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.PhysicalStockRequiredLabel.Location = New System.Drawing.Point(540, 3)
        Me.PhysicalStockRequiredLabel.Name = "Label44"
        Me.PhysicalStockRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.PhysicalStockRequiredLabel.TabIndex = 493
        Me.PhysicalStockRequiredLabel.Text = "*"
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(118, 26)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'RemoveMenuItem
        '
        Me.RemoveMenuItem.BackColor = System.Drawing.Color.White
        Me.RemoveMenuItem.ForeColor = System.Drawing.Color.Red
        Me.RemoveMenuItem.Image = ImageResources.IconDelete24
        Me.RemoveMenuItem.Name = "DeleteToolStripMenuItem"
        Me.RemoveMenuItem.ShortcutKeyDisplayString = ""
        Me.RemoveMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.RemoveMenuItem.Text = "Remove"
        '
        'PhysicalStockReconcileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(773, 611)
        Me.Controls.Add(Me.PhysicalStockRequiredLabel)
        Me.Controls.Add(Me.ItemSuggestionsListBox)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.PhysicalStockTextBox)
        Me.Controls.Add(Me.PhysicalStockLabel)
        Me.Controls.Add(Me.AvailableStockTextBox)
        Me.Controls.Add(Me.AvailableStockLabel)
        Me.Controls.Add(Me.ProcessModeComboBox)
        Me.Controls.Add(Me.ProcessModeLabel)
        Me.Controls.Add(Me.ProcessGroupBox)
        Me.Controls.Add(Me.ItemsGrid)
        Me.Controls.Add(Me.ItemRequiredMarkLabel)
        Me.Controls.Add(Me.ItemNameTextBox)
        Me.Controls.Add(Me.ItemNameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmphysicalstockreconcile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Physcial Stock Reconciliation"
        CType(Me.ItemsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProcessGroupBox.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ItemRequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents ItemNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ProcessGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ProcessButton As System.Windows.Forms.Button
    Friend WithEvents ProcessModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ProcessModeLabel As System.Windows.Forms.Label
    Friend WithEvents PhysicalStockTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PhysicalStockLabel As System.Windows.Forms.Label
    Friend WithEvents AvailableStockTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AvailableStockLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents ItemSuggestionsListBox As System.Windows.Forms.ListBox
    Friend WithEvents PhysicalStockRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AvailableStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PhysicalStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChangeStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FinalStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
