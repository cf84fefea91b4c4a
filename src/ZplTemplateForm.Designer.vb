<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZplTemplateForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZplTemplateForm))
        SaveGroupBox = New GroupBox()
        SaveButton = New Button()
        TemplateGroupBox = New GroupBox()
        BarcodeTemplateLabel = New Label()
        WarningLabel = New Label()
        Line2TextBox = New TextBox()
        Line2Label = New Label()
        Line1TextBox = New TextBox()
        Line1Label = New Label()
        HeaderTextBox = New TextBox()
        HeaderLabel = New Label()
        TemplateTextBox = New TextBox()
        InfoPanel = New Panel()
        KeywordsLabel1 = New Label()
        KeywordsLabel2 = New Label()
        TemplateComboBox = New ComboBox()
        TemplatesLabel = New Label()
        SaveGroupBox.SuspendLayout()
        TemplateGroupBox.SuspendLayout()
        InfoPanel.SuspendLayout()
        SuspendLayout()
        ' 
        ' SaveGroupBox
        ' 
        SaveGroupBox.Controls.Add(SaveButton)
        SaveGroupBox.Font = New Font("Segoe UI", 9F)
        SaveGroupBox.Location = New Point(654, 442)
        SaveGroupBox.Name = "GroupBox3"
        SaveGroupBox.Size = New Size(96, 60)
        SaveGroupBox.TabIndex = 146
        SaveGroupBox.TabStop = False
        ' 
        ' SaveButton
        ' 
        SaveButton.BackColor = Color.FromArgb(CByte(25), CByte(118), CByte(210))
        SaveButton.Cursor = Cursors.Hand
        SaveButton.FlatAppearance.BorderSize = 0
        SaveButton.FlatStyle = FlatStyle.Flat
        SaveButton.Font = New Font("Segoe UI", 10F)
        SaveButton.ForeColor = Color.White
        SaveButton.Image = ImageResources.IconSave24
        SaveButton.ImageAlign = ContentAlignment.MiddleLeft
        SaveButton.Location = New Point(6, 16)
        SaveButton.Name = "btnsave"
        SaveButton.Size = New Size(84, 35)
        SaveButton.TabIndex = 1
        SaveButton.Text = "Save"
        SaveButton.TextAlign = ContentAlignment.MiddleRight
        SaveButton.UseVisualStyleBackColor = False
        ' 
        ' TemplateGroupBox
        ' 
        TemplateGroupBox.Controls.Add(TemplateComboBox)
        TemplateGroupBox.Controls.Add(TemplatesLabel)
        TemplateGroupBox.Controls.Add(BarcodeTemplateLabel)
        TemplateGroupBox.Controls.Add(WarningLabel)
        TemplateGroupBox.Controls.Add(Line2TextBox)
        TemplateGroupBox.Controls.Add(Line2Label)
        TemplateGroupBox.Controls.Add(Line1TextBox)
        TemplateGroupBox.Controls.Add(Line1Label)
        TemplateGroupBox.Controls.Add(HeaderTextBox)
        TemplateGroupBox.Controls.Add(HeaderLabel)
        TemplateGroupBox.Controls.Add(TemplateTextBox)
        TemplateGroupBox.Font = New Font("Segoe UI", 9F)
        TemplateGroupBox.Location = New Point(12, 12)
        TemplateGroupBox.Name = "GroupBox1"
        TemplateGroupBox.Size = New Size(738, 424)
        TemplateGroupBox.TabIndex = 145
        TemplateGroupBox.TabStop = False
        TemplateGroupBox.Text = "Template"
        ' 
        ' BarcodeTemplateLabel
        ' 
        BarcodeTemplateLabel.AutoSize = True
        BarcodeTemplateLabel.ForeColor = Color.Gray
        BarcodeTemplateLabel.Location = New Point(33, 171)
        BarcodeTemplateLabel.Name = "Label3"
        BarcodeTemplateLabel.Size = New Size(102, 15)
        BarcodeTemplateLabel.TabIndex = 175
        BarcodeTemplateLabel.Text = "Barcode Template"
        ' 
        ' WarningLabel
        ' 
        WarningLabel.AutoSize = True
        WarningLabel.Font = New Font("Segoe UI", 8F, FontStyle.Bold)
        WarningLabel.ForeColor = Color.Red
        WarningLabel.Location = New Point(200, 149)
        WarningLabel.Name = "Label12"
        WarningLabel.Size = New Size(437, 13)
        WarningLabel.TabIndex = 174
        WarningLabel.Text = "Warning : Changing values further this point may result in template loss or crashe" &
    "s"
        ' 
        ' Line2TextBox
        ' 
        Line2TextBox.Location = New Point(149, 105)
        Line2TextBox.MaxLength = 50
        Line2TextBox.Name = "txtline2"
        Line2TextBox.Size = New Size(554, 23)
        Line2TextBox.TabIndex = 2
        ' 
        ' Line2Label
        ' 
        Line2Label.AutoSize = True
        Line2Label.Location = New Point(33, 110)
        Line2Label.Name = "Label2"
        Line2Label.Size = New Size(62, 15)
        Line2Label.TabIndex = 173
        Line2Label.Text = "Line 2 Text"
        ' 
        ' Line1TextBox
        ' 
        Line1TextBox.Location = New Point(149, 66)
        Line1TextBox.MaxLength = 50
        Line1TextBox.Name = "txtline1"
        Line1TextBox.Size = New Size(554, 23)
        Line1TextBox.TabIndex = 1
        ' 
        ' Line1Label
        ' 
        Line1Label.AutoSize = True
        Line1Label.Location = New Point(33, 71)
        Line1Label.Name = "Label1"
        Line1Label.Size = New Size(62, 15)
        Line1Label.TabIndex = 172
        Line1Label.Text = "Line 1 Text"
        ' 
        ' HeaderTextBox
        ' 
        HeaderTextBox.Location = New Point(149, 27)
        HeaderTextBox.MaxLength = 50
        HeaderTextBox.Name = "txtheader"
        HeaderTextBox.Size = New Size(554, 23)
        HeaderTextBox.TabIndex = 0
        ' 
        ' HeaderLabel
        ' 
        HeaderLabel.AutoSize = True
        HeaderLabel.Location = New Point(33, 32)
        HeaderLabel.Name = "Label4"
        HeaderLabel.Size = New Size(69, 15)
        HeaderLabel.TabIndex = 171
        HeaderLabel.Text = "Header Text"
        ' 
        ' TemplateTextBox
        ' 
        TemplateTextBox.Location = New Point(33, 189)
        TemplateTextBox.MaxLength = 2500
        TemplateTextBox.Multiline = True
        TemplateTextBox.Name = "txttemplate"
        TemplateTextBox.ScrollBars = ScrollBars.Vertical
        TemplateTextBox.Size = New Size(670, 195)
        TemplateTextBox.TabIndex = 3
        ' 
        ' InfoPanel
        ' 
        InfoPanel.BackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        InfoPanel.Controls.Add(KeywordsLabel1)
        InfoPanel.Controls.Add(KeywordsLabel2)
        InfoPanel.Location = New Point(12, 451)
        InfoPanel.Name = "Panel3"
        InfoPanel.Size = New Size(524, 51)
        InfoPanel.TabIndex = 199
        ' 
        ' KeywordsLabel1
        ' 
        KeywordsLabel1.AutoSize = True
        KeywordsLabel1.ForeColor = SystemColors.ControlText
        KeywordsLabel1.Location = New Point(3, 8)
        KeywordsLabel1.Name = "Label43"
        KeywordsLabel1.Size = New Size(424, 13)
        KeywordsLabel1.TabIndex = 196
        KeywordsLabel1.Text = "Keywords : #COMPANYNAME#, #PRODUCTNAME#, #PRINTNAME#, #ITEMCODE#"
        ' 
        ' KeywordsLabel2
        ' 
        KeywordsLabel2.AutoSize = True
        KeywordsLabel2.ForeColor = SystemColors.ControlText
        KeywordsLabel2.Location = New Point(3, 29)
        KeywordsLabel2.Name = "Label45"
        KeywordsLabel2.Size = New Size(320, 13)
        KeywordsLabel2.TabIndex = 189
        KeywordsLabel2.Text = "Keywords : #UNIT#, #MRP#, #SALEPRICE#, #MMM#, #YYYY#"
        ' 
        ' TemplateComboBox
        ' 
        TemplateComboBox.AutoCompleteMode = AutoCompleteMode.Suggest
        TemplateComboBox.AutoCompleteSource = AutoCompleteSource.ListItems
        TemplateComboBox.DropDownStyle = ComboBoxStyle.DropDownList
        TemplateComboBox.FormattingEnabled = True
        TemplateComboBox.Items.AddRange(New Object() {"Select", "Free Template 38 x 25 mm", "Free Template 50 x 25 mm", "Free Template 75 x 38 mm", "Free Template 76 x 25 mm", "Free Template 100 x 25 mm"})
        TemplateComboBox.Location = New Point(97, 390)
        TemplateComboBox.MaxLength = 10
        TemplateComboBox.Name = "cmbtemplate"
        TemplateComboBox.Size = New Size(195, 23)
        TemplateComboBox.TabIndex = 176
        TemplateComboBox.TabStop = False
        ' 
        ' TemplatesLabel
        ' 
        TemplatesLabel.AutoSize = True
        TemplatesLabel.Location = New Point(30, 393)
        TemplatesLabel.Name = "Label8"
        TemplatesLabel.Size = New Size(61, 15)
        TemplatesLabel.TabIndex = 177
        TemplatesLabel.Text = "Templates"
        ' 
        ' ZplTemplateForm
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.WhiteSmoke
        ClientSize = New Size(762, 514)
        Controls.Add(InfoPanel)
        Controls.Add(SaveGroupBox)
        Controls.Add(TemplateGroupBox)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmbarcodezpltemplate"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "ZPL Barcode Template (Advanced User Only)"
        SaveGroupBox.ResumeLayout(False)
        TemplateGroupBox.ResumeLayout(False)
        TemplateGroupBox.PerformLayout()
        InfoPanel.ResumeLayout(False)
        InfoPanel.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents SaveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents TemplateGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TemplateTextBox As TextBox
    Friend WithEvents WarningLabel As Label
    Friend WithEvents Line2TextBox As TextBox
    Friend WithEvents Line2Label As Label
    Friend WithEvents Line1TextBox As TextBox
    Friend WithEvents Line1Label As Label
    Friend WithEvents HeaderTextBox As TextBox
    Friend WithEvents HeaderLabel As Label
    Friend WithEvents BarcodeTemplateLabel As Label
    Friend WithEvents InfoPanel As Panel
    Friend WithEvents KeywordsLabel1 As Label
    Friend WithEvents KeywordsLabel2 As Label
    Friend WithEvents TemplateComboBox As ComboBox
    Friend WithEvents TemplatesLabel As Label
End Class
