<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsPreferencesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmsPreferencesForm))
        Me.PreferencesGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.CompanyNameTextBox = New System.Windows.Forms.TextBox()
        Me.CompanyNameLabel = New System.Windows.Forms.Label()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ApiRouteLabel = New System.Windows.Forms.Label()
        Me.RouteComboBox = New System.Windows.Forms.ComboBox()
        Me.PreferencesGroup.SuspendLayout()
        Me.SaveGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PreferencesGroup
        '
        Me.PreferencesGroup.Controls.Add(Me.RouteComboBox)
        Me.PreferencesGroup.Controls.Add(Me.ApiRouteLabel)
        Me.PreferencesGroup.Controls.Add(Me.RequiredLabel)
        Me.PreferencesGroup.Controls.Add(Me.CompanyNameTextBox)
        Me.PreferencesGroup.Controls.Add(Me.CompanyNameLabel)
        Me.PreferencesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PreferencesGroup.Location = New System.Drawing.Point(12, 12)
        Me.PreferencesGroup.Name = "GroupBox1"
        Me.PreferencesGroup.Size = New System.Drawing.Size(463, 109)
        Me.PreferencesGroup.TabIndex = 137
        Me.PreferencesGroup.TabStop = False
        Me.PreferencesGroup.Text = "Preferences"
        '
        'RequiredLabel
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(114, 37)
        Me.RequiredLabel.Name = "Label6"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 127
        Me.RequiredLabel.Text = "*"
        '
        'CompanyNameTextBox
        '
        Me.CompanyNameTextBox.Location = New System.Drawing.Point(153, 36)
        Me.CompanyNameTextBox.MaxLength = 30
        Me.CompanyNameTextBox.Name = "txtname"
        Me.CompanyNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.CompanyNameTextBox.TabIndex = 0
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
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(379, 127)
        Me.SaveGroup.Name = "GroupBox3"
        Me.SaveGroup.Size = New System.Drawing.Size(96, 60)
        Me.SaveGroup.TabIndex = 138
        Me.SaveGroup.TabStop = False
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
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ApiRouteLabel
        '
        Me.ApiRouteLabel.AutoSize = True
        Me.ApiRouteLabel.Location = New System.Drawing.Point(23, 73)
        Me.ApiRouteLabel.Name = "Label3"
        Me.ApiRouteLabel.Size = New System.Drawing.Size(110, 15)
        Me.ApiRouteLabel.TabIndex = 128
        Me.ApiRouteLabel.Text = "Preferred API Route"
        '
        'RouteComboBox
        '
        Me.RouteComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RouteComboBox.FormattingEnabled = True
        Me.RouteComboBox.Items.AddRange(New Object() {"HITECH", "OTHER"})
        Me.RouteComboBox.Location = New System.Drawing.Point(153, 70)
        Me.RouteComboBox.Name = "cmbroute"
        Me.RouteComboBox.Size = New System.Drawing.Size(210, 23)
        Me.RouteComboBox.TabIndex = 129
        '
        'SmsPreferencesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(486, 197)
        Me.Controls.Add(Me.PreferencesGroup)
        Me.Controls.Add(Me.SaveGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsetsmspreferences"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Preferences"
        Me.PreferencesGroup.ResumeLayout(False)
        Me.PreferencesGroup.PerformLayout()
        Me.SaveGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PreferencesGroup As GroupBox
    Friend WithEvents ApiRouteLabel As Label
    Friend WithEvents RequiredLabel As Label
    Friend WithEvents CompanyNameTextBox As TextBox
    Friend WithEvents CompanyNameLabel As Label
    Friend WithEvents SaveGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents RouteComboBox As ComboBox
End Class
