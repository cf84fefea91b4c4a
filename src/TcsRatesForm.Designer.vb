<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TcsRatesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TcsRatesForm))
        Me.RatesGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TcsNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TcsRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.RateBox = New System.Windows.Forms.TextBox()
        Me.RateLabel = New System.Windows.Forms.Label()
        Me.NameRequiredLabel = New System.Windows.Forms.Label()
        Me.NameBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.AddGroup = New System.Windows.Forms.GroupBox()
        Me.RateRequiredIcon = New System.Windows.Forms.Label()
        Me.RateErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistingRatesGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.ExampleLabel = New System.Windows.Forms.Label()
        CType(Me.RatesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AddGroup.SuspendLayout()
        CType(Me.RateErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        Me.RowContextMenu.SuspendLayout()
        Me.ExistingRatesGroup.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.LoadWorker.WorkerSupportsCancellation = True
        '
        'RatesGrid
        '
        Me.RatesGrid.AllowUserToAddRows = False
        Me.RatesGrid.AllowUserToDeleteRows = False
        Me.RatesGrid.AllowUserToResizeColumns = False
        Me.RatesGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RatesGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.RatesGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.RatesGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.RatesGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RatesGrid.CausesValidation = False
        Me.RatesGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RatesGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.RatesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RatesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNoColumn, Me.TcsNameColumn, Me.TcsRateColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RatesGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.RatesGrid.EnableHeadersVisualStyles = False
        Me.RatesGrid.Location = New System.Drawing.Point(5, 18)
        Me.RatesGrid.MultiSelect = False
        Me.RatesGrid.Name = "DataGridView1"
        Me.RatesGrid.ReadOnly = True
        Me.RatesGrid.RowHeadersVisible = False
        Me.RatesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RatesGrid.ShowCellErrors = False
        Me.RatesGrid.ShowCellToolTips = False
        Me.RatesGrid.ShowEditingIcon = False
        Me.RatesGrid.ShowRowErrors = False
        Me.RatesGrid.Size = New System.Drawing.Size(452, 269)
        Me.RatesGrid.TabIndex = 1
        Me.RatesGrid.TabStop = False
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNoColumn.FillWeight = 2.538071!
        Me.SerialNoColumn.HeaderText = "S. No."
        Me.SerialNoColumn.Name = "SerialNo"
        Me.SerialNoColumn.ReadOnly = True
        Me.SerialNoColumn.Width = 70
        '
        'TcsNameColumn
        '
        Me.TcsNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TcsNameColumn.DataPropertyName = "TCSName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TcsNameColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.TcsNameColumn.FillWeight = 97.46193!
        Me.TcsNameColumn.HeaderText = "TCS Name"
        Me.TcsNameColumn.Name = "Session"
        Me.TcsNameColumn.ReadOnly = True
        Me.TcsNameColumn.Width = 256
        '
        'TcsRateColumn
        '
        Me.TcsRateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TcsRateColumn.DataPropertyName = "TCSRate"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 0, 20, 0)
        Me.TcsRateColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.TcsRateColumn.HeaderText = "TCS Rate (%)"
        Me.TcsRateColumn.Name = "GSTCategory"
        Me.TcsRateColumn.ReadOnly = True
        Me.TcsRateColumn.Width = 125
        '
        'PercentLabel
        '
        Me.PercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentLabel.ForeColor = System.Drawing.Color.White
        Me.PercentLabel.Location = New System.Drawing.Point(400, 26)
        Me.PercentLabel.Name = "Label29"
        Me.PercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.PercentLabel.TabIndex = 172
        Me.PercentLabel.Text = "%"
        Me.PercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RateBox
        '
        Me.RateBox.Location = New System.Drawing.Point(320, 26)
        Me.RateBox.MaxLength = 5
        Me.RateBox.Name = "txttcsrate"
        Me.RateBox.Size = New System.Drawing.Size(83, 23)
        Me.RateBox.TabIndex = 1
        '
        'RateLabel
        '
        Me.RateLabel.AutoSize = True
        Me.RateLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateLabel.Location = New System.Drawing.Point(254, 29)
        Me.RateLabel.Name = "Label14"
        Me.RateLabel.Size = New System.Drawing.Size(52, 15)
        Me.RateLabel.TabIndex = 131
        Me.RateLabel.Text = "TCS Rate"
        '
        'NameRequiredLabel
        '
        Me.NameRequiredLabel.AutoSize = True
        Me.NameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.NameRequiredLabel.Location = New System.Drawing.Point(80, 27)
        Me.NameRequiredLabel.Name = "Label6"
        Me.NameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.NameRequiredLabel.TabIndex = 127
        Me.NameRequiredLabel.Text = "*"
        '
        'NameBox
        '
        Me.NameBox.Location = New System.Drawing.Point(98, 24)
        Me.NameBox.MaxLength = 25
        Me.NameBox.Name = "txtname"
        Me.NameBox.Size = New System.Drawing.Size(100, 23)
        Me.NameBox.TabIndex = 0
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(23, 29)
        Me.NameLabel.Name = "Label1"
        Me.NameLabel.Size = New System.Drawing.Size(61, 15)
        Me.NameLabel.TabIndex = 2
        Me.NameLabel.Text = "TCS Name"
        '
        'AddGroup
        '
        Me.AddGroup.Controls.Add(Me.ExampleLabel)
        Me.AddGroup.Controls.Add(Me.RateRequiredIcon)
        Me.AddGroup.Controls.Add(Me.RateErrorIcon)
        Me.AddGroup.Controls.Add(Me.NameErrorIcon)
        Me.AddGroup.Controls.Add(Me.PercentLabel)
        Me.AddGroup.Controls.Add(Me.RateBox)
        Me.AddGroup.Controls.Add(Me.RateLabel)
        Me.AddGroup.Controls.Add(Me.NameRequiredLabel)
        Me.AddGroup.Controls.Add(Me.NameBox)
        Me.AddGroup.Controls.Add(Me.NameLabel)
        Me.AddGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AddGroup.Location = New System.Drawing.Point(11, 12)
        Me.AddGroup.Name = "GroupBox1"
        Me.AddGroup.Size = New System.Drawing.Size(463, 70)
        Me.AddGroup.TabIndex = 136
        Me.AddGroup.TabStop = False
        Me.AddGroup.Text = "Add TCS"
        '
        'RateRequiredIcon
        '
        Me.RateRequiredIcon.AutoSize = True
        Me.RateRequiredIcon.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RateRequiredIcon.ForeColor = System.Drawing.Color.Red
        Me.RateRequiredIcon.Location = New System.Drawing.Point(302, 26)
        Me.RateRequiredIcon.Name = "Label2"
        Me.RateRequiredIcon.Size = New System.Drawing.Size(12, 15)
        Me.RateRequiredIcon.TabIndex = 174
        Me.RateRequiredIcon.Text = "*"
        '
        'RateErrorIcon
        '
        Me.RateErrorIcon.Image = ImageResources.IconError24
        Me.RateErrorIcon.Location = New System.Drawing.Point(426, 25)
        Me.RateErrorIcon.Name = "ErrorRate"
        Me.RateErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.RateErrorIcon.TabIndex = 173
        Me.RateErrorIcon.TabStop = False
        Me.RateErrorIcon.Visible = False
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(204, 23)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 140
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(379, 88)
        Me.SaveGroup.Name = "GroupBox3"
        Me.SaveGroup.Size = New System.Drawing.Size(95, 60)
        Me.SaveGroup.TabIndex = 137
        Me.SaveGroup.TabStop = False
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
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'RowContextMenu
        '
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem})
        Me.RowContextMenu.Name = "ContextMenuStrip1"
        Me.RowContextMenu.Size = New System.Drawing.Size(108, 26)
        Me.RowContextMenu.Text = "Manage Subscription"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteMenuItem.ForeColor = System.Drawing.Color.Red
        Me.DeleteMenuItem.Image = ImageResources.IconDelete24
        Me.DeleteMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'ExistingRatesGroup
        '
        Me.ExistingRatesGroup.Controls.Add(Me.LoadingImage)
        Me.ExistingRatesGroup.Controls.Add(Me.NoRecordsImage)
        Me.ExistingRatesGroup.Controls.Add(Me.RatesGrid)
        Me.ExistingRatesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ExistingRatesGroup.Location = New System.Drawing.Point(11, 151)
        Me.ExistingRatesGroup.Name = "GroupBox2"
        Me.ExistingRatesGroup.Size = New System.Drawing.Size(463, 293)
        Me.ExistingRatesGroup.TabIndex = 138
        Me.ExistingRatesGroup.TabStop = False
        Me.ExistingRatesGroup.Text = "Existing Rates"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(204, 123)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 154
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(143, 96)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 153
        Me.NoRecordsImage.TabStop = False
        '
        'ExampleLabel
        '
        Me.ExampleLabel.AutoSize = True
        Me.ExampleLabel.ForeColor = System.Drawing.Color.Gray
        Me.ExampleLabel.Location = New System.Drawing.Point(106, 50)
        Me.ExampleLabel.Name = "Label3"
        Me.ExampleLabel.Size = New System.Drawing.Size(101, 15)
        Me.ExampleLabel.TabIndex = 175
        Me.ExampleLabel.Text = "For E.g. : TCS@1%"
        '
        'frmtcsmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(485, 454)
        Me.Controls.Add(Me.AddGroup)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.ExistingRatesGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtcsmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TCS Rates"
        CType(Me.RatesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AddGroup.ResumeLayout(False)
        Me.AddGroup.PerformLayout()
        CType(Me.RateErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        Me.RowContextMenu.ResumeLayout(False)
        Me.ExistingRatesGroup.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RatesGrid As DataGridView
    Friend WithEvents NameErrorIcon As PictureBox
    Friend WithEvents PercentLabel As Label
    Friend WithEvents RateBox As TextBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents RateLabel As Label
    Friend WithEvents NameRequiredLabel As Label
    Friend WithEvents NameBox As TextBox
    Friend WithEvents NameLabel As Label
    Friend WithEvents AddGroup As GroupBox
    Friend WithEvents SaveGroup As GroupBox
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    Friend WithEvents RowContextMenu As ContextMenuStrip
    Friend WithEvents ExistingRatesGroup As GroupBox
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents RateRequiredIcon As Label
    Friend WithEvents RateErrorIcon As PictureBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents TcsNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents TcsRateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ExampleLabel As Label
End Class
