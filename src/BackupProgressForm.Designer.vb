<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupProgressForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BackupProgressForm))
        Me.BackupProgressBar = New System.Windows.Forms.ProgressBar()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.BackupWorker = New System.ComponentModel.BackgroundWorker()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'BackupProgressBar
        '
        Me.BackupProgressBar.Location = New System.Drawing.Point(26, 47)
        Me.BackupProgressBar.Name = "ProgressBar1"
        Me.BackupProgressBar.Size = New System.Drawing.Size(597, 23)
        Me.BackupProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.BackupProgressBar.TabIndex = 5
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(23, 17)
        Me.MessageLabel.Name = "Label1"
        Me.MessageLabel.Size = New System.Drawing.Size(245, 17)
        Me.MessageLabel.TabIndex = 4
        Me.MessageLabel.Text = "Please wait while we are taking backup...."
        '
        'BackupWorker
        '
        Me.BackupWorker.WorkerSupportsCancellation = True
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.WarningLabel.ForeColor = System.Drawing.Color.Red
        Me.WarningLabel.Location = New System.Drawing.Point(23, 122)
        Me.WarningLabel.Name = "Label3"
        Me.WarningLabel.Size = New System.Drawing.Size(565, 17)
        Me.WarningLabel.TabIndex = 7
        Me.WarningLabel.Text = "Warning : Do not shutdown, force close computer or application otherwise you may " & _
    "loose data."
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.NoteLabel.Location = New System.Drawing.Point(23, 79)
        Me.NoteLabel.Name = "Label2"
        Me.NoteLabel.Size = New System.Drawing.Size(378, 17)
        Me.NoteLabel.TabIndex = 6
        Me.NoteLabel.Text = "Note : This window will close automatically after taking backup. "
        '
        'PollTimer
        '
        Me.PollTimer.Interval = 2000
        '
        'BackupProgressForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(647, 156)
        Me.ControlBox = False
        Me.Controls.Add(Me.BackupProgressBar)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.NoteLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstartbackup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZalvoVia Data Backup Tool"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BackupProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents BackupWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents PollTimer As System.Windows.Forms.Timer

End Class
