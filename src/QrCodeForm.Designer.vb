<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QrCodeForm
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
        Me.StoreTitleLabel = New System.Windows.Forms.Label()
        Me.QrPictureBox = New System.Windows.Forms.PictureBox()
        Me.StoreLinkLabel = New System.Windows.Forms.Label()
        CType(Me.QrPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StoreTitleLabel
        '
        Me.StoreTitleLabel.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.StoreTitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.StoreTitleLabel.Name = "StoreTitleLabel"
        Me.StoreTitleLabel.Size = New System.Drawing.Size(300, 30)
        Me.StoreTitleLabel.TabIndex = 0
        Me.StoreTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QrPictureBox
        '
        Me.QrPictureBox.BackColor = System.Drawing.Color.White
        Me.QrPictureBox.Location = New System.Drawing.Point(37, 50)
        Me.QrPictureBox.Name = "QrPictureBox"
        Me.QrPictureBox.Size = New System.Drawing.Size(250, 250)
        Me.QrPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.QrPictureBox.TabIndex = 1
        Me.QrPictureBox.TabStop = False
        '
        'StoreLinkLabel
        '
        Me.StoreLinkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StoreLinkLabel.Location = New System.Drawing.Point(12, 308)
        Me.StoreLinkLabel.Name = "StoreLinkLabel"
        Me.StoreLinkLabel.Size = New System.Drawing.Size(300, 20)
        Me.StoreLinkLabel.TabIndex = 2
        Me.StoreLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QrCodeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(324, 340)
        Me.Controls.Add(Me.StoreLinkLabel)
        Me.Controls.Add(Me.QrPictureBox)
        Me.Controls.Add(Me.StoreTitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QrCodeForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Store QR Code"
        CType(Me.QrPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StoreTitleLabel As Label
    Friend WithEvents QrPictureBox As PictureBox
    Friend WithEvents StoreLinkLabel As Label
End Class
