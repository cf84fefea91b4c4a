<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportProductForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportProductForm))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SampleDownloadLink = New System.Windows.Forms.LinkLabel()
        Me.PreviewGroup = New System.Windows.Forms.GroupBox()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.BrowseLabel = New System.Windows.Forms.Label()
        Me.FilePathBox = New System.Windows.Forms.TextBox()
        Me.ImportGroup = New System.Windows.Forms.GroupBox()
        Me.UpdateExistingRadio = New System.Windows.Forms.RadioButton()
        Me.IgnoreExistingRadio = New System.Windows.Forms.RadioButton()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.StatusGroup = New System.Windows.Forms.GroupBox()
        Me.RecordsFoundLabel = New System.Windows.Forms.Label()
        Me.InvalidLabel = New System.Windows.Forms.Label()
        Me.ValidLabel = New System.Windows.Forms.Label()
        Me.DataGroup = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.PreviewGrid = New System.Windows.Forms.DataGridView()
        Me.LoadGridWorker = New System.ComponentModel.BackgroundWorker()
        Me.ErrorsLabel = New System.Windows.Forms.Label()
        Me.PreviewTimer = New System.Windows.Forms.Timer(Me.components)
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
        Me.ImportStatusLabel = New System.Windows.Forms.Label()
        Me.ImportProgress = New System.Windows.Forms.ProgressBar()
        Me.ImportWorker = New System.ComponentModel.BackgroundWorker()
        Me.ImportTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrandColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UomColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpeningStockColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpeningStockValueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurchasePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MinSalePriceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MrpColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HsnColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GstRateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReorderLevelColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintDescColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintSerialColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OneClickSaleColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TrackingColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotForSaleColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CessColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintExpiryColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePrice2Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalePrice3Column = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PreviewGroup.SuspendLayout
        Me.ImportGroup.SuspendLayout
        Me.StatusGroup.SuspendLayout
        Me.DataGroup.SuspendLayout
        CType(Me.LoadingImage,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.NoRecordsImage,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PreviewGrid,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ProgressPanel.SuspendLayout
        CType(Me.ProgressImage,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(12, 9)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(1141, 41)
        Me.TitleLabel.TabIndex = 0
        Me.TitleLabel.Text = resources.GetString("Label1.Text")
        '
        'SampleDownloadLink
        '
        Me.SampleDownloadLink.AutoSize = true
        Me.SampleDownloadLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SampleDownloadLink.Location = New System.Drawing.Point(919, 77)
        Me.SampleDownloadLink.Name = "SampleDownloadLink"
        Me.SampleDownloadLink.Size = New System.Drawing.Size(170, 17)
        Me.SampleDownloadLink.TabIndex = 1
        Me.SampleDownloadLink.TabStop = true
        Me.SampleDownloadLink.Text = "Download a sample xlsx file"
        '
        'PreviewGroup
        '
        Me.PreviewGroup.Controls.Add(Me.PreviewButton)
        Me.PreviewGroup.Controls.Add(Me.BrowseLabel)
        Me.PreviewGroup.Controls.Add(Me.FilePathBox)
        Me.PreviewGroup.Location = New System.Drawing.Point(12, 53)
        Me.PreviewGroup.Name = "PreviewGroup"
        Me.PreviewGroup.Size = New System.Drawing.Size(576, 62)
        Me.PreviewGroup.TabIndex = 195
        Me.PreviewGroup.TabStop = false
        Me.PreviewGroup.Text = "Select file for preview"
        '
        'PreviewButton
        '
        Me.PreviewButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.PreviewButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PreviewButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.PreviewButton.ForeColor = System.Drawing.Color.White
        Me.PreviewButton.Image = ImageResources.IconDatabaseAdministrator24
        Me.PreviewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PreviewButton.Location = New System.Drawing.Point(434, 16)
        Me.PreviewButton.Name = "PreviewButton"
        Me.PreviewButton.Size = New System.Drawing.Size(134, 35)
        Me.PreviewButton.TabIndex = 198
        Me.PreviewButton.Text = "Show Preview"
        Me.PreviewButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PreviewButton.UseVisualStyleBackColor = false
        '
        'BrowseLabel
        '
        Me.BrowseLabel.AutoSize = true
        Me.BrowseLabel.BackColor = System.Drawing.Color.White
        Me.BrowseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BrowseLabel.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.BrowseLabel.ForeColor = System.Drawing.Color.Gray
        Me.BrowseLabel.Location = New System.Drawing.Point(358, 25)
        Me.BrowseLabel.Name = "BrowseLabel"
        Me.BrowseLabel.Size = New System.Drawing.Size(53, 19)
        Me.BrowseLabel.TabIndex = 197
        Me.BrowseLabel.Text = "Browse"
        '
        'FilePathBox
        '
        Me.FilePathBox.BackColor = System.Drawing.SystemColors.Window
        Me.FilePathBox.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FilePathBox.Location = New System.Drawing.Point(6, 24)
        Me.FilePathBox.MaxLength = 200
        Me.FilePathBox.Name = "FilePathBox"
        Me.FilePathBox.Size = New System.Drawing.Size(407, 23)
        Me.FilePathBox.TabIndex = 196
        '
        'ImportGroup
        '
        Me.ImportGroup.Controls.Add(Me.UpdateExistingRadio)
        Me.ImportGroup.Controls.Add(Me.IgnoreExistingRadio)
        Me.ImportGroup.Controls.Add(Me.ImportButton)
        Me.ImportGroup.Location = New System.Drawing.Point(632, 587)
        Me.ImportGroup.Name = "ImportGroup"
        Me.ImportGroup.Size = New System.Drawing.Size(521, 62)
        Me.ImportGroup.TabIndex = 196
        Me.ImportGroup.TabStop = false
        Me.ImportGroup.Visible = false
        '
        'UpdateExistingRadio
        '
        Me.UpdateExistingRadio.AutoSize = true
        Me.UpdateExistingRadio.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateExistingRadio.Location = New System.Drawing.Point(174, 25)
        Me.UpdateExistingRadio.Name = "UpdateExistingRadio"
        Me.UpdateExistingRadio.Size = New System.Drawing.Size(157, 19)
        Me.UpdateExistingRadio.TabIndex = 200
        Me.UpdateExistingRadio.Text = "Update existing products"
        Me.UpdateExistingRadio.UseVisualStyleBackColor = true
        '
        'IgnoreExistingRadio
        '
        Me.IgnoreExistingRadio.AutoSize = true
        Me.IgnoreExistingRadio.Checked = true
        Me.IgnoreExistingRadio.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IgnoreExistingRadio.Location = New System.Drawing.Point(16, 25)
        Me.IgnoreExistingRadio.Name = "IgnoreExistingRadio"
        Me.IgnoreExistingRadio.Size = New System.Drawing.Size(153, 19)
        Me.IgnoreExistingRadio.TabIndex = 199
        Me.IgnoreExistingRadio.TabStop = true
        Me.IgnoreExistingRadio.Text = "Ignore existing products"
        Me.IgnoreExistingRadio.UseVisualStyleBackColor = true
        '
        'ImportButton
        '
        Me.ImportButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25,Byte),Integer), CType(CType(118,Byte),Integer), CType(CType(210,Byte),Integer))
        Me.ImportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImportButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ImportButton.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.ImportButton.ForeColor = System.Drawing.Color.White
        Me.ImportButton.Image = ImageResources.IconDatabaseAdministrator24
        Me.ImportButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImportButton.Location = New System.Drawing.Point(377, 16)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(134, 35)
        Me.ImportButton.TabIndex = 198
        Me.ImportButton.Text = "Import Data"
        Me.ImportButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ImportButton.UseVisualStyleBackColor = false
        '
        'StatusGroup
        '
        Me.StatusGroup.Controls.Add(Me.RecordsFoundLabel)
        Me.StatusGroup.Controls.Add(Me.InvalidLabel)
        Me.StatusGroup.Controls.Add(Me.ValidLabel)
        Me.StatusGroup.Location = New System.Drawing.Point(12, 587)
        Me.StatusGroup.Name = "StatusGroup"
        Me.StatusGroup.Size = New System.Drawing.Size(457, 62)
        Me.StatusGroup.TabIndex = 201
        Me.StatusGroup.TabStop = false
        '
        'RecordsFoundLabel
        '
        Me.RecordsFoundLabel.AutoSize = true
        Me.RecordsFoundLabel.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.RecordsFoundLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.RecordsFoundLabel.Location = New System.Drawing.Point(6, 25)
        Me.RecordsFoundLabel.Name = "RecordsFoundLabel"
        Me.RecordsFoundLabel.Size = New System.Drawing.Size(127, 19)
        Me.RecordsFoundLabel.TabIndex = 2
        Me.RecordsFoundLabel.Text = "Record(s) Found : 0"
        '
        'InvalidLabel
        '
        Me.InvalidLabel.AutoSize = true
        Me.InvalidLabel.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.InvalidLabel.ForeColor = System.Drawing.Color.Red
        Me.InvalidLabel.Location = New System.Drawing.Point(335, 25)
        Me.InvalidLabel.Name = "InvalidLabel"
        Me.InvalidLabel.Size = New System.Drawing.Size(68, 19)
        Me.InvalidLabel.TabIndex = 1
        Me.InvalidLabel.Text = "Invalid : 0"
        '
        'ValidLabel
        '
        Me.ValidLabel.AutoSize = true
        Me.ValidLabel.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.ValidLabel.ForeColor = System.Drawing.Color.Green
        Me.ValidLabel.Location = New System.Drawing.Point(213, 25)
        Me.ValidLabel.Name = "ValidLabel"
        Me.ValidLabel.Size = New System.Drawing.Size(57, 19)
        Me.ValidLabel.TabIndex = 0
        Me.ValidLabel.Text = "Valid : 0"
        '
        'DataGroup
        '
        Me.DataGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.DataGroup.Controls.Add(Me.LoadingImage)
        Me.DataGroup.Controls.Add(Me.NoRecordsImage)
        Me.DataGroup.Controls.Add(Me.PreviewGrid)
        Me.DataGroup.Font = New System.Drawing.Font("Segoe UI", 9!)
        Me.DataGroup.Location = New System.Drawing.Point(12, 127)
        Me.DataGroup.Name = "DataGroup"
        Me.DataGroup.Size = New System.Drawing.Size(1141, 454)
        Me.DataGroup.TabIndex = 202
        Me.DataGroup.TabStop = false
        Me.DataGroup.Text = "Data Preview"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = ImageResources.IconLoading
        Me.LoadingImage.Location = New System.Drawing.Point(545, 202)
        Me.LoadingImage.Name = "LoadingImage"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 150
        Me.LoadingImage.TabStop = false
        Me.LoadingImage.Visible = false
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(482, 172)
        Me.NoRecordsImage.Name = "NoRecordsImage"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 148
        Me.NoRecordsImage.TabStop = false
        '
        'PreviewGrid
        '
        Me.PreviewGrid.AllowUserToAddRows = false
        Me.PreviewGrid.AllowUserToDeleteRows = false
        Me.PreviewGrid.AllowUserToResizeColumns = false
        Me.PreviewGrid.AllowUserToResizeRows = false
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.PreviewGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.PreviewGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PreviewGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PreviewGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PreviewGrid.CausesValidation = false
        Me.PreviewGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.PreviewGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38,Byte),Integer), CType(CType(122,Byte),Integer), CType(CType(232,Byte),Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PreviewGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.PreviewGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PreviewGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TypeColumn, Me.GroupColumn, Me.BrandColumn, Me.ItemCodeColumn, Me.ProductNameColumn, Me.PrintNameColumn, Me.UomColumn, Me.OpeningStockColumn, Me.OpeningStockValueColumn, Me.PurchasePriceColumn, Me.SalePriceColumn, Me.MinSalePriceColumn, Me.MrpColumn, Me.HsnColumn, Me.GstRateColumn, Me.DiscountColumn, Me.ReorderLevelColumn, Me.DescriptionColumn, Me.PrintDescColumn, Me.PrintSerialColumn, Me.OneClickSaleColumn, Me.TrackingColumn, Me.NotForSaleColumn, Me.ProductTypeColumn, Me.CessColumn, Me.PrintExpiryColumn, Me.SalePrice2Column, Me.SalePrice3Column, Me.SerialNoColumn})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PreviewGrid.DefaultCellStyle = DataGridViewCellStyle13
        Me.PreviewGrid.EnableHeadersVisualStyles = false
        Me.PreviewGrid.Location = New System.Drawing.Point(6, 22)
        Me.PreviewGrid.MultiSelect = false
        Me.PreviewGrid.Name = "PreviewGrid"
        Me.PreviewGrid.ReadOnly = true
        Me.PreviewGrid.RowHeadersVisible = false
        Me.PreviewGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.PreviewGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PreviewGrid.ShowCellErrors = false
        Me.PreviewGrid.ShowCellToolTips = false
        Me.PreviewGrid.ShowEditingIcon = false
        Me.PreviewGrid.ShowRowErrors = false
        Me.PreviewGrid.Size = New System.Drawing.Size(1126, 426)
        Me.PreviewGrid.TabIndex = 1
        Me.PreviewGrid.TabStop = false
        '
        'LoadGridWorker
        '
        Me.LoadGridWorker.WorkerSupportsCancellation = true
        '
        'ErrorsLabel
        '
        Me.ErrorsLabel.AutoSize = true
        Me.ErrorsLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ErrorsLabel.Font = New System.Drawing.Font("Segoe UI", 10!, System.Drawing.FontStyle.Bold)
        Me.ErrorsLabel.ForeColor = System.Drawing.Color.Red
        Me.ErrorsLabel.Location = New System.Drawing.Point(759, 612)
        Me.ErrorsLabel.Name = "ErrorsLabel"
        Me.ErrorsLabel.Size = New System.Drawing.Size(393, 19)
        Me.ErrorsLabel.TabIndex = 203
        Me.ErrorsLabel.Text = "Error(s) Found !! Click here to see where you went wrong."
        Me.ErrorsLabel.Visible = false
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
        Me.ProgressPanel.Controls.Add(Me.ImportProgress)
        Me.ProgressPanel.Location = New System.Drawing.Point(0, 0)
        Me.ProgressPanel.Name = "ProgressPanel"
        Me.ProgressPanel.Size = New System.Drawing.Size(1165, 272)
        Me.ProgressPanel.TabIndex = 204
        Me.ProgressPanel.Visible = false
        '
        'UpdatedCountLabel
        '
        Me.UpdatedCountLabel.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdatedCountLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.UpdatedCountLabel.Location = New System.Drawing.Point(727, 392)
        Me.UpdatedCountLabel.Name = "UpdatedCountLabel"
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
        Me.UpdatedCaptionLabel.Name = "UpdatedCaptionLabel"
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
        Me.AddedCountLabel.Name = "AddedCountLabel"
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
        Me.AddedCaptionLabel.Name = "AddedCaptionLabel"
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
        Me.SkippedCountLabel.Name = "SkippedCountLabel"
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
        Me.SkippedCaptionLabel.Name = "SkippedCaptionLabel"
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
        Me.TotalCountLabel.Name = "TotalCountLabel"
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
        Me.TotalCaptionLabel.Name = "TotalCaptionLabel"
        Me.TotalCaptionLabel.Size = New System.Drawing.Size(104, 23)
        Me.TotalCaptionLabel.TabIndex = 5
        Me.TotalCaptionLabel.Text = "TOTAL"
        Me.TotalCaptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = true
        Me.WarningLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.Location = New System.Drawing.Point(248, 568)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.Size = New System.Drawing.Size(647, 17)
        Me.WarningLabel.TabIndex = 4
        Me.WarningLabel.Text = "Warning : Do not attempt to close application while this process is running as it" &
    " may leads to data corruption."
        '
        'ProgressImage
        '
        Me.ProgressImage.Image = ImageResources.IconImport100
        Me.ProgressImage.Location = New System.Drawing.Point(510, 78)
        Me.ProgressImage.Name = "ProgressImage"
        Me.ProgressImage.Size = New System.Drawing.Size(100, 100)
        Me.ProgressImage.TabIndex = 3
        Me.ProgressImage.TabStop = false
        '
        'ImportStatusLabel
        '
        Me.ImportStatusLabel.AutoSize = true
        Me.ImportStatusLabel.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportStatusLabel.ForeColor = System.Drawing.Color.DimGray
        Me.ImportStatusLabel.Location = New System.Drawing.Point(247, 264)
        Me.ImportStatusLabel.Name = "ImportStatusLabel"
        Me.ImportStatusLabel.Size = New System.Drawing.Size(133, 21)
        Me.ImportStatusLabel.TabIndex = 1
        Me.ImportStatusLabel.Text = "Analyzing data . . ."
        '
        'ImportProgress
        '
        Me.ImportProgress.Location = New System.Drawing.Point(250, 288)
        Me.ImportProgress.Name = "ImportProgress"
        Me.ImportProgress.Size = New System.Drawing.Size(642, 23)
        Me.ImportProgress.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ImportProgress.TabIndex = 0
        '
        'ImportWorker
        '
        Me.ImportWorker.WorkerSupportsCancellation = true
        '
        'TypeColumn
        '
        Me.TypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TypeColumn.DataPropertyName = "Type"
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.TypeColumn.HeaderText = "Type"
        Me.TypeColumn.Name = "TypeColumn"
        Me.TypeColumn.ReadOnly = true
        '
        'GroupColumn
        '
        Me.GroupColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.GroupColumn.DataPropertyName = "Group"
        Me.GroupColumn.HeaderText = "Group"
        Me.GroupColumn.Name = "GroupColumn"
        Me.GroupColumn.ReadOnly = true
        '
        'BrandColumn
        '
        Me.BrandColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BrandColumn.DataPropertyName = "Brand"
        Me.BrandColumn.HeaderText = "Brand"
        Me.BrandColumn.Name = "BrandColumn"
        Me.BrandColumn.ReadOnly = true
        '
        'ItemCodeColumn
        '
        Me.ItemCodeColumn.DataPropertyName = "ItemCode"
        Me.ItemCodeColumn.HeaderText = "Item Code"
        Me.ItemCodeColumn.Name = "ItemCodeColumn"
        Me.ItemCodeColumn.ReadOnly = true
        '
        'ProductNameColumn
        '
        Me.ProductNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductNameColumn.DataPropertyName = "ProductName"
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProductNameColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.ProductNameColumn.HeaderText = "Item Name"
        Me.ProductNameColumn.Name = "ProductNameColumn"
        Me.ProductNameColumn.ReadOnly = true
        Me.ProductNameColumn.Width = 225
        '
        'PrintNameColumn
        '
        Me.PrintNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrintNameColumn.DataPropertyName = "PrintName"
        Me.PrintNameColumn.HeaderText = "Print Name"
        Me.PrintNameColumn.Name = "PrintNameColumn"
        Me.PrintNameColumn.ReadOnly = true
        Me.PrintNameColumn.Width = 225
        '
        'UomColumn
        '
        Me.UomColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.UomColumn.DataPropertyName = "UoM"
        Me.UomColumn.HeaderText = "UoM"
        Me.UomColumn.Name = "UomColumn"
        Me.UomColumn.ReadOnly = true
        Me.UomColumn.Width = 75
        '
        'OpeningStockColumn
        '
        Me.OpeningStockColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OpeningStockColumn.DataPropertyName = "OpeningStock"
        Me.OpeningStockColumn.HeaderText = "Opening Stock"
        Me.OpeningStockColumn.Name = "OpeningStockColumn"
        Me.OpeningStockColumn.ReadOnly = true
        Me.OpeningStockColumn.Width = 125
        '
        'OpeningStockValueColumn
        '
        Me.OpeningStockValueColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OpeningStockValueColumn.DataPropertyName = "OpeningStockValue"
        Me.OpeningStockValueColumn.HeaderText = "Opening Stock Val."
        Me.OpeningStockValueColumn.Name = "OpeningStockValueColumn"
        Me.OpeningStockValueColumn.ReadOnly = true
        Me.OpeningStockValueColumn.Width = 135
        '
        'PurchasePriceColumn
        '
        Me.PurchasePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PurchasePriceColumn.DataPropertyName = "PurchasePrice"
        Me.PurchasePriceColumn.HeaderText = "Purchase Price"
        Me.PurchasePriceColumn.Name = "PurchasePriceColumn"
        Me.PurchasePriceColumn.ReadOnly = true
        Me.PurchasePriceColumn.Width = 110
        '
        'SalePriceColumn
        '
        Me.SalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePriceColumn.DataPropertyName = "SalePrice"
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalePriceColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.SalePriceColumn.HeaderText = "Sale Price"
        Me.SalePriceColumn.Name = "SalePriceColumn"
        Me.SalePriceColumn.ReadOnly = true
        '
        'MinSalePriceColumn
        '
        Me.MinSalePriceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MinSalePriceColumn.DataPropertyName = "MinSalePrice"
        Me.MinSalePriceColumn.HeaderText = "Min. Sale Price"
        Me.MinSalePriceColumn.Name = "MinSalePriceColumn"
        Me.MinSalePriceColumn.ReadOnly = true
        Me.MinSalePriceColumn.Width = 110
        '
        'MrpColumn
        '
        Me.MrpColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.MrpColumn.DataPropertyName = "MRP"
        Me.MrpColumn.HeaderText = "M.R.P."
        Me.MrpColumn.Name = "MrpColumn"
        Me.MrpColumn.ReadOnly = true
        '
        'HsnColumn
        '
        Me.HsnColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.HsnColumn.DataPropertyName = "HSN"
        Me.HsnColumn.HeaderText = "HSN"
        Me.HsnColumn.Name = "HsnColumn"
        Me.HsnColumn.ReadOnly = true
        '
        'GstRateColumn
        '
        Me.GstRateColumn.DataPropertyName = "GSTRate"
        Me.GstRateColumn.HeaderText = "GST Rate"
        Me.GstRateColumn.Name = "GstRateColumn"
        Me.GstRateColumn.ReadOnly = true
        '
        'DiscountColumn
        '
        Me.DiscountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DiscountColumn.DataPropertyName = "Discount"
        Me.DiscountColumn.HeaderText = "Sale Discount (%)"
        Me.DiscountColumn.Name = "DiscountColumn"
        Me.DiscountColumn.ReadOnly = true
        Me.DiscountColumn.Width = 125
        '
        'ReorderLevelColumn
        '
        Me.ReorderLevelColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ReorderLevelColumn.DataPropertyName = "ReorderLevel"
        Me.ReorderLevelColumn.HeaderText = "Reorder Level"
        Me.ReorderLevelColumn.Name = "ReorderLevelColumn"
        Me.ReorderLevelColumn.ReadOnly = true
        Me.ReorderLevelColumn.Width = 110
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.DataPropertyName = "Description"
        Me.DescriptionColumn.HeaderText = "Description"
        Me.DescriptionColumn.Name = "DescriptionColumn"
        Me.DescriptionColumn.ReadOnly = true
        '
        'PrintDescColumn
        '
        Me.PrintDescColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrintDescColumn.DataPropertyName = "PrintDescription"
        Me.PrintDescColumn.HeaderText = "Print Description"
        Me.PrintDescColumn.Name = "PrintDescColumn"
        Me.PrintDescColumn.ReadOnly = true
        Me.PrintDescColumn.Width = 125
        '
        'PrintSerialColumn
        '
        Me.PrintSerialColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrintSerialColumn.DataPropertyName = "PrintSerial"
        Me.PrintSerialColumn.HeaderText = "Print Serial"
        Me.PrintSerialColumn.Name = "PrintSerialColumn"
        Me.PrintSerialColumn.ReadOnly = true
        Me.PrintSerialColumn.Width = 125
        '
        'OneClickSaleColumn
        '
        Me.OneClickSaleColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.OneClickSaleColumn.DataPropertyName = "OneClickSale"
        Me.OneClickSaleColumn.HeaderText = "One Click Sale"
        Me.OneClickSaleColumn.Name = "OneClickSaleColumn"
        Me.OneClickSaleColumn.ReadOnly = true
        Me.OneClickSaleColumn.Width = 125
        '
        'TrackingColumn
        '
        Me.TrackingColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TrackingColumn.DataPropertyName = "Tracking"
        Me.TrackingColumn.HeaderText = "Enable Tracking"
        Me.TrackingColumn.Name = "TrackingColumn"
        Me.TrackingColumn.ReadOnly = true
        Me.TrackingColumn.Width = 125
        '
        'NotForSaleColumn
        '
        Me.NotForSaleColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.NotForSaleColumn.DataPropertyName = "NotForSale"
        Me.NotForSaleColumn.HeaderText = "Not For Sale"
        Me.NotForSaleColumn.Name = "NotForSaleColumn"
        Me.NotForSaleColumn.ReadOnly = true
        Me.NotForSaleColumn.Width = 125
        '
        'ProductTypeColumn
        '
        Me.ProductTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ProductTypeColumn.DataPropertyName = "ProductType"
        Me.ProductTypeColumn.HeaderText = "Product Type"
        Me.ProductTypeColumn.Name = "ProductTypeColumn"
        Me.ProductTypeColumn.ReadOnly = true
        Me.ProductTypeColumn.Width = 125
        '
        'CessColumn
        '
        Me.CessColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CessColumn.DataPropertyName = "CessRate"
        Me.CessColumn.HeaderText = "Cess Rate"
        Me.CessColumn.Name = "CessColumn"
        Me.CessColumn.ReadOnly = true
        Me.CessColumn.Width = 125
        '
        'PrintExpiryColumn
        '
        Me.PrintExpiryColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.PrintExpiryColumn.DataPropertyName = "PrintExpiry"
        Me.PrintExpiryColumn.HeaderText = "Print Expiry"
        Me.PrintExpiryColumn.Name = "PrintExpiryColumn"
        Me.PrintExpiryColumn.ReadOnly = true
        Me.PrintExpiryColumn.Width = 125
        '
        'SalePrice2Column
        '
        Me.SalePrice2Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePrice2Column.DataPropertyName = "SalePrice2"
        Me.SalePrice2Column.HeaderText = "Sale Price 2"
        Me.SalePrice2Column.Name = "SalePrice2Column"
        Me.SalePrice2Column.ReadOnly = true
        Me.SalePrice2Column.Width = 125
        '
        'SalePrice3Column
        '
        Me.SalePrice3Column.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SalePrice3Column.DataPropertyName = "SalePrice3"
        Me.SalePrice3Column.HeaderText = "Sale Price 3"
        Me.SalePrice3Column.Name = "SalePrice3Column"
        Me.SalePrice3Column.ReadOnly = true
        Me.SalePrice3Column.Width = 125
        '
        'SerialNoColumn
        '
        Me.SerialNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.SerialNoColumn.DataPropertyName = "SerialNo"
        Me.SerialNoColumn.HeaderText = "Serial No./Barcode"
        Me.SerialNoColumn.Name = "SerialNoColumn"
        Me.SerialNoColumn.ReadOnly = true
        Me.SerialNoColumn.Width = 150
        '
        'ImportProductForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1165, 661)
        Me.Controls.Add(Me.ProgressPanel)
        Me.Controls.Add(Me.ErrorsLabel)
        Me.Controls.Add(Me.DataGroup)
        Me.Controls.Add(Me.StatusGroup)
        Me.Controls.Add(Me.ImportGroup)
        Me.Controls.Add(Me.PreviewGroup)
        Me.Controls.Add(Me.SampleDownloadLink)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "ImportProductForm"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Products / Services"
        Me.PreviewGroup.ResumeLayout(false)
        Me.PreviewGroup.PerformLayout
        Me.ImportGroup.ResumeLayout(false)
        Me.ImportGroup.PerformLayout
        Me.StatusGroup.ResumeLayout(false)
        Me.StatusGroup.PerformLayout
        Me.DataGroup.ResumeLayout(false)
        CType(Me.LoadingImage,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NoRecordsImage,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PreviewGrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ProgressPanel.ResumeLayout(false)
        Me.ProgressPanel.PerformLayout
        CType(Me.ProgressImage,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents TitleLabel As Label
    Friend WithEvents SampleDownloadLink As LinkLabel
    Friend WithEvents PreviewGroup As GroupBox
    Friend WithEvents BrowseLabel As Label
    Friend WithEvents FilePathBox As TextBox
    Friend WithEvents PreviewButton As Button
    Friend WithEvents ImportGroup As GroupBox
    Friend WithEvents ImportButton As Button
    Friend WithEvents UpdateExistingRadio As RadioButton
    Friend WithEvents IgnoreExistingRadio As RadioButton
    Friend WithEvents StatusGroup As GroupBox
    Friend WithEvents InvalidLabel As Label
    Friend WithEvents DataGroup As GroupBox
    Friend WithEvents PreviewGrid As DataGridView
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents ValidLabel As Label
    Friend WithEvents LoadGridWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ErrorsLabel As Label
    Friend WithEvents PreviewTimer As Timer
    Friend WithEvents RecordsFoundLabel As Label
    Friend WithEvents ProgressPanel As System.Windows.Forms.Panel
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressImage As System.Windows.Forms.PictureBox
    Friend WithEvents ImportStatusLabel As System.Windows.Forms.Label
    Friend WithEvents ImportProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents ImportWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImportTimer As System.Windows.Forms.Timer
    Friend WithEvents UpdatedCountLabel As System.Windows.Forms.Label
    Friend WithEvents UpdatedCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents AddedCountLabel As System.Windows.Forms.Label
    Friend WithEvents AddedCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents SkippedCountLabel As System.Windows.Forms.Label
    Friend WithEvents SkippedCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCountLabel As System.Windows.Forms.Label
    Friend WithEvents TotalCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrandColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemCodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpeningStockColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpeningStockValueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinSalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MrpColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HsnColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReorderLevelColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintDescColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintSerialColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OneClickSaleColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TrackingColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotForSaleColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintExpiryColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePrice2Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePrice3Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
End Class
