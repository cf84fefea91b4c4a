<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintPreviewForm2))
        Me.PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrinterCombo = New System.Windows.Forms.ComboBox()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.PrintersLabel = New System.Windows.Forms.Label()
        Me.CopiesLabel = New System.Windows.Forms.Label()
        Me.CopiesBox = New System.Windows.Forms.NumericUpDown()
        Me.PlusLabel = New System.Windows.Forms.Label()
        Me.MinusLabel = New System.Windows.Forms.Label()
        Me.ZoomTrack = New System.Windows.Forms.TrackBar()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.TemplateCombo = New System.Windows.Forms.ComboBox()
        Me.TemplatesLabel = New System.Windows.Forms.Label()
        Me.EditInfoLink = New System.Windows.Forms.LinkLabel()
        Me.PrintTypeCombo = New System.Windows.Forms.ComboBox()
        Me.PrintTypeLabel = New System.Windows.Forms.Label()
        Me.AcknowledgementCheck = New System.Windows.Forms.CheckBox()
        Me.WhatsAppIcon = New System.Windows.Forms.PictureBox()
        Me.SmsIcon = New System.Windows.Forms.PictureBox()
        Me.EmailIcon = New System.Windows.Forms.PictureBox()
        Me.ExportIcon = New System.Windows.Forms.PictureBox()
        Me.PrintIcon = New System.Windows.Forms.PictureBox()
        Me.DefaultPanel = New System.Windows.Forms.Panel()
        Me.SetDefaultLink = New System.Windows.Forms.LinkLabel()
        CType(Me.CopiesBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ZoomTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WhatsAppIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmsIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DefaultPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PdfViewer
        '
        Me.PdfViewer.AcceptsTab = False
        Me.PdfViewer.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PdfViewer.Appearance.Options.UseFont = True
        Me.PdfViewer.CausesValidation = False
        Me.PdfViewer.Location = New System.Drawing.Point(270, 0)
        Me.PdfViewer.Name = "PdfViewer1"
        Me.PdfViewer.NavigationPanePageVisibility = DevExpress.XtraPdfViewer.PdfNavigationPanePageVisibility.None
        Me.PdfViewer.ReadOnly = True
        Me.PdfViewer.Size = New System.Drawing.Size(822, 612)
        Me.PdfViewer.TabIndex = 35
        Me.PdfViewer.TabStop = False
        '
        'PrinterCombo
        '
        Me.PrinterCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrinterCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrinterCombo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrinterCombo.FormattingEnabled = True
        Me.PrinterCombo.Location = New System.Drawing.Point(46, 148)
        Me.PrinterCombo.Name = "cmbprinter"
        Me.PrinterCombo.Size = New System.Drawing.Size(206, 25)
        Me.PrinterCombo.TabIndex = 43
        '
        'RightPanel
        '
        Me.RightPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.RightPanel.Location = New System.Drawing.Point(1092, 0)
        Me.RightPanel.Name = "Panel2"
        Me.RightPanel.Size = New System.Drawing.Size(30, 612)
        Me.RightPanel.TabIndex = 42
        '
        'PrintersLabel
        '
        Me.PrintersLabel.AutoSize = True
        Me.PrintersLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PrintersLabel.ForeColor = System.Drawing.Color.Gray
        Me.PrintersLabel.Location = New System.Drawing.Point(43, 130)
        Me.PrintersLabel.Name = "Label4"
        Me.PrintersLabel.Size = New System.Drawing.Size(98, 15)
        Me.PrintersLabel.TabIndex = 41
        Me.PrintersLabel.Text = "Available Printers"
        '
        'CopiesLabel
        '
        Me.CopiesLabel.AutoSize = True
        Me.CopiesLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CopiesLabel.ForeColor = System.Drawing.Color.Gray
        Me.CopiesLabel.Location = New System.Drawing.Point(144, 26)
        Me.CopiesLabel.Name = "Label3"
        Me.CopiesLabel.Size = New System.Drawing.Size(43, 15)
        Me.CopiesLabel.TabIndex = 40
        Me.CopiesLabel.Text = "Copies"
        '
        'CopiesBox
        '
        Me.CopiesBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CopiesBox.Location = New System.Drawing.Point(147, 46)
        Me.CopiesBox.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.CopiesBox.Name = "NumericPrintCopies"
        Me.CopiesBox.Size = New System.Drawing.Size(90, 25)
        Me.CopiesBox.TabIndex = 39
        '
        'PlusLabel
        '
        Me.PlusLabel.AutoSize = True
        Me.PlusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlusLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.PlusLabel.Location = New System.Drawing.Point(234, 565)
        Me.PlusLabel.Name = "Label2"
        Me.PlusLabel.Size = New System.Drawing.Size(17, 17)
        Me.PlusLabel.TabIndex = 38
        Me.PlusLabel.Text = "+"
        '
        'MinusLabel
        '
        Me.MinusLabel.AutoSize = True
        Me.MinusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinusLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.MinusLabel.Location = New System.Drawing.Point(52, 565)
        Me.MinusLabel.Name = "Label1"
        Me.MinusLabel.Size = New System.Drawing.Size(13, 17)
        Me.MinusLabel.TabIndex = 37
        Me.MinusLabel.Text = "-"
        '
        'ZoomTrack
        '
        Me.ZoomTrack.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ZoomTrack.LargeChange = 50
        Me.ZoomTrack.Location = New System.Drawing.Point(47, 580)
        Me.ZoomTrack.Name = "TrackBarZoom"
        Me.ZoomTrack.Size = New System.Drawing.Size(205, 45)
        Me.ZoomTrack.TabIndex = 36
        Me.ZoomTrack.TabStop = False
        Me.ZoomTrack.Value = 5
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.LeftPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftPanel.Name = "Panel1"
        Me.LeftPanel.Size = New System.Drawing.Size(30, 612)
        Me.LeftPanel.TabIndex = 34
        '
        'TemplateCombo
        '
        Me.TemplateCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TemplateCombo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TemplateCombo.FormattingEnabled = True
        Me.TemplateCombo.Items.AddRange(New Object() {"A4 Pro Style 1", "A4 Pro Style 2", "A4 Trend Style 1", "A4 Trend Style 2", "A4 Trend Style 3", "A4 Trend Style 4", "A4 Trend Style 5", "A4 Trend Style 6", "A4 Classic Style 1", "A4 Classic Style 2", "A4 Classic Style 3", "A4 Classic Style 4", "A5 Classic Style 1", "A5 Classic Style 2", "A5 Classic Style 3", "A5 Classic Style 4", "A5 Classic Style 5"})
        Me.TemplateCombo.Location = New System.Drawing.Point(46, 203)
        Me.TemplateCombo.Name = "cmbtemplates"
        Me.TemplateCombo.Size = New System.Drawing.Size(206, 25)
        Me.TemplateCombo.TabIndex = 48
        '
        'TemplatesLabel
        '
        Me.TemplatesLabel.AutoSize = True
        Me.TemplatesLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TemplatesLabel.ForeColor = System.Drawing.Color.Gray
        Me.TemplatesLabel.Location = New System.Drawing.Point(43, 185)
        Me.TemplatesLabel.Name = "Label5"
        Me.TemplatesLabel.Size = New System.Drawing.Size(60, 15)
        Me.TemplatesLabel.TabIndex = 47
        Me.TemplatesLabel.Text = "Templates"
        '
        'EditInfoLink
        '
        Me.EditInfoLink.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.EditInfoLink.ForeColor = System.Drawing.Color.White
        Me.EditInfoLink.LinkColor = System.Drawing.Color.Blue
        Me.EditInfoLink.Location = New System.Drawing.Point(45, 522)
        Me.EditInfoLink.Name = "LinkEditPrintInfo"
        Me.EditInfoLink.Size = New System.Drawing.Size(209, 34)
        Me.EditInfoLink.TabIndex = 0
        Me.EditInfoLink.TabStop = True
        Me.EditInfoLink.Text = "Edit company name, address, contact, GSTIN, terms, bank details and logo"
        '
        'PrintTypeCombo
        '
        Me.PrintTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrintTypeCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintTypeCombo.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintTypeCombo.FormattingEnabled = True
        Me.PrintTypeCombo.Items.AddRange(New Object() {"Original", "Duplicate", "Triplicate", "Transporter", "Extra Copy"})
        Me.PrintTypeCombo.Location = New System.Drawing.Point(46, 260)
        Me.PrintTypeCombo.Name = "cmbprinttype"
        Me.PrintTypeCombo.Size = New System.Drawing.Size(206, 25)
        Me.PrintTypeCombo.TabIndex = 50
        '
        'PrintTypeLabel
        '
        Me.PrintTypeLabel.AutoSize = True
        Me.PrintTypeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PrintTypeLabel.ForeColor = System.Drawing.Color.Gray
        Me.PrintTypeLabel.Location = New System.Drawing.Point(43, 242)
        Me.PrintTypeLabel.Name = "lblprinttype"
        Me.PrintTypeLabel.Size = New System.Drawing.Size(59, 15)
        Me.PrintTypeLabel.TabIndex = 49
        Me.PrintTypeLabel.Text = "Print Type"
        '
        'AcknowledgementCheck
        '
        Me.AcknowledgementCheck.AutoSize = True
        Me.AcknowledgementCheck.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcknowledgementCheck.ForeColor = System.Drawing.Color.Gray
        Me.AcknowledgementCheck.Location = New System.Drawing.Point(46, 301)
        Me.AcknowledgementCheck.Name = "chkacknowledgement"
        Me.AcknowledgementCheck.Size = New System.Drawing.Size(163, 21)
        Me.AcknowledgementCheck.TabIndex = 51
        Me.AcknowledgementCheck.Text = "Print Acknowledgement"
        Me.AcknowledgementCheck.UseVisualStyleBackColor = True
        Me.AcknowledgementCheck.Visible = False
        '
        'WhatsAppIcon
        '
        Me.WhatsAppIcon.BackgroundImage = CType(ImageResources.IconWhatsapp38, System.Drawing.Image)
        Me.WhatsAppIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.WhatsAppIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.WhatsAppIcon.Enabled = False
        Me.WhatsAppIcon.Location = New System.Drawing.Point(213, 443)
        Me.WhatsAppIcon.Name = "ImageWhatsApp"
        Me.WhatsAppIcon.Size = New System.Drawing.Size(40, 40)
        Me.WhatsAppIcon.TabIndex = 56
        Me.WhatsAppIcon.TabStop = False
        '
        'SmsIcon
        '
        Me.SmsIcon.BackgroundImage = CType(ImageResources.IconSms38, System.Drawing.Image)
        Me.SmsIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.SmsIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SmsIcon.Enabled = False
        Me.SmsIcon.Location = New System.Drawing.Point(157, 443)
        Me.SmsIcon.Name = "ImageSMS"
        Me.SmsIcon.Size = New System.Drawing.Size(40, 40)
        Me.SmsIcon.TabIndex = 55
        Me.SmsIcon.TabStop = False
        Me.SmsIcon.Visible = False
        '
        'EmailIcon
        '
        Me.EmailIcon.BackgroundImage = CType(ImageResources.IconSendEmail38, System.Drawing.Image)
        Me.EmailIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EmailIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailIcon.Enabled = False
        Me.EmailIcon.Location = New System.Drawing.Point(101, 443)
        Me.EmailIcon.Name = "ImageEmail"
        Me.EmailIcon.Size = New System.Drawing.Size(40, 40)
        Me.EmailIcon.TabIndex = 54
        Me.EmailIcon.TabStop = False
        '
        'ExportIcon
        '
        Me.ExportIcon.BackgroundImage = CType(ImageResources.IconPdf38, System.Drawing.Image)
        Me.ExportIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ExportIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportIcon.Enabled = False
        Me.ExportIcon.Location = New System.Drawing.Point(45, 443)
        Me.ExportIcon.Name = "ImageExport"
        Me.ExportIcon.Size = New System.Drawing.Size(40, 40)
        Me.ExportIcon.TabIndex = 45
        Me.ExportIcon.TabStop = False
        '
        'PrintIcon
        '
        Me.PrintIcon.BackgroundImage = CType(ImageResources.IconNewPrint277, System.Drawing.Image)
        Me.PrintIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PrintIcon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintIcon.Enabled = False
        Me.PrintIcon.Location = New System.Drawing.Point(47, 26)
        Me.PrintIcon.Name = "btnprint"
        Me.PrintIcon.Size = New System.Drawing.Size(80, 80)
        Me.PrintIcon.TabIndex = 44
        Me.PrintIcon.TabStop = False
        '
        'DefaultPanel
        '
        Me.DefaultPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DefaultPanel.Controls.Add(Me.SetDefaultLink)
        Me.DefaultPanel.Location = New System.Drawing.Point(583, 563)
        Me.DefaultPanel.Name = "PanelDefault"
        Me.DefaultPanel.Size = New System.Drawing.Size(182, 25)
        Me.DefaultPanel.TabIndex = 57
        Me.DefaultPanel.Visible = False
        '
        'SetDefaultLink
        '
        Me.SetDefaultLink.AutoSize = True
        Me.SetDefaultLink.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetDefaultLink.LinkColor = System.Drawing.Color.White
        Me.SetDefaultLink.Location = New System.Drawing.Point(8, 3)
        Me.SetDefaultLink.Name = "LinkSetTemplate"
        Me.SetDefaultLink.Size = New System.Drawing.Size(166, 17)
        Me.SetDefaultLink.TabIndex = 0
        Me.SetDefaultLink.TabStop = True
        Me.SetDefaultLink.Text = "Set this template as default"
        '
        'PrintPreviewForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1105, 612)
        Me.Controls.Add(Me.DefaultPanel)
        Me.Controls.Add(Me.EditInfoLink)
        Me.Controls.Add(Me.WhatsAppIcon)
        Me.Controls.Add(Me.SmsIcon)
        Me.Controls.Add(Me.EmailIcon)
        Me.Controls.Add(Me.AcknowledgementCheck)
        Me.Controls.Add(Me.PrintTypeCombo)
        Me.Controls.Add(Me.PrintTypeLabel)
        Me.Controls.Add(Me.TemplateCombo)
        Me.Controls.Add(Me.TemplatesLabel)
        Me.Controls.Add(Me.PdfViewer)
        Me.Controls.Add(Me.ExportIcon)
        Me.Controls.Add(Me.PrintIcon)
        Me.Controls.Add(Me.PrinterCombo)
        Me.Controls.Add(Me.RightPanel)
        Me.Controls.Add(Me.PrintersLabel)
        Me.Controls.Add(Me.CopiesLabel)
        Me.Controls.Add(Me.CopiesBox)
        Me.Controls.Add(Me.PlusLabel)
        Me.Controls.Add(Me.MinusLabel)
        Me.Controls.Add(Me.ZoomTrack)
        Me.Controls.Add(Me.LeftPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprintinvoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print / Export / Email"
        CType(Me.CopiesBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZoomTrack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WhatsAppIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmsIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DefaultPanel.ResumeLayout(False)
        Me.DefaultPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PdfViewer As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents ExportIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PrintIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PrinterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents RightPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintersLabel As System.Windows.Forms.Label
    Friend WithEvents CopiesLabel As System.Windows.Forms.Label
    Friend WithEvents CopiesBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents PlusLabel As System.Windows.Forms.Label
    Friend WithEvents MinusLabel As System.Windows.Forms.Label
    Friend WithEvents ZoomTrack As System.Windows.Forms.TrackBar
    Friend WithEvents LeftPanel As System.Windows.Forms.Panel
    Friend WithEvents TemplateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TemplatesLabel As System.Windows.Forms.Label
    Friend WithEvents EditInfoLink As System.Windows.Forms.LinkLabel
    Friend WithEvents PrintTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents PrintTypeLabel As System.Windows.Forms.Label
    Friend WithEvents AcknowledgementCheck As System.Windows.Forms.CheckBox
    Friend WithEvents EmailIcon As System.Windows.Forms.PictureBox
    Friend WithEvents SmsIcon As System.Windows.Forms.PictureBox
    Friend WithEvents WhatsAppIcon As System.Windows.Forms.PictureBox
    Friend WithEvents DefaultPanel As System.Windows.Forms.Panel
    Friend WithEvents SetDefaultLink As System.Windows.Forms.LinkLabel
End Class
