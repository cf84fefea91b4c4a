<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReminderForm))
        Me.ReminderGroupBox = New System.Windows.Forms.GroupBox()
        Me.RepeatComboBox = New System.Windows.Forms.ComboBox()
        Me.RepeatCheckBox = New System.Windows.Forms.CheckBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.MessageTextBox = New System.Windows.Forms.TextBox()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ReminderGroupBox.SuspendLayout()
        Me.SaveGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReminderGroupBox
        '
        Me.ReminderGroupBox.Controls.Add(Me.RepeatComboBox)
        Me.ReminderGroupBox.Controls.Add(Me.RepeatCheckBox)
        Me.ReminderGroupBox.Controls.Add(Me.DatePicker)
        Me.ReminderGroupBox.Controls.Add(Me.DateLabel)
        Me.ReminderGroupBox.Controls.Add(Me.MessageLabel)
        Me.ReminderGroupBox.Controls.Add(Me.MessageTextBox)
        Me.ReminderGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReminderGroupBox.Location = New System.Drawing.Point(12, 11)
        Me.ReminderGroupBox.Name = "GroupBox1"
        Me.ReminderGroupBox.Size = New System.Drawing.Size(583, 154)
        Me.ReminderGroupBox.TabIndex = 135
        Me.ReminderGroupBox.TabStop = False
        Me.ReminderGroupBox.Text = "Set Reminder"
        '
        'RepeatComboBox
        '
        Me.RepeatComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RepeatComboBox.FormattingEnabled = True
        Me.RepeatComboBox.Items.AddRange(New Object() {"Every 7 days", "Every 15 days", "Every 30 days", "Every 90 days", "Every 180 days", "Every 365 days"})
        Me.RepeatComboBox.Location = New System.Drawing.Point(462, 120)
        Me.RepeatComboBox.Name = "cmbrepeat"
        Me.RepeatComboBox.Size = New System.Drawing.Size(115, 23)
        Me.RepeatComboBox.TabIndex = 5
        '
        'RepeatCheckBox
        '
        Me.RepeatCheckBox.AutoSize = True
        Me.RepeatCheckBox.Location = New System.Drawing.Point(397, 122)
        Me.RepeatCheckBox.Name = "chkrepeat"
        Me.RepeatCheckBox.Size = New System.Drawing.Size(62, 19)
        Me.RepeatCheckBox.TabIndex = 4
        Me.RepeatCheckBox.Text = "Repeat"
        Me.RepeatCheckBox.UseVisualStyleBackColor = True
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(152, 120)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(210, 23)
        Me.DatePicker.TabIndex = 3
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(21, 126)
        Me.DateLabel.Name = "Label2"
        Me.DateLabel.Size = New System.Drawing.Size(67, 15)
        Me.DateLabel.TabIndex = 2
        Me.DateLabel.Text = "Remind On"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Location = New System.Drawing.Point(21, 32)
        Me.MessageLabel.Name = "Label1"
        Me.MessageLabel.Size = New System.Drawing.Size(107, 15)
        Me.MessageLabel.TabIndex = 1
        Me.MessageLabel.Text = "Reminder Message"
        '
        'MessageTextBox
        '
        Me.MessageTextBox.Location = New System.Drawing.Point(152, 29)
        Me.MessageTextBox.MaxLength = 250
        Me.MessageTextBox.Multiline = True
        Me.MessageTextBox.Name = "txtmsg"
        Me.MessageTextBox.Size = New System.Drawing.Size(425, 74)
        Me.MessageTextBox.TabIndex = 0
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(453, 171)
        Me.SaveGroupBox.Name = "GroupBox4"
        Me.SaveGroupBox.Size = New System.Drawing.Size(142, 62)
        Me.SaveGroupBox.TabIndex = 136
        Me.SaveGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconNotificationSet24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 17)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(128, 35)
        Me.SaveButton.TabIndex = 19
        Me.SaveButton.Text = "Set Reminder"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ReminderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(607, 244)
        Me.Controls.Add(Me.ReminderGroupBox)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsetreminder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Reminder"
        Me.ReminderGroupBox.ResumeLayout(False)
        Me.ReminderGroupBox.PerformLayout()
        Me.SaveGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReminderGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MessageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents MessageLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents RepeatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RepeatCheckBox As System.Windows.Forms.CheckBox
End Class
