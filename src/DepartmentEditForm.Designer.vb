<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DepartmentEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DepartmentEditForm))
        Me.GroupBoxButtons = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.GroupBoxDetails = New System.Windows.Forms.GroupBox()
        Me.LblAsterisk = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblDepartmentName = New System.Windows.Forms.Label()
        Me.GroupBoxButtons.SuspendLayout()
        Me.GroupBoxDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxButtons
        '
        Me.GroupBoxButtons.Controls.Add(Me.BtnSave)
        Me.GroupBoxButtons.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxButtons.Location = New System.Drawing.Point(379, 103)
        Me.GroupBoxButtons.Name = "GroupBox3"
        Me.GroupBoxButtons.Size = New System.Drawing.Size(96, 60)
        Me.GroupBoxButtons.TabIndex = 140
        Me.GroupBoxButtons.TabStop = False
        '
        'BtnSave
        '
        Me.BtnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BtnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSave.FlatAppearance.BorderSize = 0
        Me.BtnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSave.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnSave.ForeColor = System.Drawing.Color.White
        Me.BtnSave.Image = ImageResources.IconSave24
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(6, 16)
        Me.BtnSave.Name = "btnsave"
        Me.BtnSave.Size = New System.Drawing.Size(84, 35)
        Me.BtnSave.TabIndex = 1
        Me.BtnSave.Text = "Update"
        Me.BtnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'GroupBoxDetails
        '
        Me.GroupBoxDetails.Controls.Add(Me.LblAsterisk)
        Me.GroupBoxDetails.Controls.Add(Me.TxtName)
        Me.GroupBoxDetails.Controls.Add(Me.LblDepartmentName)
        Me.GroupBoxDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxDetails.Location = New System.Drawing.Point(12, 11)
        Me.GroupBoxDetails.Name = "GroupBox1"
        Me.GroupBoxDetails.Size = New System.Drawing.Size(463, 86)
        Me.GroupBoxDetails.TabIndex = 139
        Me.GroupBoxDetails.TabStop = False
        Me.GroupBoxDetails.Text = "Department Details"
        '
        'LblAsterisk
        '
        Me.LblAsterisk.AutoSize = True
        Me.LblAsterisk.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAsterisk.ForeColor = System.Drawing.Color.Red
        Me.LblAsterisk.Location = New System.Drawing.Point(125, 37)
        Me.LblAsterisk.Name = "Label6"
        Me.LblAsterisk.Size = New System.Drawing.Size(12, 15)
        Me.LblAsterisk.TabIndex = 127
        Me.LblAsterisk.Text = "*"
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(153, 36)
        Me.TxtName.MaxLength = 50
        Me.TxtName.Name = "txtname"
        Me.TxtName.Size = New System.Drawing.Size(210, 23)
        Me.TxtName.TabIndex = 0
        '
        'LblDepartmentName
        '
        Me.LblDepartmentName.AutoSize = True
        Me.LblDepartmentName.Location = New System.Drawing.Point(23, 39)
        Me.LblDepartmentName.Name = "Label1"
        Me.LblDepartmentName.Size = New System.Drawing.Size(105, 15)
        Me.LblDepartmentName.TabIndex = 2
        Me.LblDepartmentName.Text = "Department Name"
        '
        'DepartmentEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.GroupBoxButtons)
        Me.Controls.Add(Me.GroupBoxDetails)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditdepartment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Department"
        Me.GroupBoxButtons.ResumeLayout(False)
        Me.GroupBoxDetails.ResumeLayout(False)
        Me.GroupBoxDetails.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxButtons As GroupBox
    Friend WithEvents BtnSave As Button
    Friend WithEvents GroupBoxDetails As GroupBox
    Friend WithEvents LblAsterisk As Label
    Friend WithEvents TxtName As TextBox
    Friend WithEvents LblDepartmentName As Label
End Class
