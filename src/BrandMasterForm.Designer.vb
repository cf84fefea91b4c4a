<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrandMasterForm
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrandMasterForm))
        Me.ExistingDataBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.BrandGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrandNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SavePanel = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AddBrandBox = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.BrandNameBox = New System.Windows.Forms.TextBox()
        Me.BrandNameLabel = New System.Windows.Forms.Label()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditBrandItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteBrandItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistingDataBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrandGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SavePanel.SuspendLayout()
        Me.AddBrandBox.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.SuspendLayout()
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'ExistingDataBox
        '
        Me.ExistingDataBox.Controls.Add(Me.LoadingImage)
        Me.ExistingDataBox.Controls.Add(Me.NoRecordsImage)
        Me.ExistingDataBox.Controls.Add(Me.BrandGrid)
        Me.ExistingDataBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataBox.Location = New System.Drawing.Point(11, 170)
        Me.ExistingDataBox.Name = "GroupBox2"
        Me.ExistingDataBox.Size = New System.Drawing.Size(576, 351)
        Me.ExistingDataBox.TabIndex = 132
        Me.ExistingDataBox.TabStop = False
        Me.ExistingDataBox.Text = "Existing Data"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(263, 165)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 146
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(197, 137)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 138
        Me.NoRecordsImage.TabStop = False
        '
        'BrandGrid
        '
        Me.BrandGrid.AllowUserToAddRows = False
        Me.BrandGrid.AllowUserToDeleteRows = False
        Me.BrandGrid.AllowUserToResizeColumns = False
        Me.BrandGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.BrandGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.BrandGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.BrandGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.BrandGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BrandGrid.CausesValidation = False
        Me.BrandGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BrandGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.BrandGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.BrandGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.BrandNameColumn})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BrandGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.BrandGrid.EnableHeadersVisualStyles = False
        Me.BrandGrid.Location = New System.Drawing.Point(6, 22)
        Me.BrandGrid.MultiSelect = False
        Me.BrandGrid.Name = "DataGridView1"
        Me.BrandGrid.ReadOnly = True
        Me.BrandGrid.RowHeadersVisible = False
        Me.BrandGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BrandGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.BrandGrid.ShowCellErrors = False
        Me.BrandGrid.ShowCellToolTips = False
        Me.BrandGrid.ShowEditingIcon = False
        Me.BrandGrid.ShowRowErrors = False
        Me.BrandGrid.Size = New System.Drawing.Size(563, 317)
        Me.BrandGrid.TabIndex = 1
        Me.BrandGrid.TabStop = False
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
        'BrandNameColumn
        '
        Me.BrandNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BrandNameColumn.DataPropertyName = "BrandName"
        Me.BrandNameColumn.FillWeight = 97.46193!
        Me.BrandNameColumn.HeaderText = "Brand Name"
        Me.BrandNameColumn.Name = "Session"
        Me.BrandNameColumn.ReadOnly = True
        Me.BrandNameColumn.Width = 487
        '
        'SavePanel
        '
        Me.SavePanel.Controls.Add(Me.SaveButton)
        Me.SavePanel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SavePanel.Location = New System.Drawing.Point(492, 104)
        Me.SavePanel.Name = "GroupBox3"
        Me.SavePanel.Size = New System.Drawing.Size(95, 60)
        Me.SavePanel.TabIndex = 131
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
        'AddBrandBox
        '
        Me.AddBrandBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AddBrandBox.Controls.Add(Me.BrandNameBox)
        Me.AddBrandBox.Controls.Add(Me.BrandNameLabel)
        Me.AddBrandBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddBrandBox.Location = New System.Drawing.Point(11, 12)
        Me.AddBrandBox.Name = "GroupBox1"
        Me.AddBrandBox.Size = New System.Drawing.Size(576, 86)
        Me.AddBrandBox.TabIndex = 130
        Me.AddBrandBox.TabStop = False
        Me.AddBrandBox.Text = "Add Brand"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(92, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'BrandNameBox
        '
        Me.BrandNameBox.Location = New System.Drawing.Point(153, 36)
        Me.BrandNameBox.MaxLength = 50
        Me.BrandNameBox.Name = "txtbrandname"
        Me.BrandNameBox.Size = New System.Drawing.Size(210, 23)
        Me.BrandNameBox.TabIndex = 0
        '
        'BrandNameLabel
        '
        Me.BrandNameLabel.AutoSize = True
        Me.BrandNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.BrandNameLabel.Name = "Label1"
        Me.BrandNameLabel.Size = New System.Drawing.Size(73, 15)
        Me.BrandNameLabel.TabIndex = 2
        Me.BrandNameLabel.Text = "Brand Name"
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditBrandItem, Me.DeleteBrandItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(129, 48)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'EditBrandItem
        '
        Me.EditBrandItem.BackColor = System.Drawing.Color.White
        Me.EditBrandItem.Image = ImageResources.IconInfoPopup24
        Me.EditBrandItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditBrandItem.Size = New System.Drawing.Size(128, 22)
        Me.EditBrandItem.Text = "Edit Brand"
        '
        'DeleteBrandItem
        '
        Me.DeleteBrandItem.BackColor = System.Drawing.Color.White
        Me.DeleteBrandItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteBrandItem.Image = ImageResources.IconDelete24
        Me.DeleteBrandItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteBrandItem.Size = New System.Drawing.Size(128, 22)
        Me.DeleteBrandItem.Text = "Delete"
        '
        'BrandMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(599, 533)
        Me.Controls.Add(Me.ExistingDataBox)
        Me.Controls.Add(Me.SavePanel)
        Me.Controls.Add(Me.AddBrandBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbrandmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Brand Master"
        Me.ExistingDataBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrandGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SavePanel.ResumeLayout(False)
        Me.AddBrandBox.ResumeLayout(False)
        Me.AddBrandBox.PerformLayout()
        Me.RowContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExistingDataBox As GroupBox
    Friend WithEvents BrandGrid As DataGridView
    Friend WithEvents SavePanel As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AddBrandBox As GroupBox
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents BrandNameBox As TextBox
    Friend WithEvents BrandNameLabel As Label
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents EditBrandItem As ToolStripMenuItem
    Friend WithEvents DeleteBrandItem As ToolStripMenuItem
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents BrandNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents LoadingImage As PictureBox
End Class
