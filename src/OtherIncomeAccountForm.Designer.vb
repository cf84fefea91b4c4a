<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OtherIncomeAccountForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OtherIncomeAccountForm))
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AccountNameTextBox = New System.Windows.Forms.TextBox()
        Me.IncomeTypeLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.AccountDetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ErrorAcNameIcon = New System.Windows.Forms.PictureBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptionLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox.SuspendLayout()
        Me.AccountDetailsGroupBox.SuspendLayout()
        CType(Me.ErrorAcNameIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(83, 21)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'AccountNameTextBox
        '
        Me.AccountNameTextBox.Location = New System.Drawing.Point(16, 42)
        Me.AccountNameTextBox.MaxLength = 50
        Me.AccountNameTextBox.Name = "txtacname"
        Me.AccountNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.AccountNameTextBox.TabIndex = 0
        '
        'IncomeTypeLabel
        '
        Me.IncomeTypeLabel.AutoSize = True
        Me.IncomeTypeLabel.Location = New System.Drawing.Point(13, 24)
        Me.IncomeTypeLabel.Name = "Label1"
        Me.IncomeTypeLabel.Size = New System.Drawing.Size(74, 15)
        Me.IncomeTypeLabel.TabIndex = 2
        Me.IncomeTypeLabel.Text = "Income Type"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(178, 171)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroupBox.TabIndex = 179
        Me.ButtonGroupBox.TabStop = False
        '
        'AccountDetailsGroupBox
        '
        Me.AccountDetailsGroupBox.Controls.Add(Me.DescriptionTextBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.DescriptionLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.ErrorAcNameIcon)
        Me.AccountDetailsGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AccountDetailsGroupBox.Controls.Add(Me.AccountNameTextBox)
        Me.AccountDetailsGroupBox.Controls.Add(Me.IncomeTypeLabel)
        Me.AccountDetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AccountDetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AccountDetailsGroupBox.Name = "GroupBox1"
        Me.AccountDetailsGroupBox.Size = New System.Drawing.Size(260, 153)
        Me.AccountDetailsGroupBox.TabIndex = 178
        Me.AccountDetailsGroupBox.TabStop = False
        Me.AccountDetailsGroupBox.Text = "Account details"
        '
        'SaveButton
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
        'ErrorAcNameIcon
        '
        Me.ErrorAcNameIcon.Image = ImageResources.IconError24
        Me.ErrorAcNameIcon.Location = New System.Drawing.Point(232, 41)
        Me.ErrorAcNameIcon.Name = "ErrorAcName"
        Me.ErrorAcNameIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAcNameIcon.TabIndex = 203
        Me.ErrorAcNameIcon.TabStop = False
        Me.ErrorAcNameIcon.Visible = False
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Location = New System.Drawing.Point(16, 88)
        Me.DescriptionTextBox.MaxLength = 100
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "txtdesc"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(210, 53)
        Me.DescriptionTextBox.TabIndex = 1
        '
        'DescriptionLabel
        '
        Me.DescriptionLabel.AutoSize = True
        Me.DescriptionLabel.Location = New System.Drawing.Point(13, 70)
        Me.DescriptionLabel.Name = "Label2"
        Me.DescriptionLabel.Size = New System.Drawing.Size(67, 15)
        Me.DescriptionLabel.TabIndex = 205
        Me.DescriptionLabel.Text = "Description"
        '
        'OtherIncomeAccountForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(283, 240)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.AccountDetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmotherincomeaddmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Other Income Master"
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.AccountDetailsGroupBox.ResumeLayout(False)
        Me.AccountDetailsGroupBox.PerformLayout()
        CType(Me.ErrorAcNameIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AccountNameTextBox As TextBox
    Friend WithEvents IncomeTypeLabel As Label
    Friend WithEvents ButtonGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AccountDetailsGroupBox As GroupBox
    Friend WithEvents ErrorAcNameIcon As PictureBox
    Friend WithEvents DescriptionTextBox As TextBox
    Friend WithEvents DescriptionLabel As Label
End Class
