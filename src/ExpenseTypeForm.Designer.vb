<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExpenseTypeForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExpenseTypeForm))
        Me.IndirectExpenseButton = New System.Windows.Forms.Button()
        Me.OtherExpenseButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'IndirectExpenseButton
        '
        Me.IndirectExpenseButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirectExpenseButton.Location = New System.Drawing.Point(12, 12)
        Me.IndirectExpenseButton.Name = "btnindirect"
        Me.IndirectExpenseButton.Size = New System.Drawing.Size(200, 50)
        Me.IndirectExpenseButton.TabIndex = 1
        Me.IndirectExpenseButton.Text = "Indirect Expense"
        Me.IndirectExpenseButton.UseVisualStyleBackColor = True
        '
        'OtherExpenseButton
        '
        Me.OtherExpenseButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherExpenseButton.Location = New System.Drawing.Point(235, 12)
        Me.OtherExpenseButton.Name = "btnother"
        Me.OtherExpenseButton.Size = New System.Drawing.Size(200, 50)
        Me.OtherExpenseButton.TabIndex = 2
        Me.OtherExpenseButton.Text = "Other Expense"
        Me.OtherExpenseButton.UseVisualStyleBackColor = True
        '
        'ExpenseTypeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(446, 72)
        Me.Controls.Add(Me.OtherExpenseButton)
        Me.Controls.Add(Me.IndirectExpenseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmchooseexpense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Expense Type"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents IndirectExpenseButton As Button
    Friend WithEvents OtherExpenseButton As Button
End Class
