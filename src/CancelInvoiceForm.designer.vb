<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CancelInvoiceForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CancelInvoiceForm))
        Me.RemarksRequiredLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksCaptionLabel = New System.Windows.Forms.Label()
        Me.ReasonRequiredLabel = New System.Windows.Forms.Label()
        Me.ReasonCaptionLabel = New System.Windows.Forms.Label()
        Me.ReasonComboBox = New System.Windows.Forms.ComboBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AckNoLabel = New System.Windows.Forms.Label()
        Me.GeneratedOnLabel = New System.Windows.Forms.Label()
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.HeaderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'RemarksRequiredLabel
        '
        Me.RemarksRequiredLabel.AutoSize = True
        Me.RemarksRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RemarksRequiredLabel.Location = New System.Drawing.Point(136, 116)
        Me.RemarksRequiredLabel.Name = "Label1"
        Me.RemarksRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RemarksRequiredLabel.TabIndex = 514
        Me.RemarksRequiredLabel.Text = "*"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(12, 136)
        Me.RemarksTextBox.MaxLength = 50
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(278, 77)
        Me.RemarksTextBox.TabIndex = 510
        '
        'RemarksCaptionLabel
        '
        Me.RemarksCaptionLabel.AutoSize = True
        Me.RemarksCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.RemarksCaptionLabel.Location = New System.Drawing.Point(9, 117)
        Me.RemarksCaptionLabel.Name = "Label4"
        Me.RemarksCaptionLabel.Size = New System.Drawing.Size(132, 17)
        Me.RemarksCaptionLabel.TabIndex = 513
        Me.RemarksCaptionLabel.Text = "Cancellation Remarks"
        '
        'ReasonRequiredLabel
        '
        Me.ReasonRequiredLabel.AutoSize = True
        Me.ReasonRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReasonRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ReasonRequiredLabel.Location = New System.Drawing.Point(145, 64)
        Me.ReasonRequiredLabel.Name = "Label19"
        Me.ReasonRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ReasonRequiredLabel.TabIndex = 512
        Me.ReasonRequiredLabel.Text = "*"
        '
        'ReasonCaptionLabel
        '
        Me.ReasonCaptionLabel.AutoSize = True
        Me.ReasonCaptionLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.ReasonCaptionLabel.Location = New System.Drawing.Point(9, 65)
        Me.ReasonCaptionLabel.Name = "Label20"
        Me.ReasonCaptionLabel.Size = New System.Drawing.Size(139, 17)
        Me.ReasonCaptionLabel.TabIndex = 511
        Me.ReasonCaptionLabel.Text = "Reason of cancellation"
        '
        'ReasonComboBox
        '
        Me.ReasonComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReasonComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReasonComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReasonComboBox.FormattingEnabled = True
        Me.ReasonComboBox.Items.AddRange(New Object() {"Select", "Duplicate", "Data entry mistake"})
        Me.ReasonComboBox.Location = New System.Drawing.Point(12, 84)
        Me.ReasonComboBox.MaxLength = 50
        Me.ReasonComboBox.Name = "cmbreason"
        Me.ReasonComboBox.Size = New System.Drawing.Size(278, 25)
        Me.ReasonComboBox.TabIndex = 509
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconServices24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(120, 224)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(170, 35)
        Me.SaveButton.TabIndex = 515
        Me.SaveButton.Text = "Cancel E-Invoice"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AckNoLabel
        '
        Me.AckNoLabel.AutoSize = True
        Me.AckNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.AckNoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AckNoLabel.Location = New System.Drawing.Point(3, 3)
        Me.AckNoLabel.Name = "lblackno"
        Me.AckNoLabel.Size = New System.Drawing.Size(64, 17)
        Me.AckNoLabel.TabIndex = 516
        Me.AckNoLabel.Text = "Ack No. : "
        '
        'GeneratedOnLabel
        '
        Me.GeneratedOnLabel.AutoSize = True
        Me.GeneratedOnLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.GeneratedOnLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GeneratedOnLabel.Location = New System.Drawing.Point(3, 28)
        Me.GeneratedOnLabel.Name = "lblgeneratedon"
        Me.GeneratedOnLabel.Size = New System.Drawing.Size(97, 17)
        Me.GeneratedOnLabel.TabIndex = 517
        Me.GeneratedOnLabel.Text = "Generated On :"
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackColor = System.Drawing.SystemColors.Info
        Me.HeaderPanel.Controls.Add(Me.GeneratedOnLabel)
        Me.HeaderPanel.Controls.Add(Me.AckNoLabel)
        Me.HeaderPanel.Location = New System.Drawing.Point(12, 12)
        Me.HeaderPanel.Name = "Panel1"
        Me.HeaderPanel.Size = New System.Drawing.Size(278, 49)
        Me.HeaderPanel.TabIndex = 518
        '
        'CancelInvoiceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(302, 270)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.RemarksRequiredLabel)
        Me.Controls.Add(Me.RemarksTextBox)
        Me.Controls.Add(Me.RemarksCaptionLabel)
        Me.Controls.Add(Me.ReasonRequiredLabel)
        Me.Controls.Add(Me.ReasonCaptionLabel)
        Me.Controls.Add(Me.ReasonComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcanceleinvoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancel E-Invoice"
        Me.HeaderPanel.ResumeLayout(False)
        Me.HeaderPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SaveButton As Button
    Friend WithEvents RemarksRequiredLabel As Label
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents RemarksCaptionLabel As Label
    Friend WithEvents ReasonRequiredLabel As Label
    Friend WithEvents ReasonCaptionLabel As Label
    Friend WithEvents ReasonComboBox As ComboBox
    Friend WithEvents AckNoLabel As Label
    Friend WithEvents GeneratedOnLabel As Label
    Friend WithEvents HeaderPanel As Panel
End Class
