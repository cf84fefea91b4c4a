<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableMasterForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TableMasterForm))
        Me.ExistingDataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.RecordsGrid = New System.Windows.Forms.DataGridView()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AddTableGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.TableNameTextBox = New System.Windows.Forms.TextBox()
        Me.TableNameLabel = New System.Windows.Forms.Label()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.RowMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExistingDataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecordsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroupBox.SuspendLayout()
        Me.AddTableGroupBox.SuspendLayout()
        Me.RowMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ExistingDataGroupBox
        '
        Me.ExistingDataGroupBox.Controls.Add(Me.LoadingImage)
        Me.ExistingDataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.ExistingDataGroupBox.Controls.Add(Me.RecordsGrid)
        Me.ExistingDataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingDataGroupBox.Location = New System.Drawing.Point(11, 170)
        Me.ExistingDataGroupBox.Name = "GroupBox2"
        Me.ExistingDataGroupBox.Size = New System.Drawing.Size(576, 351)
        Me.ExistingDataGroupBox.TabIndex = 135
        Me.ExistingDataGroupBox.TabStop = False
        Me.ExistingDataGroupBox.Text = "Existing Data"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(263, 165)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 146
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(197, 137)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 138
        Me.NoRecordsImage.TabStop = False
        '
        'RecordsGrid
        '
        Me.RecordsGrid.AllowUserToAddRows = False
        Me.RecordsGrid.AllowUserToDeleteRows = False
        Me.RecordsGrid.AllowUserToResizeColumns = False
        Me.RecordsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RecordsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RecordsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.RecordsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RecordsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RecordsGrid.CausesValidation = False
        Me.RecordsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RecordsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RecordsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RecordsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TableNameColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RecordsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.RecordsGrid.EnableHeadersVisualStyles = False
        Me.RecordsGrid.Location = New System.Drawing.Point(6, 22)
        Me.RecordsGrid.MultiSelect = False
        Me.RecordsGrid.Name = "DataGridView1"
        Me.RecordsGrid.ReadOnly = True
        Me.RecordsGrid.RowHeadersVisible = False
        Me.RecordsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RecordsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RecordsGrid.ShowCellErrors = False
        Me.RecordsGrid.ShowCellToolTips = False
        Me.RecordsGrid.ShowEditingIcon = False
        Me.RecordsGrid.ShowRowErrors = False
        Me.RecordsGrid.Size = New System.Drawing.Size(563, 317)
        Me.RecordsGrid.TabIndex = 1
        Me.RecordsGrid.TabStop = False
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(492, 104)
        Me.SaveGroupBox.Name = "GroupBox3"
        Me.SaveGroupBox.Size = New System.Drawing.Size(95, 60)
        Me.SaveGroupBox.TabIndex = 134
        Me.SaveGroupBox.TabStop = False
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
        'AddTableGroupBox
        '
        Me.AddTableGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AddTableGroupBox.Controls.Add(Me.TableNameTextBox)
        Me.AddTableGroupBox.Controls.Add(Me.TableNameLabel)
        Me.AddTableGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddTableGroupBox.Location = New System.Drawing.Point(11, 12)
        Me.AddTableGroupBox.Name = "GroupBox1"
        Me.AddTableGroupBox.Size = New System.Drawing.Size(576, 86)
        Me.AddTableGroupBox.TabIndex = 133
        Me.AddTableGroupBox.TabStop = False
        Me.AddTableGroupBox.Text = "Add Table"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(89, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'TableNameTextBox
        '
        Me.TableNameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.TableNameTextBox.MaxLength = 10
        Me.TableNameTextBox.Name = "txtbrandname"
        Me.TableNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TableNameTextBox.TabIndex = 0
        '
        'TableNameLabel
        '
        Me.TableNameLabel.AutoSize = True
        Me.TableNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.TableNameLabel.Name = "Label1"
        Me.TableNameLabel.Size = New System.Drawing.Size(69, 15)
        Me.TableNameLabel.TabIndex = 2
        Me.TableNameLabel.Text = "Table Name"
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'RowMenu
        '
        Me.RowMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.RowMenu.Name = "ContextMenuStrip1"
        Me.RowMenu.Size = New System.Drawing.Size(125, 48)
        Me.RowMenu.Text = "Manage Subscription"
        '
        'EditMenuItem
        '
        Me.EditMenuItem.BackColor = System.Drawing.Color.White
        Me.EditMenuItem.Image = CType(ImageResources.IconInfoPopup24, System.Drawing.Image)
        Me.EditMenuItem.Name = "ModifyParticularToolStripMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.EditMenuItem.Text = "Edit Table"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = CType(ImageResources.IconDelete24, System.Drawing.Image)
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.DeleteMenuItem.Text = "Delete"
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
        'TableNameColumn
        '
        Me.TableNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TableNameColumn.DataPropertyName = "TableName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TableNameColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TableNameColumn.FillWeight = 97.46193!
        Me.TableNameColumn.HeaderText = "Table Name"
        Me.TableNameColumn.Name = "Session"
        Me.TableNameColumn.ReadOnly = True
        Me.TableNameColumn.Width = 487
        '
        'TableMasterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(599, 533)
        Me.Controls.Add(Me.ExistingDataGroupBox)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.AddTableGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtablemaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Table Master"
        Me.ExistingDataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecordsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.AddTableGroupBox.ResumeLayout(False)
        Me.AddTableGroupBox.PerformLayout()
        Me.RowMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ExistingDataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents RecordsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents AddTableGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents TableNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TableNameLabel As System.Windows.Forms.Label
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RowMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents TableNameColumn As DataGridViewTextBoxColumn
End Class
