<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DesignationMasterForm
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DesignationMasterForm))
        Me.ExistingDataGroup = New System.Windows.Forms.GroupBox()
        Me.DesignationGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DesignationNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SavePanel = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AddDesignationGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.DesignationNameTextBox = New System.Windows.Forms.TextBox()
        Me.DesignationNameLabel = New System.Windows.Forms.Label()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditDesignationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteDesignationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.ExistingDataGroup.SuspendLayout()
        CType(Me.DesignationGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SavePanel.SuspendLayout()
        Me.AddDesignationGroup.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'ExistingDataGroup
        '
        Me.ExistingDataGroup.Controls.Add(Me.DesignationGrid)
        Me.ExistingDataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataGroup.Location = New System.Drawing.Point(12, 170)
        Me.ExistingDataGroup.Name = "GroupBox2"
        Me.ExistingDataGroup.Size = New System.Drawing.Size(576, 351)
        Me.ExistingDataGroup.TabIndex = 138
        Me.ExistingDataGroup.TabStop = False
        Me.ExistingDataGroup.Text = "Existing Data"
        '
        'DesignationGrid
        '
        Me.DesignationGrid.AllowUserToAddRows = False
        Me.DesignationGrid.AllowUserToDeleteRows = False
        Me.DesignationGrid.AllowUserToResizeColumns = False
        Me.DesignationGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.DesignationGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DesignationGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DesignationGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DesignationGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DesignationGrid.CausesValidation = False
        Me.DesignationGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DesignationGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DesignationGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DesignationGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.DesignationNameColumn})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DesignationGrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.DesignationGrid.EnableHeadersVisualStyles = False
        Me.DesignationGrid.Location = New System.Drawing.Point(6, 22)
        Me.DesignationGrid.MultiSelect = False
        Me.DesignationGrid.Name = "DataGridView1"
        Me.DesignationGrid.ReadOnly = True
        Me.DesignationGrid.RowHeadersVisible = False
        Me.DesignationGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DesignationGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DesignationGrid.ShowCellErrors = False
        Me.DesignationGrid.ShowCellToolTips = False
        Me.DesignationGrid.ShowEditingIcon = False
        Me.DesignationGrid.ShowRowErrors = False
        Me.DesignationGrid.Size = New System.Drawing.Size(563, 317)
        Me.DesignationGrid.TabIndex = 1
        Me.DesignationGrid.TabStop = False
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
        'DesignationNameColumn
        '
        Me.DesignationNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DesignationNameColumn.DataPropertyName = "DesignationName"
        Me.DesignationNameColumn.FillWeight = 97.46193!
        Me.DesignationNameColumn.HeaderText = "Designation Name"
        Me.DesignationNameColumn.Name = "Session"
        Me.DesignationNameColumn.ReadOnly = True
        Me.DesignationNameColumn.Width = 487
        '
        'SavePanel
        '
        Me.SavePanel.Controls.Add(Me.SaveButton)
        Me.SavePanel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SavePanel.Location = New System.Drawing.Point(493, 104)
        Me.SavePanel.Name = "GroupBox3"
        Me.SavePanel.Size = New System.Drawing.Size(95, 60)
        Me.SavePanel.TabIndex = 137
        Me.SavePanel.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = CType(ImageResources.IconSave24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AddDesignationGroup
        '
        Me.AddDesignationGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.AddDesignationGroup.Controls.Add(Me.DesignationNameTextBox)
        Me.AddDesignationGroup.Controls.Add(Me.DesignationNameLabel)
        Me.AddDesignationGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddDesignationGroup.Location = New System.Drawing.Point(12, 12)
        Me.AddDesignationGroup.Name = "GroupBox1"
        Me.AddDesignationGroup.Size = New System.Drawing.Size(576, 86)
        Me.AddDesignationGroup.TabIndex = 136
        Me.AddDesignationGroup.TabStop = False
        Me.AddDesignationGroup.Text = "Add Designation"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(125, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'DesignationNameTextBox
        '
        Me.DesignationNameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.DesignationNameTextBox.MaxLength = 50
        Me.DesignationNameTextBox.Name = "txtname"
        Me.DesignationNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.DesignationNameTextBox.TabIndex = 0
        '
        'DesignationNameLabel
        '
        Me.DesignationNameLabel.AutoSize = True
        Me.DesignationNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.DesignationNameLabel.Name = "Label1"
        Me.DesignationNameLabel.Size = New System.Drawing.Size(105, 15)
        Me.DesignationNameLabel.TabIndex = 2
        Me.DesignationNameLabel.Text = "Designation Name"
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditDesignationMenuItem, Me.DeleteDesignationMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(161, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'EditDesignationMenuItem
        '
        Me.EditDesignationMenuItem.BackColor = System.Drawing.Color.White
        Me.EditDesignationMenuItem.Image = CType(ImageResources.IconInfoPopup24, System.Drawing.Image)
        Me.EditDesignationMenuItem.Name = "ModifyDesignationToolStripMenuItem"
        Me.EditDesignationMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.EditDesignationMenuItem.Text = "Edit Designation"
        '
        'DeleteDesignationMenuItem
        '
        Me.DeleteDesignationMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteDesignationMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteDesignationMenuItem.Image = CType(ImageResources.IconDelete24, System.Drawing.Image)
        Me.DeleteDesignationMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteDesignationMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DeleteDesignationMenuItem.Text = "Delete"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(210, 296)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 139
        Me.NoRecordsImage.TabStop = False
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(274, 327)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 145
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'DesignationMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(599, 533)
        Me.Controls.Add(Me.LoadingImage)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.ExistingDataGroup)
        Me.Controls.Add(Me.SavePanel)
        Me.Controls.Add(Me.AddDesignationGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdesignationmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Designation Master"
        Me.ExistingDataGroup.ResumeLayout(False)
        CType(Me.DesignationGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SavePanel.ResumeLayout(False)
        Me.AddDesignationGroup.ResumeLayout(False)
        Me.AddDesignationGroup.PerformLayout()
        Me.RowContextMenu.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExistingDataGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DesignationGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SavePanel As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents AddDesignationGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents DesignationNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DesignationNameLabel As System.Windows.Forms.Label
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditDesignationMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteDesignationMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DesignationNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents LoadingImage As PictureBox
End Class
