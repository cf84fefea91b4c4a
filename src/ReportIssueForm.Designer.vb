<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportIssueForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportIssueForm))
        Me.MobileLabel = New System.Windows.Forms.Label()
        Me.IssueLabel = New System.Windows.Forms.Label()
        Me.NoticeLabel = New System.Windows.Forms.Label()
        Me.MobileTextBox = New System.Windows.Forms.TextBox()
        Me.ContactCheckBox = New System.Windows.Forms.CheckBox()
        Me.IssueTextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.PriorityLabel = New System.Windows.Forms.Label()
        Me.PriorityComboBox = New System.Windows.Forms.ComboBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'MobileLabel
        '
        Me.MobileLabel.AutoSize = True
        Me.MobileLabel.BackColor = System.Drawing.Color.White
        Me.MobileLabel.ForeColor = System.Drawing.Color.Gray
        Me.MobileLabel.Location = New System.Drawing.Point(393, 214)
        Me.MobileLabel.Name = "lblmobile"
        Me.MobileLabel.Size = New System.Drawing.Size(78, 13)
        Me.MobileLabel.TabIndex = 15
        Me.MobileLabel.Text = "Mobile Number"
        '
        'IssueLabel
        '
        Me.IssueLabel.AutoSize = True
        Me.IssueLabel.BackColor = System.Drawing.Color.White
        Me.IssueLabel.ForeColor = System.Drawing.Color.Gray
        Me.IssueLabel.Location = New System.Drawing.Point(19, 40)
        Me.IssueLabel.Name = "lblissue"
        Me.IssueLabel.Size = New System.Drawing.Size(142, 13)
        Me.IssueLabel.TabIndex = 14
        Me.IssueLabel.Text = "Tell us about issue in details."
        '
        'NoticeLabel
        '
        Me.NoticeLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoticeLabel.Location = New System.Drawing.Point(9, 258)
        Me.NoticeLabel.Name = "Label2"
        Me.NoticeLabel.Size = New System.Drawing.Size(585, 37)
        Me.NoticeLabel.TabIndex = 12
        Me.NoticeLabel.Text = "Thank you for taking the time to report issue. We may not be able to repond to ea" &
    "ch reported issue, but we will make sure it is fixed."
        '
        'MobileTextBox
        '
        Me.MobileTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobileTextBox.Location = New System.Drawing.Point(387, 209)
        Me.MobileTextBox.MaxLength = 10
        Me.MobileTextBox.Name = "txtmobile"
        Me.MobileTextBox.Size = New System.Drawing.Size(202, 23)
        Me.MobileTextBox.TabIndex = 3
        '
        'ContactCheckBox
        '
        Me.ContactCheckBox.AutoSize = True
        Me.ContactCheckBox.Checked = True
        Me.ContactCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ContactCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactCheckBox.Location = New System.Drawing.Point(12, 211)
        Me.ContactCheckBox.Name = "chkmobile"
        Me.ContactCheckBox.Size = New System.Drawing.Size(236, 21)
        Me.ContactCheckBox.TabIndex = 2
        Me.ContactCheckBox.Text = "Can contact me about this feedback"
        Me.ContactCheckBox.UseVisualStyleBackColor = True
        '
        'IssueTextBox
        '
        Me.IssueTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IssueTextBox.Location = New System.Drawing.Point(12, 36)
        Me.IssueTextBox.MaxLength = 1000
        Me.IssueTextBox.Multiline = True
        Me.IssueTextBox.Name = "txtissue"
        Me.IssueTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.IssueTextBox.Size = New System.Drawing.Size(578, 132)
        Me.IssueTextBox.TabIndex = 0
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.TitleLabel.Location = New System.Drawing.Point(8, 11)
        Me.TitleLabel.Name = "Label1"
        Me.TitleLabel.Size = New System.Drawing.Size(182, 20)
        Me.TitleLabel.TabIndex = 8
        Me.TitleLabel.Text = "Thanks for reporting issue."
        '
        'PriorityLabel
        '
        Me.PriorityLabel.AutoSize = True
        Me.PriorityLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.PriorityLabel.Location = New System.Drawing.Point(9, 176)
        Me.PriorityLabel.Name = "Label5"
        Me.PriorityLabel.Size = New System.Drawing.Size(190, 17)
        Me.PriorityLabel.TabIndex = 16
        Me.PriorityLabel.Text = "Priority requested for this issue"
        '
        'PriorityComboBox
        '
        Me.PriorityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PriorityComboBox.FormattingEnabled = True
        Me.PriorityComboBox.Items.AddRange(New Object() {"Normal", "High", "Critical"})
        Me.PriorityComboBox.Location = New System.Drawing.Point(388, 176)
        Me.PriorityComboBox.Name = "cmbpriority"
        Me.PriorityComboBox.Size = New System.Drawing.Size(202, 21)
        Me.PriorityComboBox.TabIndex = 1
        '
        'SendButton
        '
        Me.SendButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SendButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SendButton.FlatAppearance.BorderSize = 0
        Me.SendButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SendButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SendButton.ForeColor = System.Drawing.Color.White
        Me.SendButton.Image = Global.ImageResources.IconUploadCloud24
        Me.SendButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SendButton.Location = New System.Drawing.Point(510, 308)
        Me.SendButton.Name = "btnsend"
        Me.SendButton.Size = New System.Drawing.Size(80, 35)
        Me.SendButton.TabIndex = 4
        Me.SendButton.Text = "Send"
        Me.SendButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SendButton.UseVisualStyleBackColor = False
        '
        'ReportIssueForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(601, 353)
        Me.Controls.Add(Me.PriorityComboBox)
        Me.Controls.Add(Me.PriorityLabel)
        Me.Controls.Add(Me.MobileLabel)
        Me.Controls.Add(Me.IssueLabel)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.NoticeLabel)
        Me.Controls.Add(Me.MobileTextBox)
        Me.Controls.Add(Me.ContactCheckBox)
        Me.Controls.Add(Me.IssueTextBox)
        Me.Controls.Add(Me.TitleLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportissue"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Issue"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MobileLabel As System.Windows.Forms.Label
    Friend WithEvents IssueLabel As System.Windows.Forms.Label
    Friend WithEvents SendButton As System.Windows.Forms.Button
    Friend WithEvents NoticeLabel As System.Windows.Forms.Label
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContactCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IssueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents PriorityLabel As System.Windows.Forms.Label
    Friend WithEvents PriorityComboBox As System.Windows.Forms.ComboBox
End Class
