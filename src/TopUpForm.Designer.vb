<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TopUpForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TopUpForm))
        Me.TopUpDetailsBox = New System.Windows.Forms.GroupBox()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.ErrorAmtPicture = New System.Windows.Forms.PictureBox()
        Me.LoanReceivedInCombo = New System.Windows.Forms.ComboBox()
        Me.LoanReceivedInLabel = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.DatePicker = New System.Windows.Forms.DateTimePicker()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.AmountTextBox = New System.Windows.Forms.TextBox()
        Me.AmountLabel = New System.Windows.Forms.Label()
        Me.SaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.TopUpDetailsBox.SuspendLayout()
        CType(Me.ErrorAmtPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SaveGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopUpDetailsBox
        '
        Me.TopUpDetailsBox.Controls.Add(Me.RequiredMarkLabel)
        Me.TopUpDetailsBox.Controls.Add(Me.ErrorAmtPicture)
        Me.TopUpDetailsBox.Controls.Add(Me.LoanReceivedInCombo)
        Me.TopUpDetailsBox.Controls.Add(Me.LoanReceivedInLabel)
        Me.TopUpDetailsBox.Controls.Add(Me.DateLabel)
        Me.TopUpDetailsBox.Controls.Add(Me.DatePicker)
        Me.TopUpDetailsBox.Controls.Add(Me.CurrencyLabel)
        Me.TopUpDetailsBox.Controls.Add(Me.AmountTextBox)
        Me.TopUpDetailsBox.Controls.Add(Me.AmountLabel)
        Me.TopUpDetailsBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TopUpDetailsBox.Location = New System.Drawing.Point(12, 12)
        Me.TopUpDetailsBox.Name = "GroupBox1"
        Me.TopUpDetailsBox.Size = New System.Drawing.Size(261, 164)
        Me.TopUpDetailsBox.TabIndex = 173
        Me.TopUpDetailsBox.TabStop = False
        Me.TopUpDetailsBox.Text = "Top up details"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(101, 65)
        Me.RequiredMarkLabel.Name = "Label2"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 175
        Me.RequiredMarkLabel.Text = "*"
        '
        'ErrorAmtPicture
        '
        Me.ErrorAmtPicture.Image = ImageResources.IconError24
        Me.ErrorAmtPicture.Location = New System.Drawing.Point(233, 84)
        Me.ErrorAmtPicture.Name = "ErrorAmt"
        Me.ErrorAmtPicture.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAmtPicture.TabIndex = 221
        Me.ErrorAmtPicture.TabStop = False
        Me.ErrorAmtPicture.Visible = False
        '
        'LoanReceivedInCombo
        '
        Me.LoanReceivedInCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.LoanReceivedInCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LoanReceivedInCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoanReceivedInCombo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanReceivedInCombo.FormattingEnabled = True
        Me.LoanReceivedInCombo.Items.AddRange(New Object() {"Cash"})
        Me.LoanReceivedInCombo.Location = New System.Drawing.Point(17, 129)
        Me.LoanReceivedInCombo.MaxLength = 50
        Me.LoanReceivedInCombo.Name = "cmbloanreceivedin"
        Me.LoanReceivedInCombo.Size = New System.Drawing.Size(210, 23)
        Me.LoanReceivedInCombo.TabIndex = 2
        '
        'LoanReceivedInLabel
        '
        Me.LoanReceivedInLabel.AutoSize = True
        Me.LoanReceivedInLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LoanReceivedInLabel.Location = New System.Drawing.Point(14, 111)
        Me.LoanReceivedInLabel.Name = "Label8"
        Me.LoanReceivedInLabel.Size = New System.Drawing.Size(96, 15)
        Me.LoanReceivedInLabel.TabIndex = 211
        Me.LoanReceivedInLabel.Text = "Loan Received In"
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
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(17, 85)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 202
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AmountTextBox
        '
        Me.AmountTextBox.Location = New System.Drawing.Point(46, 85)
        Me.AmountTextBox.MaxLength = 10
        Me.AmountTextBox.Name = "txtamt"
        Me.AmountTextBox.Size = New System.Drawing.Size(181, 23)
        Me.AmountTextBox.TabIndex = 1
        '
        'AmountLabel
        '
        Me.AmountLabel.AutoSize = True
        Me.AmountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AmountLabel.Location = New System.Drawing.Point(14, 67)
        Me.AmountLabel.Name = "Label29"
        Me.AmountLabel.Size = New System.Drawing.Size(91, 15)
        Me.AmountLabel.TabIndex = 201
        Me.AmountLabel.Text = "Top Up Amount"
        '
        'SaveGroup
        '
        Me.SaveGroup.Controls.Add(Me.SaveButton)
        Me.SaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroup.Location = New System.Drawing.Point(179, 182)
        Me.SaveGroup.Name = "GroupBox7"
        Me.SaveGroup.Size = New System.Drawing.Size(94, 60)
        Me.SaveGroup.TabIndex = 174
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
        'TopUpForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(283, 252)
        Me.Controls.Add(Me.SaveGroup)
        Me.Controls.Add(Me.TopUpDetailsBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmloantopup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loan Top Up"
        Me.TopUpDetailsBox.ResumeLayout(False)
        Me.TopUpDetailsBox.PerformLayout()
        CType(Me.ErrorAmtPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SaveGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TopUpDetailsBox As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorAmtPicture As System.Windows.Forms.PictureBox
    Friend WithEvents LoanReceivedInCombo As System.Windows.Forms.ComboBox
    Friend WithEvents LoanReceivedInLabel As System.Windows.Forms.Label
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents AmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents SaveGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents RequiredMarkLabel As System.Windows.Forms.Label
End Class
