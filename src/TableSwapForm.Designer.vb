<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableSwapForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TableSwapForm))
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.TableComboBox = New System.Windows.Forms.ComboBox()
        Me.FromTableLabel = New System.Windows.Forms.Label()
        Me.ErrorTableIcon = New System.Windows.Forms.PictureBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.SwapToLabel = New System.Windows.Forms.Label()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SwapButton = New System.Windows.Forms.Button()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.DetailsGroup.SuspendLayout()
        CType(Me.ErrorTableIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.TableComboBox)
        Me.DetailsGroup.Controls.Add(Me.FromTableLabel)
        Me.DetailsGroup.Controls.Add(Me.ErrorTableIcon)
        Me.DetailsGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.DetailsGroup.Controls.Add(Me.SwapToLabel)
        Me.DetailsGroup.Controls.Add(Me.FromLabel)
        Me.DetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.DetailsGroup.Name = "GroupBox3"
        Me.DetailsGroup.Size = New System.Drawing.Size(328, 101)
        Me.DetailsGroup.TabIndex = 207
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Swap details"
        '
        'TableComboBox
        '
        Me.TableComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TableComboBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TableComboBox.FormattingEnabled = True
        Me.TableComboBox.Location = New System.Drawing.Point(138, 67)
        Me.TableComboBox.Name = "cmbtable"
        Me.TableComboBox.Size = New System.Drawing.Size(140, 23)
        Me.TableComboBox.TabIndex = 0
        '
        'FromTableLabel
        '
        Me.FromTableLabel.AutoSize = True
        Me.FromTableLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FromTableLabel.Location = New System.Drawing.Point(135, 36)
        Me.FromTableLabel.Name = "lblfromtable"
        Me.FromTableLabel.Size = New System.Drawing.Size(17, 15)
        Me.FromTableLabel.TabIndex = 184
        Me.FromTableLabel.Text = "--"
        '
        'ErrorTableIcon
        '
        Me.ErrorTableIcon.Image = ImageResources.IconError24
        Me.ErrorTableIcon.Location = New System.Drawing.Point(284, 66)
        Me.ErrorTableIcon.Name = "ErrorTable"
        Me.ErrorTableIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorTableIcon.TabIndex = 183
        Me.ErrorTableIcon.TabStop = False
        Me.ErrorTableIcon.Visible = False
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(82, 66)
        Me.RequiredMarkLabel.Name = "Label19"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 149
        Me.RequiredMarkLabel.Text = "*"
        '
        'SwapToLabel
        '
        Me.SwapToLabel.AutoSize = True
        Me.SwapToLabel.Location = New System.Drawing.Point(22, 70)
        Me.SwapToLabel.Name = "Label11"
        Me.SwapToLabel.Size = New System.Drawing.Size(50, 15)
        Me.SwapToLabel.TabIndex = 4
        Me.SwapToLabel.Text = "Swap To"
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Location = New System.Drawing.Point(22, 36)
        Me.FromLabel.Name = "Label12"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 0
        Me.FromLabel.Text = "From"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SwapButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(227, 119)
        Me.SaveGroup.Name = "GroupBox7"
        Me.SaveGroup.Size = New System.Drawing.Size(113, 60)
        Me.SaveGroup.TabIndex = 208
        Me.SaveGroup.TabStop = False
        '
        'SwapButton
        '
        Me.SwapButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SwapButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SwapButton.FlatAppearance.BorderSize = 0
        Me.SwapButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SwapButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SwapButton.ForeColor = System.Drawing.Color.White
        Me.SwapButton.Image = ImageResources.IconMoney24
        Me.SwapButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SwapButton.Location = New System.Drawing.Point(7, 16)
        Me.SwapButton.Name = "btnsave"
        Me.SwapButton.Size = New System.Drawing.Size(99, 35)
        Me.SwapButton.TabIndex = 4
        Me.SwapButton.Text = "Swap"
        Me.SwapButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SwapButton.UseVisualStyleBackColor = False
        '
        'InfoPanel
        '
        Me.InfoPanel.BackColor = System.Drawing.SystemColors.Info
        Me.InfoPanel.Controls.Add(Me.InfoLabel)
        Me.InfoPanel.Location = New System.Drawing.Point(12, 128)
        Me.InfoPanel.Name = "Panel1"
        Me.InfoPanel.Size = New System.Drawing.Size(200, 51)
        Me.InfoPanel.TabIndex = 209
        '
        'InfoLabel
        '
        Me.InfoLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.InfoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InfoLabel.Location = New System.Drawing.Point(4, 4)
        Me.InfoLabel.Name = "Label1"
        Me.InfoLabel.Size = New System.Drawing.Size(193, 47)
        Me.InfoLabel.TabIndex = 0
        Me.InfoLabel.Text = "This will transfer all items to new table"
        Me.InfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableSwapForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(352, 190)
        Me.Controls.Add(Me.DetailsGroup)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.InfoPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtableswap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Table Swap"
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        CType(Me.ErrorTableIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        Me.InfoPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FromTableLabel As System.Windows.Forms.Label
    Friend WithEvents ErrorTableIcon As System.Windows.Forms.PictureBox
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
    Friend WithEvents SwapToLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SwapButton As System.Windows.Forms.Button
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents TableComboBox As System.Windows.Forms.ComboBox
End Class
