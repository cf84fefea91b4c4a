<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetExpiryDateForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetExpiryDateForm))
        Me.ExpireAfterTextBox = New System.Windows.Forms.TextBox()
        Me.ExpireAfterLabel = New System.Windows.Forms.Label()
        Me.PrintedDateLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SetExpiryButton = New System.Windows.Forms.Button()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.PrintedDateTypeLabel = New System.Windows.Forms.Label()
        Me.ExpiryDateRadio = New System.Windows.Forms.RadioButton()
        Me.MfgDateRadio = New System.Windows.Forms.RadioButton()
        Me.PrintedDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ExpirePeriodTypeBox = New System.Windows.Forms.ComboBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.QuantityBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ExpireAfterTextBox
        '
        Me.ExpireAfterTextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ExpireAfterTextBox.Location = New System.Drawing.Point(150, 157)
        Me.ExpireAfterTextBox.MaxLength = 3
        Me.ExpireAfterTextBox.Name = "txtexpireafter"
        Me.ExpireAfterTextBox.Size = New System.Drawing.Size(115, 27)
        Me.ExpireAfterTextBox.TabIndex = 4
        Me.ExpireAfterTextBox.Visible = False
        '
        'ExpireAfterLabel
        '
        Me.ExpireAfterLabel.AutoSize = True
        Me.ExpireAfterLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ExpireAfterLabel.ForeColor = System.Drawing.Color.White
        Me.ExpireAfterLabel.Location = New System.Drawing.Point(12, 162)
        Me.ExpireAfterLabel.Name = "lblexpireafter"
        Me.ExpireAfterLabel.Size = New System.Drawing.Size(79, 19)
        Me.ExpireAfterLabel.TabIndex = 221
        Me.ExpireAfterLabel.Text = "Expire After"
        Me.ExpireAfterLabel.Visible = False
        '
        'PrintedDateLabel
        '
        Me.PrintedDateLabel.AutoSize = True
        Me.PrintedDateLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintedDateLabel.ForeColor = System.Drawing.Color.White
        Me.PrintedDateLabel.Location = New System.Drawing.Point(12, 115)
        Me.PrintedDateLabel.Name = "lbldate"
        Me.PrintedDateLabel.Size = New System.Drawing.Size(86, 19)
        Me.PrintedDateLabel.TabIndex = 220
        Me.PrintedDateLabel.Text = "Printed Date"
        '
        'CloseButton
        '
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.CloseButton.ForeColor = System.Drawing.Color.White
        Me.CloseButton.Location = New System.Drawing.Point(412, 1)
        Me.CloseButton.Name = "btncancel"
        Me.CloseButton.Size = New System.Drawing.Size(30, 30)
        Me.CloseButton.TabIndex = 218
        Me.CloseButton.TabStop = False
        Me.CloseButton.Text = "x"
        Me.CloseButton.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'SetExpiryButton
        '
        Me.SetExpiryButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.SetExpiryButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SetExpiryButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SetExpiryButton.Enabled = False
        Me.SetExpiryButton.FlatAppearance.BorderSize = 0
        Me.SetExpiryButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SetExpiryButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetExpiryButton.ForeColor = System.Drawing.Color.White
        Me.SetExpiryButton.Image = ImageResources.IconExit18
        Me.SetExpiryButton.Location = New System.Drawing.Point(206, 153)
        Me.SetExpiryButton.Name = "btnok"
        Me.SetExpiryButton.Size = New System.Drawing.Size(186, 35)
        Me.SetExpiryButton.TabIndex = 6
        Me.SetExpiryButton.TabStop = False
        Me.SetExpiryButton.Text = "   Set Expiry Date"
        Me.SetExpiryButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SetExpiryButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SetExpiryButton.UseVisualStyleBackColor = False
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HintLabel.Location = New System.Drawing.Point(40, 210)
        Me.HintLabel.Name = "Label2"
        Me.HintLabel.Size = New System.Drawing.Size(356, 17)
        Me.HintLabel.TabIndex = 216
        Me.HintLabel.Text = "Press 'Enter' to set expiry date or 'ESC' to close this window"
        '
        'PrintedDateTypeLabel
        '
        Me.PrintedDateTypeLabel.AutoSize = True
        Me.PrintedDateTypeLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PrintedDateTypeLabel.ForeColor = System.Drawing.Color.White
        Me.PrintedDateTypeLabel.Location = New System.Drawing.Point(12, 73)
        Me.PrintedDateTypeLabel.Name = "lblsaleprice"
        Me.PrintedDateTypeLabel.Size = New System.Drawing.Size(118, 19)
        Me.PrintedDateTypeLabel.TabIndex = 213
        Me.PrintedDateTypeLabel.Text = "Printed Date Type"
        '
        'ExpiryDateRadio
        '
        Me.ExpiryDateRadio.AutoSize = True
        Me.ExpiryDateRadio.Checked = True
        Me.ExpiryDateRadio.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.ExpiryDateRadio.ForeColor = System.Drawing.Color.White
        Me.ExpiryDateRadio.Location = New System.Drawing.Point(150, 71)
        Me.ExpiryDateRadio.Name = "rbexpiry"
        Me.ExpiryDateRadio.Size = New System.Drawing.Size(103, 24)
        Me.ExpiryDateRadio.TabIndex = 1
        Me.ExpiryDateRadio.TabStop = True
        Me.ExpiryDateRadio.Text = "Expiry Date"
        Me.ExpiryDateRadio.UseVisualStyleBackColor = True
        '
        'MfgDateRadio
        '
        Me.MfgDateRadio.AutoSize = True
        Me.MfgDateRadio.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.MfgDateRadio.ForeColor = System.Drawing.Color.White
        Me.MfgDateRadio.Location = New System.Drawing.Point(262, 71)
        Me.MfgDateRadio.Name = "rbmfg"
        Me.MfgDateRadio.Size = New System.Drawing.Size(126, 24)
        Me.MfgDateRadio.TabIndex = 2
        Me.MfgDateRadio.Text = "Mfg./Pkg. Date"
        Me.MfgDateRadio.UseVisualStyleBackColor = True
        '
        'PrintedDatePicker
        '
        Me.PrintedDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.PrintedDatePicker.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.PrintedDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.PrintedDatePicker.Location = New System.Drawing.Point(150, 111)
        Me.PrintedDatePicker.Name = "dtpprinteddate"
        Me.PrintedDatePicker.Size = New System.Drawing.Size(242, 27)
        Me.PrintedDatePicker.TabIndex = 3
        '
        'ExpirePeriodTypeBox
        '
        Me.ExpirePeriodTypeBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ExpirePeriodTypeBox.Font = New System.Drawing.Font("Segoe UI", 10.5!)
        Me.ExpirePeriodTypeBox.FormattingEnabled = True
        Me.ExpirePeriodTypeBox.Items.AddRange(New Object() {"Day(s)", "Month(s)", "Year(s)"})
        Me.ExpirePeriodTypeBox.Location = New System.Drawing.Point(271, 157)
        Me.ExpirePeriodTypeBox.Name = "cmbexpireperiodtype"
        Me.ExpirePeriodTypeBox.Size = New System.Drawing.Size(121, 27)
        Me.ExpirePeriodTypeBox.TabIndex = 5
        Me.ExpirePeriodTypeBox.Visible = False
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.Color.Red
        Me.ResetButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ResetButton.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.ResetButton.FlatAppearance.BorderSize = 0
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.Color.White
        Me.ResetButton.Image = ImageResources.IconRestart24
        Me.ResetButton.Location = New System.Drawing.Point(150, 153)
        Me.ResetButton.Name = "btnreset"
        Me.ResetButton.Size = New System.Drawing.Size(35, 35)
        Me.ResetButton.TabIndex = 226
        Me.ResetButton.TabStop = False
        Me.ResetButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ResetButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'QuantityBox
        '
        Me.QuantityBox.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.QuantityBox.Location = New System.Drawing.Point(150, 28)
        Me.QuantityBox.MaxLength = 8
        Me.QuantityBox.Name = "txtqty"
        Me.QuantityBox.Size = New System.Drawing.Size(242, 27)
        Me.QuantityBox.TabIndex = 0
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.QuantityLabel.ForeColor = System.Drawing.Color.White
        Me.QuantityLabel.Location = New System.Drawing.Point(12, 31)
        Me.QuantityLabel.Name = "Label1"
        Me.QuantityLabel.Size = New System.Drawing.Size(129, 19)
        Me.QuantityLabel.TabIndex = 228
        Me.QuantityLabel.Text = "No. of Items / Qty.*"
        '
        'frmsetexpirydate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(441, 236)
        Me.Controls.Add(Me.QuantityBox)
        Me.Controls.Add(Me.QuantityLabel)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ExpirePeriodTypeBox)
        Me.Controls.Add(Me.PrintedDatePicker)
        Me.Controls.Add(Me.MfgDateRadio)
        Me.Controls.Add(Me.ExpiryDateRadio)
        Me.Controls.Add(Me.ExpireAfterTextBox)
        Me.Controls.Add(Me.ExpireAfterLabel)
        Me.Controls.Add(Me.PrintedDateLabel)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.SetExpiryButton)
        Me.Controls.Add(Me.HintLabel)
        Me.Controls.Add(Me.PrintedDateTypeLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsetexpirydate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Expiry Date"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ExpireAfterTextBox As TextBox
    Friend WithEvents ExpireAfterLabel As Label
    Friend WithEvents PrintedDateLabel As Label
    Friend WithEvents CloseButton As Button
    Friend WithEvents SetExpiryButton As Button
    Friend WithEvents HintLabel As Label
    Friend WithEvents PrintedDateTypeLabel As Label
    Friend WithEvents ExpiryDateRadio As RadioButton
    Friend WithEvents MfgDateRadio As RadioButton
    Friend WithEvents PrintedDatePicker As DateTimePicker
    Friend WithEvents ExpirePeriodTypeBox As ComboBox
    Friend WithEvents ResetButton As Button
    Friend WithEvents QuantityBox As TextBox
    Friend WithEvents QuantityLabel As Label
End Class
