<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CancelEWayBillForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CancelEWayBillForm))
        Me.ReasonLabel = New System.Windows.Forms.Label()
        Me.ReasonComboBox = New System.Windows.Forms.ComboBox()
        Me.ReasonRequiredLabel = New System.Windows.Forms.Label()
        Me.RemarksTextBox = New System.Windows.Forms.TextBox()
        Me.RemarksLabel = New System.Windows.Forms.Label()
        Me.RemarksRequiredLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.ValidTillLabel = New System.Windows.Forms.Label()
        Me.EWayBillNoLabel = New System.Windows.Forms.Label()
        Me.InfoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReasonLabel
        '
        Me.ReasonLabel.AutoSize = True
        Me.ReasonLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.ReasonLabel.Location = New System.Drawing.Point(9, 65)
        Me.ReasonLabel.Name = "Label20"
        Me.ReasonLabel.Size = New System.Drawing.Size(139, 17)
        Me.ReasonLabel.TabIndex = 503
        Me.ReasonLabel.Text = "Reason of cancellation"
        '
        'ReasonComboBox
        '
        Me.ReasonComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ReasonComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ReasonComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReasonComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReasonComboBox.FormattingEnabled = True
        Me.ReasonComboBox.Items.AddRange(New Object() {"Select", "Duplicate", "Order cancelled", "Data entry mistake", "Others"})
        Me.ReasonComboBox.Location = New System.Drawing.Point(12, 84)
        Me.ReasonComboBox.MaxLength = 50
        Me.ReasonComboBox.Name = "cmbreason"
        Me.ReasonComboBox.Size = New System.Drawing.Size(278, 25)
        Me.ReasonComboBox.TabIndex = 0
        '
        'ReasonRequiredLabel
        '
        Me.ReasonRequiredLabel.AutoSize = True
        Me.ReasonRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReasonRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ReasonRequiredLabel.Location = New System.Drawing.Point(145, 64)
        Me.ReasonRequiredLabel.Name = "Label19"
        Me.ReasonRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ReasonRequiredLabel.TabIndex = 504
        Me.ReasonRequiredLabel.Text = "*"
        '
        'RemarksTextBox
        '
        Me.RemarksTextBox.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.RemarksTextBox.Location = New System.Drawing.Point(12, 136)
        Me.RemarksTextBox.MaxLength = 50
        Me.RemarksTextBox.Multiline = True
        Me.RemarksTextBox.Name = "txtremarks"
        Me.RemarksTextBox.Size = New System.Drawing.Size(278, 77)
        Me.RemarksTextBox.TabIndex = 1
        '
        'RemarksLabel
        '
        Me.RemarksLabel.AutoSize = True
        Me.RemarksLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.RemarksLabel.Location = New System.Drawing.Point(9, 117)
        Me.RemarksLabel.Name = "Label4"
        Me.RemarksLabel.Size = New System.Drawing.Size(132, 17)
        Me.RemarksLabel.TabIndex = 506
        Me.RemarksLabel.Text = "Cancellation Remarks"
        '
        'RemarksRequiredLabel
        '
        Me.RemarksRequiredLabel.AutoSize = True
        Me.RemarksRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemarksRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.RemarksRequiredLabel.Location = New System.Drawing.Point(136, 116)
        Me.RemarksRequiredLabel.Name = "Label1"
        Me.RemarksRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.RemarksRequiredLabel.TabIndex = 507
        Me.RemarksRequiredLabel.Text = "*"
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
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Cancel E-Way Bill"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'InfoPanel
        '
        Me.InfoPanel.BackColor = System.Drawing.SystemColors.Info
        Me.InfoPanel.Controls.Add(Me.ValidTillLabel)
        Me.InfoPanel.Controls.Add(Me.EWayBillNoLabel)
        Me.InfoPanel.Location = New System.Drawing.Point(12, 12)
        Me.InfoPanel.Name = "Panel1"
        Me.InfoPanel.Size = New System.Drawing.Size(278, 49)
        Me.InfoPanel.TabIndex = 519
        '
        'ValidTillLabel
        '
        Me.ValidTillLabel.AutoSize = True
        Me.ValidTillLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.ValidTillLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ValidTillLabel.Location = New System.Drawing.Point(3, 28)
        Me.ValidTillLabel.Name = "lblgeneratedon"
        Me.ValidTillLabel.Size = New System.Drawing.Size(63, 17)
        Me.ValidTillLabel.TabIndex = 517
        Me.ValidTillLabel.Text = "Valid Till :"
        '
        'EWayBillNoLabel
        '
        Me.EWayBillNoLabel.AutoSize = True
        Me.EWayBillNoLabel.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.EWayBillNoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EWayBillNoLabel.Location = New System.Drawing.Point(3, 3)
        Me.EWayBillNoLabel.Name = "lblackno"
        Me.EWayBillNoLabel.Size = New System.Drawing.Size(91, 17)
        Me.EWayBillNoLabel.TabIndex = 516
        Me.EWayBillNoLabel.Text = "EWay Bill No.: "
        '
        'CancelEWayBillForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(302, 271)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.RemarksRequiredLabel)
        Me.Controls.Add(Me.RemarksTextBox)
        Me.Controls.Add(Me.RemarksLabel)
        Me.Controls.Add(Me.ReasonRequiredLabel)
        Me.Controls.Add(Me.ReasonLabel)
        Me.Controls.Add(Me.ReasonComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmcancelewaybill"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancel E-Way Bill"
        Me.InfoPanel.ResumeLayout(False)
        Me.InfoPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ReasonLabel As Label
    Friend WithEvents ReasonComboBox As ComboBox
    Friend WithEvents ReasonRequiredLabel As Label
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents RemarksLabel As Label
    Friend WithEvents RemarksRequiredLabel As Label
    Friend WithEvents SaveButton As Button
    Friend WithEvents InfoPanel As Panel
    Friend WithEvents ValidTillLabel As Label
    Friend WithEvents EWayBillNoLabel As Label
End Class
