<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TableEditForm))
        Me.TableDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.TableNameTextBox = New System.Windows.Forms.TextBox()
        Me.TableNameLabel = New System.Windows.Forms.Label()
        Me.UpdateGroup = New System.Windows.Forms.GroupBox()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.TableDetailsGroup.SuspendLayout()
        Me.UpdateGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableDetailsGroup
        '
        Me.TableDetailsGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.TableDetailsGroup.Controls.Add(Me.TableNameTextBox)
        Me.TableDetailsGroup.Controls.Add(Me.TableNameLabel)
        Me.TableDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TableDetailsGroup.Location = New System.Drawing.Point(12, 11)
        Me.TableDetailsGroup.Name = "GroupBox1"
        Me.TableDetailsGroup.Size = New System.Drawing.Size(463, 86)
        Me.TableDetailsGroup.TabIndex = 137
        Me.TableDetailsGroup.TabStop = False
        Me.TableDetailsGroup.Text = "Table Details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(88, 37)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'TableNameTextBox
        '
        Me.TableNameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.TableNameTextBox.MaxLength = 50
        Me.TableNameTextBox.Name = "txtbrandname"
        Me.TableNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.TableNameTextBox.TabIndex = 0
        '
        'TableNameLabel
        '
        Me.TableNameLabel.AutoSize = True
        Me.TableNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.TableNameLabel.Name = "Label1"
        Me.TableNameLabel.Size = New System.Drawing.Size(69, 15)
        Me.TableNameLabel.TabIndex = 2
        Me.TableNameLabel.Text = "Table Name"
        '
        'UpdateGroup
        '
        Me.UpdateGroup.Controls.Add(Me.UpdateButton)
        Me.UpdateGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UpdateGroup.Location = New System.Drawing.Point(379, 103)
        Me.UpdateGroup.Name = "GroupBox3"
        Me.UpdateGroup.Size = New System.Drawing.Size(96, 60)
        Me.UpdateGroup.TabIndex = 138
        Me.UpdateGroup.TabStop = False
        '
        'UpdateButton
        '
        Me.UpdateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.UpdateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpdateButton.FlatAppearance.BorderSize = 0
        Me.UpdateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpdateButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.UpdateButton.ForeColor = System.Drawing.Color.White
        Me.UpdateButton.Image = Global.ImageResources.IconSave24
        Me.UpdateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UpdateButton.Location = New System.Drawing.Point(6, 16)
        Me.UpdateButton.Name = "btnsave"
        Me.UpdateButton.Size = New System.Drawing.Size(84, 35)
        Me.UpdateButton.TabIndex = 1
        Me.UpdateButton.Text = "Update"
        Me.UpdateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UpdateButton.UseVisualStyleBackColor = False
        '
        'TableEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 174)
        Me.Controls.Add(Me.TableDetailsGroup)
        Me.Controls.Add(Me.UpdateGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmedittable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Table"
        Me.TableDetailsGroup.ResumeLayout(False)
        Me.TableDetailsGroup.PerformLayout()
        Me.UpdateGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents TableNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TableNameLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateGroup As System.Windows.Forms.GroupBox
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
End Class
