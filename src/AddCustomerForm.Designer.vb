<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddCustomerForm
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
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.CustomerGroupBox = New System.Windows.Forms.GroupBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.ClientComboBox = New System.Windows.Forms.ComboBox()
        Me.ContactNoLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.CustomerLabel = New System.Windows.Forms.Label()
        Me.CustomerGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton.ForeColor = System.Drawing.Color.Black
        Me.CancelButton.Image = ImageResources.IconDeleteBlack18
        Me.CancelButton.Location = New System.Drawing.Point(12, 203)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(214, 47)
        Me.CancelButton.TabIndex = 181
        Me.CancelButton.Text = "     Cancel"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CancelButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CancelButton.UseVisualStyleBackColor = False
        '
        'UpdateButton
        '
        Me.UpdateButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UpdateButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpdateButton.FlatAppearance.BorderSize = 0
        Me.UpdateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UpdateButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateButton.ForeColor = System.Drawing.Color.White
        Me.UpdateButton.Image = ImageResources.IconRefreshWhite18
        Me.UpdateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UpdateButton.Location = New System.Drawing.Point(266, 203)
        Me.UpdateButton.Name = "btnupdate"
        Me.UpdateButton.Size = New System.Drawing.Size(214, 47)
        Me.UpdateButton.TabIndex = 180
        Me.UpdateButton.Text = "     Update"
        Me.UpdateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UpdateButton.UseVisualStyleBackColor = False
        '
        'CustomerGroupBox
        '
        Me.CustomerGroupBox.Controls.Add(Me.AddressTextBox)
        Me.CustomerGroupBox.Controls.Add(Me.ClientComboBox)
        Me.CustomerGroupBox.Controls.Add(Me.ContactNoLabel)
        Me.CustomerGroupBox.Controls.Add(Me.MobileTextBox)
        Me.CustomerGroupBox.Controls.Add(Me.AddressLabel)
        Me.CustomerGroupBox.Controls.Add(Me.CustomerLabel)
        Me.CustomerGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomerGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.CustomerGroupBox.Name = "GroupBox1"
        Me.CustomerGroupBox.Size = New System.Drawing.Size(468, 185)
        Me.CustomerGroupBox.TabIndex = 179
        Me.CustomerGroupBox.TabStop = False
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AddressTextBox.Location = New System.Drawing.Point(11, 102)
        Me.AddressTextBox.MaxLength = 200
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtaddress"
        Me.AddressTextBox.Size = New System.Drawing.Size(446, 70)
        Me.AddressTextBox.TabIndex = 2
        '
        'ClientComboBox
        '
        Me.ClientComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ClientComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ClientComboBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ClientComboBox.FormattingEnabled = True
        Me.ClientComboBox.Location = New System.Drawing.Point(11, 41)
        Me.ClientComboBox.Name = "cmbclient"
        Me.ClientComboBox.Size = New System.Drawing.Size(200, 29)
        Me.ClientComboBox.TabIndex = 0
        '
        'ContactNoLabel
        '
        Me.ContactNoLabel.AutoSize = True
        Me.ContactNoLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ContactNoLabel.Location = New System.Drawing.Point(253, 17)
        Me.ContactNoLabel.Name = "Label1"
        Me.ContactNoLabel.Size = New System.Drawing.Size(91, 21)
        Me.ContactNoLabel.TabIndex = 189
        Me.ContactNoLabel.Text = "Contact No."
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.MobileTextBox.Location = New System.Drawing.Point(257, 41)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(200, 29)
        Me.MobileTextBox.TabIndex = 1
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.AddressLabel.Location = New System.Drawing.Point(7, 78)
        Me.AddressLabel.Name = "Label5"
        Me.AddressLabel.Size = New System.Drawing.Size(66, 21)
        Me.AddressLabel.TabIndex = 186
        Me.AddressLabel.Text = "Address"
        '
        'CustomerLabel
        '
        Me.CustomerLabel.AutoSize = True
        Me.CustomerLabel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CustomerLabel.Location = New System.Drawing.Point(7, 17)
        Me.CustomerLabel.Name = "Label4"
        Me.CustomerLabel.Size = New System.Drawing.Size(78, 21)
        Me.CustomerLabel.TabIndex = 4
        Me.CustomerLabel.Text = "Customer"
        '
        'frmrestroaddcustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(491, 261)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.CustomerGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmrestroaddcustomer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer"
        Me.CustomerGroupBox.ResumeLayout(False)
        Me.CustomerGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CancelButton As Button
    Friend WithEvents UpdateButton As Button
    Friend WithEvents CustomerGroupBox As GroupBox
    Friend WithEvents ContactNoLabel As Label
    Friend WithEvents MobileTextBox As TextBox
    Friend WithEvents AddressLabel As Label
    Friend WithEvents CustomerLabel As Label
    Friend WithEvents ClientComboBox As ComboBox
    Friend WithEvents AddressTextBox As TextBox
End Class
