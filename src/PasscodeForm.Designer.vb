<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasscodeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PasscodeForm))
        Me.PasscodeBox = New System.Windows.Forms.TextBox
        Me.SubmitButton = New System.Windows.Forms.Button
        Me.PrivacyButton = New System.Windows.Forms.PictureBox
        CType(Me.PrivacyButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PasscodeBox
        '
        Me.PasscodeBox.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.PasscodeBox.Location = New System.Drawing.Point(12, 12)
        Me.PasscodeBox.MaxLength = 4
        Me.PasscodeBox.Name = "txtpassword"
        Me.PasscodeBox.Size = New System.Drawing.Size(254, 34)
        Me.PasscodeBox.TabIndex = 2
        Me.PasscodeBox.UseSystemPasswordChar = True
        '
        'SubmitButton
        '
        Me.SubmitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SubmitButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SubmitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SubmitButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SubmitButton.ForeColor = System.Drawing.Color.White
        Me.SubmitButton.Image = ImageResources.IconExit24
        Me.SubmitButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SubmitButton.Location = New System.Drawing.Point(12, 52)
        Me.SubmitButton.Name = "btnlogin"
        Me.SubmitButton.Size = New System.Drawing.Size(254, 35)
        Me.SubmitButton.TabIndex = 3
        Me.SubmitButton.Text = "Submit"
        Me.SubmitButton.UseVisualStyleBackColor = False
        '
        'PrivacyButton
        '
        Me.PrivacyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrivacyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PrivacyButton.Image = ImageResources.IconEyeOpen24
        Me.PrivacyButton.Location = New System.Drawing.Point(239, 17)
        Me.PrivacyButton.Name = "btnprivacy"
        Me.PrivacyButton.Size = New System.Drawing.Size(24, 24)
        Me.PrivacyButton.TabIndex = 142
        Me.PrivacyButton.TabStop = False
        '
        'PasscodeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(278, 97)
        Me.Controls.Add(Me.PrivacyButton)
        Me.Controls.Add(Me.SubmitButton)
        Me.Controls.Add(Me.PasscodeBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpasscode"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirm Passcode"
        CType(Me.PrivacyButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SubmitButton As System.Windows.Forms.Button
    Friend WithEvents PasscodeBox As System.Windows.Forms.TextBox
    Friend WithEvents PrivacyButton As System.Windows.Forms.PictureBox
End Class
