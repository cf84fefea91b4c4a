<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UnitMasterForm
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UnitMasterForm))
        Me.ExistingDataGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.UnitGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AddUnitGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.UnitNameTextBox = New System.Windows.Forms.TextBox()
        Me.UnitNameLabel = New System.Windows.Forms.Label()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditUnitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteUnitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.ExistingDataGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        Me.AddUnitGroup.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'GroupBox2
        '
        Me.ExistingDataGroup.Controls.Add(Me.LoadingImage)
        Me.ExistingDataGroup.Controls.Add(Me.NoRecordsImage)
        Me.ExistingDataGroup.Controls.Add(Me.UnitGrid)
        Me.ExistingDataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataGroup.Location = New System.Drawing.Point(11, 169)
        Me.ExistingDataGroup.Name = "GroupBox2"
        Me.ExistingDataGroup.Size = New System.Drawing.Size(576, 351)
        Me.ExistingDataGroup.TabIndex = 135
        Me.ExistingDataGroup.TabStop = False
        Me.ExistingDataGroup.Text = "Existing Data"
        '
        'ImageLoading
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(263, 151)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 147
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ImageNoRecords
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(198, 122)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 137
        Me.NoRecordsImage.TabStop = False
        '
        'DataGridView1
        '
        Me.UnitGrid.AllowUserToAddRows = False
        Me.UnitGrid.AllowUserToDeleteRows = False
        Me.UnitGrid.AllowUserToResizeColumns = False
        Me.UnitGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.UnitGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.UnitGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.UnitGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.UnitGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.UnitGrid.CausesValidation = False
        Me.UnitGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(14, 5, 0, 5)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UnitGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.UnitGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UnitGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.UnitNameColumn})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UnitGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.UnitGrid.EnableHeadersVisualStyles = False
        Me.UnitGrid.Location = New System.Drawing.Point(6, 22)
        Me.UnitGrid.MultiSelect = False
        Me.UnitGrid.Name = "DataGridView1"
        Me.UnitGrid.ReadOnly = True
        Me.UnitGrid.RowHeadersVisible = False
        Me.UnitGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.UnitGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UnitGrid.ShowCellErrors = False
        Me.UnitGrid.ShowCellToolTips = False
        Me.UnitGrid.ShowEditingIcon = False
        Me.UnitGrid.ShowRowErrors = False
        Me.UnitGrid.Size = New System.Drawing.Size(563, 317)
        Me.UnitGrid.TabIndex = 1
        Me.UnitGrid.TabStop = False
        '
        'SerialNo
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 75
        '
        'Session
        '
        Me.UnitNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UnitNameColumn.DataPropertyName = "UnitName"
        Me.UnitNameColumn.FillWeight = 97.46193!
        Me.UnitNameColumn.HeaderText = "Unit Name"
        Me.UnitNameColumn.Name = "Session"
        Me.UnitNameColumn.ReadOnly = True
        Me.UnitNameColumn.Width = 487
        '
        'GroupBox3
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(493, 103)
        Me.SaveGroup.Name = "GroupBox3"
        Me.SaveGroup.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroup.TabIndex = 134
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.AddUnitGroup.Controls.Add(Me.RequiredLabel)
        Me.AddUnitGroup.Controls.Add(Me.UnitNameTextBox)
        Me.AddUnitGroup.Controls.Add(Me.UnitNameLabel)
        Me.AddUnitGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddUnitGroup.Location = New System.Drawing.Point(11, 11)
        Me.AddUnitGroup.Name = "GroupBox1"
        Me.AddUnitGroup.Size = New System.Drawing.Size(576, 86)
        Me.AddUnitGroup.TabIndex = 133
        Me.AddUnitGroup.TabStop = False
        Me.AddUnitGroup.Text = "Add Unit"
        '
        'Label6
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(84, 37)
        Me.RequiredLabel.Name = "Label6"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 127
        Me.RequiredLabel.Text = "*"
        '
        'txtname
        '
        Me.UnitNameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.UnitNameTextBox.MaxLength = 10
        Me.UnitNameTextBox.Name = "txtname"
        Me.UnitNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.UnitNameTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.UnitNameLabel.AutoSize = True
        Me.UnitNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.UnitNameLabel.Name = "Label1"
        Me.UnitNameLabel.Size = New System.Drawing.Size(64, 15)
        Me.UnitNameLabel.TabIndex = 2
        Me.UnitNameLabel.Text = "Unit Name"
        '
        'ContextMenuStrip1
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditUnitMenuItem, Me.DeleteUnitMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(120, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'ModifyParticularToolStripMenuItem
        '
        Me.EditUnitMenuItem.BackColor = System.Drawing.Color.White
        Me.EditUnitMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditUnitMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditUnitMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.EditUnitMenuItem.Text = "Edit Unit"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteUnitMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteUnitMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteUnitMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteUnitMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteUnitMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.DeleteUnitMenuItem.Text = "Delete"
        '
        'frmunitmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(599, 531)
        Me.Controls.Add(Me.ExistingDataGroup)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.AddUnitGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmunitmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unit Master"
        Me.ExistingDataGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        Me.AddUnitGroup.ResumeLayout(False)
        Me.AddUnitGroup.PerformLayout()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExistingDataGroup As GroupBox
    Friend WithEvents UnitGrid As DataGridView
    Friend WithEvents SaveGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AddUnitGroup As GroupBox
    Friend WithEvents RequiredLabel As Label
    Friend WithEvents UnitNameTextBox As TextBox
    Friend WithEvents UnitNameLabel As Label
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents EditUnitMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteUnitMenuItem As ToolStripMenuItem
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents UnitNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents LoadingImage As PictureBox
End Class
