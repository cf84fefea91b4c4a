<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KitchenMasterForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KitchenMasterForm))
        Me.AddKitchenGroupBox = New System.Windows.Forms.GroupBox()
        Me.KotPrinterComboBox = New System.Windows.Forms.ComboBox()
        Me.PrintParamComboBox = New System.Windows.Forms.ComboBox()
        Me.PrintParamLabel = New System.Windows.Forms.Label()
        Me.KotPrintSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.ErrorPrinterIcon = New System.Windows.Forms.PictureBox()
        Me.ErrorNameIcon = New System.Windows.Forms.PictureBox()
        Me.KotPrintSizeLabel = New System.Windows.Forms.Label()
        Me.KotPrinterRequiredMark = New System.Windows.Forms.Label()
        Me.KotPrinterLabel = New System.Windows.Forms.Label()
        Me.KitchenNameRequiredMark = New System.Windows.Forms.Label()
        Me.KitchenNameTextBox = New System.Windows.Forms.TextBox()
        Me.KitchenNameLabel = New System.Windows.Forms.Label()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ExistingDataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.KitchenGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KitchenNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrinterColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KotSizeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintParamColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditKitchenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteKitchenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddKitchenGroupBox.SuspendLayout()
        CType(Me.ErrorPrinterIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorNameIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionGroupBox.SuspendLayout()
        Me.ExistingDataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KitchenGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddKitchenGroupBox
        '
        Me.AddKitchenGroupBox.Controls.Add(Me.KotPrinterComboBox)
        Me.AddKitchenGroupBox.Controls.Add(Me.PrintParamComboBox)
        Me.AddKitchenGroupBox.Controls.Add(Me.PrintParamLabel)
        Me.AddKitchenGroupBox.Controls.Add(Me.KotPrintSizeComboBox)
        Me.AddKitchenGroupBox.Controls.Add(Me.ErrorPrinterIcon)
        Me.AddKitchenGroupBox.Controls.Add(Me.ErrorNameIcon)
        Me.AddKitchenGroupBox.Controls.Add(Me.KotPrintSizeLabel)
        Me.AddKitchenGroupBox.Controls.Add(Me.KotPrinterRequiredMark)
        Me.AddKitchenGroupBox.Controls.Add(Me.KotPrinterLabel)
        Me.AddKitchenGroupBox.Controls.Add(Me.KitchenNameRequiredMark)
        Me.AddKitchenGroupBox.Controls.Add(Me.KitchenNameTextBox)
        Me.AddKitchenGroupBox.Controls.Add(Me.KitchenNameLabel)
        Me.AddKitchenGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddKitchenGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AddKitchenGroupBox.Name = "GroupBox1"
        Me.AddKitchenGroupBox.Size = New System.Drawing.Size(814, 103)
        Me.AddKitchenGroupBox.TabIndex = 135
        Me.AddKitchenGroupBox.TabStop = False
        Me.AddKitchenGroupBox.Text = "Add Kitchen"
        '
        'KotPrinterComboBox
        '
        Me.KotPrinterComboBox.FormattingEnabled = True
        Me.KotPrinterComboBox.Location = New System.Drawing.Point(566, 30)
        Me.KotPrinterComboBox.Name = "cmbprinter"
        Me.KotPrinterComboBox.Size = New System.Drawing.Size(210, 23)
        Me.KotPrinterComboBox.TabIndex = 1
        '
        'PrintParamComboBox
        '
        Me.PrintParamComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrintParamComboBox.FormattingEnabled = True
        Me.PrintParamComboBox.Items.AddRange(New Object() {"Actual Size", "Fit"})
        Me.PrintParamComboBox.Location = New System.Drawing.Point(566, 65)
        Me.PrintParamComboBox.Name = "cmbprintparam"
        Me.PrintParamComboBox.Size = New System.Drawing.Size(210, 23)
        Me.PrintParamComboBox.TabIndex = 3
        '
        'PrintParamLabel
        '
        Me.PrintParamLabel.AutoSize = True
        Me.PrintParamLabel.Location = New System.Drawing.Point(436, 68)
        Me.PrintParamLabel.Name = "Label4"
        Me.PrintParamLabel.Size = New System.Drawing.Size(69, 15)
        Me.PrintParamLabel.TabIndex = 207
        Me.PrintParamLabel.Text = "Print Param"
        '
        'KotPrintSizeComboBox
        '
        Me.KotPrintSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KotPrintSizeComboBox.FormattingEnabled = True
        Me.KotPrintSizeComboBox.Items.AddRange(New Object() {"Auto", "72mm", "58mm"})
        Me.KotPrintSizeComboBox.Location = New System.Drawing.Point(153, 65)
        Me.KotPrintSizeComboBox.Name = "cmbkotprintsize"
        Me.KotPrintSizeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.KotPrintSizeComboBox.TabIndex = 2
        '
        'ErrorPrinterIcon
        '
        Me.ErrorPrinterIcon.Image = ImageResources.IconError24
        Me.ErrorPrinterIcon.Location = New System.Drawing.Point(782, 29)
        Me.ErrorPrinterIcon.Name = "ErrorPrinter"
        Me.ErrorPrinterIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPrinterIcon.TabIndex = 205
        Me.ErrorPrinterIcon.TabStop = False
        Me.ErrorPrinterIcon.Visible = False
        '
        'ErrorNameIcon
        '
        Me.ErrorNameIcon.Image = ImageResources.IconError24
        Me.ErrorNameIcon.Location = New System.Drawing.Point(369, 29)
        Me.ErrorNameIcon.Name = "ErrorName"
        Me.ErrorNameIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorNameIcon.TabIndex = 203
        Me.ErrorNameIcon.TabStop = False
        Me.ErrorNameIcon.Visible = False
        '
        'KotPrintSizeLabel
        '
        Me.KotPrintSizeLabel.AutoSize = True
        Me.KotPrintSizeLabel.Location = New System.Drawing.Point(23, 68)
        Me.KotPrintSizeLabel.Name = "Label5"
        Me.KotPrintSizeLabel.Size = New System.Drawing.Size(78, 15)
        Me.KotPrintSizeLabel.TabIndex = 132
        Me.KotPrintSizeLabel.Text = "KoT Print Size"
        '
        'KotPrinterRequiredMark
        '
        Me.KotPrinterRequiredMark.AutoSize = True
        Me.KotPrinterRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KotPrinterRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.KotPrinterRequiredMark.Location = New System.Drawing.Point(497, 30)
        Me.KotPrinterRequiredMark.Name = "Label2"
        Me.KotPrinterRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.KotPrinterRequiredMark.TabIndex = 130
        Me.KotPrinterRequiredMark.Text = "*"
        '
        'KotPrinterLabel
        '
        Me.KotPrinterLabel.AutoSize = True
        Me.KotPrinterLabel.Location = New System.Drawing.Point(436, 33)
        Me.KotPrinterLabel.Name = "Label3"
        Me.KotPrinterLabel.Size = New System.Drawing.Size(65, 15)
        Me.KotPrinterLabel.TabIndex = 129
        Me.KotPrinterLabel.Text = "KoT Printer"
        '
        'KitchenNameRequiredMark
        '
        Me.KitchenNameRequiredMark.AutoSize = True
        Me.KitchenNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KitchenNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.KitchenNameRequiredMark.Location = New System.Drawing.Point(106, 30)
        Me.KitchenNameRequiredMark.Name = "Label6"
        Me.KitchenNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.KitchenNameRequiredMark.TabIndex = 127
        Me.KitchenNameRequiredMark.Text = "*"
        '
        'KitchenNameTextBox
        '
        Me.KitchenNameTextBox.Location = New System.Drawing.Point(153, 30)
        Me.KitchenNameTextBox.MaxLength = 40
        Me.KitchenNameTextBox.Name = "txtkitchenname"
        Me.KitchenNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.KitchenNameTextBox.TabIndex = 0
        '
        'KitchenNameLabel
        '
        Me.KitchenNameLabel.AutoSize = True
        Me.KitchenNameLabel.Location = New System.Drawing.Point(23, 33)
        Me.KitchenNameLabel.Name = "Label1"
        Me.KitchenNameLabel.Size = New System.Drawing.Size(82, 15)
        Me.KitchenNameLabel.TabIndex = 2
        Me.KitchenNameLabel.Text = "Kitchen Name"
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(732, 121)
        Me.ActionGroupBox.Name = "GroupBox7"
        Me.ActionGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroupBox.TabIndex = 172
        Me.ActionGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ExistingDataGroupBox
        '
        Me.ExistingDataGroupBox.Controls.Add(Me.LoadingImage)
        Me.ExistingDataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ExistingDataGroupBox.Controls.Add(Me.KitchenGrid)
        Me.ExistingDataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataGroupBox.Location = New System.Drawing.Point(12, 187)
        Me.ExistingDataGroupBox.Name = "GroupBox2"
        Me.ExistingDataGroupBox.Size = New System.Drawing.Size(814, 335)
        Me.ExistingDataGroupBox.TabIndex = 173
        Me.ExistingDataGroupBox.TabStop = False
        Me.ExistingDataGroupBox.Text = "Existing Data"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(399, 142)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 181
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(336, 112)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 180
        Me.NoRecordsImage.TabStop = False
        '
        'KitchenGrid
        '
        Me.KitchenGrid.AllowUserToAddRows = False
        Me.KitchenGrid.AllowUserToDeleteRows = False
        Me.KitchenGrid.AllowUserToResizeColumns = False
        Me.KitchenGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.KitchenGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.KitchenGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.KitchenGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.KitchenGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.KitchenGrid.CausesValidation = False
        Me.KitchenGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KitchenGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.KitchenGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.KitchenGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.KitchenNameColumn, Me.PrinterColumn, Me.KotSizeColumn, Me.PrintParamColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KitchenGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.KitchenGrid.EnableHeadersVisualStyles = False
        Me.KitchenGrid.Location = New System.Drawing.Point(6, 22)
        Me.KitchenGrid.MultiSelect = False
        Me.KitchenGrid.Name = "DataGridView1"
        Me.KitchenGrid.ReadOnly = True
        Me.KitchenGrid.RowHeadersVisible = False
        Me.KitchenGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.KitchenGrid.ShowCellErrors = False
        Me.KitchenGrid.ShowCellToolTips = False
        Me.KitchenGrid.ShowEditingIcon = False
        Me.KitchenGrid.ShowRowErrors = False
        Me.KitchenGrid.Size = New System.Drawing.Size(802, 307)
        Me.KitchenGrid.TabIndex = 145
        Me.KitchenGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 75
        '
        'KitchenNameColumn
        '
        Me.KitchenNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.KitchenNameColumn.DataPropertyName = "KitchenName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.KitchenNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.KitchenNameColumn.HeaderText = "Kitchen Name"
        Me.KitchenNameColumn.Name = "KitchenName"
        Me.KitchenNameColumn.ReadOnly = True
        Me.KitchenNameColumn.Width = 200
        '
        'PrinterColumn
        '
        Me.PrinterColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrinterColumn.DataPropertyName = "KoTPrinter"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PrinterColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.PrinterColumn.HeaderText = "KoT Printer"
        Me.PrinterColumn.Name = "Printer"
        Me.PrinterColumn.ReadOnly = True
        Me.PrinterColumn.Width = 250
        '
        'KotSizeColumn
        '
        Me.KotSizeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.KotSizeColumn.DataPropertyName = "KoTPrintSize"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.KotSizeColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.KotSizeColumn.HeaderText = "KoT Print Size"
        Me.KotSizeColumn.Name = "KoTSize"
        Me.KotSizeColumn.ReadOnly = True
        Me.KotSizeColumn.Width = 150
        '
        'PrintParamColumn
        '
        Me.PrintParamColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrintParamColumn.DataPropertyName = "PrintParam"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PrintParamColumn.DefaultCellStyle = DataGridViewCellStyle7
        Me.PrintParamColumn.HeaderText = "Print Param"
        Me.PrintParamColumn.Name = "PrintParam"
        Me.PrintParamColumn.ReadOnly = True
        Me.PrintParamColumn.Width = 125
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditKitchenMenuItem, Me.DeleteKitchenMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(138, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'EditKitchenMenuItem
        '
        Me.EditKitchenMenuItem.BackColor = System.Drawing.Color.White
        Me.EditKitchenMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditKitchenMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditKitchenMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.EditKitchenMenuItem.Text = "Edit Kitchen"
        '
        'DeleteKitchenMenuItem
        '
        Me.DeleteKitchenMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteKitchenMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteKitchenMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteKitchenMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteKitchenMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteKitchenMenuItem.Text = "Delete"
        '
        'KitchenMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(838, 532)
        Me.Controls.Add(Me.ExistingDataGroupBox)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.AddKitchenGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmrestroaddkitchen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kitchen Master"
        Me.AddKitchenGroupBox.ResumeLayout(False)
        Me.AddKitchenGroupBox.PerformLayout()
        CType(Me.ErrorPrinterIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorNameIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ExistingDataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KitchenGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddKitchenGroupBox As GroupBox
    Friend WithEvents ErrorPrinterIcon As PictureBox
    Friend WithEvents ErrorNameIcon As PictureBox
    Friend WithEvents KotPrintSizeLabel As Label
    Friend WithEvents KotPrinterRequiredMark As Label
    Friend WithEvents KotPrinterLabel As Label
    Friend WithEvents KitchenNameRequiredMark As Label
    Friend WithEvents KitchenNameTextBox As TextBox
    Friend WithEvents KitchenNameLabel As Label
    Friend WithEvents KotPrintSizeComboBox As ComboBox
    Friend WithEvents PrintParamComboBox As ComboBox
    Friend WithEvents PrintParamLabel As Label
    Friend WithEvents ActionGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents ExistingDataGroupBox As GroupBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents KitchenGrid As DataGridView
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents EditKitchenMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteKitchenMenuItem As ToolStripMenuItem
    Friend WithEvents KotPrinterComboBox As ComboBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents KitchenNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents PrinterColumn As DataGridViewTextBoxColumn
    Friend WithEvents KotSizeColumn As DataGridViewTextBoxColumn
    Friend WithEvents PrintParamColumn As DataGridViewTextBoxColumn
End Class
