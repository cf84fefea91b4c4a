<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SetPriceCategoryForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetPriceCategoryForm))
        Me.GeneralLabel = New System.Windows.Forms.Label()
        Me.SalePrice2Label = New System.Windows.Forms.Label()
        Me.SalePrice3Label = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'GeneralLabel
        '
        Me.GeneralLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GeneralLabel.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.GeneralLabel.ForeColor = System.Drawing.Color.White
        Me.GeneralLabel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralLabel.Name = "lblcat1"
        Me.GeneralLabel.Size = New System.Drawing.Size(318, 50)
        Me.GeneralLabel.TabIndex = 221
        Me.GeneralLabel.Text = "General"
        Me.GeneralLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePrice2Label
        '
        Me.SalePrice2Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePrice2Label.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.SalePrice2Label.ForeColor = System.Drawing.Color.White
        Me.SalePrice2Label.Location = New System.Drawing.Point(0, 50)
        Me.SalePrice2Label.Name = "lblcat2"
        Me.SalePrice2Label.Size = New System.Drawing.Size(318, 50)
        Me.SalePrice2Label.TabIndex = 222
        Me.SalePrice2Label.Text = "Sale Price 2"
        Me.SalePrice2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SalePrice3Label
        '
        Me.SalePrice3Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SalePrice3Label.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.SalePrice3Label.ForeColor = System.Drawing.Color.White
        Me.SalePrice3Label.Location = New System.Drawing.Point(0, 100)
        Me.SalePrice3Label.Name = "lblcat3"
        Me.SalePrice3Label.Size = New System.Drawing.Size(318, 50)
        Me.SalePrice3Label.TabIndex = 223
        Me.SalePrice3Label.Text = "Sale Price 3"
        Me.SalePrice3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CancelButton
        '
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.CancelButton.ForeColor = System.Drawing.Color.White
        Me.CancelButton.Location = New System.Drawing.Point(276, 181)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(30, 30)
        Me.CancelButton.TabIndex = 224
        Me.CancelButton.TabStop = False
        Me.CancelButton.Text = "x"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.FlatAppearance.BorderSize = 0
        Me.OkButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OkButton.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.OkButton.ForeColor = System.Drawing.Color.White
        Me.OkButton.Location = New System.Drawing.Point(161, 181)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(30, 30)
        Me.OkButton.TabIndex = 225
        Me.OkButton.TabStop = False
        Me.OkButton.Text = "ok"
        Me.OkButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'SetPriceCategoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(318, 150)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.SalePrice3Label)
        Me.Controls.Add(Me.SalePrice2Label)
        Me.Controls.Add(Me.GeneralLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsetpricecategory"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Price Category"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GeneralLabel As System.Windows.Forms.Label
    Friend WithEvents SalePrice2Label As System.Windows.Forms.Label
    Friend WithEvents SalePrice3Label As System.Windows.Forms.Label
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
End Class
