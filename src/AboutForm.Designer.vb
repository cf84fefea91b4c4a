<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.TaglineLabel = New System.Windows.Forms.Label()
        Me.LicenseTermsLabel = New System.Windows.Forms.Label()
        Me.LicenseStatusLabel = New System.Windows.Forms.Label()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.CopyrightLabel = New System.Windows.Forms.Label()
        Me.DisclaimerLabel = New System.Windows.Forms.Label()
        Me.InfoGrid = New System.Windows.Forms.DataGridView()
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.InfoGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.Controls.Add(Me.TaglineLabel)
        Me.HeaderPanel.Controls.Add(Me.LicenseTermsLabel)
        Me.HeaderPanel.Controls.Add(Me.LicenseStatusLabel)
        Me.HeaderPanel.Controls.Add(Me.LogoBox)
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(754, 100)
        Me.HeaderPanel.TabIndex = 0
        '
        'TaglineLabel
        '
        Me.TaglineLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaglineLabel.ForeColor = System.Drawing.Color.DarkGray
        Me.TaglineLabel.Location = New System.Drawing.Point(312, 29)
        Me.TaglineLabel.Name = "Label1"
        Me.TaglineLabel.Size = New System.Drawing.Size(415, 40)
        Me.TaglineLabel.TabIndex = 3
        Me.TaglineLabel.Text = "Let's Simplify Your Business"
        Me.TaglineLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LicenseTermsLabel
        '
        Me.LicenseTermsLabel.AutoSize = True
        Me.LicenseTermsLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LicenseTermsLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseTermsLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.LicenseTermsLabel.Location = New System.Drawing.Point(638, 47)
        Me.LicenseTermsLabel.Name = "lblterms"
        Me.LicenseTermsLabel.Size = New System.Drawing.Size(89, 17)
        Me.LicenseTermsLabel.TabIndex = 2
        Me.LicenseTermsLabel.Text = "License Terms"
        Me.LicenseTermsLabel.Visible = False
        '
        'LicenseStatusLabel
        '
        Me.LicenseStatusLabel.AutoSize = True
        Me.LicenseStatusLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LicenseStatusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseStatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.LicenseStatusLabel.Location = New System.Drawing.Point(638, 25)
        Me.LicenseStatusLabel.Name = "lblstatus"
        Me.LicenseStatusLabel.Size = New System.Drawing.Size(89, 17)
        Me.LicenseStatusLabel.TabIndex = 1
        Me.LicenseStatusLabel.Text = "License Status"
        Me.LicenseStatusLabel.Visible = False
        '
        'LogoBox
        '
        Me.LogoBox.Location = New System.Drawing.Point(26, 25)
        Me.LogoBox.Name = "PictureBox1"
        Me.LogoBox.Size = New System.Drawing.Size(206, 50)
        Me.LogoBox.TabIndex = 0
        Me.LogoBox.TabStop = False
        '
        'CompanyLabel
        '
        Me.CompanyLabel.AutoSize = True
        Me.CompanyLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CompanyLabel.Location = New System.Drawing.Point(22, 105)
        Me.CompanyLabel.Name = "Label3"
        Me.CompanyLabel.Size = New System.Drawing.Size(93, 19)
        Me.CompanyLabel.TabIndex = 1
        Me.CompanyLabel.Text = "Weltazo ZalvoVia"
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.Location = New System.Drawing.Point(23, 129)
        Me.VersionLabel.Name = "lblversion"
        Me.VersionLabel.Size = New System.Drawing.Size(81, 15)
        Me.VersionLabel.TabIndex = 2
        Me.VersionLabel.Text = "Version 4.0.0.0"
        '
        'CopyrightLabel
        '
        Me.CopyrightLabel.AutoSize = True
        Me.CopyrightLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightLabel.Location = New System.Drawing.Point(23, 149)
        Me.CopyrightLabel.Name = "Label5"
        Me.CopyrightLabel.Size = New System.Drawing.Size(110, 15)
        Me.CopyrightLabel.TabIndex = 3
        Me.CopyrightLabel.Text = "All Rights Reserved."
        '
        'DisclaimerLabel
        '
        Me.DisclaimerLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisclaimerLabel.Location = New System.Drawing.Point(26, 396)
        Me.DisclaimerLabel.Name = "Label6"
        Me.DisclaimerLabel.Size = New System.Drawing.Size(704, 47)
        Me.DisclaimerLabel.TabIndex = 4
        Me.DisclaimerLabel.Text = resources.GetString("Label6.Text")
        '
        'InfoGrid
        '
        Me.InfoGrid.AllowUserToAddRows = False
        Me.InfoGrid.AllowUserToDeleteRows = False
        Me.InfoGrid.AllowUserToResizeColumns = False
        Me.InfoGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.InfoGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle19
        Me.InfoGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.InfoGrid.BackgroundColor = System.Drawing.Color.White
        Me.InfoGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.InfoGrid.CausesValidation = False
        Me.InfoGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.InfoGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.InfoGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.InfoGrid.ColumnHeadersVisible = False
        Me.InfoGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TypeColumn, Me.ValueColumn})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.InfoGrid.DefaultCellStyle = DataGridViewCellStyle21
        Me.InfoGrid.EnableHeadersVisualStyles = False
        Me.InfoGrid.Location = New System.Drawing.Point(6, 18)
        Me.InfoGrid.MultiSelect = False
        Me.InfoGrid.Name = "DataGridView1"
        Me.InfoGrid.ReadOnly = True
        Me.InfoGrid.RowHeadersVisible = False
        Me.InfoGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.InfoGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.InfoGrid.ShowCellErrors = False
        Me.InfoGrid.ShowCellToolTips = False
        Me.InfoGrid.ShowEditingIcon = False
        Me.InfoGrid.ShowRowErrors = False
        Me.InfoGrid.Size = New System.Drawing.Size(687, 176)
        Me.InfoGrid.TabIndex = 3
        Me.InfoGrid.TabStop = False
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "Type"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle22
        Me.TypeColumn.HeaderText = "Column1"
        Me.TypeColumn.Name = "Column1"
        Me.TypeColumn.ReadOnly = True
        Me.TypeColumn.Width = 343
        '
        'ValueColumn
        '
        Me.ValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ValueColumn.DataPropertyName = "Value"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ValueColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.ValueColumn.HeaderText = "Column2"
        Me.ValueColumn.Name = "Column2"
        Me.ValueColumn.ReadOnly = True
        Me.ValueColumn.Width = 343
        '
        'InfoGroupBox
        '
        Me.InfoGroupBox.Controls.Add(Me.InfoGrid)
        Me.InfoGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoGroupBox.Location = New System.Drawing.Point(26, 183)
        Me.InfoGroupBox.Name = "GroupBox1"
        Me.InfoGroupBox.Size = New System.Drawing.Size(701, 200)
        Me.InfoGroupBox.TabIndex = 5
        Me.InfoGroupBox.TabStop = False
        Me.InfoGroupBox.Text = "System Information"
        '
        'WebsiteLink
        '
        Me.WebsiteLink.AutoSize = True
        Me.WebsiteLink.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebsiteLink.Location = New System.Drawing.Point(538, 149)
        Me.WebsiteLink.Name = "LinkWebsite"
        Me.WebsiteLink.Size = New System.Drawing.Size(189, 15)
        Me.WebsiteLink.TabIndex = 11
        Me.WebsiteLink.TabStop = True
        Me.WebsiteLink.Text = "http://www.invoicesuite.example"
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(751, 452)
        Me.Controls.Add(Me.WebsiteLink)
        Me.Controls.Add(Me.InfoGroupBox)
        Me.Controls.Add(Me.DisclaimerLabel)
        Me.Controls.Add(Me.CopyrightLabel)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.CompanyLabel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmabout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Weltazo ZalvoVia"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.InfoGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents LicenseTermsLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseStatusLabel As System.Windows.Forms.Label
    Friend WithEvents CompanyLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents CopyrightLabel As System.Windows.Forms.Label
    Friend WithEvents DisclaimerLabel As System.Windows.Forms.Label
    Friend WithEvents InfoGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TaglineLabel As System.Windows.Forms.Label
    Friend WithEvents WebsiteLink As System.Windows.Forms.LinkLabel
End Class
