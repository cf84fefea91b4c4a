<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportCustomersForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportCustomersForm))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ImportStatusLabel = New System.Windows.Forms.Label()
        Me.ProgressPanel = New System.Windows.Forms.Panel()
        Me.UpdatedCountLabel = New System.Windows.Forms.Label()
        Me.UpdatedCaptionLabel = New System.Windows.Forms.Label()
        Me.AddedCountLabel = New System.Windows.Forms.Label()
        Me.AddedCaptionLabel = New System.Windows.Forms.Label()
        Me.SkippedCountLabel = New System.Windows.Forms.Label()
        Me.SkippedCaptionLabel = New System.Windows.Forms.Label()
        Me.TotalCountLabel = New System.Windows.Forms.Label()
        Me.TotalCaptionLabel = New System.Windows.Forms.Label()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.ProgressImage = New System.Windows.Forms.PictureBox()
        Me.MarqueeProgressBar = New System.Windows.Forms.ProgressBar()
        Me.ErrorsLabel = New System.Windows.Forms.Label()
        Me.PreviewGroupBox = New System.Windows.Forms.GroupBox()
        Me.ShowPreviewButton = New System.Windows.Forms.Button()
        Me.BrowseLabel = New System.Windows.Forms.Label()
        Me.FilePathTextBox = New System.Windows.Forms.TextBox()
        Me.DownloadSampleLink = New System.Windows.Forms.LinkLabel()
        Me.HeaderLabel = New System.Windows.Forms.Label()
        Me.ImportOptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UpdateExistingRadio = New System.Windows.Forms.RadioButton()
        Me.IgnoreExistingRadio = New System.Windows.Forms.RadioButton()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.CountsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RecordsFoundLabel = New System.Windows.Forms.Label()
        Me.InvalidRecordsLabel = New System.Windows.Forms.Label()
        Me.ValidRecordsLabel = New System.Windows.Forms.Label()
        Me.DataGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.PreviewGrid = New System.Windows.Forms.DataGridView()
        Me.FullNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CountryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmailColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PhoneColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MobileColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstinColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DobColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AnniversaryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpeningBalanceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreditAllowedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreditLimitColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.LoadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ImportWorker = New System.ComponentModel.BackgroundWorker()
        Me.StatusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressPanel.SuspendLayout()
        CType(Me.ProgressImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PreviewGroupBox.SuspendLayout()
        Me.ImportOptionsGroupBox.SuspendLayout()
        Me.CountsGroupBox.SuspendLayout()
        Me.DataGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PreviewGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImportStatusLabel
        '
        Me.ImportStatusLabel.AutoSize = True
        Me.ImportStatusLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportStatusLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ImportStatusLabel.Location = New System.Drawing.Point(247, 264)
        Me.ImportStatusLabel.Name = "lblimportstatus"
        Me.ImportStatusLabel.Size = New System.Drawing.Size(133, 21)
        Me.ImportStatusLabel.TabIndex = 1
        Me.ImportStatusLabel.Text = "Analyzing data . . ."
        '
        'ProgressPanel
        '
        Me.ProgressPanel.BackColor = System.Drawing.Color.White
        Me.ProgressPanel.Controls.Add(Me.UpdatedCountLabel)
        Me.ProgressPanel.Controls.Add(Me.UpdatedCaptionLabel)
        Me.ProgressPanel.Controls.Add(Me.AddedCountLabel)
        Me.ProgressPanel.Controls.Add(Me.AddedCaptionLabel)
        Me.ProgressPanel.Controls.Add(Me.SkippedCountLabel)
        Me.ProgressPanel.Controls.Add(Me.SkippedCaptionLabel)
        Me.ProgressPanel.Controls.Add(Me.TotalCountLabel)
        Me.ProgressPanel.Controls.Add(Me.TotalCaptionLabel)
        Me.ProgressPanel.Controls.Add(Me.WarningLabel)
        Me.ProgressPanel.Controls.Add(Me.ProgressImage)
        Me.ProgressPanel.Controls.Add(Me.ImportStatusLabel)
        Me.ProgressPanel.Controls.Add(Me.MarqueeProgressBar)
        Me.ProgressPanel.Location = New System.Drawing.Point(0, 645)
        Me.ProgressPanel.Name = "Panel1"
        Me.ProgressPanel.Size = New System.Drawing.Size(1165, 272)
        Me.ProgressPanel.TabIndex = 212
        Me.ProgressPanel.Visible = False
        '
        'UpdatedCountLabel
        '
        Me.UpdatedCountLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdatedCountLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UpdatedCountLabel.Location = New System.Drawing.Point(727, 392)
        Me.UpdatedCountLabel.Name = "lblstatusupdated"
        Me.UpdatedCountLabel.Size = New System.Drawing.Size(106, 41)
        Me.UpdatedCountLabel.TabIndex = 15
        Me.UpdatedCountLabel.Text = "0"
        Me.UpdatedCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UpdatedCaptionLabel
        '
        Me.UpdatedCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdatedCaptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.UpdatedCaptionLabel.Location = New System.Drawing.Point(727, 433)
        Me.UpdatedCaptionLabel.Name = "Label10"
        Me.UpdatedCaptionLabel.Size = New System.Drawing.Size(106, 23)
        Me.UpdatedCaptionLabel.TabIndex = 14
        Me.UpdatedCaptionLabel.Text = "UPDATED"
        Me.UpdatedCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddedCountLabel
        '
        Me.AddedCountLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddedCountLabel.ForeColor = System.Drawing.Color.Green
        Me.AddedCountLabel.Location = New System.Drawing.Point(585, 392)
        Me.AddedCountLabel.Name = "lblstatusadded"
        Me.AddedCountLabel.Size = New System.Drawing.Size(106, 41)
        Me.AddedCountLabel.TabIndex = 13
        Me.AddedCountLabel.Text = "0"
        Me.AddedCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AddedCaptionLabel
        '
        Me.AddedCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddedCaptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.AddedCaptionLabel.Location = New System.Drawing.Point(585, 433)
        Me.AddedCaptionLabel.Name = "Label8"
        Me.AddedCaptionLabel.Size = New System.Drawing.Size(106, 23)
        Me.AddedCaptionLabel.TabIndex = 12
        Me.AddedCaptionLabel.Text = "ADDED"
        Me.AddedCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SkippedCountLabel
        '
        Me.SkippedCountLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkippedCountLabel.ForeColor = System.Drawing.Color.Teal
        Me.SkippedCountLabel.Location = New System.Drawing.Point(443, 392)
        Me.SkippedCountLabel.Name = "lblstatusskipped"
        Me.SkippedCountLabel.Size = New System.Drawing.Size(106, 41)
        Me.SkippedCountLabel.TabIndex = 11
        Me.SkippedCountLabel.Text = "0"
        Me.SkippedCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SkippedCaptionLabel
        '
        Me.SkippedCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkippedCaptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.SkippedCaptionLabel.Location = New System.Drawing.Point(443, 433)
        Me.SkippedCaptionLabel.Name = "Label5"
        Me.SkippedCaptionLabel.Size = New System.Drawing.Size(106, 23)
        Me.SkippedCaptionLabel.TabIndex = 10
        Me.SkippedCaptionLabel.Text = "SKIPPED"
        Me.SkippedCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalCountLabel
        '
        Me.TotalCountLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalCountLabel.ForeColor = System.Drawing.Color.Red
        Me.TotalCountLabel.Location = New System.Drawing.Point(301, 392)
        Me.TotalCountLabel.Name = "lblstatustotal"
        Me.TotalCountLabel.Size = New System.Drawing.Size(106, 41)
        Me.TotalCountLabel.TabIndex = 9
        Me.TotalCountLabel.Text = "0"
        Me.TotalCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotalCaptionLabel
        '
        Me.TotalCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalCaptionLabel.ForeColor = System.Drawing.Color.Gray
        Me.TotalCaptionLabel.Location = New System.Drawing.Point(303, 433)
        Me.TotalCaptionLabel.Name = "Label2"
        Me.TotalCaptionLabel.Size = New System.Drawing.Size(104, 23)
        Me.TotalCaptionLabel.TabIndex = 5
        Me.TotalCaptionLabel.Text = "TOTAL"
        Me.TotalCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.Location = New System.Drawing.Point(248, 568)
        Me.WarningLabel.Name = "Label4"
        Me.WarningLabel.Size = New System.Drawing.Size(647, 17)
        Me.WarningLabel.TabIndex = 4
        Me.WarningLabel.Text = "Warning : Do not attempt to close application while this process is running as it" & _
            " may leads to data corruption."
        '
        'ProgressImage
        '
        Me.ProgressImage.Image = CType(Global.ImageResources.IconImport100, System.Drawing.Image)
        Me.ProgressImage.Location = New System.Drawing.Point(510, 78)
        Me.ProgressImage.Name = "PictureBox2"
        Me.ProgressImage.Size = New System.Drawing.Size(100, 100)
        Me.ProgressImage.TabIndex = 3
        Me.ProgressImage.TabStop = False
        '
        'MarqueeProgressBar
        '
        Me.MarqueeProgressBar.Location = New System.Drawing.Point(250, 288)
        Me.MarqueeProgressBar.Name = "ProgressBar1"
        Me.MarqueeProgressBar.Size = New System.Drawing.Size(642, 23)
        Me.MarqueeProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.MarqueeProgressBar.TabIndex = 0
        '
        'ErrorsLabel
        '
        Me.ErrorsLabel.AutoSize = True
        Me.ErrorsLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ErrorsLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ErrorsLabel.ForeColor = System.Drawing.Color.Red
        Me.ErrorsLabel.Location = New System.Drawing.Point(759, 613)
        Me.ErrorsLabel.Name = "lblerrors"
        Me.ErrorsLabel.Size = New System.Drawing.Size(393, 19)
        Me.ErrorsLabel.TabIndex = 211
        Me.ErrorsLabel.Text = "Error(s) Found !! Click here to see where you went wrong."
        Me.ErrorsLabel.Visible = False
        '
        'PreviewGroupBox
        '
        Me.PreviewGroupBox.Controls.Add(Me.ShowPreviewButton)
        Me.PreviewGroupBox.Controls.Add(Me.BrowseLabel)
        Me.PreviewGroupBox.Controls.Add(Me.FilePathTextBox)
        Me.PreviewGroupBox.Location = New System.Drawing.Point(12, 53)
        Me.PreviewGroupBox.Name = "GroupBox6"
        Me.PreviewGroupBox.Size = New System.Drawing.Size(576, 62)
        Me.PreviewGroupBox.TabIndex = 207
        Me.PreviewGroupBox.TabStop = False
        Me.PreviewGroupBox.Text = "Select file for preview"
        '
        'ShowPreviewButton
        '
        Me.ShowPreviewButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ShowPreviewButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ShowPreviewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ShowPreviewButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ShowPreviewButton.ForeColor = System.Drawing.Color.White
        Me.ShowPreviewButton.Image = CType(Global.ImageResources.IconDatabaseAdministrator24, System.Drawing.Image)
        Me.ShowPreviewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ShowPreviewButton.Location = New System.Drawing.Point(434, 16)
        Me.ShowPreviewButton.Name = "btnpreview"
        Me.ShowPreviewButton.Size = New System.Drawing.Size(134, 35)
        Me.ShowPreviewButton.TabIndex = 198
        Me.ShowPreviewButton.Text = "Show Preview"
        Me.ShowPreviewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ShowPreviewButton.UseVisualStyleBackColor = False
        '
        'BrowseLabel
        '
        Me.BrowseLabel.AutoSize = True
        Me.BrowseLabel.BackColor = System.Drawing.Color.White
        Me.BrowseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BrowseLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BrowseLabel.ForeColor = System.Drawing.Color.Gray
        Me.BrowseLabel.Location = New System.Drawing.Point(358, 25)
        Me.BrowseLabel.Name = "lblbrowse"
        Me.BrowseLabel.Size = New System.Drawing.Size(53, 19)
        Me.BrowseLabel.TabIndex = 197
        Me.BrowseLabel.Text = "Browse"
        '
        'FilePathTextBox
        '
        Me.FilePathTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.FilePathTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilePathTextBox.Location = New System.Drawing.Point(6, 24)
        Me.FilePathTextBox.MaxLength = 200
        Me.FilePathTextBox.Name = "txtpath"
        Me.FilePathTextBox.Size = New System.Drawing.Size(407, 23)
        Me.FilePathTextBox.TabIndex = 196
        '
        'DownloadSampleLink
        '
        Me.DownloadSampleLink.AutoSize = True
        Me.DownloadSampleLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownloadSampleLink.Location = New System.Drawing.Point(919, 77)
        Me.DownloadSampleLink.Name = "LinkDownloadSample"
        Me.DownloadSampleLink.Size = New System.Drawing.Size(170, 17)
        Me.DownloadSampleLink.TabIndex = 206
        Me.DownloadSampleLink.TabStop = True
        Me.DownloadSampleLink.Text = "Download a sample xlsx file"
        '
        'HeaderLabel
        '
        Me.HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderLabel.Location = New System.Drawing.Point(12, 9)
        Me.HeaderLabel.Name = "Label1"
        Me.HeaderLabel.Size = New System.Drawing.Size(1141, 41)
        Me.HeaderLabel.TabIndex = 205
        Me.HeaderLabel.Text = resources.GetString("Label1.Text")
        '
        'ImportOptionsGroupBox
        '
        Me.ImportOptionsGroupBox.Controls.Add(Me.UpdateExistingRadio)
        Me.ImportOptionsGroupBox.Controls.Add(Me.IgnoreExistingRadio)
        Me.ImportOptionsGroupBox.Controls.Add(Me.ImportButton)
        Me.ImportOptionsGroupBox.Location = New System.Drawing.Point(632, 587)
        Me.ImportOptionsGroupBox.Name = "GroupBoxImport"
        Me.ImportOptionsGroupBox.Size = New System.Drawing.Size(521, 62)
        Me.ImportOptionsGroupBox.TabIndex = 208
        Me.ImportOptionsGroupBox.TabStop = False
        Me.ImportOptionsGroupBox.Visible = False
        '
        'UpdateExistingRadio
        '
        Me.UpdateExistingRadio.AutoSize = True
        Me.UpdateExistingRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateExistingRadio.Location = New System.Drawing.Point(183, 25)
        Me.UpdateExistingRadio.Name = "rbupdate"
        Me.UpdateExistingRadio.Size = New System.Drawing.Size(165, 19)
        Me.UpdateExistingRadio.TabIndex = 200
        Me.UpdateExistingRadio.Text = "Update existing customers"
        Me.UpdateExistingRadio.UseVisualStyleBackColor = True
        '
        'IgnoreExistingRadio
        '
        Me.IgnoreExistingRadio.AutoSize = True
        Me.IgnoreExistingRadio.Checked = True
        Me.IgnoreExistingRadio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IgnoreExistingRadio.Location = New System.Drawing.Point(16, 25)
        Me.IgnoreExistingRadio.Name = "rbignore"
        Me.IgnoreExistingRadio.Size = New System.Drawing.Size(161, 19)
        Me.IgnoreExistingRadio.TabIndex = 199
        Me.IgnoreExistingRadio.TabStop = True
        Me.IgnoreExistingRadio.Text = "Ignore existing customers"
        Me.IgnoreExistingRadio.UseVisualStyleBackColor = True
        '
        'ImportButton
        '
        Me.ImportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ImportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImportButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ImportButton.ForeColor = System.Drawing.Color.White
        Me.ImportButton.Image = CType(Global.ImageResources.IconDatabaseAdministrator24, System.Drawing.Image)
        Me.ImportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportButton.Location = New System.Drawing.Point(377, 16)
        Me.ImportButton.Name = "btnimport"
        Me.ImportButton.Size = New System.Drawing.Size(134, 35)
        Me.ImportButton.TabIndex = 198
        Me.ImportButton.Text = "Import Data"
        Me.ImportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ImportButton.UseVisualStyleBackColor = False
        '
        'CountsGroupBox
        '
        Me.CountsGroupBox.Controls.Add(Me.RecordsFoundLabel)
        Me.CountsGroupBox.Controls.Add(Me.InvalidRecordsLabel)
        Me.CountsGroupBox.Controls.Add(Me.ValidRecordsLabel)
        Me.CountsGroupBox.Location = New System.Drawing.Point(12, 587)
        Me.CountsGroupBox.Name = "GroupBox2"
        Me.CountsGroupBox.Size = New System.Drawing.Size(457, 62)
        Me.CountsGroupBox.TabIndex = 209
        Me.CountsGroupBox.TabStop = False
        '
        'RecordsFoundLabel
        '
        Me.RecordsFoundLabel.AutoSize = True
        Me.RecordsFoundLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RecordsFoundLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.RecordsFoundLabel.Location = New System.Drawing.Point(6, 25)
        Me.RecordsFoundLabel.Name = "lblrecordsfound"
        Me.RecordsFoundLabel.Size = New System.Drawing.Size(127, 19)
        Me.RecordsFoundLabel.TabIndex = 2
        Me.RecordsFoundLabel.Text = "Record(s) Found : 0"
        '
        'InvalidRecordsLabel
        '
        Me.InvalidRecordsLabel.AutoSize = True
        Me.InvalidRecordsLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.InvalidRecordsLabel.ForeColor = System.Drawing.Color.Red
        Me.InvalidRecordsLabel.Location = New System.Drawing.Point(335, 25)
        Me.InvalidRecordsLabel.Name = "lblinvalidrecords"
        Me.InvalidRecordsLabel.Size = New System.Drawing.Size(68, 19)
        Me.InvalidRecordsLabel.TabIndex = 1
        Me.InvalidRecordsLabel.Text = "Invalid : 0"
        '
        'ValidRecordsLabel
        '
        Me.ValidRecordsLabel.AutoSize = True
        Me.ValidRecordsLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ValidRecordsLabel.ForeColor = System.Drawing.Color.Green
        Me.ValidRecordsLabel.Location = New System.Drawing.Point(213, 25)
        Me.ValidRecordsLabel.Name = "lblvalidrecords"
        Me.ValidRecordsLabel.Size = New System.Drawing.Size(57, 19)
        Me.ValidRecordsLabel.TabIndex = 0
        Me.ValidRecordsLabel.Text = "Valid : 0"
        '
        'DataGroupBox
        '
        Me.DataGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGroupBox.Controls.Add(Me.LoadingImage)
        Me.DataGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.DataGroupBox.Controls.Add(Me.PreviewGrid)
        Me.DataGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DataGroupBox.Location = New System.Drawing.Point(12, 127)
        Me.DataGroupBox.Name = "GroupBoxData"
        Me.DataGroupBox.Size = New System.Drawing.Size(1141, 454)
        Me.DataGroupBox.TabIndex = 210
        Me.DataGroupBox.TabStop = False
        Me.DataGroupBox.Text = "Data Preview"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(Global.ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(545, 202)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 150
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(Global.ImageResources.IconNoResult, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(482, 172)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 148
        Me.NoRecordsImage.TabStop = False
        '
        'PreviewGrid
        '
        Me.PreviewGrid.AllowUserToAddRows = False
        Me.PreviewGrid.AllowUserToDeleteRows = False
        Me.PreviewGrid.AllowUserToResizeColumns = False
        Me.PreviewGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PreviewGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.PreviewGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PreviewGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PreviewGrid.CausesValidation = False
        Me.PreviewGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.PreviewGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PreviewGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.PreviewGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PreviewGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullNameColumn, Me.AddressColumn, Me.CityColumn, Me.StateColumn, Me.CountryColumn, Me.PinColumn, Me.EmailColumn, Me.PhoneColumn, Me.MobileColumn, Me.PanColumn, Me.GstinColumn, Me.DocTypeColumn, Me.DocNoColumn, Me.DobColumn, Me.AnniversaryColumn, Me.OpeningBalanceColumn, Me.CreditAllowedColumn, Me.CreditLimitColumn})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PreviewGrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.PreviewGrid.EnableHeadersVisualStyles = False
        Me.PreviewGrid.Location = New System.Drawing.Point(6, 22)
        Me.PreviewGrid.MultiSelect = False
        Me.PreviewGrid.Name = "DataGridView1"
        Me.PreviewGrid.ReadOnly = True
        Me.PreviewGrid.RowHeadersVisible = False
        Me.PreviewGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.PreviewGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PreviewGrid.ShowCellErrors = False
        Me.PreviewGrid.ShowCellToolTips = False
        Me.PreviewGrid.ShowEditingIcon = False
        Me.PreviewGrid.ShowRowErrors = False
        Me.PreviewGrid.Size = New System.Drawing.Size(1126, 426)
        Me.PreviewGrid.TabIndex = 1
        Me.PreviewGrid.TabStop = False
        '
        'FullNameColumn
        '
        Me.FullNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.FullNameColumn.DataPropertyName = "FullName"
        Me.FullNameColumn.HeaderText = "Full Name"
        Me.FullNameColumn.Name = "FullName"
        Me.FullNameColumn.ReadOnly = True
        Me.FullNameColumn.Width = 250
        '
        'AddressColumn
        '
        Me.AddressColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AddressColumn.DataPropertyName = "Address"
        Me.AddressColumn.HeaderText = "Address"
        Me.AddressColumn.Name = "Address"
        Me.AddressColumn.ReadOnly = True
        Me.AddressColumn.Width = 300
        '
        'CityColumn
        '
        Me.CityColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CityColumn.DataPropertyName = "City"
        Me.CityColumn.HeaderText = "City"
        Me.CityColumn.Name = "City"
        Me.CityColumn.ReadOnly = True
        Me.CityColumn.Width = 150
        '
        'StateColumn
        '
        Me.StateColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StateColumn.DataPropertyName = "State"
        Me.StateColumn.HeaderText = "State"
        Me.StateColumn.Name = "State"
        Me.StateColumn.ReadOnly = True
        Me.StateColumn.Width = 150
        '
        'CountryColumn
        '
        Me.CountryColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CountryColumn.DataPropertyName = "Country"
        Me.CountryColumn.HeaderText = "Country"
        Me.CountryColumn.Name = "Country"
        Me.CountryColumn.ReadOnly = True
        Me.CountryColumn.Width = 150
        '
        'PinColumn
        '
        Me.PinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PinColumn.DataPropertyName = "PIN"
        Me.PinColumn.HeaderText = "PIN"
        Me.PinColumn.Name = "PIN"
        Me.PinColumn.ReadOnly = True
        '
        'EmailColumn
        '
        Me.EmailColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EmailColumn.DataPropertyName = "EmailId"
        Me.EmailColumn.HeaderText = "Email ID"
        Me.EmailColumn.Name = "EmailId"
        Me.EmailColumn.ReadOnly = True
        Me.EmailColumn.Width = 200
        '
        'PhoneColumn
        '
        Me.PhoneColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PhoneColumn.DataPropertyName = "PhoneNo"
        Me.PhoneColumn.HeaderText = "Phone No"
        Me.PhoneColumn.Name = "PhoneNo"
        Me.PhoneColumn.ReadOnly = True
        Me.PhoneColumn.Width = 125
        '
        'MobileColumn
        '
        Me.MobileColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MobileColumn.DataPropertyName = "MobileNo"
        Me.MobileColumn.HeaderText = "Mobile No"
        Me.MobileColumn.Name = "MobileNo"
        Me.MobileColumn.ReadOnly = True
        Me.MobileColumn.Width = 125
        '
        'PanColumn
        '
        Me.PanColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PanColumn.DataPropertyName = "PAN"
        Me.PanColumn.HeaderText = "PAN"
        Me.PanColumn.Name = "PAN"
        Me.PanColumn.ReadOnly = True
        Me.PanColumn.Width = 125
        '
        'GstinColumn
        '
        Me.GstinColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GstinColumn.DataPropertyName = "GSTIN"
        Me.GstinColumn.HeaderText = "GSTIN"
        Me.GstinColumn.Name = "GSTIN"
        Me.GstinColumn.ReadOnly = True
        Me.GstinColumn.Width = 150
        '
        'DocTypeColumn
        '
        Me.DocTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DocTypeColumn.DataPropertyName = "DocType"
        Me.DocTypeColumn.HeaderText = "Document Type"
        Me.DocTypeColumn.Name = "DocType"
        Me.DocTypeColumn.ReadOnly = True
        Me.DocTypeColumn.Width = 150
        '
        'DocNoColumn
        '
        Me.DocNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DocNoColumn.DataPropertyName = "DocNo"
        Me.DocNoColumn.HeaderText = "Document No"
        Me.DocNoColumn.Name = "DocNo"
        Me.DocNoColumn.ReadOnly = True
        Me.DocNoColumn.Width = 125
        '
        'DobColumn
        '
        Me.DobColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DobColumn.DataPropertyName = "DoB"
        Me.DobColumn.HeaderText = "Date of Birth"
        Me.DobColumn.Name = "DoB"
        Me.DobColumn.ReadOnly = True
        Me.DobColumn.Width = 125
        '
        'AnniversaryColumn
        '
        Me.AnniversaryColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AnniversaryColumn.DataPropertyName = "AnnivDate"
        Me.AnniversaryColumn.HeaderText = "Anniversary Date"
        Me.AnniversaryColumn.Name = "AnnivDate"
        Me.AnniversaryColumn.ReadOnly = True
        Me.AnniversaryColumn.Width = 125
        '
        'OpeningBalanceColumn
        '
        Me.OpeningBalanceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OpeningBalanceColumn.DataPropertyName = "OpeningBalance"
        Me.OpeningBalanceColumn.HeaderText = "Opening Balance"
        Me.OpeningBalanceColumn.Name = "OpBal"
        Me.OpeningBalanceColumn.ReadOnly = True
        Me.OpeningBalanceColumn.Width = 125
        '
        'CreditAllowedColumn
        '
        Me.CreditAllowedColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreditAllowedColumn.DataPropertyName = "CreditAllowed"
        Me.CreditAllowedColumn.HeaderText = "Credit Allowed"
        Me.CreditAllowedColumn.Name = "CreditAllow"
        Me.CreditAllowedColumn.ReadOnly = True
        Me.CreditAllowedColumn.Width = 125
        '
        'CreditLimitColumn
        '
        Me.CreditLimitColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CreditLimitColumn.DataPropertyName = "CreditLimit"
        Me.CreditLimitColumn.HeaderText = "Credit Limit"
        Me.CreditLimitColumn.Name = "CreditLimit"
        Me.CreditLimitColumn.ReadOnly = True
        Me.CreditLimitColumn.Width = 125
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = True
        '
        'ImportWorker
        '
        Me.ImportWorker.WorkerSupportsCancellation = True
        '
        'ImportCustomersForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1165, 661)
        Me.Controls.Add(Me.ProgressPanel)
        Me.Controls.Add(Me.ErrorsLabel)
        Me.Controls.Add(Me.PreviewGroupBox)
        Me.Controls.Add(Me.DownloadSampleLink)
        Me.Controls.Add(Me.HeaderLabel)
        Me.Controls.Add(Me.ImportOptionsGroupBox)
        Me.Controls.Add(Me.CountsGroupBox)
        Me.Controls.Add(Me.DataGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmimportclient"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Customers"
        Me.ProgressPanel.ResumeLayout(False)
        Me.ProgressPanel.PerformLayout()
        CType(Me.ProgressImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PreviewGroupBox.ResumeLayout(False)
        Me.PreviewGroupBox.PerformLayout()
        Me.ImportOptionsGroupBox.ResumeLayout(False)
        Me.ImportOptionsGroupBox.PerformLayout()
        Me.CountsGroupBox.ResumeLayout(False)
        Me.CountsGroupBox.PerformLayout()
        Me.DataGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PreviewGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ImportStatusLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressPanel As System.Windows.Forms.Panel
    Friend WithEvents UpdatedCountLabel As System.Windows.Forms.Label
    Friend WithEvents UpdatedCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents AddedCountLabel As System.Windows.Forms.Label
    Friend WithEvents AddedCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SkippedCountLabel As System.Windows.Forms.Label
    Friend WithEvents SkippedCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCountLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressImage As System.Windows.Forms.PictureBox
    Friend WithEvents MarqueeProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents ErrorsLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ShowPreviewButton As System.Windows.Forms.Button
    Friend WithEvents BrowseLabel As System.Windows.Forms.Label
    Friend WithEvents FilePathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DownloadSampleLink As System.Windows.Forms.LinkLabel
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents ImportOptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UpdateExistingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents IgnoreExistingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents CountsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RecordsFoundLabel As System.Windows.Forms.Label
    Friend WithEvents InvalidRecordsLabel As System.Windows.Forms.Label
    Friend WithEvents ValidRecordsLabel As System.Windows.Forms.Label
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents PreviewGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FullNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CountryColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmailColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PhoneColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PanColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstinColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DobColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AnniversaryColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpeningBalanceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditAllowedColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditLimitColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents LoadTimer As System.Windows.Forms.Timer
    Friend WithEvents ImportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
End Class
