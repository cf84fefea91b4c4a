<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataBackupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataBackupForm))
        Me.BackupGroup = New System.Windows.Forms.GroupBox()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.PathBox = New System.Windows.Forms.TextBox()
        Me.InstructionLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.BrowseLabel = New System.Windows.Forms.Label()
        Me.BackupGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackupGroup
        '
        Me.BackupGroup.Controls.Add(Me.StartButton)
        Me.BackupGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BackupGroup.Location = New System.Drawing.Point(623, 111)
        Me.BackupGroup.Name = "GroupBox16"
        Me.BackupGroup.Size = New System.Drawing.Size(94, 62)
        Me.BackupGroup.TabIndex = 211
        Me.BackupGroup.TabStop = False
        '
        'StartButton
        '
        Me.StartButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.StartButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StartButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StartButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.StartButton.ForeColor = System.Drawing.Color.White
        Me.StartButton.Image = ImageResources.IconDatabaseAdministrator24
        Me.StartButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StartButton.Location = New System.Drawing.Point(7, 17)
        Me.StartButton.Name = "btnrestore"
        Me.StartButton.Size = New System.Drawing.Size(80, 35)
        Me.StartButton.TabIndex = 19
        Me.StartButton.Text = "Start"
        Me.StartButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StartButton.UseVisualStyleBackColor = False
        '
        'PathBox
        '
        Me.PathBox.BackColor = System.Drawing.SystemColors.Window
        Me.PathBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PathBox.Location = New System.Drawing.Point(15, 42)
        Me.PathBox.MaxLength = 200
        Me.PathBox.Name = "txtpath"
        Me.PathBox.ReadOnly = True
        Me.PathBox.Size = New System.Drawing.Size(407, 25)
        Me.PathBox.TabIndex = 209
        Me.PathBox.TabStop = False
        '
        'InstructionLabel
        '
        Me.InstructionLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstructionLabel.Location = New System.Drawing.Point(12, 15)
        Me.InstructionLabel.Name = "Label6"
        Me.InstructionLabel.Size = New System.Drawing.Size(704, 24)
        Me.InstructionLabel.TabIndex = 208
        Me.InstructionLabel.Text = "Please specify the backup location."
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.NoteLabel.Location = New System.Drawing.Point(12, 75)
        Me.NoteLabel.Name = "Label1"
        Me.NoteLabel.Size = New System.Drawing.Size(397, 17)
        Me.NoteLabel.TabIndex = 212
        Me.NoteLabel.Text = "Note : This window will close automatically after database backup. "
        '
        'BrowseLabel
        '
        Me.BrowseLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BrowseLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BrowseLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseLabel.ForeColor = System.Drawing.Color.White
        Me.BrowseLabel.Image = ImageResources.IconOpenedFolder22
        Me.BrowseLabel.Location = New System.Drawing.Point(374, 42)
        Me.BrowseLabel.Name = "lblbrowse"
        Me.BrowseLabel.Size = New System.Drawing.Size(47, 25)
        Me.BrowseLabel.TabIndex = 213
        Me.BrowseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataBackupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(730, 183)
        Me.Controls.Add(Me.BackupGroup)
        Me.Controls.Add(Me.BrowseLabel)
        Me.Controls.Add(Me.PathBox)
        Me.Controls.Add(Me.InstructionLabel)
        Me.Controls.Add(Me.NoteLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmultibackuptool"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Backup Tool"
        Me.BackupGroup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BackupGroup As GroupBox
    Friend WithEvents StartButton As Button
    Friend WithEvents BrowseLabel As Label
    Friend WithEvents PathBox As TextBox
    Friend WithEvents InstructionLabel As Label
    Friend WithEvents NoteLabel As Label
End Class
