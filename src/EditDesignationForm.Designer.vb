<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EditDesignationForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditDesignationForm))
        Me.ActionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DesignationGroupBox = New System.Windows.Forms.GroupBox()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.ActionsGroupBox.SuspendLayout()
        Me.DesignationGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ActionsGroupBox
        '
        Me.ActionsGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroupBox.Location = New System.Drawing.Point(379, 104)
        Me.ActionsGroupBox.Name = "GroupBox3"
        Me.ActionsGroupBox.Size = New System.Drawing.Size(96, 60)
        Me.ActionsGroupBox.TabIndex = 142
        Me.ActionsGroupBox.TabStop = False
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Update"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'DesignationGroupBox
        '
        Me.DesignationGroupBox.Controls.Add(Me.RequiredLabel)
        Me.DesignationGroupBox.Controls.Add(Me.NameTextBox)
        Me.DesignationGroupBox.Controls.Add(Me.NameLabel)
        Me.DesignationGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DesignationGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.DesignationGroupBox.Name = "GroupBox1"
        Me.DesignationGroupBox.Size = New System.Drawing.Size(463, 86)
        Me.DesignationGroupBox.TabIndex = 141
        Me.DesignationGroupBox.TabStop = False
        Me.DesignationGroupBox.Text = "Designation Details"
        '
        'RequiredLabel
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(125, 37)
        Me.RequiredLabel.Name = "Label6"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 127
        Me.RequiredLabel.Text = "*"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "txtname"
        Me.NameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.NameTextBox.TabIndex = 0
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(23, 39)
        Me.NameLabel.Name = "Label1"
        Me.NameLabel.Size = New System.Drawing.Size(105, 15)
        Me.NameLabel.TabIndex = 2
        Me.NameLabel.Text = "Designation Name"
        '
        'EditDesignationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.ActionsGroupBox)
        Me.Controls.Add(Me.DesignationGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditdesignation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Designation"
        Me.ActionsGroupBox.ResumeLayout(False)
        Me.DesignationGroupBox.ResumeLayout(False)
        Me.DesignationGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ActionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents DesignationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameLabel As System.Windows.Forms.Label
End Class
