<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DrawingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DrawingForm))
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.RemarksBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.ActionGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.DetailsGroup = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AmountErrorIcon = New System.Windows.Forms.PictureBox()
        Me.PayModeCombo = New System.Windows.Forms.ComboBox()
        Me.PayModeLabel = New System.Windows.Forms.Label()
        Me.ActionGroup.SuspendLayout()
        Me.DetailsGroup.SuspendLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(13, 22)
        Me.DateLabel.Name = "Label7"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'DatePicker
        '
        Me.DatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.DatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DatePicker.Location = New System.Drawing.Point(17, 40)
        Me.DatePicker.Name = "dtpdate"
        Me.DatePicker.Size = New System.Drawing.Size(210, 23)
        Me.DatePicker.TabIndex = 0
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(266, 40)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 202
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountBox
        '
        Me.AmountBox.Location = New System.Drawing.Point(296, 40)
        Me.AmountBox.MaxLength = 10
        Me.AmountBox.Name = "txtamt"
        Me.AmountBox.Size = New System.Drawing.Size(180, 23)
        Me.AmountBox.TabIndex = 1
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(263, 22)
        Me.AmountLabel.Name = "Label29"
        Me.AmountLabel.Size = New System.Drawing.Size(51, 15)
        Me.AmountLabel.TabIndex = 201
        Me.AmountLabel.Text = "Amount"
        '
        'RemarksBox
        '
        Me.RemarksBox.Location = New System.Drawing.Point(266, 86)
        Me.RemarksBox.MaxLength = 200
        Me.RemarksBox.Name = "txtremarks"
        Me.RemarksBox.Size = New System.Drawing.Size(210, 23)
        Me.RemarksBox.TabIndex = 3
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Location = New System.Drawing.Point(263, 68)
        Me.RemarksLabel.Name = "Label3"
        Me.RemarksLabel.Size = New System.Drawing.Size(52, 15)
        Me.RemarksLabel.TabIndex = 129
        Me.RemarksLabel.Text = "Remarks"
        '
        'ActionGroup
        '
        Me.ActionGroup.Controls.Add(Me.SaveButton)
        Me.ActionGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroup.Location = New System.Drawing.Point(427, 141)
        Me.ActionGroup.Name = "GroupBox7"
        Me.ActionGroup.Size = New System.Drawing.Size(94, 60)
        Me.ActionGroup.TabIndex = 179
        Me.ActionGroup.TabStop = False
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
        Me.DetailsGroup.Controls.Add(Me.AmountErrorIcon)
        Me.DetailsGroup.Controls.Add(Me.PayModeCombo)
        Me.DetailsGroup.Controls.Add(Me.PayModeLabel)
        Me.DetailsGroup.Controls.Add(Me.DateLabel)
        Me.DetailsGroup.Controls.Add(Me.DatePicker)
        Me.DetailsGroup.Controls.Add(Me.CurrencyLabel)
        Me.DetailsGroup.Controls.Add(Me.AmountBox)
        Me.DetailsGroup.Controls.Add(Me.AmountLabel)
        Me.DetailsGroup.Controls.Add(Me.RemarksBox)
        Me.DetailsGroup.Controls.Add(Me.RemarksLabel)
        Me.DetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DetailsGroup.Location = New System.Drawing.Point(11, 10)
        Me.DetailsGroup.Name = "GroupBox1"
        Me.DetailsGroup.Size = New System.Drawing.Size(510, 125)
        Me.DetailsGroup.TabIndex = 178
        Me.DetailsGroup.TabStop = False
        Me.DetailsGroup.Text = "Drawing details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(310, 20)
        Me.RequiredMarkLabel.Name = "Label2"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 178
        Me.RequiredMarkLabel.Text = "*"
        '
        'AmountErrorIcon
        '
        Me.AmountErrorIcon.Image = ImageResources.IconError24
        Me.AmountErrorIcon.Location = New System.Drawing.Point(482, 39)
        Me.AmountErrorIcon.Name = "ErrorAmt"
        Me.AmountErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AmountErrorIcon.TabIndex = 214
        Me.AmountErrorIcon.TabStop = False
        Me.AmountErrorIcon.Visible = False
        '
        'PayModeCombo
        '
        Me.PayModeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.PayModeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.PayModeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PayModeCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeCombo.FormattingEnabled = True
        Me.PayModeCombo.Items.AddRange(New Object() {"Cash", "Cheque", "Card Payment", "Mobile Wallet", "Demand Draft", "Bank Transfer"})
        Me.PayModeCombo.Location = New System.Drawing.Point(17, 86)
        Me.PayModeCombo.MaxLength = 50
        Me.PayModeCombo.Name = "cmbpaymode"
        Me.PayModeCombo.Size = New System.Drawing.Size(210, 23)
        Me.PayModeCombo.TabIndex = 2
        '
        'PayModeLabel
        '
        Me.PayModeLabel.AutoSize = True
        Me.PayModeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.PayModeLabel.Location = New System.Drawing.Point(14, 68)
        Me.PayModeLabel.Name = "Label8"
        Me.PayModeLabel.Size = New System.Drawing.Size(60, 15)
        Me.PayModeLabel.TabIndex = 213
        Me.PayModeLabel.Text = "Pay Mode"
        '
        'DrawingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(532, 209)
        Me.Controls.Add(Me.ActionGroup)
        Me.Controls.Add(Me.DetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcapitaldrawing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Drawing"
        Me.ActionGroup.ResumeLayout(False)
        Me.DetailsGroup.ResumeLayout(False)
        Me.DetailsGroup.PerformLayout()
        CType(Me.AmountErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DateLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents AmountBox As TextBox
    Friend WithEvents AmountLabel As Label
    Friend WithEvents RemarksBox As TextBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents ActionGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents DetailsGroup As GroupBox
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AmountErrorIcon As PictureBox
    Friend WithEvents PayModeCombo As ComboBox
    Friend WithEvents PayModeLabel As Label
End Class
