<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseDetailsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseDetailsForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.UpdateLicensePictureBox = New System.Windows.Forms.PictureBox()
        Me.TermsLink = New System.Windows.Forms.Label()
        Me.StatusLink = New System.Windows.Forms.Label()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.LicenseTypeLabel = New System.Windows.Forms.Label()
        Me.LicenseDetailsBox = New System.Windows.Forms.GroupBox()
        Me.DetailsTabControl = New System.Windows.Forms.TabControl()
        Me.ModulesTab = New System.Windows.Forms.TabPage()
        Me.ModulesGrid = New System.Windows.Forms.DataGridView()
        Me.ModuleTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModuleValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidityTab = New System.Windows.Forms.TabPage()
        Me.LoadingImagePictureBox = New System.Windows.Forms.PictureBox()
        Me.ValidityGrid = New System.Windows.Forms.DataGridView()
        Me.ValidityTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValidityValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ValidityWorker = New System.ComponentModel.BackgroundWorker()
        Me.ValidityTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HeaderPanel.SuspendLayout()
        CType(Me.UpdateLicensePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LicenseDetailsBox.SuspendLayout()
        Me.DetailsTabControl.SuspendLayout()
        Me.ModulesTab.SuspendLayout()
        CType(Me.ModulesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ValidityTab.SuspendLayout()
        CType(Me.LoadingImagePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidityGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.Controls.Add(Me.UpdateLicensePictureBox)
        Me.HeaderPanel.Controls.Add(Me.TermsLink)
        Me.HeaderPanel.Controls.Add(Me.StatusLink)
        Me.HeaderPanel.Controls.Add(Me.LogoPictureBox)
        Me.HeaderPanel.Location = New System.Drawing.Point(-2, 0)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(754, 100)
        Me.HeaderPanel.TabIndex = 6
        '
        'UpdateLicensePictureBox
        '
        Me.UpdateLicensePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpdateLicensePictureBox.Image = ImageResources.IconSynchronize50
        Me.UpdateLicensePictureBox.Location = New System.Drawing.Point(691, 25)
        Me.UpdateLicensePictureBox.Name = "PictureBoxUpdate"
        Me.UpdateLicensePictureBox.Size = New System.Drawing.Size(50, 50)
        Me.UpdateLicensePictureBox.TabIndex = 3
        Me.UpdateLicensePictureBox.TabStop = False
        Me.HintToolTip.SetToolTip(Me.UpdateLicensePictureBox, "Update License")
        '
        'TermsLink
        '
        Me.TermsLink.AutoSize = True
        Me.TermsLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TermsLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TermsLink.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.TermsLink.Location = New System.Drawing.Point(578, 52)
        Me.TermsLink.Name = "lblterms"
        Me.TermsLink.Size = New System.Drawing.Size(89, 17)
        Me.TermsLink.TabIndex = 2
        Me.TermsLink.Text = "License Terms"
        Me.TermsLink.Visible = False
        '
        'StatusLink
        '
        Me.StatusLink.AutoSize = True
        Me.StatusLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StatusLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLink.ForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.StatusLink.Location = New System.Drawing.Point(578, 30)
        Me.StatusLink.Name = "lblstatus"
        Me.StatusLink.Size = New System.Drawing.Size(89, 17)
        Me.StatusLink.TabIndex = 1
        Me.StatusLink.Text = "License Status"
        Me.StatusLink.Visible = False
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Location = New System.Drawing.Point(26, 25)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(206, 50)
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'FooterLabel
        '
        Me.FooterLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FooterLabel.Location = New System.Drawing.Point(24, 444)
        Me.FooterLabel.Name = "Label6"
        Me.FooterLabel.Size = New System.Drawing.Size(704, 47)
        Me.FooterLabel.TabIndex = 10
        Me.FooterLabel.Text = resources.GetString("Label6.Text")
        '
        'LicenseTypeLabel
        '
        Me.LicenseTypeLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseTypeLabel.ForeColor = System.Drawing.Color.Gray
        Me.LicenseTypeLabel.Location = New System.Drawing.Point(19, 103)
        Me.LicenseTypeLabel.Name = "lblname"
        Me.LicenseTypeLabel.Size = New System.Drawing.Size(706, 40)
        Me.LicenseTypeLabel.TabIndex = 11
        Me.LicenseTypeLabel.Text = "---"
        Me.LicenseTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LicenseDetailsBox
        '
        Me.LicenseDetailsBox.Controls.Add(Me.DetailsTabControl)
        Me.LicenseDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LicenseDetailsBox.Location = New System.Drawing.Point(24, 199)
        Me.LicenseDetailsBox.Name = "GroupBox1"
        Me.LicenseDetailsBox.Size = New System.Drawing.Size(701, 237)
        Me.LicenseDetailsBox.TabIndex = 14
        Me.LicenseDetailsBox.TabStop = False
        Me.LicenseDetailsBox.Text = "License Details"
        '
        'DetailsTabControl
        '
        Me.DetailsTabControl.Controls.Add(Me.ModulesTab)
        Me.DetailsTabControl.Controls.Add(Me.ValidityTab)
        Me.DetailsTabControl.Location = New System.Drawing.Point(6, 22)
        Me.DetailsTabControl.Name = "TabControl1"
        Me.DetailsTabControl.SelectedIndex = 0
        Me.DetailsTabControl.Size = New System.Drawing.Size(688, 209)
        Me.DetailsTabControl.TabIndex = 4
        '
        'ModulesTab
        '
        Me.ModulesTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ModulesTab.Controls.Add(Me.ModulesGrid)
        Me.ModulesTab.Location = New System.Drawing.Point(4, 24)
        Me.ModulesTab.Name = "TabPage1"
        Me.ModulesTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ModulesTab.Size = New System.Drawing.Size(680, 181)
        Me.ModulesTab.TabIndex = 0
        Me.ModulesTab.Text = "Modules"
        '
        'ModulesGrid
        '
        Me.ModulesGrid.AllowUserToAddRows = False
        Me.ModulesGrid.AllowUserToDeleteRows = False
        Me.ModulesGrid.AllowUserToResizeColumns = False
        Me.ModulesGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ModulesGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ModulesGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ModulesGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ModulesGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ModulesGrid.CausesValidation = False
        Me.ModulesGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ModulesGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ModulesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ModulesGrid.ColumnHeadersVisible = False
        Me.ModulesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ModuleTypeColumn, Me.ModuleValueColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ModulesGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.ModulesGrid.EnableHeadersVisualStyles = False
        Me.ModulesGrid.Location = New System.Drawing.Point(3, 6)
        Me.ModulesGrid.MultiSelect = False
        Me.ModulesGrid.Name = "DataGridView1"
        Me.ModulesGrid.ReadOnly = True
        Me.ModulesGrid.RowHeadersVisible = False
        Me.ModulesGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ModulesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ModulesGrid.ShowCellErrors = False
        Me.ModulesGrid.ShowCellToolTips = False
        Me.ModulesGrid.ShowEditingIcon = False
        Me.ModulesGrid.ShowRowErrors = False
        Me.ModulesGrid.Size = New System.Drawing.Size(671, 172)
        Me.ModulesGrid.TabIndex = 3
        Me.ModulesGrid.TabStop = False
        '
        'ModuleTypeColumn
        '
        Me.ModuleTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ModuleTypeColumn.DataPropertyName = "Type"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ModuleTypeColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ModuleTypeColumn.HeaderText = "Column1"
        Me.ModuleTypeColumn.Name = "Column1"
        Me.ModuleTypeColumn.ReadOnly = True
        Me.ModuleTypeColumn.Width = 343
        '
        'ModuleValueColumn
        '
        Me.ModuleValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ModuleValueColumn.DataPropertyName = "Value"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ModuleValueColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.ModuleValueColumn.HeaderText = "Column2"
        Me.ModuleValueColumn.Name = "Column2"
        Me.ModuleValueColumn.ReadOnly = True
        Me.ModuleValueColumn.Width = 343
        '
        'ValidityTab
        '
        Me.ValidityTab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ValidityTab.Controls.Add(Me.LoadingImagePictureBox)
        Me.ValidityTab.Controls.Add(Me.ValidityGrid)
        Me.ValidityTab.Location = New System.Drawing.Point(4, 24)
        Me.ValidityTab.Name = "TabPage2"
        Me.ValidityTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ValidityTab.Size = New System.Drawing.Size(680, 181)
        Me.ValidityTab.TabIndex = 1
        Me.ValidityTab.Text = "Validity"
        '
        'LoadingImagePictureBox
        '
        Me.LoadingImagePictureBox.Image = ImageResources.IconLoadingBlue100
        Me.LoadingImagePictureBox.Location = New System.Drawing.Point(290, 45)
        Me.LoadingImagePictureBox.Name = "ImageLoadingValidity"
        Me.LoadingImagePictureBox.Size = New System.Drawing.Size(100, 91)
        Me.LoadingImagePictureBox.TabIndex = 231
        Me.LoadingImagePictureBox.TabStop = False
        Me.LoadingImagePictureBox.Visible = False
        '
        'ValidityGrid
        '
        Me.ValidityGrid.AllowUserToAddRows = False
        Me.ValidityGrid.AllowUserToDeleteRows = False
        Me.ValidityGrid.AllowUserToResizeColumns = False
        Me.ValidityGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ValidityGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.ValidityGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ValidityGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.ValidityGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ValidityGrid.CausesValidation = False
        Me.ValidityGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ValidityGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.ValidityGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ValidityGrid.ColumnHeadersVisible = False
        Me.ValidityGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ValidityTypeColumn, Me.ValidityValueColumn})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ValidityGrid.DefaultCellStyle = DataGridViewCellStyle8
        Me.ValidityGrid.EnableHeadersVisualStyles = False
        Me.ValidityGrid.Location = New System.Drawing.Point(5, 4)
        Me.ValidityGrid.MultiSelect = False
        Me.ValidityGrid.Name = "DataGridViewValidity"
        Me.ValidityGrid.ReadOnly = True
        Me.ValidityGrid.RowHeadersVisible = False
        Me.ValidityGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ValidityGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ValidityGrid.ShowCellErrors = False
        Me.ValidityGrid.ShowCellToolTips = False
        Me.ValidityGrid.ShowEditingIcon = False
        Me.ValidityGrid.ShowRowErrors = False
        Me.ValidityGrid.Size = New System.Drawing.Size(671, 172)
        Me.ValidityGrid.TabIndex = 4
        Me.ValidityGrid.TabStop = False
        '
        'ValidityTypeColumn
        '
        Me.ValidityTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ValidityTypeColumn.DataPropertyName = "Type"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ValidityTypeColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.ValidityTypeColumn.HeaderText = "Column1"
        Me.ValidityTypeColumn.Name = "DataGridViewTextBoxColumn1"
        Me.ValidityTypeColumn.ReadOnly = True
        Me.ValidityTypeColumn.Width = 343
        '
        'ValidityValueColumn
        '
        Me.ValidityValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ValidityValueColumn.DataPropertyName = "Value"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ValidityValueColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.ValidityValueColumn.HeaderText = "Column2"
        Me.ValidityValueColumn.Name = "DataGridViewTextBoxColumn2"
        Me.ValidityValueColumn.ReadOnly = True
        Me.ValidityValueColumn.Width = 343
        '
        'MessageLabel
        '
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MessageLabel.ForeColor = System.Drawing.Color.Gray
        Me.MessageLabel.Location = New System.Drawing.Point(20, 143)
        Me.MessageLabel.Name = "lbladdress"
        Me.MessageLabel.Size = New System.Drawing.Size(705, 50)
        Me.MessageLabel.TabIndex = 12
        Me.MessageLabel.Text = "---"
        '
        'HintToolTip
        '
        Me.HintToolTip.AutomaticDelay = 100
        Me.HintToolTip.AutoPopDelay = 5000
        Me.HintToolTip.InitialDelay = 100
        Me.HintToolTip.ReshowDelay = 20
        Me.HintToolTip.ShowAlways = True
        '
        'ValidityWorker
        '
        '
        'ValidityTimer
        '
        Me.ValidityTimer.Interval = 1000
        '
        'LicenseDetailsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(751, 498)
        Me.Controls.Add(Me.LicenseDetailsBox)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.LicenseTypeLabel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.FooterLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlicinfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "License Details"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        CType(Me.UpdateLicensePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LicenseDetailsBox.ResumeLayout(False)
        Me.DetailsTabControl.ResumeLayout(False)
        Me.ModulesTab.ResumeLayout(False)
        CType(Me.ModulesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ValidityTab.ResumeLayout(False)
        CType(Me.LoadingImagePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidityGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents TermsLink As System.Windows.Forms.Label
    Friend WithEvents StatusLink As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents FooterLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseTypeLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseDetailsBox As System.Windows.Forms.GroupBox
    Friend WithEvents ModulesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ModuleTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModuleValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateLicensePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DetailsTabControl As System.Windows.Forms.TabControl
    Friend WithEvents ModulesTab As System.Windows.Forms.TabPage
    Friend WithEvents ValidityTab As System.Windows.Forms.TabPage
    Friend WithEvents ValidityGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ValidityTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValidityValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValidityWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadingImagePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ValidityTimer As System.Windows.Forms.Timer
End Class
