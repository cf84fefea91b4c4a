<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HeaderPrintSetupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HeaderPrintSetupForm))
        Me.TableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.LeftPanel = New System.Windows.Forms.Panel()
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.HeaderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TermsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RightPanel = New System.Windows.Forms.Panel()
        Me.TemplatesPanel = New System.Windows.Forms.Panel()
        Me.TemplatesSaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveTemplatesButton = New System.Windows.Forms.Button()
        Me.TemplatesGroup = New System.Windows.Forms.GroupBox()
        Me.TermsErrorIcon = New System.Windows.Forms.PictureBox()
        Me.FooterTextBox = New System.Windows.Forms.TextBox()
        Me.FooterLabel = New System.Windows.Forms.Label()
        Me.TermsCharsLabel = New System.Windows.Forms.Label()
        Me.TermsRequiredLabel = New System.Windows.Forms.Label()
        Me.TermsTextBox = New System.Windows.Forms.TextBox()
        Me.TermsLabel = New System.Windows.Forms.Label()
        Me.TemplateTypeCombo = New System.Windows.Forms.ComboBox()
        Me.DocumentTypeLabel = New System.Windows.Forms.Label()
        Me.HeadersPanel = New System.Windows.Forms.Panel()
        Me.HeaderSetupGroup = New System.Windows.Forms.GroupBox()
        Me.NameCharsLabel = New System.Windows.Forms.Label()
        Me.CompanyRequiredLabel = New System.Windows.Forms.Label()
        Me.AddressRequiredLabel = New System.Windows.Forms.Label()
        Me.AddressErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.AddressLabel = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.HeadersSaveGroup = New System.Windows.Forms.GroupBox()
        Me.SaveHeaderButton = New System.Windows.Forms.Button()
        Me.TableLayout.SuspendLayout()
        Me.LeftPanel.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.RightPanel.SuspendLayout()
        Me.TemplatesPanel.SuspendLayout()
        Me.TemplatesSaveGroup.SuspendLayout()
        Me.TemplatesGroup.SuspendLayout()
        CType(Me.TermsErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeadersPanel.SuspendLayout()
        Me.HeaderSetupGroup.SuspendLayout()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeadersSaveGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayout
        '
        Me.TableLayout.ColumnCount = 2
        Me.TableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayout.Controls.Add(Me.LeftPanel, 0, 0)
        Me.TableLayout.Controls.Add(Me.RightPanel, 1, 0)
        Me.TableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout.Location = New System.Drawing.Point(0, 0)
        Me.TableLayout.Name = "TableLayoutPanel1"
        Me.TableLayout.RowCount = 1
        Me.TableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 486.0!))
        Me.TableLayout.Size = New System.Drawing.Size(884, 486)
        Me.TableLayout.TabIndex = 3
        '
        'LeftPanel
        '
        Me.LeftPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.LeftPanel.Controls.Add(Me.MainMenu)
        Me.LeftPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LeftPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LeftPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LeftPanel.Name = "Panel1"
        Me.LeftPanel.Size = New System.Drawing.Size(150, 486)
        Me.LeftPanel.TabIndex = 0
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeaderMenuItem, Me.TermsMenuItem})
        Me.MainMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MenuStrip1"
        Me.MainMenu.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MainMenu.Size = New System.Drawing.Size(150, 74)
        Me.MainMenu.TabIndex = 0
        Me.MainMenu.Text = "MenuStrip1"
        '
        'HeaderMenuItem
        '
        Me.HeaderMenuItem.AutoSize = False
        Me.HeaderMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.HeaderMenuItem.ForeColor = System.Drawing.Color.White
        Me.HeaderMenuItem.Name = "HeaderToolStripMenuItem"
        Me.HeaderMenuItem.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.HeaderMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.HeaderMenuItem.Text = "Headers"
        Me.HeaderMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TermsMenuItem
        '
        Me.TermsMenuItem.AutoSize = False
        Me.TermsMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.TermsMenuItem.ForeColor = System.Drawing.Color.White
        Me.TermsMenuItem.Name = "TermsToolStripMenuItem"
        Me.TermsMenuItem.Size = New System.Drawing.Size(150, 35)
        Me.TermsMenuItem.Text = "Terms Templates"
        Me.TermsMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RightPanel
        '
        Me.RightPanel.Controls.Add(Me.TemplatesPanel)
        Me.RightPanel.Controls.Add(Me.HeadersPanel)
        Me.RightPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightPanel.Location = New System.Drawing.Point(153, 3)
        Me.RightPanel.Name = "Panel2"
        Me.RightPanel.Size = New System.Drawing.Size(728, 480)
        Me.RightPanel.TabIndex = 1
        '
        'TemplatesPanel
        '
        Me.TemplatesPanel.Controls.Add(Me.TemplatesSaveGroup)
        Me.TemplatesPanel.Controls.Add(Me.TemplatesGroup)
        Me.TemplatesPanel.Location = New System.Drawing.Point(0, 364)
        Me.TemplatesPanel.Name = "PanelTemplates"
        Me.TemplatesPanel.Size = New System.Drawing.Size(728, 465)
        Me.TemplatesPanel.TabIndex = 7
        '
        'TemplatesSaveGroup
        '
        Me.TemplatesSaveGroup.Controls.Add(Me.SaveTemplatesButton)
        Me.TemplatesSaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TemplatesSaveGroup.Location = New System.Drawing.Point(624, 412)
        Me.TemplatesSaveGroup.Name = "GroupBox6"
        Me.TemplatesSaveGroup.Size = New System.Drawing.Size(92, 60)
        Me.TemplatesSaveGroup.TabIndex = 5
        Me.TemplatesSaveGroup.TabStop = False
        '
        'SaveTemplatesButton
        '
        Me.SaveTemplatesButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveTemplatesButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveTemplatesButton.FlatAppearance.BorderSize = 0
        Me.SaveTemplatesButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveTemplatesButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveTemplatesButton.ForeColor = System.Drawing.Color.White
        Me.SaveTemplatesButton.Image = ImageResources.IconSave24
        Me.SaveTemplatesButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveTemplatesButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveTemplatesButton.Name = "btnsavetemplates"
        Me.SaveTemplatesButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveTemplatesButton.TabIndex = 2
        Me.SaveTemplatesButton.Text = "Save"
        Me.SaveTemplatesButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveTemplatesButton.UseVisualStyleBackColor = False
        '
        'TemplatesGroup
        '
        Me.TemplatesGroup.Controls.Add(Me.TermsErrorIcon)
        Me.TemplatesGroup.Controls.Add(Me.FooterTextBox)
        Me.TemplatesGroup.Controls.Add(Me.FooterLabel)
        Me.TemplatesGroup.Controls.Add(Me.TermsCharsLabel)
        Me.TemplatesGroup.Controls.Add(Me.TermsRequiredLabel)
        Me.TemplatesGroup.Controls.Add(Me.TermsTextBox)
        Me.TemplatesGroup.Controls.Add(Me.TermsLabel)
        Me.TemplatesGroup.Controls.Add(Me.TemplateTypeCombo)
        Me.TemplatesGroup.Controls.Add(Me.DocumentTypeLabel)
        Me.TemplatesGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TemplatesGroup.Location = New System.Drawing.Point(11, 3)
        Me.TemplatesGroup.Name = "GroupBox7"
        Me.TemplatesGroup.Size = New System.Drawing.Size(706, 298)
        Me.TemplatesGroup.TabIndex = 4
        Me.TemplatesGroup.TabStop = False
        Me.TemplatesGroup.Text = "Terms Templates"
        '
        'TermsErrorIcon
        '
        Me.TermsErrorIcon.Image = ImageResources.IconError24
        Me.TermsErrorIcon.Location = New System.Drawing.Point(665, 68)
        Me.TermsErrorIcon.Name = "ErrorTerms"
        Me.TermsErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.TermsErrorIcon.TabIndex = 129
        Me.TermsErrorIcon.TabStop = False
        Me.TermsErrorIcon.Visible = False
        '
        'FooterTextBox
        '
        Me.FooterTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.FooterTextBox.Location = New System.Drawing.Point(147, 260)
        Me.FooterTextBox.MaxLength = 150
        Me.FooterTextBox.Name = "txtfooter"
        Me.FooterTextBox.Size = New System.Drawing.Size(512, 23)
        Me.FooterTextBox.TabIndex = 2
        '
        'FooterLabel
        '
        Me.FooterLabel.AutoSize = True
        Me.FooterLabel.Location = New System.Drawing.Point(14, 263)
        Me.FooterLabel.Name = "Label1"
        Me.FooterLabel.Size = New System.Drawing.Size(70, 15)
        Me.FooterLabel.TabIndex = 128
        Me.FooterLabel.Text = "Footer Note"
        '
        'TermsCharsLabel
        '
        Me.TermsCharsLabel.AutoSize = True
        Me.TermsCharsLabel.Location = New System.Drawing.Point(662, 227)
        Me.TermsCharsLabel.Name = "lbltermchars"
        Me.TermsCharsLabel.Size = New System.Drawing.Size(31, 15)
        Me.TermsCharsLabel.TabIndex = 125
        Me.TermsCharsLabel.Text = "1000"
        '
        'TermsRequiredLabel
        '
        Me.TermsRequiredLabel.AutoSize = True
        Me.TermsRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TermsRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.TermsRequiredLabel.Location = New System.Drawing.Point(132, 70)
        Me.TermsRequiredLabel.Name = "Label6"
        Me.TermsRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.TermsRequiredLabel.TabIndex = 127
        Me.TermsRequiredLabel.Text = "*"
        '
        'TermsTextBox
        '
        Me.TermsTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TermsTextBox.Location = New System.Drawing.Point(147, 69)
        Me.TermsTextBox.MaxLength = 1000
        Me.TermsTextBox.Multiline = True
        Me.TermsTextBox.Name = "txtterms"
        Me.TermsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TermsTextBox.Size = New System.Drawing.Size(512, 175)
        Me.TermsTextBox.TabIndex = 1
        '
        'TermsLabel
        '
        Me.TermsLabel.AutoSize = True
        Me.TermsLabel.Location = New System.Drawing.Point(12, 72)
        Me.TermsLabel.Name = "Label7"
        Me.TermsLabel.Size = New System.Drawing.Size(122, 15)
        Me.TermsLabel.TabIndex = 126
        Me.TermsLabel.Text = "Terms and Conditions"
        '
        'TemplateTypeCombo
        '
        Me.TemplateTypeCombo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TemplateTypeCombo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TemplateTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateTypeCombo.FormattingEnabled = True
        Me.TemplateTypeCombo.Items.AddRange(New Object() {"Invoice", "Quotation", "Proforma Invoice", "Delivery Note", "Purchase Order", "Sale Return", "Purchase Return", "Sale Order", "Debit Note", "Credit Note", "Indirect Expense"})
        Me.TemplateTypeCombo.Location = New System.Drawing.Point(147, 31)
        Me.TemplateTypeCombo.MaxLength = 5
        Me.TemplateTypeCombo.Name = "cmbtemplatetype"
        Me.TemplateTypeCombo.Size = New System.Drawing.Size(280, 23)
        Me.TemplateTypeCombo.TabIndex = 0
        '
        'DocumentTypeLabel
        '
        Me.DocumentTypeLabel.AutoSize = True
        Me.DocumentTypeLabel.Location = New System.Drawing.Point(14, 34)
        Me.DocumentTypeLabel.Name = "Label8"
        Me.DocumentTypeLabel.Size = New System.Drawing.Size(97, 15)
        Me.DocumentTypeLabel.TabIndex = 121
        Me.DocumentTypeLabel.Text = "Select Document"
        '
        'HeadersPanel
        '
        Me.HeadersPanel.Controls.Add(Me.HeaderSetupGroup)
        Me.HeadersPanel.Controls.Add(Me.HeadersSaveGroup)
        Me.HeadersPanel.Location = New System.Drawing.Point(8, 14)
        Me.HeadersPanel.Name = "PanelHeaders"
        Me.HeadersPanel.Size = New System.Drawing.Size(728, 387)
        Me.HeadersPanel.TabIndex = 2
        '
        'HeaderSetupGroup
        '
        Me.HeaderSetupGroup.Controls.Add(Me.NameCharsLabel)
        Me.HeaderSetupGroup.Controls.Add(Me.CompanyRequiredLabel)
        Me.HeaderSetupGroup.Controls.Add(Me.AddressRequiredLabel)
        Me.HeaderSetupGroup.Controls.Add(Me.AddressErrorIcon)
        Me.HeaderSetupGroup.Controls.Add(Me.NameErrorIcon)
        Me.HeaderSetupGroup.Controls.Add(Me.AddressTextBox)
        Me.HeaderSetupGroup.Controls.Add(Me.AddressLabel)
        Me.HeaderSetupGroup.Controls.Add(Me.NameTextBox)
        Me.HeaderSetupGroup.Controls.Add(Me.NameLabel)
        Me.HeaderSetupGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderSetupGroup.Location = New System.Drawing.Point(11, 3)
        Me.HeaderSetupGroup.Name = "GroupBox8"
        Me.HeaderSetupGroup.Size = New System.Drawing.Size(706, 157)
        Me.HeaderSetupGroup.TabIndex = 5
        Me.HeaderSetupGroup.TabStop = False
        Me.HeaderSetupGroup.Text = "Header Setup"
        '
        'NameCharsLabel
        '
        Me.NameCharsLabel.AutoSize = True
        Me.NameCharsLabel.Location = New System.Drawing.Point(676, 128)
        Me.NameCharsLabel.Name = "lblchars1"
        Me.NameCharsLabel.Size = New System.Drawing.Size(25, 15)
        Me.NameCharsLabel.TabIndex = 51
        Me.NameCharsLabel.Text = "500"
        '
        'CompanyRequiredLabel
        '
        Me.CompanyRequiredLabel.AutoSize = True
        Me.CompanyRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompanyRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.CompanyRequiredLabel.Location = New System.Drawing.Point(70, 70)
        Me.CompanyRequiredLabel.Name = "Label27"
        Me.CompanyRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.CompanyRequiredLabel.TabIndex = 44
        Me.CompanyRequiredLabel.Text = "*"
        '
        'AddressRequiredLabel
        '
        Me.AddressRequiredLabel.AutoSize = True
        Me.AddressRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.AddressRequiredLabel.Location = New System.Drawing.Point(115, 37)
        Me.AddressRequiredLabel.Name = "Label28"
        Me.AddressRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.AddressRequiredLabel.TabIndex = 43
        Me.AddressRequiredLabel.Text = "*"
        '
        'AddressErrorIcon
        '
        Me.AddressErrorIcon.Image = ImageResources.IconError24
        Me.AddressErrorIcon.Location = New System.Drawing.Point(676, 65)
        Me.AddressErrorIcon.Name = "ErrorAddress1"
        Me.AddressErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.AddressErrorIcon.TabIndex = 39
        Me.AddressErrorIcon.TabStop = False
        Me.AddressErrorIcon.Visible = False
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(676, 35)
        Me.NameErrorIcon.Name = "ErrorName1"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 38
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'AddressTextBox
        '
        Me.AddressTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.AddressTextBox.Location = New System.Drawing.Point(158, 70)
        Me.AddressTextBox.MaxLength = 500
        Me.AddressTextBox.Multiline = True
        Me.AddressTextBox.Name = "txtadd1"
        Me.AddressTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AddressTextBox.Size = New System.Drawing.Size(512, 73)
        Me.AddressTextBox.TabIndex = 1
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Location = New System.Drawing.Point(25, 73)
        Me.AddressLabel.Name = "Label31"
        Me.AddressLabel.Size = New System.Drawing.Size(49, 15)
        Me.AddressLabel.TabIndex = 4
        Me.AddressLabel.Text = "Address"
        '
        'NameTextBox
        '
        Me.NameTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.NameTextBox.Location = New System.Drawing.Point(158, 36)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "txtname1"
        Me.NameTextBox.Size = New System.Drawing.Size(512, 23)
        Me.NameTextBox.TabIndex = 0
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(25, 39)
        Me.NameLabel.Name = "Label32"
        Me.NameLabel.Size = New System.Drawing.Size(94, 15)
        Me.NameLabel.TabIndex = 2
        Me.NameLabel.Text = "Company Name"
        '
        'HeadersSaveGroup
        '
        Me.HeadersSaveGroup.Controls.Add(Me.SaveHeaderButton)
        Me.HeadersSaveGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.HeadersSaveGroup.Location = New System.Drawing.Point(624, 412)
        Me.HeadersSaveGroup.Name = "GroupBox3"
        Me.HeadersSaveGroup.Size = New System.Drawing.Size(93, 60)
        Me.HeadersSaveGroup.TabIndex = 7
        Me.HeadersSaveGroup.TabStop = False
        '
        'SaveHeaderButton
        '
        Me.SaveHeaderButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveHeaderButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveHeaderButton.FlatAppearance.BorderSize = 0
        Me.SaveHeaderButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveHeaderButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveHeaderButton.ForeColor = System.Drawing.Color.White
        Me.SaveHeaderButton.Image = ImageResources.IconSave24
        Me.SaveHeaderButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveHeaderButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveHeaderButton.Name = "btnsave"
        Me.SaveHeaderButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveHeaderButton.TabIndex = 4
        Me.SaveHeaderButton.Text = "Save"
        Me.SaveHeaderButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveHeaderButton.UseVisualStyleBackColor = False
        '
        'HeaderPrintSetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(884, 486)
        Me.Controls.Add(Me.TableLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdocumentprintsetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "A4/A5 Document Headers and Terms"
        Me.TableLayout.ResumeLayout(False)
        Me.LeftPanel.ResumeLayout(False)
        Me.LeftPanel.PerformLayout()
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.RightPanel.ResumeLayout(False)
        Me.TemplatesPanel.ResumeLayout(False)
        Me.TemplatesSaveGroup.ResumeLayout(False)
        Me.TemplatesGroup.ResumeLayout(False)
        Me.TemplatesGroup.PerformLayout()
        CType(Me.TermsErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeadersPanel.ResumeLayout(False)
        Me.HeaderSetupGroup.ResumeLayout(False)
        Me.HeaderSetupGroup.PerformLayout()
        CType(Me.AddressErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeadersSaveGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayout As TableLayoutPanel
    Friend WithEvents LeftPanel As Panel
    Friend WithEvents MainMenu As MenuStrip
    Friend WithEvents HeaderMenuItem As ToolStripMenuItem
    Friend WithEvents RightPanel As Panel
    Friend WithEvents HeadersPanel As Panel
    Friend WithEvents HeadersSaveGroup As GroupBox
    Friend WithEvents SaveHeaderButton As Button
    Friend WithEvents HeaderSetupGroup As GroupBox
    Friend WithEvents CompanyRequiredLabel As Label
    Friend WithEvents AddressRequiredLabel As Label
    Friend WithEvents AddressErrorIcon As PictureBox
    Friend WithEvents NameErrorIcon As PictureBox
    Friend WithEvents AddressTextBox As TextBox
    Friend WithEvents AddressLabel As Label
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents NameLabel As Label
    Friend WithEvents NameCharsLabel As Label
    Friend WithEvents TermsMenuItem As ToolStripMenuItem
    Friend WithEvents TemplatesPanel As Panel
    Friend WithEvents TemplatesSaveGroup As GroupBox
    Friend WithEvents SaveTemplatesButton As Button
    Friend WithEvents TemplatesGroup As GroupBox
    Friend WithEvents TemplateTypeCombo As ComboBox
    Friend WithEvents DocumentTypeLabel As Label
    Friend WithEvents TermsErrorIcon As PictureBox
    Friend WithEvents FooterTextBox As TextBox
    Friend WithEvents FooterLabel As Label
    Friend WithEvents TermsCharsLabel As Label
    Friend WithEvents TermsRequiredLabel As Label
    Friend WithEvents TermsTextBox As TextBox
    Friend WithEvents TermsLabel As Label
End Class
