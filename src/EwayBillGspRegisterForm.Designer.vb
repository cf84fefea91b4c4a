<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EwayBillGspRegisterForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EwayBillGspRegisterForm))
        Me.GstinRequiredMark = New System.Windows.Forms.Label()
        Me.GstinTextBox = New System.Windows.Forms.TextBox()
        Me.GstinLabel = New System.Windows.Forms.Label()
        Me.UserNameRequiredMark = New System.Windows.Forms.Label()
        Me.UserNameTextBox = New System.Windows.Forms.TextBox()
        Me.UserNameLabel = New System.Windows.Forms.Label()
        Me.PasswordRequiredMark = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.RegisterButton = New System.Windows.Forms.Button()
        Me.ImportantLabel = New System.Windows.Forms.Label()
        Me.ImportantNoteLabel = New System.Windows.Forms.Label()
        Me.VideoInstructionLabel = New System.Windows.Forms.Label()
        Me.GspVideoLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'GstinRequiredMark
        '
        Me.GstinRequiredMark.AutoSize = True
        Me.GstinRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GstinRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.GstinRequiredMark.Location = New System.Drawing.Point(51, 8)
        Me.GstinRequiredMark.Name = "Label7"
        Me.GstinRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.GstinRequiredMark.TabIndex = 470
        Me.GstinRequiredMark.Text = "*"
        '
        'GstinTextBox
        '
        Me.GstinTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.GstinTextBox.Location = New System.Drawing.Point(15, 28)
        Me.GstinTextBox.MaxLength = 15
        Me.GstinTextBox.Name = "txtgstin"
        Me.GstinTextBox.Size = New System.Drawing.Size(287, 25)
        Me.GstinTextBox.TabIndex = 0
        '
        'GstinLabel
        '
        Me.GstinLabel.AutoSize = True
        Me.GstinLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.GstinLabel.Location = New System.Drawing.Point(12, 9)
        Me.GstinLabel.Name = "Label9"
        Me.GstinLabel.Size = New System.Drawing.Size(44, 17)
        Me.GstinLabel.TabIndex = 469
        Me.GstinLabel.Text = "GSTIN"
        '
        'UserNameRequiredMark
        '
        Me.UserNameRequiredMark.AutoSize = True
        Me.UserNameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.UserNameRequiredMark.Location = New System.Drawing.Point(109, 60)
        Me.UserNameRequiredMark.Name = "Label1"
        Me.UserNameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.UserNameRequiredMark.TabIndex = 473
        Me.UserNameRequiredMark.Text = "*"
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.UserNameTextBox.Location = New System.Drawing.Point(15, 80)
        Me.UserNameTextBox.MaxLength = 50
        Me.UserNameTextBox.Name = "txtusername"
        Me.UserNameTextBox.Size = New System.Drawing.Size(287, 25)
        Me.UserNameTextBox.TabIndex = 1
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.UserNameLabel.Location = New System.Drawing.Point(13, 61)
        Me.UserNameLabel.Name = "Label2"
        Me.UserNameLabel.Size = New System.Drawing.Size(101, 17)
        Me.UserNameLabel.TabIndex = 472
        Me.UserNameLabel.Text = "GSP User Name"
        '
        'PasswordRequiredMark
        '
        Me.PasswordRequiredMark.AutoSize = True
        Me.PasswordRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PasswordRequiredMark.Location = New System.Drawing.Point(99, 112)
        Me.PasswordRequiredMark.Name = "Label3"
        Me.PasswordRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PasswordRequiredMark.TabIndex = 476
        Me.PasswordRequiredMark.Text = "*"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PasswordTextBox.Location = New System.Drawing.Point(15, 132)
        Me.PasswordTextBox.MaxLength = 50
        Me.PasswordTextBox.Name = "txtpassword"
        Me.PasswordTextBox.Size = New System.Drawing.Size(287, 25)
        Me.PasswordTextBox.TabIndex = 2
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.PasswordLabel.Location = New System.Drawing.Point(13, 113)
        Me.PasswordLabel.Name = "Label4"
        Me.PasswordLabel.Size = New System.Drawing.Size(91, 17)
        Me.PasswordLabel.TabIndex = 475
        Me.PasswordLabel.Text = "GSP Password"
        '
        'RegisterButton
        '
        Me.RegisterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.RegisterButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RegisterButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RegisterButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RegisterButton.ForeColor = System.Drawing.Color.White
        Me.RegisterButton.Image = CType(ImageResources.IconExit24, System.Drawing.Image)
        Me.RegisterButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RegisterButton.Location = New System.Drawing.Point(15, 168)
        Me.RegisterButton.Name = "btnlogin"
        Me.RegisterButton.Size = New System.Drawing.Size(287, 35)
        Me.RegisterButton.TabIndex = 477
        Me.RegisterButton.Text = "Register"
        Me.RegisterButton.UseVisualStyleBackColor = False
        '
        'ImportantLabel
        '
        Me.ImportantLabel.AutoSize = True
        Me.ImportantLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportantLabel.Location = New System.Drawing.Point(12, 219)
        Me.ImportantLabel.Name = "Label5"
        Me.ImportantLabel.Size = New System.Drawing.Size(67, 15)
        Me.ImportantLabel.TabIndex = 478
        Me.ImportantLabel.Text = "Important:"
        '
        'ImportantNoteLabel
        '
        Me.ImportantNoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportantNoteLabel.Location = New System.Drawing.Point(13, 237)
        Me.ImportantNoteLabel.Name = "Label6"
        Me.ImportantNoteLabel.Size = New System.Drawing.Size(262, 36)
        Me.ImportantNoteLabel.TabIndex = 479
        Me.ImportantNoteLabel.Text = "E-way bill GSP login credentials are different from E-way bill portal credentials" &
    "."
        '
        'VideoInstructionLabel
        '
        Me.VideoInstructionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VideoInstructionLabel.Location = New System.Drawing.Point(12, 282)
        Me.VideoInstructionLabel.Name = "Label8"
        Me.VideoInstructionLabel.Size = New System.Drawing.Size(289, 36)
        Me.VideoInstructionLabel.TabIndex = 480
        Me.VideoInstructionLabel.Text = "Check this video to know how to activate your GSP username and password from"
        '
        'GspVideoLinkLabel
        '
        Me.GspVideoLinkLabel.AutoSize = True
        Me.GspVideoLinkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GspVideoLinkLabel.Location = New System.Drawing.Point(173, 297)
        Me.GspVideoLinkLabel.Name = "LinkGSPVideo"
        Me.GspVideoLinkLabel.Size = New System.Drawing.Size(92, 15)
        Me.GspVideoLinkLabel.TabIndex = 481
        Me.GspVideoLinkLabel.TabStop = True
        Me.GspVideoLinkLabel.Text = "E-way bill portal"
        '
        'EwayBillGspRegisterForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(317, 327)
        Me.Controls.Add(Me.GspVideoLinkLabel)
        Me.Controls.Add(Me.VideoInstructionLabel)
        Me.Controls.Add(Me.ImportantNoteLabel)
        Me.Controls.Add(Me.ImportantLabel)
        Me.Controls.Add(Me.RegisterButton)
        Me.Controls.Add(Me.PasswordRequiredMark)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UserNameRequiredMark)
        Me.Controls.Add(Me.UserNameTextBox)
        Me.Controls.Add(Me.UserNameLabel)
        Me.Controls.Add(Me.GstinRequiredMark)
        Me.Controls.Add(Me.GstinTextBox)
        Me.Controls.Add(Me.GstinLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmewaylogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Way Bill GSP Register"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GstinRequiredMark As Label
    Friend WithEvents GstinTextBox As TextBox
    Friend WithEvents GstinLabel As Label
    Friend WithEvents UserNameRequiredMark As Label
    Friend WithEvents UserNameTextBox As TextBox
    Friend WithEvents UserNameLabel As Label
    Friend WithEvents PasswordRequiredMark As Label
    Friend WithEvents PasswordTextBox As TextBox
    Friend WithEvents PasswordLabel As Label
    Friend WithEvents RegisterButton As Button
    Friend WithEvents ImportantLabel As Label
    Friend WithEvents ImportantNoteLabel As Label
    Friend WithEvents VideoInstructionLabel As Label
    Friend WithEvents GspVideoLinkLabel As LinkLabel
End Class
