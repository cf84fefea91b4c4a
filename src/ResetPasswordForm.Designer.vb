<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ResetPasswordForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ResetPasswordForm))
        Me.FirstDashLabel = New System.Windows.Forms.Label()
        Me.SecondDashLabel = New System.Windows.Forms.Label()
        Me.ProductKeyTextBox = New System.Windows.Forms.TextBox()
        Me.ProductKeyLabel = New System.Windows.Forms.Label()
        Me.SerialPart3TextBox = New System.Windows.Forms.TextBox()
        Me.SerialPart2TextBox = New System.Windows.Forms.TextBox()
        Me.SerialKeyLabel = New System.Windows.Forms.Label()
        Me.SerialPart1TextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FirstDashLabel
        '
        Me.FirstDashLabel.AutoSize = True
        Me.FirstDashLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.FirstDashLabel.Location = New System.Drawing.Point(250, 67)
        Me.FirstDashLabel.Name = "Label5"
        Me.FirstDashLabel.Size = New System.Drawing.Size(15, 20)
        Me.FirstDashLabel.TabIndex = 148
        Me.FirstDashLabel.Text = "-"
        Me.FirstDashLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SecondDashLabel
        '
        Me.SecondDashLabel.AutoSize = True
        Me.SecondDashLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SecondDashLabel.Location = New System.Drawing.Point(184, 67)
        Me.SecondDashLabel.Name = "Label4"
        Me.SecondDashLabel.Size = New System.Drawing.Size(15, 20)
        Me.SecondDashLabel.TabIndex = 147
        Me.SecondDashLabel.Text = "-"
        Me.SecondDashLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProductKeyTextBox
        '
        Me.ProductKeyTextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ProductKeyTextBox.Location = New System.Drawing.Point(133, 107)
        Me.ProductKeyTextBox.MaxLength = 8
        Me.ProductKeyTextBox.Name = "txtproductkey"
        Me.ProductKeyTextBox.Size = New System.Drawing.Size(182, 27)
        Me.ProductKeyTextBox.TabIndex = 142
        Me.ProductKeyTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ProductKeyLabel
        '
        Me.ProductKeyLabel.AutoSize = True
        Me.ProductKeyLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ProductKeyLabel.Location = New System.Drawing.Point(32, 110)
        Me.ProductKeyLabel.Name = "Label3"
        Me.ProductKeyLabel.Size = New System.Drawing.Size(88, 20)
        Me.ProductKeyLabel.TabIndex = 146
        Me.ProductKeyLabel.Text = "Product Key"
        '
        'SerialPart3TextBox
        '
        Me.SerialPart3TextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SerialPart3TextBox.Location = New System.Drawing.Point(265, 64)
        Me.SerialPart3TextBox.MaxLength = 4
        Me.SerialPart3TextBox.Name = "txts3"
        Me.SerialPart3TextBox.Size = New System.Drawing.Size(50, 27)
        Me.SerialPart3TextBox.TabIndex = 141
        Me.SerialPart3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SerialPart2TextBox
        '
        Me.SerialPart2TextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SerialPart2TextBox.Location = New System.Drawing.Point(199, 64)
        Me.SerialPart2TextBox.MaxLength = 4
        Me.SerialPart2TextBox.Name = "txts2"
        Me.SerialPart2TextBox.Size = New System.Drawing.Size(50, 27)
        Me.SerialPart2TextBox.TabIndex = 140
        Me.SerialPart2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SerialKeyLabel
        '
        Me.SerialKeyLabel.AutoSize = True
        Me.SerialKeyLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SerialKeyLabel.Location = New System.Drawing.Point(32, 67)
        Me.SerialKeyLabel.Name = "Label2"
        Me.SerialKeyLabel.Size = New System.Drawing.Size(74, 20)
        Me.SerialKeyLabel.TabIndex = 145
        Me.SerialKeyLabel.Text = "Serial Key"
        '
        'SerialPart1TextBox
        '
        Me.SerialPart1TextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.SerialPart1TextBox.Location = New System.Drawing.Point(133, 64)
        Me.SerialPart1TextBox.MaxLength = 4
        Me.SerialPart1TextBox.Name = "txts1"
        Me.SerialPart1TextBox.Size = New System.Drawing.Size(50, 27)
        Me.SerialPart1TextBox.TabIndex = 139
        Me.SerialPart1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(12, 9)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(0, 21)
        Me.TitleLabel.TabIndex = 144
        '
        'InstructionLabel
        '
        Me.InstructionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructionLabel.Location = New System.Drawing.Point(12, 14)
        Me.InstructionLabel.Name = "Label6"
        Me.InstructionLabel.Size = New System.Drawing.Size(335, 47)
        Me.InstructionLabel.TabIndex = 143
        Me.InstructionLabel.Text = "Enter your license keys to reset password of 'ADMIN' account to default credentia" &
    "ls."
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ResetButton.Location = New System.Drawing.Point(133, 153)
        Me.ResetButton.Name = "btnlogin"
        Me.ResetButton.Size = New System.Drawing.Size(182, 35)
        Me.ResetButton.TabIndex = 149
        Me.ResetButton.Text = "Reset Now"
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'ResetPasswordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(351, 200)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.FirstDashLabel)
        Me.Controls.Add(Me.SecondDashLabel)
        Me.Controls.Add(Me.ProductKeyTextBox)
        Me.Controls.Add(Me.ProductKeyLabel)
        Me.Controls.Add(Me.SerialPart3TextBox)
        Me.Controls.Add(Me.SerialPart2TextBox)
        Me.Controls.Add(Me.SerialKeyLabel)
        Me.Controls.Add(Me.SerialPart1TextBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.InstructionLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmforgotpassword"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reset Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FirstDashLabel As Label
    Friend WithEvents SecondDashLabel As Label
    Friend WithEvents ProductKeyTextBox As TextBox
    Friend WithEvents ProductKeyLabel As Label
    Friend WithEvents SerialPart3TextBox As TextBox
    Friend WithEvents SerialPart2TextBox As TextBox
    Friend WithEvents SerialKeyLabel As Label
    Friend WithEvents SerialPart1TextBox As TextBox
    Friend WithEvents TitleLabel As Label
    Friend WithEvents InstructionLabel As Label
    Friend WithEvents ResetButton As Button
End Class
