<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditLocationForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditLocationForm))
        Me.LocationGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.LocationNameTextBox = New System.Windows.Forms.TextBox()
        Me.LocationNameLabelText = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.LocationGroupBox.SuspendLayout()
        Me.ButtonGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.LocationGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.LocationGroupBox.Controls.Add(Me.LocationNameTextBox)
        Me.LocationGroupBox.Controls.Add(Me.LocationNameLabelText)
        Me.LocationGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LocationGroupBox.Location = New System.Drawing.Point(12, 11)
        Me.LocationGroupBox.Name = "GroupBox1"
        Me.LocationGroupBox.Size = New System.Drawing.Size(463, 86)
        Me.LocationGroupBox.TabIndex = 137
        Me.LocationGroupBox.TabStop = False
        Me.LocationGroupBox.Text = "Location Details"
        '
        'Label6
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(108, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'txtname
        '
        Me.LocationNameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.LocationNameTextBox.MaxLength = 20
        Me.LocationNameTextBox.Name = "txtname"
        Me.LocationNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.LocationNameTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.LocationNameLabelText.AutoSize = True
        Me.LocationNameLabelText.Location = New System.Drawing.Point(23, 39)
        Me.LocationNameLabelText.Name = "Label1"
        Me.LocationNameLabelText.Size = New System.Drawing.Size(88, 15)
        Me.LocationNameLabelText.TabIndex = 2
        Me.LocationNameLabelText.Text = "Location Name"
        '
        'GroupBox3
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(379, 103)
        Me.ButtonGroupBox.Name = "GroupBox3"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(96, 60)
        Me.ButtonGroupBox.TabIndex = 138
        Me.ButtonGroupBox.TabStop = False
        '
        'btnsave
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
        'frmeditlocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.LocationGroupBox)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditlocation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Location"
        Me.LocationGroupBox.ResumeLayout(False)
        Me.LocationGroupBox.PerformLayout()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LocationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents LocationNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LocationNameLabelText As System.Windows.Forms.Label
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
