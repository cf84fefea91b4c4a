<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PdfPrintExportForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PdfPrintExportForm))
        Me.PdfViewer1 = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnEmail = New System.Windows.Forms.PictureBox()
        Me.BtnExport = New System.Windows.Forms.PictureBox()
        Me.BtnPrint = New System.Windows.Forms.PictureBox()
        Me.CmbPrinter = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericPrintCopies = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBarZoom = New System.Windows.Forms.TrackBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ImageLoading = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.BtnEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtnPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericPrintCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PdfViewer1
        '
        Me.PdfViewer1.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PdfViewer1.Appearance.Options.UseFont = True
        Me.PdfViewer1.Location = New System.Drawing.Point(270, 0)
        Me.PdfViewer1.Name = "PdfViewer1"
        Me.PdfViewer1.NavigationPanePageVisibility = DevExpress.XtraPdfViewer.PdfNavigationPanePageVisibility.None
        Me.PdfViewer1.ReadOnly = True
        Me.PdfViewer1.Size = New System.Drawing.Size(876, 612)
        Me.PdfViewer1.TabIndex = 35
        Me.PdfViewer1.Visible = False
        Me.PdfViewer1.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.PageLevel
        '
        'BtnEmail
        '
        Me.BtnEmail.BackgroundImage = ImageResources.IconEmailPost50
        Me.BtnEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnEmail.Enabled = False
        Me.BtnEmail.Location = New System.Drawing.Point(170, 418)
        Me.BtnEmail.Name = "btnemail"
        Me.BtnEmail.Size = New System.Drawing.Size(53, 52)
        Me.BtnEmail.TabIndex = 46
        Me.BtnEmail.TabStop = False
        '
        'BtnExport
        '
        Me.BtnExport.BackgroundImage = ImageResources.IconExportPdf50
        Me.BtnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnExport.Enabled = False
        Me.BtnExport.Location = New System.Drawing.Point(73, 418)
        Me.BtnExport.Name = "btnexport"
        Me.BtnExport.Size = New System.Drawing.Size(53, 52)
        Me.BtnExport.TabIndex = 45
        Me.BtnExport.TabStop = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackgroundImage = ImageResources.IconNewPrint277
        Me.BtnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPrint.Enabled = False
        Me.BtnPrint.Location = New System.Drawing.Point(47, 26)
        Me.BtnPrint.Name = "btnprint"
        Me.BtnPrint.Size = New System.Drawing.Size(80, 80)
        Me.BtnPrint.TabIndex = 44
        Me.BtnPrint.TabStop = False
        '
        'CmbPrinter
        '
        Me.CmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPrinter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmbPrinter.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CmbPrinter.FormattingEnabled = True
        Me.CmbPrinter.Location = New System.Drawing.Point(46, 148)
        Me.CmbPrinter.Name = "cmbprinter"
        Me.CmbPrinter.Size = New System.Drawing.Size(206, 25)
        Me.CmbPrinter.TabIndex = 43
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(1144, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(17, 612)
        Me.Panel2.TabIndex = 42
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(43, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 15)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Available Printer(s)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(144, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 15)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Copies"
        '
        'NumericPrintCopies
        '
        Me.NumericPrintCopies.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.NumericPrintCopies.Location = New System.Drawing.Point(147, 46)
        Me.NumericPrintCopies.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericPrintCopies.Name = "NumericPrintCopies"
        Me.NumericPrintCopies.Size = New System.Drawing.Size(90, 25)
        Me.NumericPrintCopies.TabIndex = 39
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2.Location = New System.Drawing.Point(234, 540)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "+"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(52, 540)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 17)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "-"
        '
        'TrackBarZoom
        '
        Me.TrackBarZoom.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.TrackBarZoom.LargeChange = 50
        Me.TrackBarZoom.Location = New System.Drawing.Point(47, 555)
        Me.TrackBarZoom.Name = "TrackBarZoom"
        Me.TrackBarZoom.Size = New System.Drawing.Size(205, 45)
        Me.TrackBarZoom.TabIndex = 36
        Me.TrackBarZoom.TabStop = False
        Me.TrackBarZoom.Value = 5
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(30, 612)
        Me.Panel1.TabIndex = 34
        '
        'ImageLoading
        '
        Me.ImageLoading.Image = ImageResources.IconLoading
        Me.ImageLoading.Location = New System.Drawing.Point(678, 273)
        Me.ImageLoading.Name = "ImageLoading"
        Me.ImageLoading.Size = New System.Drawing.Size(50, 50)
        Me.ImageLoading.TabIndex = 187
        Me.ImageLoading.TabStop = False
        Me.ImageLoading.Visible = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'PdfPrintExportForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1158, 612)
        Me.Controls.Add(Me.ImageLoading)
        Me.Controls.Add(Me.PdfViewer1)
        Me.Controls.Add(Me.BtnEmail)
        Me.Controls.Add(Me.BtnExport)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.CmbPrinter)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericPrintCopies)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TrackBarZoom)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprintewaybill"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print / Export / Email"
        CType(Me.BtnEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericPrintCopies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PdfViewer1 As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnEmail As System.Windows.Forms.PictureBox
    Friend WithEvents BtnExport As System.Windows.Forms.PictureBox
    Friend WithEvents BtnPrint As System.Windows.Forms.PictureBox
    Friend WithEvents CmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericPrintCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackBarZoom As System.Windows.Forms.TrackBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImageLoading As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
