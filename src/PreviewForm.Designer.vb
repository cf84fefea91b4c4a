<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PreviewForm))
        Me.PlusLabel = New System.Windows.Forms.Label()
        Me.MinusLabel = New System.Windows.Forms.Label()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.ZoomTrackBar = New System.Windows.Forms.TrackBar()
        Me.DocumentViewer = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.SidePanel = New System.Windows.Forms.Panel()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.ZoomTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SidePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PlusLabel
        '
        Me.PlusLabel.AutoSize = True
        Me.PlusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlusLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.PlusLabel.Location = New System.Drawing.Point(97, 548)
        Me.PlusLabel.Name = "Label2"
        Me.PlusLabel.Size = New System.Drawing.Size(17, 17)
        Me.PlusLabel.TabIndex = 6
        Me.PlusLabel.Text = "+"
        '
        'MinusLabel
        '
        Me.MinusLabel.AutoSize = True
        Me.MinusLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinusLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.MinusLabel.Location = New System.Drawing.Point(7, 548)
        Me.MinusLabel.Name = "Label1"
        Me.MinusLabel.Size = New System.Drawing.Size(13, 17)
        Me.MinusLabel.TabIndex = 5
        Me.MinusLabel.Text = "-"
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.Color.White
        Me.PrintButton.BackgroundImage = ImageResources.IconNewPrint277
        Me.PrintButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PrintButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrintButton.Enabled = False
        Me.PrintButton.FlatAppearance.BorderSize = 0
        Me.PrintButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PrintButton.ForeColor = System.Drawing.Color.White
        Me.PrintButton.Location = New System.Drawing.Point(20, 26)
        Me.PrintButton.Name = "btnprint"
        Me.PrintButton.Size = New System.Drawing.Size(80, 80)
        Me.PrintButton.TabIndex = 4
        Me.ToolTips.SetToolTip(Me.PrintButton, "Print")
        Me.PrintButton.UseVisualStyleBackColor = False
        '
        'UpButton
        '
        Me.UpButton.BackColor = System.Drawing.Color.White
        Me.UpButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UpButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpButton.FlatAppearance.BorderSize = 0
        Me.UpButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpButton.ForeColor = System.Drawing.Color.White
        Me.UpButton.Image = ImageResources.IconScrollUp52
        Me.UpButton.Location = New System.Drawing.Point(31, 228)
        Me.UpButton.Name = "btnup"
        Me.UpButton.Size = New System.Drawing.Size(55, 55)
        Me.UpButton.TabIndex = 2
        Me.ToolTips.SetToolTip(Me.UpButton, "Page Up")
        Me.UpButton.UseVisualStyleBackColor = False
        '
        'ZoomTrackBar
        '
        Me.ZoomTrackBar.BackColor = System.Drawing.Color.White
        Me.ZoomTrackBar.LargeChange = 50
        Me.ZoomTrackBar.Location = New System.Drawing.Point(3, 564)
        Me.ZoomTrackBar.Name = "TrackBarZoom"
        Me.ZoomTrackBar.Size = New System.Drawing.Size(111, 45)
        Me.ZoomTrackBar.TabIndex = 0
        Me.ZoomTrackBar.Value = 5
        '
        'DocumentViewer
        '
        Me.DocumentViewer.Appearance.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentViewer.Appearance.Options.UseFont = True
        Me.DocumentViewer.Location = New System.Drawing.Point(119, -1)
        Me.DocumentViewer.Name = "PdfViewer1"
        Me.DocumentViewer.NavigationPanePageVisibility = DevExpress.XtraPdfViewer.PdfNavigationPanePageVisibility.None
        Me.DocumentViewer.ReadOnly = True
        Me.DocumentViewer.Size = New System.Drawing.Size(846, 612)
        Me.DocumentViewer.TabIndex = 29
        Me.DocumentViewer.ZoomMode = DevExpress.XtraPdfViewer.PdfZoomMode.PageLevel
        '
        'SidePanel
        '
        Me.SidePanel.BackColor = System.Drawing.Color.White
        Me.SidePanel.Controls.Add(Me.DownButton)
        Me.SidePanel.Controls.Add(Me.PlusLabel)
        Me.SidePanel.Controls.Add(Me.MinusLabel)
        Me.SidePanel.Controls.Add(Me.PrintButton)
        Me.SidePanel.Controls.Add(Me.UpButton)
        Me.SidePanel.Controls.Add(Me.ZoomTrackBar)
        Me.SidePanel.Location = New System.Drawing.Point(-1, -1)
        Me.SidePanel.Name = "Panel1"
        Me.SidePanel.Size = New System.Drawing.Size(120, 612)
        Me.SidePanel.TabIndex = 28
        '
        'DownButton
        '
        Me.DownButton.BackColor = System.Drawing.Color.White
        Me.DownButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DownButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DownButton.FlatAppearance.BorderSize = 0
        Me.DownButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DownButton.ForeColor = System.Drawing.Color.White
        Me.DownButton.Image = ImageResources.IconScrollDown52
        Me.DownButton.Location = New System.Drawing.Point(31, 305)
        Me.DownButton.Name = "btndown"
        Me.DownButton.Size = New System.Drawing.Size(55, 55)
        Me.DownButton.TabIndex = 7
        Me.ToolTips.SetToolTip(Me.DownButton, "Page Down")
        Me.DownButton.UseVisualStyleBackColor = False
        '
        'frmprintmultibarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(964, 611)
        Me.Controls.Add(Me.DocumentViewer)
        Me.Controls.Add(Me.SidePanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprintmultibarcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Barcode Print"
        CType(Me.ZoomTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SidePanel.ResumeLayout(False)
        Me.SidePanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PlusLabel As Label
    Friend WithEvents MinusLabel As Label
    Friend WithEvents PrintButton As Button
    Friend WithEvents UpButton As Button
    Friend WithEvents ZoomTrackBar As TrackBar
    Friend WithEvents DocumentViewer As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents SidePanel As Panel
    Friend WithEvents DownButton As Button
    Friend WithEvents ToolTips As ToolTip
End Class
