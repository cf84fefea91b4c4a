<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditUnitForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditUnitForm))
        Me.ActionGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.UnitNameBox = New System.Windows.Forms.TextBox()
        Me.UnitNameLabel = New System.Windows.Forms.Label()
        Me.ActionGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ActionGroup
        '
        Me.ActionGroup.Controls.Add(Me.SaveButton)
        Me.ActionGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroup.Location = New System.Drawing.Point(379, 103)
        Me.ActionGroup.Name = "GroupBox3"
        Me.ActionGroup.Size = New System.Drawing.Size(96, 60)
        Me.ActionGroup.TabIndex = 138
        Me.ActionGroup.TabStop = False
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
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.DetailsGroup.Controls.Add(Me.UnitNameBox)
        Me.DetailsGroup.Controls.Add(Me.UnitNameLabel)
        Me.DetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DetailsGroup.Location = New System.Drawing.Point(12, 11)
        Me.DetailsGroup.Name = "GroupBox1"
        Me.DetailsGroup.Size = New System.Drawing.Size(463, 86)
        Me.DetailsGroup.TabIndex = 137
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Unit Details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(83, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'UnitNameBox
        '
        Me.UnitNameBox.Location = New System.Drawing.Point(153, 36)
        Me.UnitNameBox.MaxLength = 10
        Me.UnitNameBox.Name = "txtname"
        Me.UnitNameBox.Size = New System.Drawing.Size(210, 23)
        Me.UnitNameBox.TabIndex = 0
        '
        'UnitNameLabel
        '
        Me.UnitNameLabel.AutoSize = True
        Me.UnitNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.UnitNameLabel.Name = "Label1"
        Me.UnitNameLabel.Size = New System.Drawing.Size(64, 15)
        Me.UnitNameLabel.TabIndex = 2
        Me.UnitNameLabel.Text = "Unit Name"
        '
        'EditUnitForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.ActionGroup)
        Me.Controls.Add(Me.DetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditunit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Unit"
        Me.ActionGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ActionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents UnitNameBox As System.Windows.Forms.TextBox
    Friend WithEvents UnitNameLabel As System.Windows.Forms.Label
End Class
