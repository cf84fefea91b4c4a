<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SuggestFeatureForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SuggestFeatureForm))
        Me.FeatureLabel = New System.Windows.Forms.Label()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.FeatureTextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FeatureLabel
        '
        Me.FeatureLabel.AutoSize = True
        Me.FeatureLabel.BackColor = System.Drawing.Color.White
        Me.FeatureLabel.ForeColor = System.Drawing.Color.Gray
        Me.FeatureLabel.Location = New System.Drawing.Point(19, 40)
        Me.FeatureLabel.Name = "lblfeature"
        Me.FeatureLabel.Size = New System.Drawing.Size(196, 13)
        Me.FeatureLabel.TabIndex = 24
        Me.FeatureLabel.Text = "Tell us about feature requested in detail."
        '
        'NoticeLabel
        '
        Me.NoticeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoticeLabel.Location = New System.Drawing.Point(9, 183)
        Me.NoticeLabel.Name = "Label2"
        Me.NoticeLabel.Size = New System.Drawing.Size(585, 37)
        Me.NoticeLabel.TabIndex = 22
        Me.NoticeLabel.Text = resources.GetString("Label2.Text")
        '
        'FeatureTextBox
        '
        Me.FeatureTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FeatureTextBox.Location = New System.Drawing.Point(12, 36)
        Me.FeatureTextBox.MaxLength = 1000
        Me.FeatureTextBox.Multiline = True
        Me.FeatureTextBox.Name = "txtfeature"
        Me.FeatureTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FeatureTextBox.Size = New System.Drawing.Size(578, 132)
        Me.FeatureTextBox.TabIndex = 0
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TitleLabel.Location = New System.Drawing.Point(8, 11)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(207, 20)
        Me.TitleLabel.TabIndex = 18
        Me.TitleLabel.Text = "Thanks for suggesting feature."
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = Global.ImageResources.IconUploadCloud24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(510, 241)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Send"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'SuggestFeatureForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(601, 286)
        Me.Controls.Add(Me.FeatureLabel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.NoticeLabel)
        Me.Controls.Add(Me.FeatureTextBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsuggestfeature"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Suggest Feature"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FeatureLabel As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents FeatureTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
End Class
