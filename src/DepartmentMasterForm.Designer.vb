<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DepartmentMasterForm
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DepartmentMasterForm))
        Me.ExistingDataGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoRecordsPictureBox = New System.Windows.Forms.PictureBox()
        Me.DepartmentGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DepartmentNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AddDepartmentGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.DepartmentNameTextBox = New System.Windows.Forms.TextBox()
        Me.DepartmentNameLabel = New System.Windows.Forms.Label()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadingPictureBox = New System.Windows.Forms.PictureBox()
        Me.ExistingDataGroupBox.SuspendLayout()
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DepartmentGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroupBox.SuspendLayout()
        Me.AddDepartmentGroupBox.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'ExistingDataGroupBox
        '
        Me.ExistingDataGroupBox.Controls.Add(Me.NoRecordsPictureBox)
        Me.ExistingDataGroupBox.Controls.Add(Me.DepartmentGrid)
        Me.ExistingDataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataGroupBox.Location = New System.Drawing.Point(11, 170)
        Me.ExistingDataGroupBox.Name = "GroupBox2"
        Me.ExistingDataGroupBox.Size = New System.Drawing.Size(576, 351)
        Me.ExistingDataGroupBox.TabIndex = 135
        Me.ExistingDataGroupBox.TabStop = False
        Me.ExistingDataGroupBox.Text = "Existing Data"
        '
        'NoRecordsPictureBox
        '
        Me.NoRecordsPictureBox.Image = ImageResources.IconNoResult
        Me.NoRecordsPictureBox.Location = New System.Drawing.Point(200, 127)
        Me.NoRecordsPictureBox.Name = "ImageNoRecords"
        Me.NoRecordsPictureBox.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPictureBox.TabIndex = 140
        Me.NoRecordsPictureBox.TabStop = False
        '
        'DepartmentGrid
        '
        Me.DepartmentGrid.AllowUserToAddRows = False
        Me.DepartmentGrid.AllowUserToDeleteRows = False
        Me.DepartmentGrid.AllowUserToResizeColumns = False
        Me.DepartmentGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DepartmentGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DepartmentGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DepartmentGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DepartmentGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DepartmentGrid.CausesValidation = False
        Me.DepartmentGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DepartmentGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DepartmentGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DepartmentGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DepartmentNameColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DepartmentGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.DepartmentGrid.EnableHeadersVisualStyles = False
        Me.DepartmentGrid.Location = New System.Drawing.Point(6, 22)
        Me.DepartmentGrid.MultiSelect = False
        Me.DepartmentGrid.Name = "DataGridView1"
        Me.DepartmentGrid.ReadOnly = True
        Me.DepartmentGrid.RowHeadersVisible = False
        Me.DepartmentGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DepartmentGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DepartmentGrid.ShowCellErrors = False
        Me.DepartmentGrid.ShowCellToolTips = False
        Me.DepartmentGrid.ShowEditingIcon = False
        Me.DepartmentGrid.ShowRowErrors = False
        Me.DepartmentGrid.Size = New System.Drawing.Size(563, 317)
        Me.DepartmentGrid.TabIndex = 1
        Me.DepartmentGrid.TabStop = False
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
        'DepartmentNameColumn
        '
        Me.DepartmentNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DepartmentNameColumn.DataPropertyName = "DepartmentName"
        Me.DepartmentNameColumn.FillWeight = 97.46193!
        Me.DepartmentNameColumn.HeaderText = "Department Name"
        Me.DepartmentNameColumn.Name = "Session"
        Me.DepartmentNameColumn.ReadOnly = True
        Me.DepartmentNameColumn.Width = 487
        '
        'ActionsGroupBox
        '
        Me.ActionsGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroupBox.Location = New System.Drawing.Point(492, 104)
        Me.ActionsGroupBox.Name = "GroupBox3"
        Me.ActionsGroupBox.Size = New System.Drawing.Size(95, 60)
        Me.ActionsGroupBox.TabIndex = 134
        Me.ActionsGroupBox.TabStop = False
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AddDepartmentGroupBox
        '
        Me.AddDepartmentGroupBox.Controls.Add(Me.RequiredLabel)
        Me.AddDepartmentGroupBox.Controls.Add(Me.DepartmentNameTextBox)
        Me.AddDepartmentGroupBox.Controls.Add(Me.DepartmentNameLabel)
        Me.AddDepartmentGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddDepartmentGroupBox.Location = New System.Drawing.Point(11, 12)
        Me.AddDepartmentGroupBox.Name = "GroupBox1"
        Me.AddDepartmentGroupBox.Size = New System.Drawing.Size(576, 86)
        Me.AddDepartmentGroupBox.TabIndex = 133
        Me.AddDepartmentGroupBox.TabStop = False
        Me.AddDepartmentGroupBox.Text = "Add Department"
        '
        'RequiredLabel
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(125, 37)
        Me.RequiredLabel.Name = "Label6"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 127
        Me.RequiredLabel.Text = "*"
        '
        'DepartmentNameTextBox
        '
        Me.DepartmentNameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.DepartmentNameTextBox.MaxLength = 50
        Me.DepartmentNameTextBox.Name = "txtname"
        Me.DepartmentNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.DepartmentNameTextBox.TabIndex = 0
        '
        'DepartmentNameLabel
        '
        Me.DepartmentNameLabel.AutoSize = True
        Me.DepartmentNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.DepartmentNameLabel.Name = "Label1"
        Me.DepartmentNameLabel.Size = New System.Drawing.Size(105, 15)
        Me.DepartmentNameLabel.TabIndex = 2
        Me.DepartmentNameLabel.Text = "Department Name"
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenuStrip1"
        Me.ContextMenu.Size = New System.Drawing.Size(161, 48)
        Me.ContextMenu.Text = "Manage Subscription"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.EditMenuItem.Text = "Edit Department"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'LoadingPictureBox
        '
        Me.LoadingPictureBox.Image = ImageResources.IconLoading
        Me.LoadingPictureBox.Location = New System.Drawing.Point(274, 327)
        Me.LoadingPictureBox.Name = "ImageLoading"
        Me.LoadingPictureBox.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPictureBox.TabIndex = 144
        Me.LoadingPictureBox.TabStop = False
        Me.LoadingPictureBox.Visible = False
        '
        'frmdepartmentmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(599, 533)
        Me.Controls.Add(Me.LoadingPictureBox)
        Me.Controls.Add(Me.ExistingDataGroupBox)
        Me.Controls.Add(Me.ActionsGroupBox)
        Me.Controls.Add(Me.AddDepartmentGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdepartmentmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Department Master"
        Me.ExistingDataGroupBox.ResumeLayout(False)
        CType(Me.NoRecordsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DepartmentGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroupBox.ResumeLayout(False)
        Me.AddDepartmentGroupBox.ResumeLayout(False)
        Me.AddDepartmentGroupBox.PerformLayout()
        Me.ContextMenu.ResumeLayout(False)
        CType(Me.LoadingPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExistingDataGroupBox As GroupBox
    Friend WithEvents DepartmentGrid As DataGridView
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents DepartmentNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents ActionsGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AddDepartmentGroupBox As GroupBox
    Friend WithEvents RequiredLabel As Label
    Friend WithEvents DepartmentNameTextBox As TextBox
    Friend WithEvents DepartmentNameLabel As Label
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoRecordsPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LoadingPictureBox As System.Windows.Forms.PictureBox
End Class
