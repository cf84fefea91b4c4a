<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarcodeTemplateForm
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
        Me.Labels65Button = New System.Windows.Forms.Button()
        Me.Labels48Button = New System.Windows.Forms.Button()
        Me.Labels24Button = New System.Windows.Forms.Button()
        Me.Labels12Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn65
        '
        Me.Labels65Button.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels65Button.Location = New System.Drawing.Point(13, 12)
        Me.Labels65Button.Name = "btn65"
        Me.Labels65Button.Size = New System.Drawing.Size(259, 30)
        Me.Labels65Button.TabIndex = 0
        Me.Labels65Button.Text = "65 Labels (38 x 21 mm)"
        Me.Labels65Button.UseVisualStyleBackColor = True
        '
        'btn48
        '
        Me.Labels48Button.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels48Button.Location = New System.Drawing.Point(13, 53)
        Me.Labels48Button.Name = "btn48"
        Me.Labels48Button.Size = New System.Drawing.Size(259, 30)
        Me.Labels48Button.TabIndex = 1
        Me.Labels48Button.Text = "48 Labels (48 x 24 mm)"
        Me.Labels48Button.UseVisualStyleBackColor = True
        '
        'btn24
        '
        Me.Labels24Button.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels24Button.Location = New System.Drawing.Point(13, 94)
        Me.Labels24Button.Name = "btn24"
        Me.Labels24Button.Size = New System.Drawing.Size(259, 30)
        Me.Labels24Button.TabIndex = 2
        Me.Labels24Button.Text = "24 Labels (64 x 34 mm)"
        Me.Labels24Button.UseVisualStyleBackColor = True
        '
        'btn12
        '
        Me.Labels12Button.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labels12Button.Location = New System.Drawing.Point(13, 135)
        Me.Labels12Button.Name = "btn12"
        Me.Labels12Button.Size = New System.Drawing.Size(259, 30)
        Me.Labels12Button.TabIndex = 3
        Me.Labels12Button.Text = "12 Labels (100 x 44 mm)"
        Me.Labels12Button.UseVisualStyleBackColor = True
        '
        'frmselectbarcodetemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(284, 177)
        Me.Controls.Add(Me.Labels12Button)
        Me.Controls.Add(Me.Labels24Button)
        Me.Controls.Add(Me.Labels48Button)
        Me.Controls.Add(Me.Labels65Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmselectbarcodetemplate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select A4 Barcode Template"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Labels65Button As System.Windows.Forms.Button
    Friend WithEvents Labels48Button As System.Windows.Forms.Button
    Friend WithEvents Labels24Button As System.Windows.Forms.Button
    Friend WithEvents Labels12Button As System.Windows.Forms.Button
End Class
