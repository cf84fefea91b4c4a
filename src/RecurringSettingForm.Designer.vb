<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecurringSettingForm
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
        Me.FrequencyGroupBox = New System.Windows.Forms.GroupBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.FrequencyCombo = New System.Windows.Forms.ComboBox()
        Me.NeverExpiresCheck = New System.Windows.Forms.CheckBox()
        Me.ExpiryLabel = New System.Windows.Forms.Label()
        Me.ExpiryDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CycleTextBox = New System.Windows.Forms.TextBox()
        Me.CycleLabel = New System.Windows.Forms.Label()
        Me.StartDateLabel = New System.Windows.Forms.Label()
        Me.StartDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SelectedDayRangeLabel = New System.Windows.Forms.Label()
        Me.EveryDaysRangeLabel = New System.Windows.Forms.Label()
        Me.SelectedDayTextBox = New System.Windows.Forms.TextBox()
        Me.SelectedDayRadio = New System.Windows.Forms.RadioButton()
        Me.EveryDaysRadio = New System.Windows.Forms.RadioButton()
        Me.DayUnitLabel = New System.Windows.Forms.Label()
        Me.AfterDaysTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.DeactivateLink = New System.Windows.Forms.LinkLabel()
        Me.FrequencyGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrequencyGroupBox
        '
        Me.FrequencyGroupBox.Controls.Add(Me.NoteLabel)
        Me.FrequencyGroupBox.Controls.Add(Me.FrequencyCombo)
        Me.FrequencyGroupBox.Controls.Add(Me.NeverExpiresCheck)
        Me.FrequencyGroupBox.Controls.Add(Me.ExpiryLabel)
        Me.FrequencyGroupBox.Controls.Add(Me.ExpiryDatePicker)
        Me.FrequencyGroupBox.Controls.Add(Me.CycleTextBox)
        Me.FrequencyGroupBox.Controls.Add(Me.CycleLabel)
        Me.FrequencyGroupBox.Controls.Add(Me.StartDateLabel)
        Me.FrequencyGroupBox.Controls.Add(Me.StartDatePicker)
        Me.FrequencyGroupBox.Controls.Add(Me.SelectedDayRangeLabel)
        Me.FrequencyGroupBox.Controls.Add(Me.EveryDaysRangeLabel)
        Me.FrequencyGroupBox.Controls.Add(Me.SelectedDayTextBox)
        Me.FrequencyGroupBox.Controls.Add(Me.SelectedDayRadio)
        Me.FrequencyGroupBox.Controls.Add(Me.EveryDaysRadio)
        Me.FrequencyGroupBox.Controls.Add(Me.DayUnitLabel)
        Me.FrequencyGroupBox.Controls.Add(Me.AfterDaysTextBox)
        Me.FrequencyGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrequencyGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.FrequencyGroupBox.Name = "GroupBox1"
        Me.FrequencyGroupBox.Size = New System.Drawing.Size(523, 288)
        Me.FrequencyGroupBox.TabIndex = 0
        Me.FrequencyGroupBox.TabStop = False
        Me.FrequencyGroupBox.Text = "Recurring invoice frequency"
        '
        'NoteLabel
        '
        Me.NoteLabel.ForeColor = System.Drawing.Color.Gray
        Me.NoteLabel.Location = New System.Drawing.Point(302, 133)
        Me.NoteLabel.Name = "Label7"
        Me.NoteLabel.Size = New System.Drawing.Size(170, 50)
        Me.NoteLabel.TabIndex = 211
        Me.NoteLabel.Text = "Note : Day of the month will be calculated on the basis of start date."
        '
        'FrequencyCombo
        '
        Me.FrequencyCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FrequencyCombo.FormattingEnabled = True
        Me.FrequencyCombo.Items.AddRange(New Object() {"Select", "Weekly", "Monthly", "Half Yearly", "Yearly"})
        Me.FrequencyCombo.Location = New System.Drawing.Point(402, 68)
        Me.FrequencyCombo.Name = "cmbfreqtype"
        Me.FrequencyCombo.Size = New System.Drawing.Size(70, 23)
        Me.FrequencyCombo.TabIndex = 210
        '
        'NeverExpiresCheck
        '
        Me.NeverExpiresCheck.AutoSize = True
        Me.NeverExpiresCheck.Checked = True
        Me.NeverExpiresCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NeverExpiresCheck.Location = New System.Drawing.Point(305, 261)
        Me.NeverExpiresCheck.Name = "chkexpiry"
        Me.NeverExpiresCheck.Size = New System.Drawing.Size(97, 19)
        Me.NeverExpiresCheck.TabIndex = 209
        Me.NeverExpiresCheck.Text = "Never expires"
        Me.NeverExpiresCheck.UseVisualStyleBackColor = True
        '
        'ExpiryLabel
        '
        Me.ExpiryLabel.AutoSize = True
        Me.ExpiryLabel.Location = New System.Drawing.Point(18, 235)
        Me.ExpiryLabel.Name = "Label6"
        Me.ExpiryLabel.Size = New System.Drawing.Size(234, 15)
        Me.ExpiryLabel.TabIndex = 208
        Me.ExpiryLabel.Text = "Stop generating invoice automatically after"
        '
        'ExpiryDatePicker
        '
        Me.ExpiryDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.ExpiryDatePicker.Enabled = False
        Me.ExpiryDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ExpiryDatePicker.Location = New System.Drawing.Point(305, 229)
        Me.ExpiryDatePicker.Name = "dtpexpiry"
        Me.ExpiryDatePicker.Size = New System.Drawing.Size(167, 23)
        Me.ExpiryDatePicker.TabIndex = 207
        '
        'CycleTextBox
        '
        Me.CycleTextBox.Location = New System.Drawing.Point(305, 190)
        Me.CycleTextBox.MaxLength = 2
        Me.CycleTextBox.Name = "txtcycle"
        Me.CycleTextBox.Size = New System.Drawing.Size(167, 23)
        Me.CycleTextBox.TabIndex = 206
        '
        'CycleLabel
        '
        Me.CycleLabel.AutoSize = True
        Me.CycleLabel.Location = New System.Drawing.Point(18, 195)
        Me.CycleLabel.Name = "Label5"
        Me.CycleLabel.Size = New System.Drawing.Size(114, 15)
        Me.CycleLabel.TabIndex = 205
        Me.CycleLabel.Text = "Recurring frequency"
        '
        'StartDateLabel
        '
        Me.StartDateLabel.AutoSize = True
        Me.StartDateLabel.Location = New System.Drawing.Point(18, 35)
        Me.StartDateLabel.Name = "Label4"
        Me.StartDateLabel.Size = New System.Drawing.Size(236, 15)
        Me.StartDateLabel.TabIndex = 204
        Me.StartDateLabel.Text = "Start generating invoice automatically from"
        '
        'StartDatePicker
        '
        Me.StartDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.StartDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.StartDatePicker.Location = New System.Drawing.Point(305, 29)
        Me.StartDatePicker.Name = "dtpdate"
        Me.StartDatePicker.Size = New System.Drawing.Size(167, 23)
        Me.StartDatePicker.TabIndex = 203
        '
        'SelectedDayRangeLabel
        '
        Me.SelectedDayRangeLabel.AutoSize = True
        Me.SelectedDayRangeLabel.ForeColor = System.Drawing.Color.Gray
        Me.SelectedDayRangeLabel.Location = New System.Drawing.Point(478, 110)
        Me.SelectedDayRangeLabel.Name = "Label3"
        Me.SelectedDayRangeLabel.Size = New System.Drawing.Size(38, 15)
        Me.SelectedDayRangeLabel.TabIndex = 202
        Me.SelectedDayRangeLabel.Text = "(1-25)"
        '
        'EveryDaysRangeLabel
        '
        Me.EveryDaysRangeLabel.AutoSize = True
        Me.EveryDaysRangeLabel.ForeColor = System.Drawing.Color.Gray
        Me.EveryDaysRangeLabel.Location = New System.Drawing.Point(478, 72)
        Me.EveryDaysRangeLabel.Name = "Label1"
        Me.EveryDaysRangeLabel.Size = New System.Drawing.Size(44, 15)
        Me.EveryDaysRangeLabel.TabIndex = 201
        Me.EveryDaysRangeLabel.Text = "(7-365)"
        '
        'SelectedDayTextBox
        '
        Me.SelectedDayTextBox.Enabled = False
        Me.SelectedDayTextBox.Location = New System.Drawing.Point(305, 107)
        Me.SelectedDayTextBox.MaxLength = 2
        Me.SelectedDayTextBox.Name = "txtselectedday"
        Me.SelectedDayTextBox.Size = New System.Drawing.Size(167, 23)
        Me.SelectedDayTextBox.TabIndex = 3
        '
        'SelectedDayRadio
        '
        Me.SelectedDayRadio.AutoSize = True
        Me.SelectedDayRadio.Location = New System.Drawing.Point(22, 108)
        Me.SelectedDayRadio.Name = "rbduedateeveryselected"
        Me.SelectedDayRadio.Size = New System.Drawing.Size(271, 19)
        Me.SelectedDayRadio.TabIndex = 2
        Me.SelectedDayRadio.Text = "Generate invoice on selected day of the month"
        Me.SelectedDayRadio.UseVisualStyleBackColor = True
        '
        'EveryDaysRadio
        '
        Me.EveryDaysRadio.AutoSize = True
        Me.EveryDaysRadio.Checked = True
        Me.EveryDaysRadio.Location = New System.Drawing.Point(22, 69)
        Me.EveryDaysRadio.Name = "rbduedateeverydays"
        Me.EveryDaysRadio.Size = New System.Drawing.Size(171, 19)
        Me.EveryDaysRadio.TabIndex = 0
        Me.EveryDaysRadio.TabStop = True
        Me.EveryDaysRadio.Text = "Generate invoice after every"
        Me.EveryDaysRadio.UseVisualStyleBackColor = True
        '
        'DayUnitLabel
        '
        Me.DayUnitLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.DayUnitLabel.ForeColor = System.Drawing.Color.White
        Me.DayUnitLabel.Location = New System.Drawing.Point(352, 68)
        Me.DayUnitLabel.Name = "Label2"
        Me.DayUnitLabel.Size = New System.Drawing.Size(44, 23)
        Me.DayUnitLabel.TabIndex = 199
        Me.DayUnitLabel.Text = "day(s)"
        Me.DayUnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AfterDaysTextBox
        '
        Me.AfterDaysTextBox.Location = New System.Drawing.Point(305, 68)
        Me.AfterDaysTextBox.MaxLength = 3
        Me.AfterDaysTextBox.Name = "txtduedateafterdays"
        Me.AfterDaysTextBox.Size = New System.Drawing.Size(92, 23)
        Me.AfterDaysTextBox.TabIndex = 1
        '
        'ApplyButton
        '
        Me.ApplyButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ApplyButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ApplyButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ApplyButton.ForeColor = System.Drawing.Color.White
        Me.ApplyButton.Image = ImageResources.IconExit24
        Me.ApplyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApplyButton.Location = New System.Drawing.Point(367, 306)
        Me.ApplyButton.Name = "btnapply"
        Me.ApplyButton.Size = New System.Drawing.Size(168, 35)
        Me.ApplyButton.TabIndex = 4
        Me.ApplyButton.Text = "Save and Activate "
        Me.ApplyButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ApplyButton.UseVisualStyleBackColor = False
        '
        'DeactivateLink
        '
        Me.DeactivateLink.AutoSize = True
        Me.DeactivateLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DeactivateLink.LinkColor = System.Drawing.Color.Red
        Me.DeactivateLink.Location = New System.Drawing.Point(8, 315)
        Me.DeactivateLink.Name = "LinkDeactivate"
        Me.DeactivateLink.Size = New System.Drawing.Size(95, 19)
        Me.DeactivateLink.TabIndex = 199
        Me.DeactivateLink.TabStop = True
        Me.DeactivateLink.Text = "Reset Settings"
        Me.DeactivateLink.Visible = False
        '
        'RecurringSettingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(546, 351)
        Me.Controls.Add(Me.DeactivateLink)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.FrequencyGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmrecurringsetting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recurring Invoice Setting"
        Me.FrequencyGroupBox.ResumeLayout(False)
        Me.FrequencyGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FrequencyGroupBox As GroupBox
    Friend WithEvents SelectedDayTextBox As TextBox
    Friend WithEvents SelectedDayRadio As RadioButton
    Friend WithEvents EveryDaysRadio As RadioButton
    Friend WithEvents DayUnitLabel As Label
    Friend WithEvents AfterDaysTextBox As TextBox
    Friend WithEvents ApplyButton As Button
    Friend WithEvents DeactivateLink As LinkLabel
    Friend WithEvents SelectedDayRangeLabel As Label
    Friend WithEvents EveryDaysRangeLabel As Label
    Friend WithEvents StartDatePicker As DateTimePicker
    Friend WithEvents StartDateLabel As Label
    Friend WithEvents ExpiryLabel As Label
    Friend WithEvents ExpiryDatePicker As DateTimePicker
    Friend WithEvents CycleTextBox As TextBox
    Friend WithEvents CycleLabel As Label
    Friend WithEvents NeverExpiresCheck As CheckBox
    Friend WithEvents FrequencyCombo As ComboBox
    Friend WithEvents NoteLabel As Label
End Class
