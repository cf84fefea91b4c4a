<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataRestoreForm2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataRestoreForm2))
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.LogoBox = New System.Windows.Forms.PictureBox()
        Me.RestoreGroup = New System.Windows.Forms.GroupBox()
        Me.RestoreButton = New System.Windows.Forms.Button()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.BrowseLabel = New System.Windows.Forms.Label()
        Me.PathTextBox = New System.Windows.Forms.TextBox()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.HeaderPanel.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RestoreGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.Color.White
        Me.HeaderPanel.Controls.Add(Me.LogoBox)
        Me.HeaderPanel.Location = New System.Drawing.Point(-2, 0)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(754, 100)
        Me.HeaderPanel.TabIndex = 137
        '
        'LogoBox
        '
        Me.LogoBox.Location = New System.Drawing.Point(26, 23)
        Me.LogoBox.Name = "PictureBox1"
        Me.LogoBox.Size = New System.Drawing.Size(206, 50)
        Me.LogoBox.TabIndex = 0
        Me.LogoBox.TabStop = False
        '
        'RestoreGroup
        '
        Me.RestoreGroup.Controls.Add(Me.RestoreButton)
        Me.RestoreGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RestoreGroup.Location = New System.Drawing.Point(636, 424)
        Me.RestoreGroup.Name = "GroupBox16"
        Me.RestoreGroup.Size = New System.Drawing.Size(103, 62)
        Me.RestoreGroup.TabIndex = 146
        Me.RestoreGroup.TabStop = False
        '
        'RestoreButton
        '
        Me.RestoreButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.RestoreButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RestoreButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RestoreButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.RestoreButton.ForeColor = System.Drawing.Color.White
        Me.RestoreButton.Image = ImageResources.IconSave24
        Me.RestoreButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RestoreButton.Location = New System.Drawing.Point(6, 17)
        Me.RestoreButton.Name = "btnrestore"
        Me.RestoreButton.Size = New System.Drawing.Size(91, 35)
        Me.RestoreButton.TabIndex = 19
        Me.RestoreButton.Text = "Restore"
        Me.RestoreButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RestoreButton.UseVisualStyleBackColor = False
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(24, 120)
        Me.MessageLabel.Name = "Label1"
        Me.MessageLabel.Size = New System.Drawing.Size(417, 21)
        Me.MessageLabel.TabIndex = 139
        Me.MessageLabel.Text = "Oops!! It seems that application cannot find valid data files."
        '
        'InstructionLabel
        '
        Me.InstructionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructionLabel.Location = New System.Drawing.Point(25, 178)
        Me.InstructionLabel.Name = "Label6"
        Me.InstructionLabel.Size = New System.Drawing.Size(704, 47)
        Me.InstructionLabel.TabIndex = 138
        Me.InstructionLabel.Text = "Please specify data file which you want to restore."
        '
        'BrowseLabel
        '
        Me.BrowseLabel.AutoSize = True
        Me.BrowseLabel.BackColor = System.Drawing.Color.White
        Me.BrowseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BrowseLabel.ForeColor = System.Drawing.Color.Gray
        Me.BrowseLabel.Location = New System.Drawing.Point(390, 208)
        Me.BrowseLabel.Name = "lblprimarybrowse"
        Me.BrowseLabel.Size = New System.Drawing.Size(42, 13)
        Me.BrowseLabel.TabIndex = 149
        Me.BrowseLabel.Text = "Browse"
        '
        'PathTextBox
        '
        Me.PathTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PathTextBox.Location = New System.Drawing.Point(28, 205)
        Me.PathTextBox.MaxLength = 200
        Me.PathTextBox.Name = "txtpath"
        Me.PathTextBox.Size = New System.Drawing.Size(407, 20)
        Me.PathTextBox.TabIndex = 147
        '
        'WarningLabel
        '
        Me.WarningLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.ForeColor = System.Drawing.Color.Red
        Me.WarningLabel.Location = New System.Drawing.Point(25, 244)
        Me.WarningLabel.Name = "Label2"
        Me.WarningLabel.Size = New System.Drawing.Size(714, 47)
        Me.WarningLabel.TabIndex = 150
        Me.WarningLabel.Text = "Warning : This action is irreversible in nature and cannot be stopped once starte" & _
    "d. You may contact System Administrator or Technical Support to guide you throug" & _
    "h this process. "
        '
        'frminvaliddatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(751, 498)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.BrowseLabel)
        Me.Controls.Add(Me.PathTextBox)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.RestoreGroup)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.InstructionLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frminvaliddatabase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Weltazo ZalvoVia Data Restore Tool"
        Me.HeaderPanel.ResumeLayout(False)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RestoreGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HeaderPanel As System.Windows.Forms.Panel
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents RestoreGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RestoreButton As System.Windows.Forms.Button
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents InstructionLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseLabel As System.Windows.Forms.Label
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
End Class
