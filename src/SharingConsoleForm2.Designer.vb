<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SharingConsoleForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SharingConsoleForm2))
        Me.FeaturesGroupBox = New System.Windows.Forms.GroupBox()
        Me.FeaturesGrid = New DevExpress.XtraGrid.GridControl()
        Me.FeaturesView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FeatureColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PointsNeededColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TimeLeftColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StatusColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DescriptionColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ActivateColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ActivateLinkEdit = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.HeadlineLabel = New System.Windows.Forms.Label()
        Me.QrPictureBox = New System.Windows.Forms.PictureBox()
        Me.TermsLabel = New System.Windows.Forms.Label()
        Me.OverviewLabel = New System.Windows.Forms.Label()
        Me.SharePanel = New System.Windows.Forms.Panel()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.CopyUrlLink = New System.Windows.Forms.LinkLabel()
        Me.ScanQrLabel = New System.Windows.Forms.Label()
        Me.RefreshPointsLink = New System.Windows.Forms.LinkLabel()
        Me.PointsValueLabel = New System.Windows.Forms.Label()
        Me.AvailablePointsLabel = New System.Windows.Forms.Label()
        Me.ShareUrlTextBox = New System.Windows.Forms.TextBox()
        Me.YoutubePromoPictureBox = New System.Windows.Forms.PictureBox()
        Me.LearnMoreLink = New System.Windows.Forms.LinkLabel()
        Me.SkipLink = New System.Windows.Forms.LinkLabel()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.FeaturesGroupBox.SuspendLayout()
        CType(Me.FeaturesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FeaturesView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivateLinkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QrPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SharePanel.SuspendLayout()
        CType(Me.YoutubePromoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FeaturesGroupBox
        '
        Me.FeaturesGroupBox.Controls.Add(Me.FeaturesGrid)
        Me.FeaturesGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeaturesGroupBox.Location = New System.Drawing.Point(12, 236)
        Me.FeaturesGroupBox.Name = "FeaturesGroupBox"
        Me.FeaturesGroupBox.Size = New System.Drawing.Size(917, 341)
        Me.FeaturesGroupBox.TabIndex = 15
        Me.FeaturesGroupBox.TabStop = False
        Me.FeaturesGroupBox.Text = "Premium Features"
        '
        'FeaturesGrid
        '
        Me.FeaturesGrid.Location = New System.Drawing.Point(6, 17)
        Me.FeaturesGrid.MainView = Me.FeaturesView
        Me.FeaturesGrid.Name = "FeaturesGrid"
        Me.FeaturesGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ActivateLinkEdit})
        Me.FeaturesGrid.Size = New System.Drawing.Size(905, 318)
        Me.FeaturesGrid.TabIndex = 0
        Me.FeaturesGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.FeaturesView})
        '
        'FeaturesView
        '
        Me.FeaturesView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.FeaturesView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.FeatureColumn, Me.PointsNeededColumn, Me.TimeLeftColumn, Me.StatusColumn, Me.DescriptionColumn, Me.ActivateColumn})
        Me.FeaturesView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.FeaturesView.GridControl = Me.FeaturesGrid
        Me.FeaturesView.Name = "FeaturesView"
        Me.FeaturesView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.FeaturesView.OptionsBehavior.Editable = False
        Me.FeaturesView.OptionsClipboard.AllowCopy = DevExpress.Utils.DefaultBoolean.[False]
        Me.FeaturesView.OptionsCustomization.AllowColumnMoving = False
        Me.FeaturesView.OptionsCustomization.AllowColumnResizing = False
        Me.FeaturesView.OptionsCustomization.AllowFilter = False
        Me.FeaturesView.OptionsCustomization.AllowGroup = False
        Me.FeaturesView.OptionsCustomization.AllowQuickHideColumns = False
        Me.FeaturesView.OptionsCustomization.AllowSort = False
        Me.FeaturesView.OptionsHint.ShowColumnHeaderHints = False
        Me.FeaturesView.OptionsMenu.EnableGroupPanelMenu = False
        Me.FeaturesView.OptionsMenu.ShowAutoFilterRowItem = False
        Me.FeaturesView.OptionsSelection.EnableAppearanceHideSelection = False
        Me.FeaturesView.OptionsView.ShowColumnHeaders = False
        Me.FeaturesView.OptionsView.ShowGroupPanel = False
        Me.FeaturesView.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.FeaturesView.OptionsView.ShowIndicator = False
        Me.FeaturesView.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.FeaturesView.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.FeaturesView.PreviewIndent = 0
        Me.FeaturesView.RowHeight = 40
        '
        'FeatureColumn
        '
        Me.FeatureColumn.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FeatureColumn.AppearanceCell.ForeColor = System.Drawing.SystemColors.Highlight
        Me.FeatureColumn.AppearanceCell.Options.UseFont = True
        Me.FeatureColumn.AppearanceCell.Options.UseForeColor = True
        Me.FeatureColumn.Caption = "Feature"
        Me.FeatureColumn.FieldName = "FeatureText"
        Me.FeatureColumn.Name = "FeatureColumn"
        Me.FeatureColumn.OptionsColumn.AllowEdit = False
        Me.FeatureColumn.OptionsColumn.AllowFocus = False
        Me.FeatureColumn.OptionsColumn.AllowMove = False
        Me.FeatureColumn.OptionsColumn.AllowSize = False
        Me.FeatureColumn.OptionsColumn.FixedWidth = True
        Me.FeatureColumn.OptionsColumn.ReadOnly = True
        Me.FeatureColumn.OptionsColumn.ShowInCustomizationForm = False
        Me.FeatureColumn.OptionsColumn.ShowInExpressionEditor = False
        Me.FeatureColumn.OptionsColumn.TabStop = False
        Me.FeatureColumn.Visible = True
        Me.FeatureColumn.VisibleIndex = 0
        Me.FeatureColumn.Width = 300
        '
        'PointsNeededColumn
        '
        Me.PointsNeededColumn.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.PointsNeededColumn.AppearanceCell.ForeColor = System.Drawing.Color.Teal
        Me.PointsNeededColumn.AppearanceCell.Options.UseFont = True
        Me.PointsNeededColumn.AppearanceCell.Options.UseForeColor = True
        Me.PointsNeededColumn.Caption = "Points Needed"
        Me.PointsNeededColumn.FieldName = "NewPointsNeeded"
        Me.PointsNeededColumn.Name = "PointsNeededColumn"
        Me.PointsNeededColumn.OptionsColumn.AllowEdit = False
        Me.PointsNeededColumn.OptionsColumn.AllowFocus = False
        Me.PointsNeededColumn.OptionsColumn.AllowMove = False
        Me.PointsNeededColumn.OptionsColumn.AllowShowHide = False
        Me.PointsNeededColumn.OptionsColumn.AllowSize = False
        Me.PointsNeededColumn.OptionsColumn.ReadOnly = True
        Me.PointsNeededColumn.OptionsColumn.ShowInCustomizationForm = False
        Me.PointsNeededColumn.OptionsColumn.ShowInExpressionEditor = False
        Me.PointsNeededColumn.OptionsColumn.TabStop = False
        Me.PointsNeededColumn.Visible = True
        Me.PointsNeededColumn.VisibleIndex = 1
        Me.PointsNeededColumn.Width = 150
        '
        'TimeLeftColumn
        '
        Me.TimeLeftColumn.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.TimeLeftColumn.AppearanceCell.ForeColor = System.Drawing.Color.Red
        Me.TimeLeftColumn.AppearanceCell.Options.UseFont = True
        Me.TimeLeftColumn.AppearanceCell.Options.UseForeColor = True
        Me.TimeLeftColumn.Caption = "Time Left"
        Me.TimeLeftColumn.FieldName = "TimeLeft"
        Me.TimeLeftColumn.Name = "TimeLeftColumn"
        Me.TimeLeftColumn.OptionsColumn.AllowEdit = False
        Me.TimeLeftColumn.OptionsColumn.AllowFocus = False
        Me.TimeLeftColumn.OptionsColumn.AllowMove = False
        Me.TimeLeftColumn.OptionsColumn.AllowSize = False
        Me.TimeLeftColumn.OptionsColumn.ReadOnly = True
        Me.TimeLeftColumn.OptionsColumn.ShowInCustomizationForm = False
        Me.TimeLeftColumn.OptionsColumn.ShowInExpressionEditor = False
        Me.TimeLeftColumn.OptionsColumn.TabStop = False
        Me.TimeLeftColumn.Visible = True
        Me.TimeLeftColumn.VisibleIndex = 2
        Me.TimeLeftColumn.Width = 150
        '
        'StatusColumn
        '
        Me.StatusColumn.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.StatusColumn.AppearanceCell.Options.UseFont = True
        Me.StatusColumn.Caption = "Status"
        Me.StatusColumn.FieldName = "Status"
        Me.StatusColumn.Name = "StatusColumn"
        Me.StatusColumn.OptionsColumn.AllowEdit = False
        Me.StatusColumn.OptionsColumn.AllowFocus = False
        Me.StatusColumn.OptionsColumn.AllowMove = False
        Me.StatusColumn.OptionsColumn.AllowSize = False
        Me.StatusColumn.OptionsColumn.ShowInCustomizationForm = False
        Me.StatusColumn.OptionsColumn.ShowInExpressionEditor = False
        Me.StatusColumn.OptionsColumn.TabStop = False
        Me.StatusColumn.Visible = True
        Me.StatusColumn.VisibleIndex = 3
        Me.StatusColumn.Width = 164
        '
        'DescriptionColumn
        '
        Me.DescriptionColumn.Caption = "Description"
        Me.DescriptionColumn.FieldName = "Description"
        Me.DescriptionColumn.Name = "DescriptionColumn"
        '
        'ActivateColumn
        '
        Me.ActivateColumn.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ActivateColumn.AppearanceCell.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ActivateColumn.AppearanceCell.Options.UseFont = True
        Me.ActivateColumn.AppearanceCell.Options.UseForeColor = True
        Me.ActivateColumn.Caption = "Activate"
        Me.ActivateColumn.ColumnEdit = Me.ActivateLinkEdit
        Me.ActivateColumn.FieldName = "CurrentStatus"
        Me.ActivateColumn.MaxWidth = 305
        Me.ActivateColumn.Name = "ActivateColumn"
        Me.ActivateColumn.OptionsColumn.AllowEdit = False
        Me.ActivateColumn.OptionsColumn.AllowMove = False
        Me.ActivateColumn.OptionsColumn.AllowSize = False
        Me.ActivateColumn.OptionsColumn.ShowInCustomizationForm = False
        Me.ActivateColumn.OptionsColumn.ShowInExpressionEditor = False
        Me.ActivateColumn.OptionsColumn.TabStop = False
        Me.ActivateColumn.Visible = True
        Me.ActivateColumn.VisibleIndex = 4
        Me.ActivateColumn.Width = 141
        '
        'ActivateLinkEdit
        '
        Me.ActivateLinkEdit.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ActivateLinkEdit.Appearance.Options.UseFont = True
        Me.ActivateLinkEdit.AutoHeight = False
        Me.ActivateLinkEdit.Caption = "Activate"
        Me.ActivateLinkEdit.LinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ActivateLinkEdit.Name = "ActivateLinkEdit"
        '
        'HeadlineLabel
        '
        Me.HeadlineLabel.AutoSize = True
        Me.HeadlineLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HeadlineLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeadlineLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.HeadlineLabel.Location = New System.Drawing.Point(7, 9)
        Me.HeadlineLabel.Name = "HeadlineLabel"
        Me.HeadlineLabel.Size = New System.Drawing.Size(560, 25)
        Me.HeadlineLabel.TabIndex = 16
        Me.HeadlineLabel.Text = "Why Pay? Share and Earn Points to Unlock Premium Features!"
        '
        'QrPictureBox
        '
        Me.QrPictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.QrPictureBox.Location = New System.Drawing.Point(784, 25)
        Me.QrPictureBox.Name = "QrPictureBox"
        Me.QrPictureBox.Size = New System.Drawing.Size(110, 110)
        Me.QrPictureBox.TabIndex = 17
        Me.QrPictureBox.TabStop = False
        '
        'TermsLabel
        '
        Me.TermsLabel.AutoSize = True
        Me.TermsLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TermsLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TermsLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TermsLabel.ForeColor = System.Drawing.Color.Gray
        Me.TermsLabel.Location = New System.Drawing.Point(84, 48)
        Me.TermsLabel.Name = "TermsLabel"
        Me.TermsLabel.Size = New System.Drawing.Size(111, 20)
        Me.TermsLabel.TabIndex = 305
        Me.TermsLabel.Text = "Terms of Usage"
        '
        'OverviewLabel
        '
        Me.OverviewLabel.AutoSize = True
        Me.OverviewLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OverviewLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OverviewLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OverviewLabel.ForeColor = System.Drawing.Color.Teal
        Me.OverviewLabel.Location = New System.Drawing.Point(8, 48)
        Me.OverviewLabel.Name = "OverviewLabel"
        Me.OverviewLabel.Size = New System.Drawing.Size(70, 20)
        Me.OverviewLabel.TabIndex = 304
        Me.OverviewLabel.Text = "Overview"
        '
        'SharePanel
        '
        Me.SharePanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SharePanel.Controls.Add(Me.DescriptionLabel)
        Me.SharePanel.Controls.Add(Me.CopyUrlLink)
        Me.SharePanel.Controls.Add(Me.ScanQrLabel)
        Me.SharePanel.Controls.Add(Me.RefreshPointsLink)
        Me.SharePanel.Controls.Add(Me.PointsValueLabel)
        Me.SharePanel.Controls.Add(Me.AvailablePointsLabel)
        Me.SharePanel.Controls.Add(Me.QrPictureBox)
        Me.SharePanel.Location = New System.Drawing.Point(12, 71)
        Me.SharePanel.Name = "SharePanel"
        Me.SharePanel.Size = New System.Drawing.Size(917, 159)
        Me.SharePanel.TabIndex = 306
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DescriptionLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.DescriptionLabel.Location = New System.Drawing.Point(25, 46)
        Me.DescriptionLabel.Name = "DescriptionLabel"
        Me.DescriptionLabel.Size = New System.Drawing.Size(725, 104)
        Me.DescriptionLabel.TabIndex = 309
        Me.DescriptionLabel.Text = resources.GetString("Label4.Text")
        '
        'CopyUrlLink
        '
        Me.CopyUrlLink.AutoSize = True
        Me.CopyUrlLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CopyUrlLink.Location = New System.Drawing.Point(795, 139)
        Me.CopyUrlLink.Name = "CopyUrlLink"
        Me.CopyUrlLink.Size = New System.Drawing.Size(91, 15)
        Me.CopyUrlLink.TabIndex = 308
        Me.CopyUrlLink.TabStop = True
        Me.CopyUrlLink.Text = "Copy Share URL"
        '
        'ScanQrLabel
        '
        Me.ScanQrLabel.AutoSize = True
        Me.ScanQrLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanQrLabel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ScanQrLabel.Location = New System.Drawing.Point(777, 4)
        Me.ScanQrLabel.Name = "ScanQrLabel"
        Me.ScanQrLabel.Size = New System.Drawing.Size(122, 19)
        Me.ScanQrLabel.TabIndex = 307
        Me.ScanQrLabel.Text = "Scan QR to share"
        '
        'RefreshPointsLink
        '
        Me.RefreshPointsLink.AutoSize = True
        Me.RefreshPointsLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RefreshPointsLink.Location = New System.Drawing.Point(248, 16)
        Me.RefreshPointsLink.Name = "RefreshPointsLink"
        Me.RefreshPointsLink.Size = New System.Drawing.Size(91, 17)
        Me.RefreshPointsLink.TabIndex = 22
        Me.RefreshPointsLink.TabStop = True
        Me.RefreshPointsLink.Text = "Refresh Points"
        '
        'PointsValueLabel
        '
        Me.PointsValueLabel.AutoSize = True
        Me.PointsValueLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PointsValueLabel.Location = New System.Drawing.Point(160, 16)
        Me.PointsValueLabel.Name = "PointsValueLabel"
        Me.PointsValueLabel.Size = New System.Drawing.Size(45, 19)
        Me.PointsValueLabel.TabIndex = 21
        Me.PointsValueLabel.Text = "1,256"
        '
        'AvailablePointsLabel
        '
        Me.AvailablePointsLabel.AutoSize = True
        Me.AvailablePointsLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AvailablePointsLabel.Location = New System.Drawing.Point(25, 16)
        Me.AvailablePointsLabel.Name = "AvailablePointsLabel"
        Me.AvailablePointsLabel.Size = New System.Drawing.Size(104, 19)
        Me.AvailablePointsLabel.TabIndex = 20
        Me.AvailablePointsLabel.Text = "Available Points"
        '
        'ShareUrlTextBox
        '
        Me.ShareUrlTextBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ShareUrlTextBox.Location = New System.Drawing.Point(499, 40)
        Me.ShareUrlTextBox.MaxLength = 50
        Me.ShareUrlTextBox.Name = "ShareUrlTextBox"
        Me.ShareUrlTextBox.ReadOnly = True
        Me.ShareUrlTextBox.Size = New System.Drawing.Size(391, 25)
        Me.ShareUrlTextBox.TabIndex = 18
        Me.ShareUrlTextBox.Text = "https://billing.example/?campaign=social_share&id=12345"
        Me.ShareUrlTextBox.Visible = False
        '
        'YoutubePromoPictureBox
        '
        Me.YoutubePromoPictureBox.Image = ImageResources.IconStorePromoteYt
        Me.YoutubePromoPictureBox.Location = New System.Drawing.Point(12, 574)
        Me.YoutubePromoPictureBox.Name = "YoutubePromoPictureBox"
        Me.YoutubePromoPictureBox.Size = New System.Drawing.Size(45, 40)
        Me.YoutubePromoPictureBox.TabIndex = 303
        Me.YoutubePromoPictureBox.TabStop = False
        '
        'LearnMoreLink
        '
        Me.LearnMoreLink.AutoSize = True
        Me.LearnMoreLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LearnMoreLink.Location = New System.Drawing.Point(63, 585)
        Me.LearnMoreLink.Name = "LearnMoreLink"
        Me.LearnMoreLink.Size = New System.Drawing.Size(427, 17)
        Me.LearnMoreLink.TabIndex = 304
        Me.LearnMoreLink.TabStop = True
        Me.LearnMoreLink.Text = "Learn more about earning and using point to activate premium features"
        '
        'SkipLink
        '
        Me.SkipLink.AutoSize = True
        Me.SkipLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SkipLink.Location = New System.Drawing.Point(853, 585)
        Me.SkipLink.Name = "SkipLink"
        Me.SkipLink.Size = New System.Drawing.Size(81, 17)
        Me.SkipLink.TabIndex = 23
        Me.SkipLink.TabStop = True
        Me.SkipLink.Text = "Skip for now"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HeaderPanel.Location = New System.Drawing.Point(-15, -2)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(969, 235)
        Me.HeaderPanel.TabIndex = 307
        '
        'SharingConsoleForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(941, 611)
        Me.Controls.Add(Me.TermsLabel)
        Me.Controls.Add(Me.OverviewLabel)
        Me.Controls.Add(Me.SharePanel)
        Me.Controls.Add(Me.HeadlineLabel)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.SkipLink)
        Me.Controls.Add(Me.YoutubePromoPictureBox)
        Me.Controls.Add(Me.LearnMoreLink)
        Me.Controls.Add(Me.ShareUrlTextBox)
        Me.Controls.Add(Me.FeaturesGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SharingConsoleForm2"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sharing Console"
        Me.FeaturesGroupBox.ResumeLayout(False)
        CType(Me.FeaturesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FeaturesView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivateLinkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QrPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SharePanel.ResumeLayout(False)
        Me.SharePanel.PerformLayout()
        CType(Me.YoutubePromoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FeaturesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents HeadlineLabel As System.Windows.Forms.Label
    Friend WithEvents QrPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents TermsLabel As System.Windows.Forms.Label
    Friend WithEvents OverviewLabel As System.Windows.Forms.Label
    Friend WithEvents SharePanel As System.Windows.Forms.Panel
    Friend WithEvents ShareUrlTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AvailablePointsLabel As System.Windows.Forms.Label
    Friend WithEvents PointsValueLabel As System.Windows.Forms.Label
    Friend WithEvents RefreshPointsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LearnMoreLink As System.Windows.Forms.LinkLabel
    Friend WithEvents YoutubePromoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SkipLink As System.Windows.Forms.LinkLabel
    Friend WithEvents FeaturesGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents FeaturesView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FeatureColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StatusColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PointsNeededColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TimeLeftColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ActivateColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents CopyUrlLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ScanQrLabel As System.Windows.Forms.Label
    Friend WithEvents ActivateLinkEdit As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
End Class
