<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsTemplatesForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmsTemplatesForm))
        Me.TemplateTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.TemplateLabel = New System.Windows.Forms.Label()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.TemplatePanel = New System.Windows.Forms.Panel()
        Me.TemplateTextLabel = New System.Windows.Forms.Label()
        Me.FooterPanel = New System.Windows.Forms.Panel()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.PreviewLabel = New System.Windows.Forms.Label()
        Me.TemplatePanel.SuspendLayout()
        Me.FooterPanel.SuspendLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TemplateTypeComboBox
        '
        Me.TemplateTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateTypeComboBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateTypeComboBox.FormattingEnabled = True
        Me.TemplateTypeComboBox.Items.AddRange(New Object() {"Short Style", "Long Style"})
        Me.TemplateTypeComboBox.Location = New System.Drawing.Point(15, 39)
        Me.TemplateTypeComboBox.Name = "cmbtemptype"
        Me.TemplateTypeComboBox.Size = New System.Drawing.Size(301, 25)
        Me.TemplateTypeComboBox.TabIndex = 219
        '
        'TemplateLabel
        '
        Me.TemplateLabel.AutoSize = True
        Me.TemplateLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateLabel.Location = New System.Drawing.Point(12, 19)
        Me.TemplateLabel.Name = "Label1"
        Me.TemplateLabel.Size = New System.Drawing.Size(61, 17)
        Me.TemplateLabel.TabIndex = 220
        Me.TemplateLabel.Text = "Template"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = True
        Me.MessageLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(12, 75)
        Me.MessageLabel.Name = "Label2"
        Me.MessageLabel.Size = New System.Drawing.Size(61, 17)
        Me.MessageLabel.TabIndex = 221
        Me.MessageLabel.Text = "Message"
        '
        'TemplatePanel
        '
        Me.TemplatePanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TemplatePanel.Controls.Add(Me.TemplateTextLabel)
        Me.TemplatePanel.Location = New System.Drawing.Point(15, 95)
        Me.TemplatePanel.Name = "Panel1"
        Me.TemplatePanel.Size = New System.Drawing.Size(301, 160)
        Me.TemplatePanel.TabIndex = 222
        '
        'TemplateTextLabel
        '
        Me.TemplateTextLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplateTextLabel.Location = New System.Drawing.Point(4, 4)
        Me.TemplateTextLabel.Name = "lbltemplate"
        Me.TemplateTextLabel.Size = New System.Drawing.Size(294, 156)
        Me.TemplateTextLabel.TabIndex = 0
        Me.TemplateTextLabel.Text = "---"
        '
        'FooterPanel
        '
        Me.FooterPanel.BackColor = System.Drawing.Color.Gainsboro
        Me.FooterPanel.Controls.Add(Me.NoteLabel)
        Me.FooterPanel.Controls.Add(Me.SaveButton)
        Me.FooterPanel.Location = New System.Drawing.Point(-3, 372)
        Me.FooterPanel.Name = "Panel3"
        Me.FooterPanel.Size = New System.Drawing.Size(690, 35)
        Me.FooterPanel.TabIndex = 316
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.Location = New System.Drawing.Point(15, 12)
        Me.NoteLabel.Name = "Label4"
        Me.NoteLabel.Size = New System.Drawing.Size(434, 15)
        Me.NoteLabel.TabIndex = 6
        Me.NoteLabel.Text = "Note : SMS credits will be deducted on actual basis. 1 SMS credit = 159 characters" &
    ""
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.Location = New System.Drawing.Point(555, 0)
        Me.SaveButton.Name = "btnok"
        Me.SaveButton.Size = New System.Drawing.Size(124, 35)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "     Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'PreviewPictureBox
        '
        Me.PreviewPictureBox.Image = ImageResources.IconSmsBg300
        Me.PreviewPictureBox.Location = New System.Drawing.Point(348, 12)
        Me.PreviewPictureBox.Name = "PictureBox1"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(325, 318)
        Me.PreviewPictureBox.TabIndex = 317
        Me.PreviewPictureBox.TabStop = False
        '
        'PreviewLabel
        '
        Me.PreviewLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.PreviewLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewLabel.ForeColor = System.Drawing.Color.White
        Me.PreviewLabel.Location = New System.Drawing.Point(390, 114)
        Me.PreviewLabel.Name = "lblpreview"
        Me.PreviewLabel.Size = New System.Drawing.Size(241, 184)
        Me.PreviewLabel.TabIndex = 1
        Me.PreviewLabel.Text = resources.GetString("lblpreview.Text")
        '
        'SmsTemplatesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(685, 407)
        Me.Controls.Add(Me.PreviewLabel)
        Me.Controls.Add(Me.PreviewPictureBox)
        Me.Controls.Add(Me.FooterPanel)
        Me.Controls.Add(Me.TemplatePanel)
        Me.Controls.Add(Me.MessageLabel)
        Me.Controls.Add(Me.TemplateLabel)
        Me.Controls.Add(Me.TemplateTypeComboBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsmstemplates"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Templates"
        Me.TemplatePanel.ResumeLayout(False)
        Me.FooterPanel.ResumeLayout(False)
        Me.FooterPanel.PerformLayout()
        CType(Me.PreviewPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TemplateTypeComboBox As ComboBox
    Friend WithEvents TemplateLabel As Label
    Friend WithEvents MessageLabel As Label
    Friend WithEvents TemplatePanel As Panel
    Friend WithEvents FooterPanel As Panel
    Friend WithEvents SaveButton As Button
    Friend WithEvents NoteLabel As Label
    Friend WithEvents TemplateTextLabel As Label
    Friend WithEvents PreviewPictureBox As PictureBox
    Friend WithEvents PreviewLabel As Label
End Class
