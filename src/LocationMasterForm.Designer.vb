<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocationMasterForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LocationMasterForm))
        Me.ExistingDataGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingPicture = New System.Windows.Forms.PictureBox()
        Me.NoRecordsPicture = New System.Windows.Forms.PictureBox()
        Me.LocationGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocationNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AddLocationGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.LocationNameBox = New System.Windows.Forms.TextBox()
        Me.LocationNameLabel = New System.Windows.Forms.Label()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistingDataGroup.SuspendLayout()
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocationGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroup.SuspendLayout()
        Me.AddLocationGroup.SuspendLayout()
        Me.GridContextMenu.SuspendLayout()
        Me.SuspendLayout()
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'ExistingDataGroup
        '
        Me.ExistingDataGroup.Controls.Add(Me.LoadingPicture)
        Me.ExistingDataGroup.Controls.Add(Me.NoRecordsPicture)
        Me.ExistingDataGroup.Controls.Add(Me.LocationGrid)
        Me.ExistingDataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataGroup.Location = New System.Drawing.Point(11, 170)
        Me.ExistingDataGroup.Name = "GroupBox2"
        Me.ExistingDataGroup.Size = New System.Drawing.Size(576, 351)
        Me.ExistingDataGroup.TabIndex = 135
        Me.ExistingDataGroup.TabStop = False
        Me.ExistingDataGroup.Text = "Existing Data"
        '
        'LoadingPicture
        '
        Me.LoadingPicture.Image = ImageResources.IconLoading
        Me.LoadingPicture.Location = New System.Drawing.Point(263, 165)
        Me.LoadingPicture.Name = "ImageLoading"
        Me.LoadingPicture.Size = New System.Drawing.Size(50, 50)
        Me.LoadingPicture.TabIndex = 146
        Me.LoadingPicture.TabStop = False
        Me.LoadingPicture.Visible = False
        '
        'NoRecordsPicture
        '
        Me.NoRecordsPicture.Image = ImageResources.IconNoResult
        Me.NoRecordsPicture.Location = New System.Drawing.Point(197, 137)
        Me.NoRecordsPicture.Name = "ImageNoRecords"
        Me.NoRecordsPicture.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsPicture.TabIndex = 138
        Me.NoRecordsPicture.TabStop = False
        '
        'LocationGrid
        '
        Me.LocationGrid.AllowUserToAddRows = False
        Me.LocationGrid.AllowUserToDeleteRows = False
        Me.LocationGrid.AllowUserToResizeColumns = False
        Me.LocationGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.LocationGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.LocationGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.LocationGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.LocationGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LocationGrid.CausesValidation = False
        Me.LocationGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LocationGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.LocationGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LocationGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.LocationNameColumn})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LocationGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.LocationGrid.EnableHeadersVisualStyles = False
        Me.LocationGrid.Location = New System.Drawing.Point(6, 22)
        Me.LocationGrid.MultiSelect = False
        Me.LocationGrid.Name = "DataGridView1"
        Me.LocationGrid.ReadOnly = True
        Me.LocationGrid.RowHeadersVisible = False
        Me.LocationGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LocationGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.LocationGrid.ShowCellErrors = False
        Me.LocationGrid.ShowCellToolTips = False
        Me.LocationGrid.ShowEditingIcon = False
        Me.LocationGrid.ShowRowErrors = False
        Me.LocationGrid.Size = New System.Drawing.Size(563, 317)
        Me.LocationGrid.TabIndex = 1
        Me.LocationGrid.TabStop = False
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
        'LocationNameColumn
        '
        Me.LocationNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LocationNameColumn.DataPropertyName = "LocationName"
        Me.LocationNameColumn.FillWeight = 97.46193!
        Me.LocationNameColumn.HeaderText = "Location Name"
        Me.LocationNameColumn.Name = "Session"
        Me.LocationNameColumn.ReadOnly = True
        Me.LocationNameColumn.Width = 487
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Controls.Add(Me.SaveButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(492, 104)
        Me.ActionsGroup.Name = "GroupBox3"
        Me.ActionsGroup.Size = New System.Drawing.Size(95, 60)
        Me.ActionsGroup.TabIndex = 134
        Me.ActionsGroup.TabStop = False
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
        'AddLocationGroup
        '
        Me.AddLocationGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.AddLocationGroup.Controls.Add(Me.LocationNameBox)
        Me.AddLocationGroup.Controls.Add(Me.LocationNameLabel)
        Me.AddLocationGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddLocationGroup.Location = New System.Drawing.Point(11, 12)
        Me.AddLocationGroup.Name = "GroupBox1"
        Me.AddLocationGroup.Size = New System.Drawing.Size(576, 86)
        Me.AddLocationGroup.TabIndex = 133
        Me.AddLocationGroup.TabStop = False
        Me.AddLocationGroup.Text = "Add Location"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(108, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'LocationNameBox
        '
        Me.LocationNameBox.Location = New System.Drawing.Point(153, 36)
        Me.LocationNameBox.MaxLength = 20
        Me.LocationNameBox.Name = "txtname"
        Me.LocationNameBox.Size = New System.Drawing.Size(210, 23)
        Me.LocationNameBox.TabIndex = 0
        '
        'LocationNameLabel
        '
        Me.LocationNameLabel.AutoSize = True
        Me.LocationNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.LocationNameLabel.Name = "Label1"
        Me.LocationNameLabel.Size = New System.Drawing.Size(88, 15)
        Me.LocationNameLabel.TabIndex = 2
        Me.LocationNameLabel.Text = "Location Name"
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(144, 48)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.EditMenuItem.Text = "Edit Location"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'LocationMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(599, 533)
        Me.Controls.Add(Me.ExistingDataGroup)
        Me.Controls.Add(Me.ActionsGroup)
        Me.Controls.Add(Me.AddLocationGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlocationmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Location Master"
        Me.ExistingDataGroup.ResumeLayout(False)
        CType(Me.LoadingPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocationGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroup.ResumeLayout(False)
        Me.AddLocationGroup.ResumeLayout(False)
        Me.AddLocationGroup.PerformLayout()
        Me.GridContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExistingDataGroup As GroupBox
    Friend WithEvents LoadingPicture As PictureBox
    Friend WithEvents NoRecordsPicture As PictureBox
    Friend WithEvents LocationGrid As DataGridView
    Friend WithEvents ActionsGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AddLocationGroup As GroupBox
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents LocationNameBox As TextBox
    Friend WithEvents LocationNameLabel As Label
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents GridContextMenu As ContextMenuStrip
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents LocationNameColumn As DataGridViewTextBoxColumn
End Class
