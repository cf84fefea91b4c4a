Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause stays with the field. Assigning a
    ''' new control moves those handlers to it, and assigning Nothing detaches them. Friend scope
    ''' lets other code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents FirstMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FourthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FifthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SixthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeventhMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EighthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NinthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EleventhMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwelfthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirteenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FourteenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FifteenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SixteenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeventeenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EighteenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NineteenthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwentiethMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwentyFirstMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwentySecondMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwentyThirdMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents FirstLabel2 As System.Windows.Forms.Label
    Friend WithEvents SecondPictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ContextMenuStrip opens on right-click only when it is assigned to a control's
    ''' ContextMenuStrip property. Otherwise it must be opened with Show.
    ''' </summary>
    Friend WithEvents FirstContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TwentyFourthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwentyFifthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondLabel2 As System.Windows.Forms.Label
    Friend WithEvents ThirdPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TwentySixthMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwentySeventhMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstPanel As System.Windows.Forms.Panel
    Friend WithEvents TwentyEighthMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' BackgroundWorker raises DoWork on a thread-pool thread, so DoWork handlers must not touch
    ''' this form's controls. ProgressChanged and RunWorkerCompleted come back on the UI thread when
    ''' RunWorkerAsync is called from it. Calling RunWorkerAsync again while IsBusy is true throws
    ''' an InvalidOperationException.
    ''' </summary>
    Friend WithEvents BackgroundWorkerHost As System.ComponentModel.BackgroundWorker
    Friend WithEvents ThirdLabel2 As System.Windows.Forms.Label
    Friend WithEvents FirstButton As System.Windows.Forms.Button
    Friend WithEvents SecondButton As System.Windows.Forms.Button
    Friend WithEvents SecondContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TwentyNinthMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondPanel As System.Windows.Forms.Panel
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents ThirdButton As System.Windows.Forms.Button
    Friend WithEvents ThirtiethMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstLinkLabel As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' TableLayoutPanel places child controls by row and column. Changing the row or column count
    ''' or styles moves existing children.
    ''' </summary>
    Friend WithEvents FirstTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ThirdPanel As System.Windows.Forms.Panel
    Friend WithEvents FourthPanel As System.Windows.Forms.Panel
    Friend WithEvents SecondTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthPanel As System.Windows.Forms.Panel
    Friend WithEvents SixthPanel As System.Windows.Forms.Panel
    Friend WithEvents SeventhPanel As System.Windows.Forms.Panel
    Friend WithEvents EighthPanel As System.Windows.Forms.Panel
    Friend WithEvents NinthPanel As System.Windows.Forms.Panel
End Class
