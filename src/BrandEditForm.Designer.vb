<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrandEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrandEditForm))
        Me.BrandDetailsBox = New System.Windows.Forms.GroupBox()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.BrandNameBox = New System.Windows.Forms.TextBox()
        Me.BrandNameLabel = New System.Windows.Forms.Label()
        Me.ActionBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.BrandDetailsBox.SuspendLayout()
        Me.ActionBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'BrandDetailsBox
        '
        Me.BrandDetailsBox.Controls.Add(Me.RequiredLabel)
        Me.BrandDetailsBox.Controls.Add(Me.BrandNameBox)
        Me.BrandDetailsBox.Controls.Add(Me.BrandNameLabel)
        Me.BrandDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.BrandDetailsBox.Location = New System.Drawing.Point(12, 11)
        Me.BrandDetailsBox.Name = "GroupBox1"
        Me.BrandDetailsBox.Size = New System.Drawing.Size(463, 86)
        Me.BrandDetailsBox.TabIndex = 135
        Me.BrandDetailsBox.TabStop = False
        Me.BrandDetailsBox.Text = "Brand Details"
        '
        'RequiredLabel
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(92, 37)
        Me.RequiredLabel.Name = "Label6"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 127
        Me.RequiredLabel.Text = "*"
        '
        'BrandNameBox
        '
        Me.BrandNameBox.Location = New System.Drawing.Point(153, 36)
        Me.BrandNameBox.MaxLength = 50
        Me.BrandNameBox.Name = "txtbrandname"
        Me.BrandNameBox.Size = New System.Drawing.Size(210, 23)
        Me.BrandNameBox.TabIndex = 0
        '
        'BrandNameLabel
        '
        Me.BrandNameLabel.AutoSize = True
        Me.BrandNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.BrandNameLabel.Name = "Label1"
        Me.BrandNameLabel.Size = New System.Drawing.Size(73, 15)
        Me.BrandNameLabel.TabIndex = 2
        Me.BrandNameLabel.Text = "Brand Name"
        '
        'ActionBox
        '
        Me.ActionBox.Controls.Add(Me.SaveButton)
        Me.ActionBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionBox.Location = New System.Drawing.Point(379, 103)
        Me.ActionBox.Name = "GroupBox3"
        Me.ActionBox.Size = New System.Drawing.Size(96, 60)
        Me.ActionBox.TabIndex = 136
        Me.ActionBox.TabStop = False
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
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Update"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'BrandEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.BrandDetailsBox)
        Me.Controls.Add(Me.ActionBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditbrand"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Brand"
        Me.BrandDetailsBox.ResumeLayout(False)
        Me.BrandDetailsBox.PerformLayout()
        Me.ActionBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BrandDetailsBox As GroupBox
    Friend WithEvents RequiredLabel As Label
    Friend WithEvents BrandNameBox As TextBox
    Friend WithEvents BrandNameLabel As Label
    Friend WithEvents ActionBox As GroupBox
    Friend WithEvents SaveButton As Button
End Class
