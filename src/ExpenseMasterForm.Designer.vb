<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExpenseMasterForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExpenseMasterForm))
        Me.ExistingDataBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.ExpenseGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpenseNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButtonControl = New System.Windows.Forms.Button()
        Me.AddGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.LoadingImageSecondary = New System.Windows.Forms.PictureBox()
        Me.ExistingDataBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpenseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.AddGroupBox.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LoadingImageSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ExistingDataBox
        '
        Me.ExistingDataBox.Controls.Add(Me.LoadingImage)
        Me.ExistingDataBox.Controls.Add(Me.ExpenseGrid)
        Me.ExistingDataBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataBox.Location = New System.Drawing.Point(11, 170)
        Me.ExistingDataBox.Name = "GroupBox2"
        Me.ExistingDataBox.Size = New System.Drawing.Size(576, 351)
        Me.ExistingDataBox.TabIndex = 135
        Me.ExistingDataBox.TabStop = False
        Me.ExistingDataBox.Text = "Existing Data"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(261, 154)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 143
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'ExpenseGrid
        '
        Me.ExpenseGrid.AllowUserToAddRows = False
        Me.ExpenseGrid.AllowUserToDeleteRows = False
        Me.ExpenseGrid.AllowUserToResizeColumns = False
        Me.ExpenseGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ExpenseGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.ExpenseGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ExpenseGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ExpenseGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExpenseGrid.CausesValidation = False
        Me.ExpenseGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExpenseGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.ExpenseGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ExpenseGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.ExpenseNameColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ExpenseGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.ExpenseGrid.EnableHeadersVisualStyles = False
        Me.ExpenseGrid.Location = New System.Drawing.Point(6, 22)
        Me.ExpenseGrid.MultiSelect = False
        Me.ExpenseGrid.Name = "DataGridView1"
        Me.ExpenseGrid.ReadOnly = True
        Me.ExpenseGrid.RowHeadersVisible = False
        Me.ExpenseGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ExpenseGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ExpenseGrid.ShowCellErrors = False
        Me.ExpenseGrid.ShowCellToolTips = False
        Me.ExpenseGrid.ShowEditingIcon = False
        Me.ExpenseGrid.ShowRowErrors = False
        Me.ExpenseGrid.Size = New System.Drawing.Size(563, 317)
        Me.ExpenseGrid.TabIndex = 1
        Me.ExpenseGrid.TabStop = False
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
        'ExpenseNameColumn
        '
        Me.ExpenseNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExpenseNameColumn.DataPropertyName = "ExpenseName"
        Me.ExpenseNameColumn.FillWeight = 97.46193!
        Me.ExpenseNameColumn.HeaderText = "Expense Name"
        Me.ExpenseNameColumn.Name = "Session"
        Me.ExpenseNameColumn.ReadOnly = True
        Me.ExpenseNameColumn.Width = 487
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButtonControl)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(492, 104)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(95, 60)
        Me.SaveGroupBox.TabIndex = 134
        Me.SaveGroupBox.TabStop = False
        '
        'SaveButtonControl
        '
        Me.SaveButtonControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButtonControl.FlatAppearance.BorderSize = 0
        Me.SaveButtonControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButtonControl.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButtonControl.ForeColor = System.Drawing.Color.White
        Me.SaveButtonControl.Image = ImageResources.IconSave24
        Me.SaveButtonControl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButtonControl.Location = New System.Drawing.Point(7, 16)
        Me.SaveButtonControl.Name = "btnsave"
        Me.SaveButtonControl.Size = New System.Drawing.Size(80, 35)
        Me.SaveButtonControl.TabIndex = 1
        Me.SaveButtonControl.Text = "Save"
        Me.SaveButtonControl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButtonControl.UseVisualStyleBackColor = False
        '
        'AddGroupBox
        '
        Me.AddGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AddGroupBox.Controls.Add(Me.NameTextBox)
        Me.AddGroupBox.Controls.Add(Me.NameLabel)
        Me.AddGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddGroupBox.Location = New System.Drawing.Point(11, 12)
        Me.AddGroupBox.Name = "GroupBox1"
        Me.AddGroupBox.Size = New System.Drawing.Size(576, 86)
        Me.AddGroupBox.TabIndex = 133
        Me.AddGroupBox.TabStop = False
        Me.AddGroupBox.Text = "Add Expense Name"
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
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "txtname"
        Me.NameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.NameTextBox.TabIndex = 0
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(23, 39)
        Me.NameLabel.Name = "Label1"
        Me.NameLabel.Size = New System.Drawing.Size(84, 15)
        Me.NameLabel.TabIndex = 2
        Me.NameLabel.Text = "Expense Name"
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(140, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = ImageResources.IconInfoPopup24
        Me.EditMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EditMenuItem.Text = "Edit Expense"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(211, 295)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 141
        Me.NoRecordsImage.TabStop = False
        '
        'LoadingImageSecondary
        '
        Me.LoadingImageSecondary.Image = ImageResources.IconLoading
        Me.LoadingImageSecondary.Location = New System.Drawing.Point(274, 325)
        Me.LoadingImageSecondary.Name = "PictureBox1"
        Me.LoadingImageSecondary.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImageSecondary.TabIndex = 143
        Me.LoadingImageSecondary.TabStop = False
        Me.LoadingImageSecondary.Visible = False
        '
        'ExpenseMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(599, 533)
        Me.Controls.Add(Me.LoadingImageSecondary)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.ExistingDataBox)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.AddGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmexpensemaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Expense Master"
        Me.ExistingDataBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpenseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.AddGroupBox.ResumeLayout(False)
        Me.AddGroupBox.PerformLayout()
        Me.RowContextMenu.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LoadingImageSecondary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExistingDataBox As GroupBox
    Friend WithEvents ExpenseGrid As DataGridView
    Friend WithEvents SaveGroupBox As GroupBox
    Friend WithEvents SaveButtonControl As Button
    Friend WithEvents AddGroupBox As GroupBox
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents NameLabel As Label
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents EditMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExpenseNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents LoadingImageSecondary As PictureBox
End Class
