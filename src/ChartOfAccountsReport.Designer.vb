<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChartOfAccountsReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartOfAccountsReport))
        Me.BottomAccentPanel = New System.Windows.Forms.Panel()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.PreviousMonthLabel = New System.Windows.Forms.Label()
        Me.CurrentYearLabel = New System.Windows.Forms.Label()
        Me.PleaseWaitLabel = New System.Windows.Forms.Label()
        Me.PreviousYearLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ExportLink = New System.Windows.Forms.LinkLabel()
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.AccountTree = New DevExpress.XtraTreeList.TreeList()
        Me.UpToPicker = New System.Windows.Forms.DateTimePicker()
        Me.TopAccentPanel = New System.Windows.Forms.Panel()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UpToLabel = New System.Windows.Forms.Label()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AccountTree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BottomAccentPanel
        '
        Me.BottomAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BottomAccentPanel.Location = New System.Drawing.Point(0, 665)
        Me.BottomAccentPanel.Name = "Panel4"
        Me.BottomAccentPanel.Size = New System.Drawing.Size(973, 5)
        Me.BottomAccentPanel.TabIndex = 346
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(816, 31)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(80, 35)
        Me.ResetButton.TabIndex = 339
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
        Me.PreviousMonthLabel.Name = "btnprevmonth"
        Me.PreviousMonthLabel.Size = New System.Drawing.Size(100, 20)
        Me.PreviousMonthLabel.TabIndex = 344
        Me.PreviousMonthLabel.Text = "Previous Month"
        Me.PreviousMonthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CurrentYearLabel
        '
        Me.CurrentYearLabel.BackColor = System.Drawing.Color.LightGray
        Me.CurrentYearLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CurrentYearLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CurrentYearLabel.Location = New System.Drawing.Point(149, 73)
        Me.CurrentYearLabel.Name = "btncurrentyear"
        Me.CurrentYearLabel.Size = New System.Drawing.Size(100, 20)
        Me.CurrentYearLabel.TabIndex = 343
        Me.CurrentYearLabel.Text = "Current Year"
        Me.CurrentYearLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PleaseWaitLabel
        '
        Me.PleaseWaitLabel.BackColor = System.Drawing.Color.White
        Me.PleaseWaitLabel.ForeColor = System.Drawing.Color.Gray
        Me.PleaseWaitLabel.Location = New System.Drawing.Point(383, 301)
        Me.PleaseWaitLabel.Name = "lblmsgwait"
        Me.PleaseWaitLabel.Size = New System.Drawing.Size(176, 22)
        Me.PleaseWaitLabel.TabIndex = 349
        Me.PleaseWaitLabel.Text = "Please wait......preparing"
        Me.PleaseWaitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PleaseWaitLabel.Visible = False
        '
        'PreviousYearLabel
        '
        Me.PreviousYearLabel.BackColor = System.Drawing.Color.LightGray
        Me.PreviousYearLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviousYearLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PreviousYearLabel.Location = New System.Drawing.Point(255, 73)
        Me.PreviousYearLabel.Name = "btnpreviousyear"
        Me.PreviousYearLabel.Size = New System.Drawing.Size(100, 20)
        Me.PreviousYearLabel.TabIndex = 342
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
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(730, 31)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 338
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ExportLink
        '
        Me.ExportLink.AutoSize = True
        Me.ExportLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExportLink.Location = New System.Drawing.Point(855, 652)
        Me.ExportLink.Name = "btnexport"
        Me.ExportLink.Size = New System.Drawing.Size(99, 19)
        Me.ExportLink.TabIndex = 334
        Me.ExportLink.TabStop = True
        Me.ExportLink.Text = "Export To Excel"
        Me.ExportLink.Visible = False
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerReportsProgress = True
        Me.SearchWorker.WorkerSupportsCancellation = True
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.PleaseWaitLabel)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.AccountTree)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 112)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(942, 543)
        Me.DataGroupBox.TabIndex = 333
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Summary"
        '
        'LoadingImage
        '
        Me.LoadingImage.BackColor = System.Drawing.Color.White
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(446, 246)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 303
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'AccountTree
        '
        Me.AccountTree.Appearance.TreeLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.AccountTree.Appearance.TreeLine.Options.UseForeColor = True
        Me.AccountTree.Cursor = System.Windows.Forms.Cursors.Default
        Me.AccountTree.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccountTree.Location = New System.Drawing.Point(6, 22)
        Me.AccountTree.Name = "TreeList1"
        Me.AccountTree.OptionsBehavior.AutoNodeHeight = False
        Me.AccountTree.OptionsBehavior.Editable = False
        Me.AccountTree.OptionsBehavior.ResizeNodes = False
        Me.AccountTree.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[False]
        Me.AccountTree.OptionsCustomization.AllowFilter = False
        Me.AccountTree.OptionsCustomization.AllowSort = False
        Me.AccountTree.OptionsLayout.AddNewColumns = False
        Me.AccountTree.OptionsView.BestFitMode = DevExpress.XtraTreeList.TreeListBestFitMode.Fast
        Me.AccountTree.OptionsView.ShowIndicator = False
        Me.AccountTree.OptionsView.ShowTreeLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.AccountTree.OptionsView.TreeLineStyle = DevExpress.XtraTreeList.LineStyle.DotDot
        Me.AccountTree.Size = New System.Drawing.Size(930, 515)
        Me.AccountTree.TabIndex = 301
        '
        'UpToPicker
        '
        Me.UpToPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UpToPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UpToPicker.Location = New System.Drawing.Point(385, 37)
        Me.UpToPicker.Name = "dtpupto"
        Me.UpToPicker.Size = New System.Drawing.Size(245, 23)
        Me.UpToPicker.TabIndex = 337
        '
        'TopAccentPanel
        '
        Me.TopAccentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TopAccentPanel.Location = New System.Drawing.Point(0, -1)
        Me.TopAccentPanel.Name = "Panel2"
        Me.TopAccentPanel.Size = New System.Drawing.Size(1200, 5)
        Me.TopAccentPanel.TabIndex = 335
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(43, 37)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(245, 23)
        Me.FromPicker.TabIndex = 336
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FromLabel.Location = New System.Drawing.Point(40, 19)
        Me.FromLabel.Name = "Label2"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 341
        Me.FromLabel.Text = "From"
        '
        'UpToLabel
        '
        Me.UpToLabel.AutoSize = True
        Me.UpToLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpToLabel.Location = New System.Drawing.Point(382, 19)
        Me.UpToLabel.Name = "Label24"
        Me.UpToLabel.Size = New System.Drawing.Size(36, 15)
        Me.UpToLabel.TabIndex = 340
        Me.UpToLabel.Text = "Up to"
        '
        'ChartOfAccountsReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(966, 671)
        Me.Controls.Add(Me.BottomAccentPanel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.PreviousMonthLabel)
        Me.Controls.Add(Me.CurrentYearLabel)
        Me.Controls.Add(Me.PreviousYearLabel)
        Me.Controls.Add(Me.SearchButton)
        Me.Controls.Add(Me.ExportLink)
        Me.Controls.Add(Me.DataGroupBox)
        Me.Controls.Add(Me.UpToPicker)
        Me.Controls.Add(Me.TopAccentPanel)
        Me.Controls.Add(Me.FromPicker)
        Me.Controls.Add(Me.FromLabel)
        Me.Controls.Add(Me.UpToLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportchartofaccounts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chart of Accounts - Report"
        Me.DataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AccountTree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BottomAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents PreviousMonthLabel As System.Windows.Forms.Label
    Friend WithEvents CurrentYearLabel As System.Windows.Forms.Label
    Friend WithEvents PleaseWaitLabel As System.Windows.Forms.Label
    Friend WithEvents PreviousYearLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ExportLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UpToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TopAccentPanel As System.Windows.Forms.Panel
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents AccountTree As DevExpress.XtraTreeList.TreeList
End Class
