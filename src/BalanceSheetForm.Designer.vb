<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BalanceSheetForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BalanceSheetForm))
        Me.UpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.AccentBar = New System.Windows.Forms.Panel()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.LiabilityTree = New DevExpress.XtraTreeList.TreeList()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.WaitMessageLabel = New System.Windows.Forms.Label()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.AssetTree = New DevExpress.XtraTreeList.TreeList()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.PreviousYearLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.PreviousMonthLabel = New System.Windows.Forms.Label()
        Me.CurrentYearLabel = New System.Windows.Forms.Label()
        Me.ExportLink = New System.Windows.Forms.LinkLabel()
        Me.TotalsPanel = New System.Windows.Forms.Panel()
        Me.LiabilityTotalLabel = New System.Windows.Forms.Label()
        Me.AssetTotalLabel = New System.Windows.Forms.Label()
        Me.LiabilitiesCaptionLabel = New System.Windows.Forms.Label()
        Me.AssetsCaptionLabel = New System.Windows.Forms.Label()
        CType(Me.LiabilityTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AssetTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TotalsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'UpToPicker
        '
        Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToPicker.Location = New System.Drawing.Point(385, 37)
        Me.UpToPicker.Name = "UpToPicker"
        Me.UpToPicker.Size = New System.Drawing.Size(245, 23)
        Me.UpToPicker.TabIndex = 351
        '
        'AccentBar
        '
        Me.AccentBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.AccentBar.Location = New System.Drawing.Point(0, -1)
        Me.AccentBar.Name = "AccentBar"
        Me.AccentBar.Size = New System.Drawing.Size(1200, 5)
        Me.AccentBar.TabIndex = 349
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Enabled = False
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(43, 37)
        Me.FromPicker.Name = "FromPicker"
        Me.FromPicker.Size = New System.Drawing.Size(245, 23)
        Me.FromPicker.TabIndex = 350
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(382, 19)
        Me.UpToLabel.Name = "UpToLabel"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 354
        Me.UpToLabel.Text = "Up to"
        '
        'LiabilityTree
        '
        Me.LiabilityTree.Appearance.TreeLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LiabilityTree.Appearance.TreeLine.Options.UseForeColor = True
        Me.LiabilityTree.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LiabilityTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.LiabilityTree.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiabilityTree.Location = New System.Drawing.Point(6, 22)
        Me.LiabilityTree.Name = "LiabilityTree"
        Me.LiabilityTree.OptionsBehavior.AutoNodeHeight = False
        Me.LiabilityTree.OptionsBehavior.Editable = False
        Me.LiabilityTree.OptionsBehavior.ResizeNodes = False
        Me.LiabilityTree.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[False]
        Me.LiabilityTree.OptionsCustomization.AllowFilter = False
        Me.LiabilityTree.OptionsCustomization.AllowSort = False
        Me.LiabilityTree.OptionsLayout.AddNewColumns = False
        Me.LiabilityTree.OptionsView.BestFitMode = DevExpress.XtraTreeList.TreeListBestFitMode.Smart
        Me.LiabilityTree.OptionsView.ShowIndicator = False
        Me.LiabilityTree.OptionsView.ShowTreeLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.LiabilityTree.OptionsView.TreeLineStyle = DevExpress.XtraTreeList.LineStyle.None
        Me.LiabilityTree.Size = New System.Drawing.Size(465, 526)
        Me.LiabilityTree.TabIndex = 301
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.WaitMessageLabel)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.AssetTree)
        Me.DataGroupBox.Controls.Add(Me.LiabilityTree)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 106)
        Me.DataGroupBox.Name = "DataGroupBox"
        Me.DataGroupBox.Size = New System.Drawing.Size(942, 555)
        Me.DataGroupBox.TabIndex = 347
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Balance sheet"
        '
        'WaitMessageLabel
        '
        Me.WaitMessageLabel.BackColor = System.Drawing.Color.White
        Me.WaitMessageLabel.ForeColor = System.Drawing.Color.Gray
        Me.WaitMessageLabel.Location = New System.Drawing.Point(383, 298)
        Me.WaitMessageLabel.Name = "WaitMessageLabel"
        Me.WaitMessageLabel.Size = New System.Drawing.Size(176, 22)
        Me.WaitMessageLabel.TabIndex = 352
        Me.WaitMessageLabel.Text = "Please wait......preparing"
        Me.WaitMessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WaitMessageLabel.Visible = False
        '
        'LoadingImage
        '
        Me.LoadingImage.BackColor = System.Drawing.Color.White
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(446, 244)
        Me.LoadingImage.Name = "LoadingImage"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 351
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'AssetTree
        '
        Me.AssetTree.Appearance.TreeLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AssetTree.Appearance.TreeLine.Options.UseForeColor = True
        Me.AssetTree.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.AssetTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.AssetTree.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssetTree.Location = New System.Drawing.Point(471, 22)
        Me.AssetTree.Name = "AssetTree"
        Me.AssetTree.OptionsBehavior.AutoNodeHeight = False
        Me.AssetTree.OptionsBehavior.Editable = False
        Me.AssetTree.OptionsBehavior.ResizeNodes = False
        Me.AssetTree.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[False]
        Me.AssetTree.OptionsCustomization.AllowFilter = False
        Me.AssetTree.OptionsCustomization.AllowSort = False
        Me.AssetTree.OptionsLayout.AddNewColumns = False
        Me.AssetTree.OptionsView.BestFitMode = DevExpress.XtraTreeList.TreeListBestFitMode.Smart
        Me.AssetTree.OptionsView.ShowIndicator = False
        Me.AssetTree.OptionsView.ShowTreeLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.AssetTree.OptionsView.TreeLineStyle = DevExpress.XtraTreeList.LineStyle.None
        Me.AssetTree.Size = New System.Drawing.Size(465, 526)
        Me.AssetTree.TabIndex = 350
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(40, 19)
        Me.FromLabel.Name = "FromLabel"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 355
        Me.FromLabel.Text = "From"
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerReportsProgress = True
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'PreviousYearLabel
        '
        Me.PreviousYearLabel.BackColor = System.Drawing.Color.LightGray
        Me.PreviousYearLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviousYearLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PreviousYearLabel.Location = New System.Drawing.Point(255, 73)
        Me.PreviousYearLabel.Name = "PreviousYearLabel"
        Me.PreviousYearLabel.Size = New System.Drawing.Size(100, 20)
        Me.PreviousYearLabel.TabIndex = 356
        Me.PreviousYearLabel.Text = "Previous Year"
        Me.PreviousYearLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = CType(ImageResources.IconSearch24, System.Drawing.Image)
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(730, 31)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 352
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = CType(ImageResources.IconRestart24, System.Drawing.Image)
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(816, 31)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 353
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'PreviousMonthLabel
        '
        Me.PreviousMonthLabel.BackColor = System.Drawing.Color.LightGray
        Me.PreviousMonthLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviousMonthLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PreviousMonthLabel.Location = New System.Drawing.Point(43, 73)
        Me.PreviousMonthLabel.Name = "PreviousMonthLabel"
        Me.PreviousMonthLabel.Size = New System.Drawing.Size(100, 20)
        Me.PreviousMonthLabel.TabIndex = 358
        Me.PreviousMonthLabel.Text = "Previous Month"
        Me.PreviousMonthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CurrentYearLabel
        '
        Me.CurrentYearLabel.BackColor = System.Drawing.Color.LightGray
        Me.CurrentYearLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CurrentYearLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CurrentYearLabel.Location = New System.Drawing.Point(149, 73)
        Me.CurrentYearLabel.Name = "CurrentYearLabel"
        Me.CurrentYearLabel.Size = New System.Drawing.Size(100, 20)
        Me.CurrentYearLabel.TabIndex = 357
        Me.CurrentYearLabel.Text = "Current Year"
        Me.CurrentYearLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExportLink
        '
        Me.ExportLink.AutoSize = True
        Me.ExportLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportLink.Location = New System.Drawing.Point(1039, 652)
        Me.ExportLink.Name = "ExportLink"
        Me.ExportLink.Size = New System.Drawing.Size(99, 19)
        Me.ExportLink.TabIndex = 348
        Me.ExportLink.TabStop = True
        Me.ExportLink.Text = "Export To Excel"
        Me.ExportLink.Visible = False
        '
        'TotalsPanel
        '
        Me.TotalsPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.TotalsPanel.Controls.Add(Me.AssetsCaptionLabel)
        Me.TotalsPanel.Controls.Add(Me.LiabilitiesCaptionLabel)
        Me.TotalsPanel.Controls.Add(Me.LiabilityTotalLabel)
        Me.TotalsPanel.Controls.Add(Me.AssetTotalLabel)
        Me.TotalsPanel.Location = New System.Drawing.Point(0, 667)
        Me.TotalsPanel.Name = "TotalsPanel"
        Me.TotalsPanel.Size = New System.Drawing.Size(967, 35)
        Me.TotalsPanel.TabIndex = 360
        '
        'LiabilityTotalLabel
        '
        Me.LiabilityTotalLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.LiabilityTotalLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LiabilityTotalLabel.Location = New System.Drawing.Point(202, 5)
        Me.LiabilityTotalLabel.Name = "LiabilityTotalLabel"
        Me.LiabilityTotalLabel.Size = New System.Drawing.Size(282, 25)
        Me.LiabilityTotalLabel.TabIndex = 314
        Me.LiabilityTotalLabel.Text = "0.00"
        Me.LiabilityTotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AssetTotalLabel
        '
        Me.AssetTotalLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.AssetTotalLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AssetTotalLabel.Location = New System.Drawing.Point(483, 5)
        Me.AssetTotalLabel.Name = "AssetTotalLabel"
        Me.AssetTotalLabel.Size = New System.Drawing.Size(471, 25)
        Me.AssetTotalLabel.TabIndex = 313
        Me.AssetTotalLabel.Text = "0.00"
        Me.AssetTotalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LiabilitiesCaptionLabel
        '
        Me.LiabilitiesCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.LiabilitiesCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LiabilitiesCaptionLabel.Location = New System.Drawing.Point(7, 5)
        Me.LiabilitiesCaptionLabel.Name = "LiabilitiesCaptionLabel"
        Me.LiabilitiesCaptionLabel.Size = New System.Drawing.Size(89, 25)
        Me.LiabilitiesCaptionLabel.TabIndex = 315
        Me.LiabilitiesCaptionLabel.Text = "Liabilities"
        Me.LiabilitiesCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AssetsCaptionLabel
        '
        Me.AssetsCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.AssetsCaptionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AssetsCaptionLabel.Location = New System.Drawing.Point(490, 5)
        Me.AssetsCaptionLabel.Name = "AssetsCaptionLabel"
        Me.AssetsCaptionLabel.Size = New System.Drawing.Size(89, 25)
        Me.AssetsCaptionLabel.TabIndex = 316
        Me.AssetsCaptionLabel.Text = "Assets"
        Me.AssetsCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BalanceSheetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(966, 701)
        Me.Controls.Add(Me.TotalsPanel)
        Me.Controls.Add(Me.UpToPicker)
        Me.Controls.Add(Me.AccentBar)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.UpToLabel)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.PreviousYearLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.PreviousMonthLabel)
        Me.Controls.Add(Me.CurrentYearLabel)
        Me.Controls.Add(Me.ExportLink)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BalanceSheetForm"
        Me.ShowInTaskbar = False
        Me.Text = "Balance Sheet - Report"
        CType(Me.LiabilityTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AssetTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TotalsPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UpToPicker As DateTimePicker
    Friend WithEvents AccentBar As Panel
    Friend WithEvents FromPicker As DateTimePicker
    Friend WithEvents UpToLabel As Label
    Friend WithEvents LiabilityTree As DevExpress.XtraTreeList.TreeList
    Friend WithEvents DataGroupBox As GroupBox
    Friend WithEvents FromLabel As Label
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents PreviousYearLabel As Label
    Friend WithEvents SearchButton As Button
    Friend WithEvents ResetButton As Button
    Friend WithEvents PreviousMonthLabel As Label
    Friend WithEvents CurrentYearLabel As Label
    Friend WithEvents ExportLink As LinkLabel
    Friend WithEvents WaitMessageLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents AssetTree As DevExpress.XtraTreeList.TreeList
    Friend WithEvents TotalsPanel As Panel
    Friend WithEvents LiabilityTotalLabel As Label
    Friend WithEvents AssetTotalLabel As Label
    Friend WithEvents AssetsCaptionLabel As Label
    Friend WithEvents LiabilitiesCaptionLabel As Label
End Class
