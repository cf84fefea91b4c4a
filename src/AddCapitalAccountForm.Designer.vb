<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddCapitalAccountForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddCapitalAccountForm))
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AcNameTextBox = New System.Windows.Forms.TextBox()
        Me.CapitalNameLabel = New System.Windows.Forms.Label()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AccountDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ErrorAcNamePictureBox = New System.Windows.Forms.PictureBox()
        Me.SaveGroupBox.SuspendLayout()
        Me.AccountDetailsGroupBox.SuspendLayout()
        CType(Me.ErrorAcNamePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(89, 21)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'txtacname
        '
        Me.AcNameTextBox.Location = New System.Drawing.Point(16, 42)
        Me.AcNameTextBox.MaxLength = 50
        Me.AcNameTextBox.Name = "txtacname"
        Me.AcNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.AcNameTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.CapitalNameLabel.AutoSize = True
        Me.CapitalNameLabel.Location = New System.Drawing.Point(13, 24)
        Me.CapitalNameLabel.Name = "Label1"
        Me.CapitalNameLabel.Size = New System.Drawing.Size(79, 15)
        Me.CapitalNameLabel.TabIndex = 2
        Me.CapitalNameLabel.Text = "Capital Name"
        '
        'GroupBox7
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(178, 102)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroupBox.TabIndex = 177
        Me.SaveGroupBox.TabStop = False
        '
        'btnsave
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.AccountDetailsGroupBox.Controls.Add(Me.ErrorAcNamePictureBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.AcNameTextBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.CapitalNameLabel)
        Me.AccountDetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountDetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AccountDetailsGroupBox.Name = "GroupBox1"
        Me.AccountDetailsGroupBox.Size = New System.Drawing.Size(260, 84)
        Me.AccountDetailsGroupBox.TabIndex = 176
        Me.AccountDetailsGroupBox.TabStop = False
        Me.AccountDetailsGroupBox.Text = "Account details"
        '
        'ErrorAcName
        '
        Me.ErrorAcNamePictureBox.Image = ImageResources.IconError24
        Me.ErrorAcNamePictureBox.Location = New System.Drawing.Point(232, 41)
        Me.ErrorAcNamePictureBox.Name = "ErrorAcName"
        Me.ErrorAcNamePictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAcNamePictureBox.TabIndex = 203
        Me.ErrorAcNamePictureBox.TabStop = False
        Me.ErrorAcNamePictureBox.Visible = False
        '
        'frmaddcapitalmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(283, 171)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.AccountDetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddcapitalmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Capital Account"
        Me.SaveGroupBox.ResumeLayout(False)
        Me.AccountDetailsGroupBox.ResumeLayout(False)
        Me.AccountDetailsGroupBox.PerformLayout()
        CType(Me.ErrorAcNamePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ErrorAcNamePictureBox As PictureBox
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AcNameTextBox As TextBox
    Friend WithEvents CapitalNameLabel As Label
    Friend WithEvents SaveGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AccountDetailsGroupBox As GroupBox
End Class
