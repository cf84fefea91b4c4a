<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GroupEditForm))
        Me.UnitLabel = New System.Windows.Forms.Label()
        Me.IgstLabel = New System.Windows.Forms.Label()
        Me.IgstRateTextBox = New System.Windows.Forms.TextBox()
        Me.SgstPercentLabel = New System.Windows.Forms.Label()
        Me.SgstLabel = New System.Windows.Forms.Label()
        Me.SgstRateTextBox = New System.Windows.Forms.TextBox()
        Me.CgstPercentLabel = New System.Windows.Forms.Label()
        Me.CgstLabel = New System.Windows.Forms.Label()
        Me.CgstRateTextBox = New System.Windows.Forms.TextBox()
        Me.HsnTextBox = New System.Windows.Forms.TextBox()
        Me.HsnLabel = New System.Windows.Forms.Label()
        Me.GstRatesLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.GroupNameTextBox = New System.Windows.Forms.TextBox()
        Me.GroupNameLabel = New System.Windows.Forms.Label()
        Me.GroupDetailsBox = New System.Windows.Forms.GroupBox()
        Me.CessPercentLabel = New System.Windows.Forms.Label()
        Me.CessLabel = New System.Windows.Forms.Label()
        Me.CessRateTextBox = New System.Windows.Forms.TextBox()
        Me.ErrorPictureBox = New System.Windows.Forms.PictureBox()
        Me.ActionBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.GroupDetailsBox.SuspendLayout()
        CType(Me.ErrorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'UnitLabel
        '
        Me.UnitLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.UnitLabel.ForeColor = System.Drawing.Color.White
        Me.UnitLabel.Location = New System.Drawing.Point(375, 103)
        Me.UnitLabel.Name = "Label27"
        Me.UnitLabel.Size = New System.Drawing.Size(20, 23)
        Me.UnitLabel.TabIndex = 187
        Me.UnitLabel.Text = "%"
        Me.UnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IgstLabel
        '
        Me.IgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.IgstLabel.ForeColor = System.Drawing.Color.White
        Me.IgstLabel.Location = New System.Drawing.Point(281, 103)
        Me.IgstLabel.Name = "Label30"
        Me.IgstLabel.Size = New System.Drawing.Size(40, 23)
        Me.IgstLabel.TabIndex = 185
        Me.IgstLabel.Text = "IGST"
        Me.IgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IgstRateTextBox
        '
        Me.IgstRateTextBox.Location = New System.Drawing.Point(321, 103)
        Me.IgstRateTextBox.MaxLength = 10
        Me.IgstRateTextBox.Name = "txtigstrate"
        Me.IgstRateTextBox.ReadOnly = True
        Me.IgstRateTextBox.Size = New System.Drawing.Size(55, 23)
        Me.IgstRateTextBox.TabIndex = 186
        Me.IgstRateTextBox.TabStop = False
        '
        'SgstPercentLabel
        '
        Me.SgstPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SgstPercentLabel.ForeColor = System.Drawing.Color.White
        Me.SgstPercentLabel.Location = New System.Drawing.Point(247, 103)
        Me.SgstPercentLabel.Name = "Label25"
        Me.SgstPercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.SgstPercentLabel.TabIndex = 184
        Me.SgstPercentLabel.Text = "%"
        Me.SgstPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SgstLabel
        '
        Me.SgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SgstLabel.ForeColor = System.Drawing.Color.White
        Me.SgstLabel.Location = New System.Drawing.Point(153, 103)
        Me.SgstLabel.Name = "Label26"
        Me.SgstLabel.Size = New System.Drawing.Size(40, 23)
        Me.SgstLabel.TabIndex = 182
        Me.SgstLabel.Text = "SGST"
        Me.SgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SgstRateTextBox
        '
        Me.SgstRateTextBox.Location = New System.Drawing.Point(193, 103)
        Me.SgstRateTextBox.MaxLength = 10
        Me.SgstRateTextBox.Name = "txtsgstrate"
        Me.SgstRateTextBox.ReadOnly = True
        Me.SgstRateTextBox.Size = New System.Drawing.Size(55, 23)
        Me.SgstRateTextBox.TabIndex = 183
        Me.SgstRateTextBox.TabStop = False
        '
        'CgstPercentLabel
        '
        Me.CgstPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CgstPercentLabel.ForeColor = System.Drawing.Color.White
        Me.CgstPercentLabel.Location = New System.Drawing.Point(247, 63)
        Me.CgstPercentLabel.Name = "Label29"
        Me.CgstPercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.CgstPercentLabel.TabIndex = 181
        Me.CgstPercentLabel.Text = "%"
        Me.CgstPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CgstLabel
        '
        Me.CgstLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CgstLabel.ForeColor = System.Drawing.Color.White
        Me.CgstLabel.Location = New System.Drawing.Point(153, 63)
        Me.CgstLabel.Name = "Label28"
        Me.CgstLabel.Size = New System.Drawing.Size(40, 23)
        Me.CgstLabel.TabIndex = 179
        Me.CgstLabel.Text = "CGST"
        Me.CgstLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CgstRateTextBox
        '
        Me.CgstRateTextBox.Location = New System.Drawing.Point(193, 63)
        Me.CgstRateTextBox.MaxLength = 5
        Me.CgstRateTextBox.Name = "txtcgstrate"
        Me.CgstRateTextBox.Size = New System.Drawing.Size(55, 23)
        Me.CgstRateTextBox.TabIndex = 1
        '
        'HsnTextBox
        '
        Me.HsnTextBox.Location = New System.Drawing.Point(615, 24)
        Me.HsnTextBox.MaxLength = 10
        Me.HsnTextBox.Name = "txthsn"
        Me.HsnTextBox.Size = New System.Drawing.Size(200, 23)
        Me.HsnTextBox.TabIndex = 3
        '
        'HsnLabel
        '
        Me.HsnLabel.AutoSize = True
        Me.HsnLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HsnLabel.Location = New System.Drawing.Point(483, 29)
        Me.HsnLabel.Name = "Label14"
        Me.HsnLabel.Size = New System.Drawing.Size(95, 15)
        Me.HsnLabel.TabIndex = 131
        Me.HsnLabel.Text = "HSN / SAC Code"
        '
        'GstRatesLabel
        '
        Me.GstRatesLabel.AutoSize = True
        Me.GstRatesLabel.Location = New System.Drawing.Point(23, 63)
        Me.GstRatesLabel.Name = "Label17"
        Me.GstRatesLabel.Size = New System.Drawing.Size(58, 15)
        Me.GstRatesLabel.TabIndex = 128
        Me.GstRatesLabel.Text = "GST Rates"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(96, 27)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'GroupNameTextBox
        '
        Me.GroupNameTextBox.Location = New System.Drawing.Point(153, 26)
        Me.GroupNameTextBox.MaxLength = 50
        Me.GroupNameTextBox.Name = "txtgroupname"
        Me.GroupNameTextBox.Size = New System.Drawing.Size(243, 23)
        Me.GroupNameTextBox.TabIndex = 0
        '
        'GroupNameLabel
        '
        Me.GroupNameLabel.AutoSize = True
        Me.GroupNameLabel.Location = New System.Drawing.Point(23, 29)
        Me.GroupNameLabel.Name = "Label1"
        Me.GroupNameLabel.Size = New System.Drawing.Size(75, 15)
        Me.GroupNameLabel.TabIndex = 2
        Me.GroupNameLabel.Text = "Group Name"
        '
        'GroupDetailsBox
        '
        Me.GroupDetailsBox.Controls.Add(Me.CessPercentLabel)
        Me.GroupDetailsBox.Controls.Add(Me.CessLabel)
        Me.GroupDetailsBox.Controls.Add(Me.CessRateTextBox)
        Me.GroupDetailsBox.Controls.Add(Me.ErrorPictureBox)
        Me.GroupDetailsBox.Controls.Add(Me.UnitLabel)
        Me.GroupDetailsBox.Controls.Add(Me.IgstLabel)
        Me.GroupDetailsBox.Controls.Add(Me.IgstRateTextBox)
        Me.GroupDetailsBox.Controls.Add(Me.SgstPercentLabel)
        Me.GroupDetailsBox.Controls.Add(Me.SgstLabel)
        Me.GroupDetailsBox.Controls.Add(Me.SgstRateTextBox)
        Me.GroupDetailsBox.Controls.Add(Me.CgstPercentLabel)
        Me.GroupDetailsBox.Controls.Add(Me.CgstLabel)
        Me.GroupDetailsBox.Controls.Add(Me.CgstRateTextBox)
        Me.GroupDetailsBox.Controls.Add(Me.HsnTextBox)
        Me.GroupDetailsBox.Controls.Add(Me.HsnLabel)
        Me.GroupDetailsBox.Controls.Add(Me.GstRatesLabel)
        Me.GroupDetailsBox.Controls.Add(Me.RequiredMarkLabel)
        Me.GroupDetailsBox.Controls.Add(Me.GroupNameTextBox)
        Me.GroupDetailsBox.Controls.Add(Me.GroupNameLabel)
        Me.GroupDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupDetailsBox.Location = New System.Drawing.Point(11, 11)
        Me.GroupDetailsBox.Name = "GroupBox1"
        Me.GroupDetailsBox.Size = New System.Drawing.Size(844, 142)
        Me.GroupDetailsBox.TabIndex = 134
        Me.GroupDetailsBox.TabStop = False
        Me.GroupDetailsBox.Text = "Group Details"
        '
        'CessPercentLabel
        '
        Me.CessPercentLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CessPercentLabel.ForeColor = System.Drawing.Color.White
        Me.CessPercentLabel.Location = New System.Drawing.Point(375, 63)
        Me.CessPercentLabel.Name = "Label2"
        Me.CessPercentLabel.Size = New System.Drawing.Size(20, 23)
        Me.CessPercentLabel.TabIndex = 191
        Me.CessPercentLabel.Text = "%"
        Me.CessPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessLabel
        '
        Me.CessLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CessLabel.ForeColor = System.Drawing.Color.White
        Me.CessLabel.Location = New System.Drawing.Point(281, 63)
        Me.CessLabel.Name = "Label3"
        Me.CessLabel.Size = New System.Drawing.Size(40, 23)
        Me.CessLabel.TabIndex = 190
        Me.CessLabel.Text = "Cess"
        Me.CessLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CessRateTextBox
        '
        Me.CessRateTextBox.Location = New System.Drawing.Point(321, 63)
        Me.CessRateTextBox.MaxLength = 5
        Me.CessRateTextBox.Name = "txtcess"
        Me.CessRateTextBox.Size = New System.Drawing.Size(55, 23)
        Me.CessRateTextBox.TabIndex = 2
        '
        'ErrorPictureBox
        '
        Me.ErrorPictureBox.Image = ImageResources.IconError24
        Me.ErrorPictureBox.Location = New System.Drawing.Point(402, 25)
        Me.ErrorPictureBox.Name = "ErrorGroup"
        Me.ErrorPictureBox.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPictureBox.TabIndex = 188
        Me.ErrorPictureBox.TabStop = False
        Me.ErrorPictureBox.Visible = False
        '
        'ActionBox
        '
        Me.ActionBox.Controls.Add(Me.SaveButton)
        Me.ActionBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionBox.Location = New System.Drawing.Point(761, 159)
        Me.ActionBox.Name = "GroupBox3"
        Me.ActionBox.Size = New System.Drawing.Size(94, 60)
        Me.ActionBox.TabIndex = 135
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
        Me.SaveButton.Location = New System.Drawing.Point(5, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 3
        Me.SaveButton.Text = "Update"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'GroupEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(867, 231)
        Me.Controls.Add(Me.GroupDetailsBox)
        Me.Controls.Add(Me.ActionBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditgroups"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Group"
        Me.GroupDetailsBox.ResumeLayout(False)
        Me.GroupDetailsBox.PerformLayout()
        CType(Me.ErrorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UnitLabel As Label
    Friend WithEvents IgstLabel As Label
    Friend WithEvents IgstRateTextBox As TextBox
    Friend WithEvents SgstPercentLabel As Label
    Friend WithEvents SgstLabel As Label
    Friend WithEvents SgstRateTextBox As TextBox
    Friend WithEvents CgstPercentLabel As Label
    Friend WithEvents CgstLabel As Label
    Friend WithEvents CgstRateTextBox As TextBox
    Friend WithEvents HsnTextBox As TextBox
    Friend WithEvents HsnLabel As Label
    Friend WithEvents GstRatesLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents GroupNameTextBox As TextBox
    Friend WithEvents GroupNameLabel As Label
    Friend WithEvents GroupDetailsBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents ActionBox As GroupBox
    Friend WithEvents ErrorPictureBox As PictureBox
    Friend WithEvents CessPercentLabel As Label
    Friend WithEvents CessLabel As Label
    Friend WithEvents CessRateTextBox As TextBox
End Class
