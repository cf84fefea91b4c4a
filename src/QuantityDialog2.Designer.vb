<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class QuantityDialog2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuantityDialog2))
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabelControl = New System.Windows.Forms.Label()
        Me.KgLabelControl = New System.Windows.Forms.Label()
        Me.GmLabelControl = New System.Windows.Forms.Label()
        Me.GramBox = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.StockLabelControl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btncancel
        '
        Me.BtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.FlatAppearance.BorderSize = 0
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.BtnCancel.ForeColor = System.Drawing.Color.White
        Me.BtnCancel.Location = New System.Drawing.Point(412, 1)
        Me.BtnCancel.Name = "btncancel"
        Me.BtnCancel.Size = New System.Drawing.Size(30, 30)
        Me.BtnCancel.TabIndex = 198
        Me.BtnCancel.TabStop = False
        Me.BtnCancel.Text = "x"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HintLabel.Location = New System.Drawing.Point(40, 134)
        Me.HintLabel.Name = "Label2"
        Me.HintLabel.Size = New System.Drawing.Size(367, 17)
        Me.HintLabel.TabIndex = 196
        Me.HintLabel.Text = "Press 'Enter' to add this quantity or 'ESC' to close this window"
        '
        'txtqty1
        '
        Me.QuantityBox.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityBox.Location = New System.Drawing.Point(146, 27)
        Me.QuantityBox.MaxLength = 7
        Me.QuantityBox.Name = "txtqty1"
        Me.QuantityBox.Size = New System.Drawing.Size(169, 43)
        Me.QuantityBox.TabIndex = 194
        '
        'Label1
        '
        Me.QuantityLabelControl.AutoSize = True
        Me.QuantityLabelControl.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuantityLabelControl.ForeColor = System.Drawing.Color.White
        Me.QuantityLabelControl.Location = New System.Drawing.Point(41, 31)
        Me.QuantityLabelControl.Name = "Label1"
        Me.QuantityLabelControl.Size = New System.Drawing.Size(93, 30)
        Me.QuantityLabelControl.TabIndex = 193
        Me.QuantityLabelControl.Text = "Quantity"
        '
        'lblkg
        '
        Me.KgLabelControl.BackColor = System.Drawing.Color.White
        Me.KgLabelControl.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KgLabelControl.ForeColor = System.Drawing.Color.Gray
        Me.KgLabelControl.Location = New System.Drawing.Point(254, 28)
        Me.KgLabelControl.Name = "lblkg"
        Me.KgLabelControl.Size = New System.Drawing.Size(58, 40)
        Me.KgLabelControl.TabIndex = 201
        Me.KgLabelControl.Text = "kg"
        Me.KgLabelControl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblgm
        '
        Me.GmLabelControl.BackColor = System.Drawing.Color.White
        Me.GmLabelControl.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GmLabelControl.ForeColor = System.Drawing.Color.Gray
        Me.GmLabelControl.Location = New System.Drawing.Point(254, 82)
        Me.GmLabelControl.Name = "lblgm"
        Me.GmLabelControl.Size = New System.Drawing.Size(58, 40)
        Me.GmLabelControl.TabIndex = 203
        Me.GmLabelControl.Text = "gm"
        Me.GmLabelControl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtqty2
        '
        Me.GramBox.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GramBox.Location = New System.Drawing.Point(146, 81)
        Me.GramBox.MaxLength = 7
        Me.GramBox.Name = "txtqty2"
        Me.GramBox.Size = New System.Drawing.Size(169, 43)
        Me.GramBox.TabIndex = 202
        '
        'btnok
        '
        Me.BtnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.BtnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.BtnOk.Image = ImageResources.IconExit18
        Me.BtnOk.Location = New System.Drawing.Point(321, 27)
        Me.BtnOk.Name = "btnok"
        Me.BtnOk.Size = New System.Drawing.Size(43, 43)
        Me.BtnOk.TabIndex = 197
        Me.BtnOk.TabStop = False
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'lblstock
        '
        Me.StockLabelControl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StockLabelControl.ForeColor = System.Drawing.Color.White
        Me.StockLabelControl.Location = New System.Drawing.Point(146, 3)
        Me.StockLabelControl.Name = "lblstock"
        Me.StockLabelControl.Size = New System.Drawing.Size(169, 23)
        Me.StockLabelControl.TabIndex = 204
        Me.StockLabelControl.Text = "Available Stock : 0"
        Me.StockLabelControl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmselectqty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(444, 158)
        Me.Controls.Add(Me.StockLabelControl)
        Me.Controls.Add(Me.GmLabelControl)
        Me.Controls.Add(Me.GramBox)
        Me.Controls.Add(Me.KgLabelControl)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.QuantityBox)
        Me.Controls.Add(Me.QuantityLabelControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmselectqty"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quantity"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnOk As Button
    Friend WithEvents HintLabel As Label
    Friend WithEvents QuantityBox As TextBox
    Friend WithEvents QuantityLabelControl As Label
    Friend WithEvents KgLabelControl As Label
    Friend WithEvents GmLabelControl As Label
    Friend WithEvents GramBox As TextBox
    Friend WithEvents StockLabelControl As Label
End Class
