<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintPreviewForm))
        Me.PdfViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LeftBarPanel = New System.Windows.Forms.Panel()
        Me.ZoomInLabel = New System.Windows.Forms.Label()
        Me.ZoomOutLabel = New System.Windows.Forms.Label()
        Me.ZoomTrackBar = New System.Windows.Forms.TrackBar()
        Me.CopiesUpDown = New System.Windows.Forms.NumericUpDown()
        Me.CopiesLabel = New System.Windows.Forms.Label()
        Me.PrintersLabel = New System.Windows.Forms.Label()
        Me.RightBarPanel = New System.Windows.Forms.Panel()
        Me.PrinterComboBox = New System.Windows.Forms.ComboBox()
        Me.ExportButton = New System.Windows.Forms.PictureBox()
        Me.PrintButton = New System.Windows.Forms.PictureBox()
        Me.EmailButton = New System.Windows.Forms.PictureBox()
        CType(Me.ZoomTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CopiesUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExportButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PdfViewer
        '
        Me.PdfViewer.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PdfViewer.Appearance.Options.UseFont = True
        Me.PdfViewer.Location = New System.Drawing.Point(270, 0)
        Me.PdfViewer.Name = "PdfViewer1"
        Me.PdfViewer.NavigationPanePageVisibility = DevExpress.XtraPdfViewer.PdfNavigationPanePageVisibility.None
        Me.PdfViewer.ReadOnly = True
        Me.PdfViewer.Size = New System.Drawing.Size(876, 612)
        Me.PdfViewer.TabIndex = 16
        Me.PdfViewer.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.PageLevel
        '
        'LeftBarPanel
        '
        Me.LeftBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.LeftBarPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftBarPanel.Name = "Panel1"
        Me.LeftBarPanel.Size = New System.Drawing.Size(30, 612)
        Me.LeftBarPanel.TabIndex = 15
        '
        'ZoomInLabel
        '
        Me.ZoomInLabel.AutoSize = True
        Me.ZoomInLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoomInLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ZoomInLabel.Location = New System.Drawing.Point(234, 540)
        Me.ZoomInLabel.Name = "Label2"
        Me.ZoomInLabel.Size = New System.Drawing.Size(17, 17)
        Me.ZoomInLabel.TabIndex = 19
        Me.ZoomInLabel.Text = "+"
        '
        'ZoomOutLabel
        '
        Me.ZoomOutLabel.AutoSize = True
        Me.ZoomOutLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoomOutLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ZoomOutLabel.Location = New System.Drawing.Point(52, 540)
        Me.ZoomOutLabel.Name = "Label1"
        Me.ZoomOutLabel.Size = New System.Drawing.Size(13, 17)
        Me.ZoomOutLabel.TabIndex = 18
        Me.ZoomOutLabel.Text = "-"
        '
        'ZoomTrackBar
        '
        Me.ZoomTrackBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ZoomTrackBar.LargeChange = 50
        Me.ZoomTrackBar.Location = New System.Drawing.Point(47, 555)
        Me.ZoomTrackBar.Name = "TrackBarZoom"
        Me.ZoomTrackBar.Size = New System.Drawing.Size(205, 45)
        Me.ZoomTrackBar.TabIndex = 17
        Me.ZoomTrackBar.TabStop = False
        Me.ZoomTrackBar.Value = 5
        '
        'CopiesUpDown
        '
        Me.CopiesUpDown.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CopiesUpDown.Location = New System.Drawing.Point(147, 46)
        Me.CopiesUpDown.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.CopiesUpDown.Name = "NumericPrintCopies"
        Me.CopiesUpDown.Size = New System.Drawing.Size(90, 25)
        Me.CopiesUpDown.TabIndex = 20
        '
        'CopiesLabel
        '
        Me.CopiesLabel.AutoSize = True
        Me.CopiesLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CopiesLabel.ForeColor = System.Drawing.Color.Gray
        Me.CopiesLabel.Location = New System.Drawing.Point(144, 26)
        Me.CopiesLabel.Name = "Label3"
        Me.CopiesLabel.Size = New System.Drawing.Size(43, 15)
        Me.CopiesLabel.TabIndex = 21
        Me.CopiesLabel.Text = "Copies"
        '
        'PrintersLabel
        '
        Me.PrintersLabel.AutoSize = True
        Me.PrintersLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PrintersLabel.ForeColor = System.Drawing.Color.Gray
        Me.PrintersLabel.Location = New System.Drawing.Point(43, 130)
        Me.PrintersLabel.Name = "Label4"
        Me.PrintersLabel.Size = New System.Drawing.Size(106, 15)
        Me.PrintersLabel.TabIndex = 25
        Me.PrintersLabel.Text = "Available Printer(s)"
        '
        'RightBarPanel
        '
        Me.RightBarPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.RightBarPanel.Location = New System.Drawing.Point(1144, 0)
        Me.RightBarPanel.Name = "Panel2"
        Me.RightBarPanel.Size = New System.Drawing.Size(17, 612)
        Me.RightBarPanel.TabIndex = 27
        '
        'PrinterComboBox
        '
        Me.PrinterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrinterComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrinterComboBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrinterComboBox.FormattingEnabled = True
        Me.PrinterComboBox.Location = New System.Drawing.Point(46, 148)
        Me.PrinterComboBox.Name = "cmbprinter"
        Me.PrinterComboBox.Size = New System.Drawing.Size(206, 25)
        Me.PrinterComboBox.TabIndex = 28
        '
        'ExportButton
        '
        Me.ExportButton.BackgroundImage = ImageResources.IconExportPdf50
        Me.ExportButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ExportButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExportButton.Enabled = False
        Me.ExportButton.Location = New System.Drawing.Point(73, 418)
        Me.ExportButton.Name = "btnexport"
        Me.ExportButton.Size = New System.Drawing.Size(53, 52)
        Me.ExportButton.TabIndex = 32
        Me.ExportButton.TabStop = False
        '
        'PrintButton
        '
        Me.PrintButton.BackgroundImage = ImageResources.IconNewPrint277
        Me.PrintButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.Enabled = False
        Me.PrintButton.Location = New System.Drawing.Point(47, 26)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(80, 80)
        Me.PrintButton.TabIndex = 31
        Me.PrintButton.TabStop = False
        '
        'EmailButton
        '
        Me.EmailButton.BackgroundImage = ImageResources.IconEmailPost50
        Me.EmailButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EmailButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButton.Enabled = False
        Me.EmailButton.Location = New System.Drawing.Point(170, 418)
        Me.EmailButton.Name = "btnemail"
        Me.EmailButton.Size = New System.Drawing.Size(53, 52)
        Me.EmailButton.TabIndex = 33
        Me.EmailButton.TabStop = False
        '
        'PrintPreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1158, 612)
        Me.Controls.Add(Me.EmailButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.PrinterComboBox)
        Me.Controls.Add(Me.RightBarPanel)
        Me.Controls.Add(Me.PrintersLabel)
        Me.Controls.Add(Me.CopiesLabel)
        Me.Controls.Add(Me.CopiesUpDown)
        Me.Controls.Add(Me.ZoomInLabel)
        Me.Controls.Add(Me.ZoomOutLabel)
        Me.Controls.Add(Me.ZoomTrackBar)
        Me.Controls.Add(Me.PdfViewer)
        Me.Controls.Add(Me.LeftBarPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprintgeneral"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print / Export / Email"
        CType(Me.ZoomTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CopiesUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExportButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PdfViewer As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LeftBarPanel As System.Windows.Forms.Panel
    Friend WithEvents ZoomInLabel As System.Windows.Forms.Label
    Friend WithEvents ZoomOutLabel As System.Windows.Forms.Label
    Friend WithEvents ZoomTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents CopiesUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CopiesLabel As System.Windows.Forms.Label
    Friend WithEvents PrintersLabel As System.Windows.Forms.Label
    Friend WithEvents RightBarPanel As System.Windows.Forms.Panel
    Friend WithEvents PrinterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
End Class
