<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentReceiptForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaymentReceiptForm))
        Me.Panel1Control = New System.Windows.Forms.Panel()
        Me.Label2Control = New System.Windows.Forms.Label()
        Me.Label1Control = New System.Windows.Forms.Label()
        Me.PrintButtonControl = New System.Windows.Forms.Button()
        Me.EmailButtonControl = New System.Windows.Forms.Button()
        Me.PdfButtonControl = New System.Windows.Forms.Button()
        Me.ZoomTrackBarControl = New System.Windows.Forms.TrackBar()
        Me.ToolTipControl = New System.Windows.Forms.ToolTip(Me.components)
        Me.PdfViewerControl = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.Panel1Control.SuspendLayout()
        CType(Me.ZoomTrackBarControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1Control.BackColor = System.Drawing.Color.White
        Me.Panel1Control.Controls.Add(Me.Label2Control)
        Me.Panel1Control.Controls.Add(Me.Label1Control)
        Me.Panel1Control.Controls.Add(Me.PrintButtonControl)
        Me.Panel1Control.Controls.Add(Me.EmailButtonControl)
        Me.Panel1Control.Controls.Add(Me.PdfButtonControl)
        Me.Panel1Control.Controls.Add(Me.ZoomTrackBarControl)
        Me.Panel1Control.Location = New System.Drawing.Point(-2, 0)
        Me.Panel1Control.Name = "Panel1"
        Me.Panel1Control.Size = New System.Drawing.Size(120, 612)
        Me.Panel1Control.TabIndex = 15
        '
        'Label2
        '
        Me.Label2Control.AutoSize = True
        Me.Label2Control.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2Control.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label2Control.Location = New System.Drawing.Point(97, 548)
        Me.Label2Control.Name = "Label2"
        Me.Label2Control.Size = New System.Drawing.Size(17, 17)
        Me.Label2Control.TabIndex = 6
        Me.Label2Control.Text = "+"
        '
        'Label1
        '
        Me.Label1Control.AutoSize = True
        Me.Label1Control.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1Control.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1Control.Location = New System.Drawing.Point(7, 548)
        Me.Label1Control.Name = "Label1"
        Me.Label1Control.Size = New System.Drawing.Size(13, 17)
        Me.Label1Control.TabIndex = 5
        Me.Label1Control.Text = "-"
        '
        'btnprint
        '
        Me.PrintButtonControl.BackColor = System.Drawing.Color.White
        Me.PrintButtonControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PrintButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButtonControl.Enabled = False
        Me.PrintButtonControl.FlatAppearance.BorderSize = 0
        Me.PrintButtonControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButtonControl.ForeColor = System.Drawing.Color.White
        Me.PrintButtonControl.Image = ImageResources.IconIcons8Print75
        Me.PrintButtonControl.Location = New System.Drawing.Point(23, 32)
        Me.PrintButtonControl.Name = "btnprint"
        Me.PrintButtonControl.Size = New System.Drawing.Size(77, 77)
        Me.PrintButtonControl.TabIndex = 4
        Me.ToolTipControl.SetToolTip(Me.PrintButtonControl, "Print")
        Me.PrintButtonControl.UseVisualStyleBackColor = False
        '
        'btnemail
        '
        Me.EmailButtonControl.BackColor = System.Drawing.Color.White
        Me.EmailButtonControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EmailButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EmailButtonControl.Enabled = False
        Me.EmailButtonControl.FlatAppearance.BorderSize = 0
        Me.EmailButtonControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EmailButtonControl.ForeColor = System.Drawing.Color.White
        Me.EmailButtonControl.Image = ImageResources.IconIcons8Email75
        Me.EmailButtonControl.Location = New System.Drawing.Point(23, 293)
        Me.EmailButtonControl.Name = "btnemail"
        Me.EmailButtonControl.Size = New System.Drawing.Size(77, 77)
        Me.EmailButtonControl.TabIndex = 3
        Me.ToolTipControl.SetToolTip(Me.EmailButtonControl, "Email")
        Me.EmailButtonControl.UseVisualStyleBackColor = False
        Me.EmailButtonControl.Visible = False
        '
        'btnpdf
        '
        Me.PdfButtonControl.BackColor = System.Drawing.Color.White
        Me.PdfButtonControl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PdfButtonControl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PdfButtonControl.Enabled = False
        Me.PdfButtonControl.FlatAppearance.BorderSize = 0
        Me.PdfButtonControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PdfButtonControl.ForeColor = System.Drawing.Color.White
        Me.PdfButtonControl.Image = ImageResources.IconIcons8Pdf275
        Me.PdfButtonControl.Location = New System.Drawing.Point(23, 163)
        Me.PdfButtonControl.Name = "btnpdf"
        Me.PdfButtonControl.Size = New System.Drawing.Size(77, 77)
        Me.PdfButtonControl.TabIndex = 2
        Me.ToolTipControl.SetToolTip(Me.PdfButtonControl, "Export PDF")
        Me.PdfButtonControl.UseVisualStyleBackColor = False
        '
        'TrackBarZoom
        '
        Me.ZoomTrackBarControl.BackColor = System.Drawing.Color.White
        Me.ZoomTrackBarControl.LargeChange = 50
        Me.ZoomTrackBarControl.Location = New System.Drawing.Point(3, 564)
        Me.ZoomTrackBarControl.Name = "TrackBarZoom"
        Me.ZoomTrackBarControl.Size = New System.Drawing.Size(111, 45)
        Me.ZoomTrackBarControl.TabIndex = 0
        Me.ZoomTrackBarControl.Value = 5
        '
        'PdfViewer1
        '
        Me.PdfViewerControl.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PdfViewerControl.Appearance.Options.UseFont = True
        Me.PdfViewerControl.Location = New System.Drawing.Point(118, 0)
        Me.PdfViewerControl.Name = "PdfViewer1"
        Me.PdfViewerControl.NavigationPanePageVisibility = DevExpress.XtraPdfViewer.PdfNavigationPanePageVisibility.None
        Me.PdfViewerControl.ReadOnly = True
        Me.PdfViewerControl.Size = New System.Drawing.Size(846, 612)
        Me.PdfViewerControl.TabIndex = 16
        Me.PdfViewerControl.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.FitToWidth
        '
        'frmprintpaymentreceipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(964, 611)
        Me.Controls.Add(Me.PdfViewerControl)
        Me.Controls.Add(Me.Panel1Control)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprintpaymentreceipt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Receipt"
        Me.Panel1Control.ResumeLayout(False)
        Me.Panel1Control.PerformLayout()
        CType(Me.ZoomTrackBarControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1Control As Panel
    Friend WithEvents Label2Control As Label
    Friend WithEvents Label1Control As Label
    Friend WithEvents PrintButtonControl As Button
    Friend WithEvents ToolTipControl As ToolTip
    Friend WithEvents EmailButtonControl As Button
    Friend WithEvents PdfButtonControl As Button
    Friend WithEvents ZoomTrackBarControl As TrackBar
    Friend WithEvents PdfViewerControl As DevExpress.XtraPdfViewer.PdfViewer
End Class
