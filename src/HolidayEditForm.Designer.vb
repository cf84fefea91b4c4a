<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HolidayEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HolidayEditForm))
        Me.DetailsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.EventDateLabel = New System.Windows.Forms.Label()
        Me.RequiredLabel = New System.Windows.Forms.Label()
        Me.HolidayNameBox = New System.Windows.Forms.TextBox()
        Me.HolidayNameLabel = New System.Windows.Forms.Label()
        Me.ActionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroupBox.SuspendLayout()
        CType(Me.ErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DetailsGroupBox
        '
        Me.DetailsGroupBox.Controls.Add(Me.ErrorIcon)
        Me.DetailsGroupBox.Controls.Add(Me.DatePicker)
        Me.DetailsGroupBox.Controls.Add(Me.EventDateLabel)
        Me.DetailsGroupBox.Controls.Add(Me.RequiredLabel)
        Me.DetailsGroupBox.Controls.Add(Me.HolidayNameBox)
        Me.DetailsGroupBox.Controls.Add(Me.HolidayNameLabel)
        Me.DetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.DetailsGroupBox.Name = "GroupBox1"
        Me.DetailsGroupBox.Size = New System.Drawing.Size(721, 86)
        Me.DetailsGroupBox.TabIndex = 135
        Me.DetailsGroupBox.TabStop = False
        Me.DetailsGroupBox.Text = "Holiday Details"
        '
        'ErrorIcon
        '
        Me.ErrorIcon.Image = ImageResources.IconError24
        Me.ErrorIcon.Location = New System.Drawing.Point(356, 35)
        Me.ErrorIcon.Name = "ErrorName"
        Me.ErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorIcon.TabIndex = 141
        Me.ErrorIcon.TabStop = False
        Me.ErrorIcon.Visible = False
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(487, 36)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(210, 23)
        Me.DatePicker.TabIndex = 1
        '
        'EventDateLabel
        '
        Me.EventDateLabel.AutoSize = True
        Me.EventDateLabel.Location = New System.Drawing.Point(395, 39)
        Me.EventDateLabel.Name = "Label2"
        Me.EventDateLabel.Size = New System.Drawing.Size(63, 15)
        Me.EventDateLabel.TabIndex = 129
        Me.EventDateLabel.Text = "Event Date"
        '
        'RequiredLabel
        '
        Me.RequiredLabel.AutoSize = True
        Me.RequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredLabel.Location = New System.Drawing.Point(103, 37)
        Me.RequiredLabel.Name = "Label6"
        Me.RequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredLabel.TabIndex = 127
        Me.RequiredLabel.Text = "*"
        '
        'HolidayNameBox
        '
        Me.HolidayNameBox.Location = New System.Drawing.Point(140, 36)
        Me.HolidayNameBox.MaxLength = 50
        Me.HolidayNameBox.Name = "txtname"
        Me.HolidayNameBox.Size = New System.Drawing.Size(210, 23)
        Me.HolidayNameBox.TabIndex = 0
        '
        'HolidayNameLabel
        '
        Me.HolidayNameLabel.AutoSize = True
        Me.HolidayNameLabel.Location = New System.Drawing.Point(23, 39)
        Me.HolidayNameLabel.Name = "Label1"
        Me.HolidayNameLabel.Size = New System.Drawing.Size(83, 15)
        Me.HolidayNameLabel.TabIndex = 2
        Me.HolidayNameLabel.Text = "Holiday Name"
        '
        'ActionsGroupBox
        '
        Me.ActionsGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionsGroupBox.Location = New System.Drawing.Point(637, 104)
        Me.ActionsGroupBox.Name = "GroupBox3"
        Me.ActionsGroupBox.Size = New System.Drawing.Size(96, 60)
        Me.ActionsGroupBox.TabIndex = 137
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
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Update"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'HolidayEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(744, 176)
        Me.Controls.Add(Me.ActionsGroupBox)
        Me.Controls.Add(Me.DetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditholiday"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Holiday"
        Me.DetailsGroupBox.ResumeLayout(False)
        Me.DetailsGroupBox.PerformLayout()
        CType(Me.ErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionsGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DetailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents EventDateLabel As System.Windows.Forms.Label
    Friend WithEvents RequiredLabel As System.Windows.Forms.Label
    Friend WithEvents HolidayNameBox As System.Windows.Forms.TextBox
    Friend WithEvents HolidayNameLabel As System.Windows.Forms.Label
    Friend WithEvents ActionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ErrorIcon As System.Windows.Forms.PictureBox
End Class
