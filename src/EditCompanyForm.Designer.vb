<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditCompanyForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditCompanyForm))
        Me.CompanyGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.CompanyNameBox = New System.Windows.Forms.TextBox()
        Me.CompanyNameLabel = New System.Windows.Forms.Label()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CompanyGroup.SuspendLayout()
        Me.ButtonGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'CompanyGroup
        '
        Me.CompanyGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.CompanyGroup.Controls.Add(Me.CompanyNameBox)
        Me.CompanyGroup.Controls.Add(Me.CompanyNameLabel)
        Me.CompanyGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CompanyGroup.Location = New System.Drawing.Point(12, 11)
        Me.CompanyGroup.Name = "GroupBox1"
        Me.CompanyGroup.Size = New System.Drawing.Size(463, 86)
        Me.CompanyGroup.TabIndex = 137
        Me.CompanyGroup.TabStop = False
        Me.CompanyGroup.Text = "Company Details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(115, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'CompanyNameBox
        '
        Me.CompanyNameBox.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CompanyNameBox.Location = New System.Drawing.Point(153, 36)
        Me.CompanyNameBox.MaxLength = 50
        Me.CompanyNameBox.Name = "txtbrandname"
        Me.CompanyNameBox.Size = New System.Drawing.Size(210, 25)
        Me.CompanyNameBox.TabIndex = 0
        '
        'CompanyNameLabel
        '
        Me.CompanyNameLabel.AutoSize = True
        Me.CompanyNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.CompanyNameLabel.Name = "Label1"
        Me.CompanyNameLabel.Size = New System.Drawing.Size(94, 15)
        Me.CompanyNameLabel.TabIndex = 2
        Me.CompanyNameLabel.Text = "Company Name"
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Controls.Add(Me.SaveButton)
        Me.ButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroup.Location = New System.Drawing.Point(379, 103)
        Me.ButtonGroup.Name = "GroupBox3"
        Me.ButtonGroup.Size = New System.Drawing.Size(96, 60)
        Me.ButtonGroup.TabIndex = 138
        Me.ButtonGroup.TabStop = False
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
        'EditCompanyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.CompanyGroup)
        Me.Controls.Add(Me.ButtonGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditmulticompany"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Company"
        Me.CompanyGroup.ResumeLayout(False)
        Me.CompanyGroup.PerformLayout()
        Me.ButtonGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CompanyGroup As GroupBox
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents CompanyNameBox As TextBox
    Friend WithEvents CompanyNameLabel As Label
    Friend WithEvents ButtonGroup As GroupBox
    Friend WithEvents SaveButton As Button
End Class
