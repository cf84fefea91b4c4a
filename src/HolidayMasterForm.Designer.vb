<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HolidayMasterForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HolidayMasterForm))
        Me.ExistingDataGroup = New System.Windows.Forms.GroupBox()
        Me.HolidayGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HolidayNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HolidayDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionsGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AddHolidayGroup = New System.Windows.Forms.GroupBox()
        Me.NameErrorImage = New System.Windows.Forms.PictureBox()
        Me.HolidayDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.EventDateLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.HolidayNameTextBox = New System.Windows.Forms.TextBox()
        Me.HolidayNameLabel = New System.Windows.Forms.Label()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditHolidayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteHolidayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.ExistingDataGroup.SuspendLayout()
        CType(Me.HolidayGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroup.SuspendLayout()
        Me.AddHolidayGroup.SuspendLayout()
        CType(Me.NameErrorImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExistingDataGroup
        '
        Me.ExistingDataGroup.Controls.Add(Me.HolidayGrid)
        Me.ExistingDataGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataGroup.Location = New System.Drawing.Point(11, 170)
        Me.ExistingDataGroup.Name = "GroupBox2"
        Me.ExistingDataGroup.Size = New System.Drawing.Size(721, 351)
        Me.ExistingDataGroup.TabIndex = 135
        Me.ExistingDataGroup.TabStop = False
        Me.ExistingDataGroup.Text = "Existing Data"
        '
        'HolidayGrid
        '
        Me.HolidayGrid.AllowUserToAddRows = False
        Me.HolidayGrid.AllowUserToDeleteRows = False
        Me.HolidayGrid.AllowUserToResizeColumns = False
        Me.HolidayGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.HolidayGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.HolidayGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.HolidayGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.HolidayGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.HolidayGrid.CausesValidation = False
        Me.HolidayGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HolidayGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.HolidayGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.HolidayGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.HolidayNameColumn, Me.HolidayDateColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.HolidayGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.HolidayGrid.EnableHeadersVisualStyles = False
        Me.HolidayGrid.Location = New System.Drawing.Point(6, 22)
        Me.HolidayGrid.MultiSelect = False
        Me.HolidayGrid.Name = "DataGridView1"
        Me.HolidayGrid.ReadOnly = True
        Me.HolidayGrid.RowHeadersVisible = False
        Me.HolidayGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HolidayGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HolidayGrid.ShowCellErrors = False
        Me.HolidayGrid.ShowCellToolTips = False
        Me.HolidayGrid.ShowEditingIcon = False
        Me.HolidayGrid.ShowRowErrors = False
        Me.HolidayGrid.Size = New System.Drawing.Size(707, 317)
        Me.HolidayGrid.TabIndex = 1
        Me.HolidayGrid.TabStop = False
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
        'HolidayNameColumn
        '
        Me.HolidayNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.HolidayNameColumn.DataPropertyName = "HolidayName"
        Me.HolidayNameColumn.FillWeight = 97.46193!
        Me.HolidayNameColumn.HeaderText = "Holiday Name"
        Me.HolidayNameColumn.Name = "Session"
        Me.HolidayNameColumn.ReadOnly = True
        Me.HolidayNameColumn.Width = 487
        '
        'HolidayDateColumn
        '
        Me.HolidayDateColumn.DataPropertyName = "HDate"
        DataGridViewCellStyle4.Format = "dd-MM-yyyy"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.HolidayDateColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.HolidayDateColumn.HeaderText = "Event Date"
        Me.HolidayDateColumn.Name = "HDate"
        Me.HolidayDateColumn.ReadOnly = True
        '
        'ActionsGroup
        '
        Me.ActionsGroup.Controls.Add(Me.SaveButton)
        Me.ActionsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroup.Location = New System.Drawing.Point(637, 104)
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
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AddHolidayGroup
        '
        Me.AddHolidayGroup.Controls.Add(Me.NameErrorImage)
        Me.AddHolidayGroup.Controls.Add(Me.HolidayDatePicker)
        Me.AddHolidayGroup.Controls.Add(Me.EventDateLabel)
        Me.AddHolidayGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.AddHolidayGroup.Controls.Add(Me.HolidayNameTextBox)
        Me.AddHolidayGroup.Controls.Add(Me.HolidayNameLabel)
        Me.AddHolidayGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddHolidayGroup.Location = New System.Drawing.Point(11, 12)
        Me.AddHolidayGroup.Name = "GroupBox1"
        Me.AddHolidayGroup.Size = New System.Drawing.Size(721, 86)
        Me.AddHolidayGroup.TabIndex = 133
        Me.AddHolidayGroup.TabStop = False
        Me.AddHolidayGroup.Text = "Add Holiday"
        '
        'NameErrorImage
        '
        Me.NameErrorImage.Image = ImageResources.IconError24
        Me.NameErrorImage.Location = New System.Drawing.Point(356, 35)
        Me.NameErrorImage.Name = "ErrorName"
        Me.NameErrorImage.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorImage.TabIndex = 140
        Me.NameErrorImage.TabStop = False
        Me.NameErrorImage.Visible = False
        '
        'HolidayDatePicker
        '
        Me.HolidayDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.HolidayDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.HolidayDatePicker.Location = New System.Drawing.Point(487, 36)
        Me.HolidayDatePicker.Name = "dtpdate"
        Me.HolidayDatePicker.Size = New System.Drawing.Size(210, 23)
        Me.HolidayDatePicker.TabIndex = 1
        '
        'EventDateLabel
        '
        Me.EventDateLabel.AutoSize = True
        Me.EventDateLabel.Location = New System.Drawing.Point(395, 39)
        Me.EventDateLabel.Name = "Label2"
        Me.EventDateLabel.Size = New System.Drawing.Size(63, 15)
        Me.EventDateLabel.TabIndex = 129
        Me.EventDateLabel.Text = "Event Date"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(103, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'HolidayNameTextBox
        '
        Me.HolidayNameTextBox.Location = New System.Drawing.Point(140, 36)
        Me.HolidayNameTextBox.MaxLength = 50
        Me.HolidayNameTextBox.Name = "txtname"
        Me.HolidayNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.HolidayNameTextBox.TabIndex = 0
        '
        'HolidayNameLabel
        '
        Me.HolidayNameLabel.AutoSize = True
        Me.HolidayNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.HolidayNameLabel.Name = "Label1"
        Me.HolidayNameLabel.Size = New System.Drawing.Size(83, 15)
        Me.HolidayNameLabel.TabIndex = 2
        Me.HolidayNameLabel.Text = "Holiday Name"
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditHolidayMenuItem, Me.DeleteHolidayMenuItem})
        Me.GridContextMenu.Name = "ContextMenuStrip1"
        Me.GridContextMenu.Size = New System.Drawing.Size(139, 48)
        Me.GridContextMenu.Text = "Manage Subscription"
        '
        'EditHolidayMenuItem
        '
        Me.EditHolidayMenuItem.BackColor = System.Drawing.Color.White
        Me.EditHolidayMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditHolidayMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditHolidayMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.EditHolidayMenuItem.Text = "Edit Holiday"
        '
        'DeleteHolidayMenuItem
        '
        Me.DeleteHolidayMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteHolidayMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteHolidayMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteHolidayMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteHolidayMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.DeleteHolidayMenuItem.Text = "Delete"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(284, 300)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 136
        Me.NoRecordsImage.TabStop = False
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(347, 328)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 148
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'HolidayMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(744, 533)
        Me.Controls.Add(Me.LoadingImage)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.ExistingDataGroup)
        Me.Controls.Add(Me.ActionsGroup)
        Me.Controls.Add(Me.AddHolidayGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmholidaymaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Holiday Master"
        Me.ExistingDataGroup.ResumeLayout(False)
        CType(Me.HolidayGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroup.ResumeLayout(False)
        Me.AddHolidayGroup.ResumeLayout(False)
        Me.AddHolidayGroup.PerformLayout()
        CType(Me.NameErrorImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ExistingDataGroup As System.Windows.Forms.GroupBox
    Friend WithEvents HolidayGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ActionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents AddHolidayGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents HolidayNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HolidayNameLabel As System.Windows.Forms.Label
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditHolidayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteHolidayMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HolidayDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EventDateLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HolidayNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HolidayDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents NameErrorImage As PictureBox
    Friend WithEvents LoadingImage As PictureBox
End Class
