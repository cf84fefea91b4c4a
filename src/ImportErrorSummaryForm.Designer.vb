<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportErrorSummaryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportErrorSummaryForm))
        Me.ErrorTextBox = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'ErrorTextBox
        '
        Me.ErrorTextBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ErrorTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ErrorTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorTextBox.Location = New System.Drawing.Point(12, 12)
        Me.ErrorTextBox.Name = "RichTextBox1"
        Me.ErrorTextBox.ReadOnly = True
        Me.ErrorTextBox.Size = New System.Drawing.Size(930, 476)
        Me.ErrorTextBox.TabIndex = 0
        Me.ErrorTextBox.Text = ""
        '
        'frmimporterrors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(954, 500)
        Me.Controls.Add(Me.ErrorTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmimporterrors"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Error Summary"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ErrorTextBox As RichTextBox
End Class
