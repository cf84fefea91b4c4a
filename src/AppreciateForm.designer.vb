<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AppreciateForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AppreciateForm))
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AppreciateByLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.SaveGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(179, 137)
        Me.SaveGroup.Name = "GroupBox7"
        Me.SaveGroup.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroup.TabIndex = 179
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
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'DetailsGroup
        '
        Me.DetailsGroup.Controls.Add(Me.RequiredMarkLabel)
        Me.DetailsGroup.Controls.Add(Me.CurrencyLabel)
        Me.DetailsGroup.Controls.Add(Me.AmountTextBox)
        Me.DetailsGroup.Controls.Add(Me.AppreciateByLabel)
        Me.DetailsGroup.Controls.Add(Me.AmountErrorIcon)
        Me.DetailsGroup.Controls.Add(Me.DateLabel)
        Me.DetailsGroup.Controls.Add(Me.DatePicker)
        Me.DetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.DetailsGroup.Name = "GroupBox1"
        Me.DetailsGroup.Size = New System.Drawing.Size(261, 119)
        Me.DetailsGroup.TabIndex = 178
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Appreciation details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(92, 65)
        Me.RequiredMarkLabel.Name = "Label1"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 180
        Me.RequiredMarkLabel.Text = "*"
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(19, 83)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 224
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(48, 83)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountTextBox.TabIndex = 1
        '
        'AppreciateByLabel
        '
        Me.AppreciateByLabel.AutoSize = True
        Me.AppreciateByLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppreciateByLabel.Location = New System.Drawing.Point(15, 67)
        Me.AppreciateByLabel.Name = "Label2"
        Me.AppreciateByLabel.Size = New System.Drawing.Size(80, 15)
        Me.AppreciateByLabel.TabIndex = 223
        Me.AppreciateByLabel.Text = "Appreciate By"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(233, 82)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 221
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(14, 23)
        Me.DateLabel.Name = "Label7"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(18, 41)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(209, 23)
        Me.DatePicker.TabIndex = 0
        '
        'AppreciateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(283, 206)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.DetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmassetappreciate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Asset Appreciate"
        Me.SaveGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents DetailsGroup As GroupBox
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents AmountTextBox As TextBox
    Friend WithEvents AppreciateByLabel As Label
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents DateLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents RequiredMarkLabel As Label
End Class
