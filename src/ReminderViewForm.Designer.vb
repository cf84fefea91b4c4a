<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderViewForm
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReminderViewForm))
        Me.ReminderHeaderLabel = New System.Windows.Forms.Label()
        Me.ClearAllLabel = New System.Windows.Forms.Label()
        Me.GeneralGrid = New System.Windows.Forms.DataGridView()
        Me.GeneralMessageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AllTabButton = New System.Windows.Forms.Button()
        Me.ClientTabButton = New System.Windows.Forms.Button()
        Me.ClientGrid = New System.Windows.Forms.DataGridView()
        Me.ClientMessageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        CType(Me.GeneralGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReminderHeaderLabel
        '
        Me.ReminderHeaderLabel.AutoSize = True
        Me.ReminderHeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReminderHeaderLabel.ForeColor = System.Drawing.Color.White
        Me.ReminderHeaderLabel.Location = New System.Drawing.Point(12, 9)
        Me.ReminderHeaderLabel.Name = "Label1"
        Me.ReminderHeaderLabel.Size = New System.Drawing.Size(81, 17)
        Me.ReminderHeaderLabel.TabIndex = 0
        Me.ReminderHeaderLabel.Text = "REMINDERS"
        '
        'ClearAllLabel
        '
        Me.ClearAllLabel.AutoSize = True
        Me.ClearAllLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClearAllLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearAllLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.ClearAllLabel.Location = New System.Drawing.Point(292, 9)
        Me.ClearAllLabel.Name = "lblclearall"
        Me.ClearAllLabel.Size = New System.Drawing.Size(56, 17)
        Me.ClearAllLabel.TabIndex = 1
        Me.ClearAllLabel.Text = "Clear All"
        '
        'GeneralGrid
        '
        Me.GeneralGrid.AllowUserToAddRows = False
        Me.GeneralGrid.AllowUserToDeleteRows = False
        Me.GeneralGrid.AllowUserToResizeColumns = False
        Me.GeneralGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.GeneralGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.GeneralGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GeneralGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.GeneralGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.GeneralGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.GeneralGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GeneralGrid.CausesValidation = False
        Me.GeneralGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GeneralGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GeneralGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.GeneralGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GeneralGrid.ColumnHeadersVisible = False
        Me.GeneralGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GeneralMessageColumn})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GeneralGrid.DefaultCellStyle = DataGridViewCellStyle13
        Me.GeneralGrid.EnableHeadersVisualStyles = False
        Me.GeneralGrid.Location = New System.Drawing.Point(12, 82)
        Me.GeneralGrid.MultiSelect = False
        Me.GeneralGrid.Name = "DataGridViewGeneral"
        Me.GeneralGrid.ReadOnly = True
        Me.GeneralGrid.RowHeadersVisible = False
        Me.GeneralGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GeneralGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GeneralGrid.ShowCellErrors = False
        Me.GeneralGrid.ShowCellToolTips = False
        Me.GeneralGrid.ShowEditingIcon = False
        Me.GeneralGrid.ShowRowErrors = False
        Me.GeneralGrid.Size = New System.Drawing.Size(336, 606)
        Me.GeneralGrid.TabIndex = 3
        Me.GeneralGrid.TabStop = False
        '
        'GeneralMessageColumn
        '
        Me.GeneralMessageColumn.DataPropertyName = "Message"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 10, 0, 10)
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GeneralMessageColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.GeneralMessageColumn.HeaderText = "Msg"
        Me.GeneralMessageColumn.Name = "Msg"
        Me.GeneralMessageColumn.ReadOnly = True
        '
        'AllTabButton
        '
        Me.AllTabButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AllTabButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AllTabButton.FlatAppearance.BorderSize = 0
        Me.AllTabButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AllTabButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AllTabButton.ForeColor = System.Drawing.Color.Black
        Me.AllTabButton.Location = New System.Drawing.Point(-1, 40)
        Me.AllTabButton.Name = "ButtonGeneral"
        Me.AllTabButton.Size = New System.Drawing.Size(180, 25)
        Me.AllTabButton.TabIndex = 4
        Me.AllTabButton.Text = "All"
        Me.AllTabButton.UseVisualStyleBackColor = False
        '
        'ClientTabButton
        '
        Me.ClientTabButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.ClientTabButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ClientTabButton.FlatAppearance.BorderSize = 0
        Me.ClientTabButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClientTabButton.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientTabButton.ForeColor = System.Drawing.Color.White
        Me.ClientTabButton.Location = New System.Drawing.Point(179, 40)
        Me.ClientTabButton.Name = "ButtonAnniv"
        Me.ClientTabButton.Size = New System.Drawing.Size(180, 25)
        Me.ClientTabButton.TabIndex = 5
        Me.ClientTabButton.Text = "Client"
        Me.ClientTabButton.UseVisualStyleBackColor = False
        '
        'ClientGrid
        '
        Me.ClientGrid.AllowUserToAddRows = False
        Me.ClientGrid.AllowUserToDeleteRows = False
        Me.ClientGrid.AllowUserToResizeColumns = False
        Me.ClientGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.ClientGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.ClientGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ClientGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ClientGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ClientGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.ClientGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ClientGrid.CausesValidation = False
        Me.ClientGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ClientGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClientGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.ClientGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ClientGrid.ColumnHeadersVisible = False
        Me.ClientGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ClientMessageColumn})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ClientGrid.DefaultCellStyle = DataGridViewCellStyle17
        Me.ClientGrid.EnableHeadersVisualStyles = False
        Me.ClientGrid.Location = New System.Drawing.Point(12, 82)
        Me.ClientGrid.MultiSelect = False
        Me.ClientGrid.Name = "DataGridViewClient"
        Me.ClientGrid.ReadOnly = True
        Me.ClientGrid.RowHeadersVisible = False
        Me.ClientGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ClientGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ClientGrid.ShowCellErrors = False
        Me.ClientGrid.ShowCellToolTips = False
        Me.ClientGrid.ShowEditingIcon = False
        Me.ClientGrid.ShowRowErrors = False
        Me.ClientGrid.Size = New System.Drawing.Size(336, 606)
        Me.ClientGrid.TabIndex = 6
        Me.ClientGrid.TabStop = False
        Me.ClientGrid.Visible = False
        '
        'ClientMessageColumn
        '
        Me.ClientMessageColumn.DataPropertyName = "Message"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.Padding = New System.Windows.Forms.Padding(0, 10, 0, 10)
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClientMessageColumn.DefaultCellStyle = DataGridViewCellStyle18
        Me.ClientMessageColumn.HeaderText = "Msg"
        Me.ClientMessageColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ClientMessageColumn.ReadOnly = True
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconSad100, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(130, 319)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(100, 100)
        Me.NoRecordsImage.TabIndex = 146
        Me.NoRecordsImage.TabStop = False
        '
        'ReminderViewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(67, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(360, 700)
        Me.Controls.Add(Me.NoRecordsImage)
        Me.Controls.Add(Me.ClientGrid)
        Me.Controls.Add(Me.ClientTabButton)
        Me.Controls.Add(Me.AllTabButton)
        Me.Controls.Add(Me.GeneralGrid)
        Me.Controls.Add(Me.ClearAllLabel)
        Me.Controls.Add(Me.ReminderHeaderLabel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 93)
        Me.Name = "frmviewreminders"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmviewreminders"
        CType(Me.GeneralGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ReminderHeaderLabel As Label
    Friend WithEvents ClearAllLabel As Label
    Friend WithEvents GeneralGrid As DataGridView
    Friend WithEvents AllTabButton As Button
    Friend WithEvents ClientTabButton As Button
    Friend WithEvents ClientGrid As DataGridView
    Friend WithEvents GeneralMessageColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClientMessageColumn As DataGridViewTextBoxColumn
    Friend WithEvents NoRecordsImage As PictureBox
End Class
