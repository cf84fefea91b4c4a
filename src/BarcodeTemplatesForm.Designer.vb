<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarcodeTemplatesForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BarcodeTemplatesForm))
        Me.TemplateGroupBox = New System.Windows.Forms.GroupBox()
        Me.Line2HeightPixelsLabel = New System.Windows.Forms.Label()
        Me.Line2YPixelsLabel = New System.Windows.Forms.Label()
        Me.Line2HeightTextBox = New System.Windows.Forms.TextBox()
        Me.Line2HeightLabel = New System.Windows.Forms.Label()
        Me.Line2YPositionTextBox = New System.Windows.Forms.TextBox()
        Me.Line2YPositionLabel = New System.Windows.Forms.Label()
        Me.Line2FontSizePointsLabel = New System.Windows.Forms.Label()
        Me.Line2FontStyleComboBox = New System.Windows.Forms.ComboBox()
        Me.Line2FontStyleLabel = New System.Windows.Forms.Label()
        Me.Line2FontSizeTextBox = New System.Windows.Forms.TextBox()
        Me.Line2FontSizeLabel = New System.Windows.Forms.Label()
        Me.Line1HeightPixelsLabel = New System.Windows.Forms.Label()
        Me.Line1YPixelsLabel = New System.Windows.Forms.Label()
        Me.Line1HeightTextBox = New System.Windows.Forms.TextBox()
        Me.Line1HeightLabel = New System.Windows.Forms.Label()
        Me.Line1YPositionTextBox = New System.Windows.Forms.TextBox()
        Me.Line1YPositionLabel = New System.Windows.Forms.Label()
        Me.Line1FontSizePointsLabel = New System.Windows.Forms.Label()
        Me.Line1FontStyleComboBox = New System.Windows.Forms.ComboBox()
        Me.Line1FontStyleLabel = New System.Windows.Forms.Label()
        Me.Line1FontSizeTextBox = New System.Windows.Forms.TextBox()
        Me.Line1FontSizeLabel = New System.Windows.Forms.Label()
        Me.BarcodeLabelHeightPixelsLabel = New System.Windows.Forms.Label()
        Me.BarcodeLabelYPixelsLabel = New System.Windows.Forms.Label()
        Me.BarcodeLabelHeightTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabelHeightLabel = New System.Windows.Forms.Label()
        Me.BarcodeLabelYPositionTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabelYPositionLabel = New System.Windows.Forms.Label()
        Me.BarcodeLabelFontSizePointsLabel = New System.Windows.Forms.Label()
        Me.BarcodeYPixelsLabel = New System.Windows.Forms.Label()
        Me.BarcodeLabelFontSizeTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeLabelFontSizeLabel = New System.Windows.Forms.Label()
        Me.BarcodeYPositionTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeYPositionLabel = New System.Windows.Forms.Label()
        Me.BarcodeHeightPixelsLabel = New System.Windows.Forms.Label()
        Me.BarcodeWidthPixelsLabel = New System.Windows.Forms.Label()
        Me.BarcodeHeightTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeHeightLabel = New System.Windows.Forms.Label()
        Me.BarcodeWidthTextBox = New System.Windows.Forms.TextBox()
        Me.BarcodeWidthLabel = New System.Windows.Forms.Label()
        Me.HeaderHeightPixelsLabel = New System.Windows.Forms.Label()
        Me.HeaderYPositionPixelsLabel = New System.Windows.Forms.Label()
        Me.HeaderHeightTextBox = New System.Windows.Forms.TextBox()
        Me.HeaderHeightLabel = New System.Windows.Forms.Label()
        Me.HeaderYPositionTextBox = New System.Windows.Forms.TextBox()
        Me.HeaderYPositionLabel = New System.Windows.Forms.Label()
        Me.WarningLabel = New System.Windows.Forms.Label()
        Me.HeaderFontPointsLabel = New System.Windows.Forms.Label()
        Me.HeaderFontStyleComboBox = New System.Windows.Forms.ComboBox()
        Me.HeaderFontStyleLabel = New System.Windows.Forms.Label()
        Me.HeaderFontSizeTextBox = New System.Windows.Forms.TextBox()
        Me.HeaderFontSizeLabel = New System.Windows.Forms.Label()
        Me.LabelHeightPixelsLabel = New System.Windows.Forms.Label()
        Me.LabelWidthPixelsLabel = New System.Windows.Forms.Label()
        Me.LabelHeightTextBox = New System.Windows.Forms.TextBox()
        Me.LabelHeightLabel = New System.Windows.Forms.Label()
        Me.LabelWidthTextBox = New System.Windows.Forms.TextBox()
        Me.LabelWidthLabel = New System.Windows.Forms.Label()
        Me.Line2TextBox = New System.Windows.Forms.TextBox()
        Me.Line2TextLabel = New System.Windows.Forms.Label()
        Me.Line1TextBox = New System.Windows.Forms.TextBox()
        Me.Line1TextLabel = New System.Windows.Forms.Label()
        Me.TemplateComboBox = New System.Windows.Forms.ComboBox()
        Me.TemplateLabel = New System.Windows.Forms.Label()
        Me.HeaderTextBox = New System.Windows.Forms.TextBox()
        Me.HeaderTextLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.KeywordsPanel = New System.Windows.Forms.Panel()
        Me.CompanyKeywordsLabel = New System.Windows.Forms.Label()
        Me.ItemKeywordsLabel = New System.Windows.Forms.Label()
        Me.TemplateContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ResetTemplateDefaultsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TemplateGroupBox.SuspendLayout()
        Me.ButtonGroupBox.SuspendLayout()
        Me.KeywordsPanel.SuspendLayout()
        Me.TemplateContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TemplateGroupBox
        '
        Me.TemplateGroupBox.Controls.Add(Me.Line2HeightPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line2YPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line2HeightTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line2HeightLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line2YPositionTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line2YPositionLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line2FontSizePointsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line2FontStyleComboBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line2FontStyleLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line2FontSizeTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line2FontSizeLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1HeightPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1YPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1HeightTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line1HeightLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1YPositionTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line1YPositionLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1FontSizePointsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1FontStyleComboBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line1FontStyleLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1FontSizeTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line1FontSizeLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelHeightPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelYPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelHeightTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelHeightLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelYPositionTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelYPositionLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelFontSizePointsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeYPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelFontSizeTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeLabelFontSizeLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeYPositionTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeYPositionLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeHeightPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeWidthPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeHeightTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeHeightLabel)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeWidthTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.BarcodeWidthLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderHeightPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderYPositionPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderHeightTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderHeightLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderYPositionTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderYPositionLabel)
        Me.TemplateGroupBox.Controls.Add(Me.WarningLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderFontPointsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderFontStyleComboBox)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderFontStyleLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderFontSizeTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderFontSizeLabel)
        Me.TemplateGroupBox.Controls.Add(Me.LabelHeightPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.LabelWidthPixelsLabel)
        Me.TemplateGroupBox.Controls.Add(Me.LabelHeightTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.LabelHeightLabel)
        Me.TemplateGroupBox.Controls.Add(Me.LabelWidthTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.LabelWidthLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line2TextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line2TextLabel)
        Me.TemplateGroupBox.Controls.Add(Me.Line1TextBox)
        Me.TemplateGroupBox.Controls.Add(Me.Line1TextLabel)
        Me.TemplateGroupBox.Controls.Add(Me.TemplateComboBox)
        Me.TemplateGroupBox.Controls.Add(Me.TemplateLabel)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderTextBox)
        Me.TemplateGroupBox.Controls.Add(Me.HeaderTextLabel)
        Me.TemplateGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TemplateGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.TemplateGroupBox.Name = "GroupBox1"
        Me.TemplateGroupBox.Size = New System.Drawing.Size(559, 557)
        Me.TemplateGroupBox.TabIndex = 142
        Me.TemplateGroupBox.TabStop = False
        Me.TemplateGroupBox.Text = "Manage templates"
        '
        'Line2HeightPixelsLabel
        '
        Me.Line2HeightPixelsLabel.AutoSize = True
        Me.Line2HeightPixelsLabel.BackColor = System.Drawing.Color.White
        Me.Line2HeightPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.Line2HeightPixelsLabel.Location = New System.Drawing.Point(489, 523)
        Me.Line2HeightPixelsLabel.Name = "Label36"
        Me.Line2HeightPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.Line2HeightPixelsLabel.TabIndex = 213
        Me.Line2HeightPixelsLabel.Text = "pixels"
        '
        'Line2YPixelsLabel
        '
        Me.Line2YPixelsLabel.AutoSize = True
        Me.Line2YPixelsLabel.BackColor = System.Drawing.Color.White
        Me.Line2YPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.Line2YPixelsLabel.Location = New System.Drawing.Point(200, 523)
        Me.Line2YPixelsLabel.Name = "Label37"
        Me.Line2YPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.Line2YPixelsLabel.TabIndex = 212
        Me.Line2YPixelsLabel.Text = "pixels"
        '
        'Line2HeightTextBox
        '
        Me.Line2HeightTextBox.Location = New System.Drawing.Point(427, 520)
        Me.Line2HeightTextBox.MaxLength = 3
        Me.Line2HeightTextBox.Name = "txtline2height"
        Me.Line2HeightTextBox.Size = New System.Drawing.Size(100, 23)
        Me.Line2HeightTextBox.TabIndex = 23
        '
        'Line2HeightLabel
        '
        Me.Line2HeightLabel.AutoSize = True
        Me.Line2HeightLabel.Location = New System.Drawing.Point(297, 525)
        Me.Line2HeightLabel.Name = "Label38"
        Me.Line2HeightLabel.Size = New System.Drawing.Size(77, 15)
        Me.Line2HeightLabel.TabIndex = 210
        Me.Line2HeightLabel.Text = "Line 2 Height"
        '
        'Line2YPositionTextBox
        '
        Me.Line2YPositionTextBox.Location = New System.Drawing.Point(138, 520)
        Me.Line2YPositionTextBox.MaxLength = 3
        Me.Line2YPositionTextBox.Name = "txtline2yposition"
        Me.Line2YPositionTextBox.Size = New System.Drawing.Size(100, 23)
        Me.Line2YPositionTextBox.TabIndex = 22
        '
        'Line2YPositionLabel
        '
        Me.Line2YPositionLabel.AutoSize = True
        Me.Line2YPositionLabel.Location = New System.Drawing.Point(22, 523)
        Me.Line2YPositionLabel.Name = "Label39"
        Me.Line2YPositionLabel.Size = New System.Drawing.Size(94, 15)
        Me.Line2YPositionLabel.TabIndex = 208
        Me.Line2YPositionLabel.Text = "Line 2 Y Position"
        '
        'Line2FontSizePointsLabel
        '
        Me.Line2FontSizePointsLabel.AutoSize = True
        Me.Line2FontSizePointsLabel.BackColor = System.Drawing.Color.White
        Me.Line2FontSizePointsLabel.ForeColor = System.Drawing.Color.Gray
        Me.Line2FontSizePointsLabel.Location = New System.Drawing.Point(197, 490)
        Me.Line2FontSizePointsLabel.Name = "Label40"
        Me.Line2FontSizePointsLabel.Size = New System.Drawing.Size(40, 15)
        Me.Line2FontSizePointsLabel.TabIndex = 207
        Me.Line2FontSizePointsLabel.Text = "points"
        '
        'Line2FontStyleComboBox
        '
        Me.Line2FontStyleComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Line2FontStyleComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Line2FontStyleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Line2FontStyleComboBox.FormattingEnabled = True
        Me.Line2FontStyleComboBox.Items.AddRange(New Object() {"Bold", "Regular", "Italic"})
        Me.Line2FontStyleComboBox.Location = New System.Drawing.Point(427, 486)
        Me.Line2FontStyleComboBox.MaxLength = 10
        Me.Line2FontStyleComboBox.Name = "cmbline2fontstyle"
        Me.Line2FontStyleComboBox.Size = New System.Drawing.Size(100, 23)
        Me.Line2FontStyleComboBox.TabIndex = 21
        '
        'Line2FontStyleLabel
        '
        Me.Line2FontStyleLabel.AutoSize = True
        Me.Line2FontStyleLabel.Location = New System.Drawing.Point(297, 491)
        Me.Line2FontStyleLabel.Name = "Label41"
        Me.Line2FontStyleLabel.Size = New System.Drawing.Size(93, 15)
        Me.Line2FontStyleLabel.TabIndex = 205
        Me.Line2FontStyleLabel.Text = "Line 2 Font Style"
        '
        'Line2FontSizeTextBox
        '
        Me.Line2FontSizeTextBox.Location = New System.Drawing.Point(138, 486)
        Me.Line2FontSizeTextBox.MaxLength = 2
        Me.Line2FontSizeTextBox.Name = "txtline2fontsize"
        Me.Line2FontSizeTextBox.Size = New System.Drawing.Size(100, 23)
        Me.Line2FontSizeTextBox.TabIndex = 20
        '
        'Line2FontSizeLabel
        '
        Me.Line2FontSizeLabel.AutoSize = True
        Me.Line2FontSizeLabel.Location = New System.Drawing.Point(22, 489)
        Me.Line2FontSizeLabel.Name = "Label42"
        Me.Line2FontSizeLabel.Size = New System.Drawing.Size(88, 15)
        Me.Line2FontSizeLabel.TabIndex = 203
        Me.Line2FontSizeLabel.Text = "Line 2 Font Size"
        '
        'Line1HeightPixelsLabel
        '
        Me.Line1HeightPixelsLabel.AutoSize = True
        Me.Line1HeightPixelsLabel.BackColor = System.Drawing.Color.White
        Me.Line1HeightPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.Line1HeightPixelsLabel.Location = New System.Drawing.Point(490, 455)
        Me.Line1HeightPixelsLabel.Name = "Label32"
        Me.Line1HeightPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.Line1HeightPixelsLabel.TabIndex = 202
        Me.Line1HeightPixelsLabel.Text = "pixels"
        '
        'Line1YPixelsLabel
        '
        Me.Line1YPixelsLabel.AutoSize = True
        Me.Line1YPixelsLabel.BackColor = System.Drawing.Color.White
        Me.Line1YPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.Line1YPixelsLabel.Location = New System.Drawing.Point(201, 455)
        Me.Line1YPixelsLabel.Name = "Label33"
        Me.Line1YPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.Line1YPixelsLabel.TabIndex = 201
        Me.Line1YPixelsLabel.Text = "pixels"
        '
        'Line1HeightTextBox
        '
        Me.Line1HeightTextBox.Location = New System.Drawing.Point(428, 452)
        Me.Line1HeightTextBox.MaxLength = 3
        Me.Line1HeightTextBox.Name = "txtline1height"
        Me.Line1HeightTextBox.Size = New System.Drawing.Size(100, 23)
        Me.Line1HeightTextBox.TabIndex = 19
        '
        'Line1HeightLabel
        '
        Me.Line1HeightLabel.AutoSize = True
        Me.Line1HeightLabel.Location = New System.Drawing.Point(298, 457)
        Me.Line1HeightLabel.Name = "Label34"
        Me.Line1HeightLabel.Size = New System.Drawing.Size(77, 15)
        Me.Line1HeightLabel.TabIndex = 199
        Me.Line1HeightLabel.Text = "Line 1 Height"
        '
        'Line1YPositionTextBox
        '
        Me.Line1YPositionTextBox.Location = New System.Drawing.Point(139, 452)
        Me.Line1YPositionTextBox.MaxLength = 3
        Me.Line1YPositionTextBox.Name = "txtline1yposition"
        Me.Line1YPositionTextBox.Size = New System.Drawing.Size(100, 23)
        Me.Line1YPositionTextBox.TabIndex = 18
        '
        'Line1YPositionLabel
        '
        Me.Line1YPositionLabel.AutoSize = True
        Me.Line1YPositionLabel.Location = New System.Drawing.Point(23, 455)
        Me.Line1YPositionLabel.Name = "Label35"
        Me.Line1YPositionLabel.Size = New System.Drawing.Size(94, 15)
        Me.Line1YPositionLabel.TabIndex = 197
        Me.Line1YPositionLabel.Text = "Line 1 Y Position"
        '
        'Line1FontSizePointsLabel
        '
        Me.Line1FontSizePointsLabel.AutoSize = True
        Me.Line1FontSizePointsLabel.BackColor = System.Drawing.Color.White
        Me.Line1FontSizePointsLabel.ForeColor = System.Drawing.Color.Gray
        Me.Line1FontSizePointsLabel.Location = New System.Drawing.Point(198, 422)
        Me.Line1FontSizePointsLabel.Name = "Label29"
        Me.Line1FontSizePointsLabel.Size = New System.Drawing.Size(40, 15)
        Me.Line1FontSizePointsLabel.TabIndex = 196
        Me.Line1FontSizePointsLabel.Text = "points"
        '
        'Line1FontStyleComboBox
        '
        Me.Line1FontStyleComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Line1FontStyleComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Line1FontStyleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Line1FontStyleComboBox.FormattingEnabled = True
        Me.Line1FontStyleComboBox.Items.AddRange(New Object() {"Bold", "Regular", "Italic"})
        Me.Line1FontStyleComboBox.Location = New System.Drawing.Point(428, 418)
        Me.Line1FontStyleComboBox.MaxLength = 10
        Me.Line1FontStyleComboBox.Name = "cmbline1fontstyle"
        Me.Line1FontStyleComboBox.Size = New System.Drawing.Size(100, 23)
        Me.Line1FontStyleComboBox.TabIndex = 17
        '
        'Line1FontStyleLabel
        '
        Me.Line1FontStyleLabel.AutoSize = True
        Me.Line1FontStyleLabel.Location = New System.Drawing.Point(298, 423)
        Me.Line1FontStyleLabel.Name = "Label30"
        Me.Line1FontStyleLabel.Size = New System.Drawing.Size(93, 15)
        Me.Line1FontStyleLabel.TabIndex = 194
        Me.Line1FontStyleLabel.Text = "Line 1 Font Style"
        '
        'Line1FontSizeTextBox
        '
        Me.Line1FontSizeTextBox.Location = New System.Drawing.Point(139, 418)
        Me.Line1FontSizeTextBox.MaxLength = 2
        Me.Line1FontSizeTextBox.Name = "txtline1fontsize"
        Me.Line1FontSizeTextBox.Size = New System.Drawing.Size(100, 23)
        Me.Line1FontSizeTextBox.TabIndex = 16
        '
        'Line1FontSizeLabel
        '
        Me.Line1FontSizeLabel.AutoSize = True
        Me.Line1FontSizeLabel.Location = New System.Drawing.Point(23, 421)
        Me.Line1FontSizeLabel.Name = "Label31"
        Me.Line1FontSizeLabel.Size = New System.Drawing.Size(88, 15)
        Me.Line1FontSizeLabel.TabIndex = 192
        Me.Line1FontSizeLabel.Text = "Line 1 Font Size"
        '
        'BarcodeLabelHeightPixelsLabel
        '
        Me.BarcodeLabelHeightPixelsLabel.AutoSize = True
        Me.BarcodeLabelHeightPixelsLabel.BackColor = System.Drawing.Color.White
        Me.BarcodeLabelHeightPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.BarcodeLabelHeightPixelsLabel.Location = New System.Drawing.Point(490, 387)
        Me.BarcodeLabelHeightPixelsLabel.Name = "Label25"
        Me.BarcodeLabelHeightPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.BarcodeLabelHeightPixelsLabel.TabIndex = 191
        Me.BarcodeLabelHeightPixelsLabel.Text = "pixels"
        '
        'BarcodeLabelYPixelsLabel
        '
        Me.BarcodeLabelYPixelsLabel.AutoSize = True
        Me.BarcodeLabelYPixelsLabel.BackColor = System.Drawing.Color.White
        Me.BarcodeLabelYPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.BarcodeLabelYPixelsLabel.Location = New System.Drawing.Point(201, 387)
        Me.BarcodeLabelYPixelsLabel.Name = "Label26"
        Me.BarcodeLabelYPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.BarcodeLabelYPixelsLabel.TabIndex = 190
        Me.BarcodeLabelYPixelsLabel.Text = "pixels"
        '
        'BarcodeLabelHeightTextBox
        '
        Me.BarcodeLabelHeightTextBox.Location = New System.Drawing.Point(428, 384)
        Me.BarcodeLabelHeightTextBox.MaxLength = 3
        Me.BarcodeLabelHeightTextBox.Name = "txtbarcodelabelheight"
        Me.BarcodeLabelHeightTextBox.Size = New System.Drawing.Size(100, 23)
        Me.BarcodeLabelHeightTextBox.TabIndex = 15
        '
        'BarcodeLabelHeightLabel
        '
        Me.BarcodeLabelHeightLabel.AutoSize = True
        Me.BarcodeLabelHeightLabel.Location = New System.Drawing.Point(298, 389)
        Me.BarcodeLabelHeightLabel.Name = "Label27"
        Me.BarcodeLabelHeightLabel.Size = New System.Drawing.Size(120, 15)
        Me.BarcodeLabelHeightLabel.TabIndex = 188
        Me.BarcodeLabelHeightLabel.Text = "Barcode Label Height"
        '
        'BarcodeLabelYPositionTextBox
        '
        Me.BarcodeLabelYPositionTextBox.Location = New System.Drawing.Point(139, 384)
        Me.BarcodeLabelYPositionTextBox.MaxLength = 3
        Me.BarcodeLabelYPositionTextBox.Name = "txtbarcodelabelyposition"
        Me.BarcodeLabelYPositionTextBox.Size = New System.Drawing.Size(100, 23)
        Me.BarcodeLabelYPositionTextBox.TabIndex = 14
        '
        'BarcodeLabelYPositionLabel
        '
        Me.BarcodeLabelYPositionLabel.AutoSize = True
        Me.BarcodeLabelYPositionLabel.Location = New System.Drawing.Point(23, 387)
        Me.BarcodeLabelYPositionLabel.Name = "Label28"
        Me.BarcodeLabelYPositionLabel.Size = New System.Drawing.Size(104, 15)
        Me.BarcodeLabelYPositionLabel.TabIndex = 186
        Me.BarcodeLabelYPositionLabel.Text = "Barcode Lbl Y Pos."
        '
        'BarcodeLabelFontSizePointsLabel
        '
        Me.BarcodeLabelFontSizePointsLabel.AutoSize = True
        Me.BarcodeLabelFontSizePointsLabel.BackColor = System.Drawing.Color.White
        Me.BarcodeLabelFontSizePointsLabel.ForeColor = System.Drawing.Color.Gray
        Me.BarcodeLabelFontSizePointsLabel.Location = New System.Drawing.Point(487, 353)
        Me.BarcodeLabelFontSizePointsLabel.Name = "Label21"
        Me.BarcodeLabelFontSizePointsLabel.Size = New System.Drawing.Size(40, 15)
        Me.BarcodeLabelFontSizePointsLabel.TabIndex = 185
        Me.BarcodeLabelFontSizePointsLabel.Text = "points"
        '
        'BarcodeYPixelsLabel
        '
        Me.BarcodeYPixelsLabel.AutoSize = True
        Me.BarcodeYPixelsLabel.BackColor = System.Drawing.Color.White
        Me.BarcodeYPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.BarcodeYPixelsLabel.Location = New System.Drawing.Point(201, 353)
        Me.BarcodeYPixelsLabel.Name = "Label22"
        Me.BarcodeYPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.BarcodeYPixelsLabel.TabIndex = 184
        Me.BarcodeYPixelsLabel.Text = "pixels"
        '
        'BarcodeLabelFontSizeTextBox
        '
        Me.BarcodeLabelFontSizeTextBox.Location = New System.Drawing.Point(428, 350)
        Me.BarcodeLabelFontSizeTextBox.MaxLength = 3
        Me.BarcodeLabelFontSizeTextBox.Name = "txtbarcodelabelfontsize"
        Me.BarcodeLabelFontSizeTextBox.Size = New System.Drawing.Size(100, 23)
        Me.BarcodeLabelFontSizeTextBox.TabIndex = 13
        '
        'BarcodeLabelFontSizeLabel
        '
        Me.BarcodeLabelFontSizeLabel.AutoSize = True
        Me.BarcodeLabelFontSizeLabel.Location = New System.Drawing.Point(298, 355)
        Me.BarcodeLabelFontSizeLabel.Name = "Label23"
        Me.BarcodeLabelFontSizeLabel.Size = New System.Drawing.Size(131, 15)
        Me.BarcodeLabelFontSizeLabel.TabIndex = 182
        Me.BarcodeLabelFontSizeLabel.Text = "Barcode Label Font Size"
        '
        'BarcodeYPositionTextBox
        '
        Me.BarcodeYPositionTextBox.Location = New System.Drawing.Point(139, 350)
        Me.BarcodeYPositionTextBox.MaxLength = 3
        Me.BarcodeYPositionTextBox.Name = "txtbarcodeyposition"
        Me.BarcodeYPositionTextBox.Size = New System.Drawing.Size(100, 23)
        Me.BarcodeYPositionTextBox.TabIndex = 12
        '
        'BarcodeYPositionLabel
        '
        Me.BarcodeYPositionLabel.AutoSize = True
        Me.BarcodeYPositionLabel.Location = New System.Drawing.Point(23, 353)
        Me.BarcodeYPositionLabel.Name = "Label24"
        Me.BarcodeYPositionLabel.Size = New System.Drawing.Size(106, 15)
        Me.BarcodeYPositionLabel.TabIndex = 180
        Me.BarcodeYPositionLabel.Text = "Barcode Y Position"
        '
        'BarcodeHeightPixelsLabel
        '
        Me.BarcodeHeightPixelsLabel.AutoSize = True
        Me.BarcodeHeightPixelsLabel.BackColor = System.Drawing.Color.White
        Me.BarcodeHeightPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.BarcodeHeightPixelsLabel.Location = New System.Drawing.Point(490, 319)
        Me.BarcodeHeightPixelsLabel.Name = "Label17"
        Me.BarcodeHeightPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.BarcodeHeightPixelsLabel.TabIndex = 179
        Me.BarcodeHeightPixelsLabel.Text = "pixels"
        '
        'BarcodeWidthPixelsLabel
        '
        Me.BarcodeWidthPixelsLabel.AutoSize = True
        Me.BarcodeWidthPixelsLabel.BackColor = System.Drawing.Color.White
        Me.BarcodeWidthPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.BarcodeWidthPixelsLabel.Location = New System.Drawing.Point(201, 319)
        Me.BarcodeWidthPixelsLabel.Name = "Label18"
        Me.BarcodeWidthPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.BarcodeWidthPixelsLabel.TabIndex = 178
        Me.BarcodeWidthPixelsLabel.Text = "pixels"
        '
        'BarcodeHeightTextBox
        '
        Me.BarcodeHeightTextBox.Location = New System.Drawing.Point(428, 316)
        Me.BarcodeHeightTextBox.MaxLength = 3
        Me.BarcodeHeightTextBox.Name = "txtbarcodeheight"
        Me.BarcodeHeightTextBox.Size = New System.Drawing.Size(100, 23)
        Me.BarcodeHeightTextBox.TabIndex = 11
        '
        'BarcodeHeightLabel
        '
        Me.BarcodeHeightLabel.AutoSize = True
        Me.BarcodeHeightLabel.Location = New System.Drawing.Point(298, 321)
        Me.BarcodeHeightLabel.Name = "Label19"
        Me.BarcodeHeightLabel.Size = New System.Drawing.Size(89, 15)
        Me.BarcodeHeightLabel.TabIndex = 176
        Me.BarcodeHeightLabel.Text = "Barcode Height"
        '
        'BarcodeWidthTextBox
        '
        Me.BarcodeWidthTextBox.Location = New System.Drawing.Point(139, 316)
        Me.BarcodeWidthTextBox.MaxLength = 3
        Me.BarcodeWidthTextBox.Name = "txtbarcodewidth"
        Me.BarcodeWidthTextBox.Size = New System.Drawing.Size(100, 23)
        Me.BarcodeWidthTextBox.TabIndex = 10
        '
        'BarcodeWidthLabel
        '
        Me.BarcodeWidthLabel.AutoSize = True
        Me.BarcodeWidthLabel.Location = New System.Drawing.Point(23, 319)
        Me.BarcodeWidthLabel.Name = "Label20"
        Me.BarcodeWidthLabel.Size = New System.Drawing.Size(85, 15)
        Me.BarcodeWidthLabel.TabIndex = 174
        Me.BarcodeWidthLabel.Text = "Barcode Width"
        '
        'HeaderHeightPixelsLabel
        '
        Me.HeaderHeightPixelsLabel.AutoSize = True
        Me.HeaderHeightPixelsLabel.BackColor = System.Drawing.Color.White
        Me.HeaderHeightPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.HeaderHeightPixelsLabel.Location = New System.Drawing.Point(490, 285)
        Me.HeaderHeightPixelsLabel.Name = "Label13"
        Me.HeaderHeightPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.HeaderHeightPixelsLabel.TabIndex = 173
        Me.HeaderHeightPixelsLabel.Text = "pixels"
        '
        'HeaderYPositionPixelsLabel
        '
        Me.HeaderYPositionPixelsLabel.AutoSize = True
        Me.HeaderYPositionPixelsLabel.BackColor = System.Drawing.Color.White
        Me.HeaderYPositionPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.HeaderYPositionPixelsLabel.Location = New System.Drawing.Point(201, 285)
        Me.HeaderYPositionPixelsLabel.Name = "Label14"
        Me.HeaderYPositionPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.HeaderYPositionPixelsLabel.TabIndex = 172
        Me.HeaderYPositionPixelsLabel.Text = "pixels"
        '
        'HeaderHeightTextBox
        '
        Me.HeaderHeightTextBox.Location = New System.Drawing.Point(428, 282)
        Me.HeaderHeightTextBox.MaxLength = 3
        Me.HeaderHeightTextBox.Name = "txtheaderheight"
        Me.HeaderHeightTextBox.Size = New System.Drawing.Size(100, 23)
        Me.HeaderHeightTextBox.TabIndex = 9
        '
        'HeaderHeightLabel
        '
        Me.HeaderHeightLabel.AutoSize = True
        Me.HeaderHeightLabel.Location = New System.Drawing.Point(298, 287)
        Me.HeaderHeightLabel.Name = "Label15"
        Me.HeaderHeightLabel.Size = New System.Drawing.Size(84, 15)
        Me.HeaderHeightLabel.TabIndex = 170
        Me.HeaderHeightLabel.Text = "Header Height"
        '
        'HeaderYPositionTextBox
        '
        Me.HeaderYPositionTextBox.Location = New System.Drawing.Point(139, 282)
        Me.HeaderYPositionTextBox.MaxLength = 3
        Me.HeaderYPositionTextBox.Name = "txtheaderyposition"
        Me.HeaderYPositionTextBox.Size = New System.Drawing.Size(100, 23)
        Me.HeaderYPositionTextBox.TabIndex = 8
        '
        'HeaderYPositionLabel
        '
        Me.HeaderYPositionLabel.AutoSize = True
        Me.HeaderYPositionLabel.Location = New System.Drawing.Point(23, 285)
        Me.HeaderYPositionLabel.Name = "Label16"
        Me.HeaderYPositionLabel.Size = New System.Drawing.Size(101, 15)
        Me.HeaderYPositionLabel.TabIndex = 168
        Me.HeaderYPositionLabel.Text = "Header Y Position"
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Bold)
        Me.WarningLabel.ForeColor = System.Drawing.Color.Red
        Me.WarningLabel.Location = New System.Drawing.Point(58, 182)
        Me.WarningLabel.Name = "Label12"
        Me.WarningLabel.Size = New System.Drawing.Size(445, 13)
        Me.WarningLabel.TabIndex = 167
        Me.WarningLabel.Text = "Warning : Changing settings further this point may result in template loss or cra" &
    "shes"
        '
        'HeaderFontPointsLabel
        '
        Me.HeaderFontPointsLabel.AutoSize = True
        Me.HeaderFontPointsLabel.BackColor = System.Drawing.Color.White
        Me.HeaderFontPointsLabel.ForeColor = System.Drawing.Color.Gray
        Me.HeaderFontPointsLabel.Location = New System.Drawing.Point(198, 252)
        Me.HeaderFontPointsLabel.Name = "Label11"
        Me.HeaderFontPointsLabel.Size = New System.Drawing.Size(40, 15)
        Me.HeaderFontPointsLabel.TabIndex = 166
        Me.HeaderFontPointsLabel.Text = "points"
        '
        'HeaderFontStyleComboBox
        '
        Me.HeaderFontStyleComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.HeaderFontStyleComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.HeaderFontStyleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HeaderFontStyleComboBox.FormattingEnabled = True
        Me.HeaderFontStyleComboBox.Items.AddRange(New Object() {"Bold", "Regular", "Italic"})
        Me.HeaderFontStyleComboBox.Location = New System.Drawing.Point(428, 248)
        Me.HeaderFontStyleComboBox.MaxLength = 10
        Me.HeaderFontStyleComboBox.Name = "cmbheaderfontstyle"
        Me.HeaderFontStyleComboBox.Size = New System.Drawing.Size(100, 23)
        Me.HeaderFontStyleComboBox.TabIndex = 7
        '
        'HeaderFontStyleLabel
        '
        Me.HeaderFontStyleLabel.AutoSize = True
        Me.HeaderFontStyleLabel.Location = New System.Drawing.Point(298, 253)
        Me.HeaderFontStyleLabel.Name = "Label8"
        Me.HeaderFontStyleLabel.Size = New System.Drawing.Size(100, 15)
        Me.HeaderFontStyleLabel.TabIndex = 164
        Me.HeaderFontStyleLabel.Text = "Header Font Style"
        '
        'HeaderFontSizeTextBox
        '
        Me.HeaderFontSizeTextBox.Location = New System.Drawing.Point(139, 248)
        Me.HeaderFontSizeTextBox.MaxLength = 2
        Me.HeaderFontSizeTextBox.Name = "txtheaderfontsize"
        Me.HeaderFontSizeTextBox.Size = New System.Drawing.Size(100, 23)
        Me.HeaderFontSizeTextBox.TabIndex = 6
        '
        'HeaderFontSizeLabel
        '
        Me.HeaderFontSizeLabel.AutoSize = True
        Me.HeaderFontSizeLabel.Location = New System.Drawing.Point(23, 251)
        Me.HeaderFontSizeLabel.Name = "Label10"
        Me.HeaderFontSizeLabel.Size = New System.Drawing.Size(95, 15)
        Me.HeaderFontSizeLabel.TabIndex = 162
        Me.HeaderFontSizeLabel.Text = "Header Font Size"
        '
        'LabelHeightPixelsLabel
        '
        Me.LabelHeightPixelsLabel.AutoSize = True
        Me.LabelHeightPixelsLabel.BackColor = System.Drawing.Color.White
        Me.LabelHeightPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.LabelHeightPixelsLabel.Location = New System.Drawing.Point(490, 217)
        Me.LabelHeightPixelsLabel.Name = "Label7"
        Me.LabelHeightPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.LabelHeightPixelsLabel.TabIndex = 161
        Me.LabelHeightPixelsLabel.Text = "pixels"
        '
        'LabelWidthPixelsLabel
        '
        Me.LabelWidthPixelsLabel.AutoSize = True
        Me.LabelWidthPixelsLabel.BackColor = System.Drawing.Color.White
        Me.LabelWidthPixelsLabel.ForeColor = System.Drawing.Color.Gray
        Me.LabelWidthPixelsLabel.Location = New System.Drawing.Point(201, 217)
        Me.LabelWidthPixelsLabel.Name = "Label6"
        Me.LabelWidthPixelsLabel.Size = New System.Drawing.Size(37, 15)
        Me.LabelWidthPixelsLabel.TabIndex = 160
        Me.LabelWidthPixelsLabel.Text = "pixels"
        '
        'LabelHeightTextBox
        '
        Me.LabelHeightTextBox.Location = New System.Drawing.Point(428, 214)
        Me.LabelHeightTextBox.MaxLength = 3
        Me.LabelHeightTextBox.Name = "txtlabelheight"
        Me.LabelHeightTextBox.Size = New System.Drawing.Size(100, 23)
        Me.LabelHeightTextBox.TabIndex = 5
        '
        'LabelHeightLabel
        '
        Me.LabelHeightLabel.AutoSize = True
        Me.LabelHeightLabel.Location = New System.Drawing.Point(298, 219)
        Me.LabelHeightLabel.Name = "Label5"
        Me.LabelHeightLabel.Size = New System.Drawing.Size(74, 15)
        Me.LabelHeightLabel.TabIndex = 158
        Me.LabelHeightLabel.Text = "Label Height"
        '
        'LabelWidthTextBox
        '
        Me.LabelWidthTextBox.Location = New System.Drawing.Point(139, 214)
        Me.LabelWidthTextBox.MaxLength = 3
        Me.LabelWidthTextBox.Name = "txtlabelwidth"
        Me.LabelWidthTextBox.Size = New System.Drawing.Size(100, 23)
        Me.LabelWidthTextBox.TabIndex = 4
        '
        'LabelWidthLabel
        '
        Me.LabelWidthLabel.AutoSize = True
        Me.LabelWidthLabel.Location = New System.Drawing.Point(23, 217)
        Me.LabelWidthLabel.Name = "Label3"
        Me.LabelWidthLabel.Size = New System.Drawing.Size(70, 15)
        Me.LabelWidthLabel.TabIndex = 156
        Me.LabelWidthLabel.Text = "Label Width"
        '
        'Line2TextBox
        '
        Me.Line2TextBox.Location = New System.Drawing.Point(139, 145)
        Me.Line2TextBox.MaxLength = 50
        Me.Line2TextBox.Name = "txtline2"
        Me.Line2TextBox.Size = New System.Drawing.Size(389, 23)
        Me.Line2TextBox.TabIndex = 3
        '
        'Line2TextLabel
        '
        Me.Line2TextLabel.AutoSize = True
        Me.Line2TextLabel.Location = New System.Drawing.Point(23, 150)
        Me.Line2TextLabel.Name = "Label2"
        Me.Line2TextLabel.Size = New System.Drawing.Size(62, 15)
        Me.Line2TextLabel.TabIndex = 155
        Me.Line2TextLabel.Text = "Line 2 Text"
        '
        'Line1TextBox
        '
        Me.Line1TextBox.Location = New System.Drawing.Point(139, 106)
        Me.Line1TextBox.MaxLength = 50
        Me.Line1TextBox.Name = "txtline1"
        Me.Line1TextBox.Size = New System.Drawing.Size(389, 23)
        Me.Line1TextBox.TabIndex = 2
        '
        'Line1TextLabel
        '
        Me.Line1TextLabel.AutoSize = True
        Me.Line1TextLabel.Location = New System.Drawing.Point(23, 111)
        Me.Line1TextLabel.Name = "Label1"
        Me.Line1TextLabel.Size = New System.Drawing.Size(62, 15)
        Me.Line1TextLabel.TabIndex = 153
        Me.Line1TextLabel.Text = "Line 1 Text"
        '
        'TemplateComboBox
        '
        Me.TemplateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TemplateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TemplateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TemplateComboBox.FormattingEnabled = True
        Me.TemplateComboBox.Items.AddRange(New Object() {"65 Labels (38 x 21 mm)", "48 Labels (48 x 24 mm)", "24 Labels (64 x 34 mm)", "12 Labels (100 x 44 mm)"})
        Me.TemplateComboBox.Location = New System.Drawing.Point(139, 28)
        Me.TemplateComboBox.MaxLength = 50
        Me.TemplateComboBox.Name = "cmbtemplate"
        Me.TemplateComboBox.Size = New System.Drawing.Size(389, 23)
        Me.TemplateComboBox.TabIndex = 0
        '
        'TemplateLabel
        '
        Me.TemplateLabel.AutoSize = True
        Me.TemplateLabel.Location = New System.Drawing.Point(23, 31)
        Me.TemplateLabel.Name = "Label9"
        Me.TemplateLabel.Size = New System.Drawing.Size(55, 15)
        Me.TemplateLabel.TabIndex = 150
        Me.TemplateLabel.Text = "Template"
        '
        'HeaderTextBox
        '
        Me.HeaderTextBox.Location = New System.Drawing.Point(139, 67)
        Me.HeaderTextBox.MaxLength = 50
        Me.HeaderTextBox.Name = "txtheader"
        Me.HeaderTextBox.Size = New System.Drawing.Size(389, 23)
        Me.HeaderTextBox.TabIndex = 1
        '
        'HeaderTextLabel
        '
        Me.HeaderTextLabel.AutoSize = True
        Me.HeaderTextLabel.Location = New System.Drawing.Point(23, 72)
        Me.HeaderTextLabel.Name = "Label4"
        Me.HeaderTextLabel.Size = New System.Drawing.Size(69, 15)
        Me.HeaderTextLabel.TabIndex = 142
        Me.HeaderTextLabel.Text = "Header Text"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(473, 575)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(98, 60)
        Me.ButtonGroupBox.TabIndex = 160
        Me.ButtonGroupBox.TabStop = False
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
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'KeywordsPanel
        '
        Me.KeywordsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.KeywordsPanel.ContextMenuStrip = Me.TemplateContextMenu
        Me.KeywordsPanel.Controls.Add(Me.CompanyKeywordsLabel)
        Me.KeywordsPanel.Controls.Add(Me.ItemKeywordsLabel)
        Me.KeywordsPanel.Location = New System.Drawing.Point(12, 584)
        Me.KeywordsPanel.Name = "Panel3"
        Me.KeywordsPanel.Size = New System.Drawing.Size(418, 51)
        Me.KeywordsPanel.TabIndex = 198
        '
        'CompanyKeywordsLabel
        '
        Me.CompanyKeywordsLabel.AutoSize = True
        Me.CompanyKeywordsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CompanyKeywordsLabel.Location = New System.Drawing.Point(3, 8)
        Me.CompanyKeywordsLabel.Name = "Label43"
        Me.CompanyKeywordsLabel.Size = New System.Drawing.Size(394, 13)
        Me.CompanyKeywordsLabel.TabIndex = 196
        Me.CompanyKeywordsLabel.Text = "Keywords : #COMPANYNAME#, #PRODUCTNAME#, #PRINTNAME#, #UNIT#"
        '
        'ItemKeywordsLabel
        '
        Me.ItemKeywordsLabel.AutoSize = True
        Me.ItemKeywordsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ItemKeywordsLabel.Location = New System.Drawing.Point(3, 29)
        Me.ItemKeywordsLabel.Name = "Label45"
        Me.ItemKeywordsLabel.Size = New System.Drawing.Size(350, 13)
        Me.ItemKeywordsLabel.TabIndex = 189
        Me.ItemKeywordsLabel.Text = "Keywords : #ITEMCODE#, #MRP#, #SALEPRICE#, #MMM#, #YYYY#"
        '
        'TemplateContextMenu
        '
        Me.TemplateContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetTemplateDefaultsMenuItem})
        Me.TemplateContextMenu.Name = "ContextMenuStrip1"
        Me.TemplateContextMenu.Size = New System.Drawing.Size(200, 48)
        '
        'ResetTemplateDefaultsMenuItem
        '
        Me.ResetTemplateDefaultsMenuItem.BackColor = System.Drawing.Color.White
        Me.ResetTemplateDefaultsMenuItem.Image = ImageResources.IconResetBlue20
        Me.ResetTemplateDefaultsMenuItem.Name = "ResetTemplateDefaultsToolStripMenuItem"
        Me.ResetTemplateDefaultsMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ResetTemplateDefaultsMenuItem.Text = "Reset Template Defaults"
        '
        'BarcodeTemplatesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(584, 644)
        Me.Controls.Add(Me.KeywordsPanel)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.TemplateGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbarcodetemplates"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Barcode Templates"
        Me.TemplateGroupBox.ResumeLayout(False)
        Me.TemplateGroupBox.PerformLayout()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.KeywordsPanel.ResumeLayout(False)
        Me.KeywordsPanel.PerformLayout()
        Me.TemplateContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TemplateGroupBox As GroupBox
    Friend WithEvents TemplateComboBox As ComboBox
    Friend WithEvents TemplateLabel As Label
    Friend WithEvents HeaderTextBox As TextBox
    Friend WithEvents HeaderTextLabel As Label
    Friend WithEvents HeaderFontPointsLabel As Label
    Friend WithEvents HeaderFontStyleComboBox As ComboBox
    Friend WithEvents HeaderFontStyleLabel As Label
    Friend WithEvents HeaderFontSizeTextBox As TextBox
    Friend WithEvents HeaderFontSizeLabel As Label
    Friend WithEvents LabelHeightPixelsLabel As Label
    Friend WithEvents LabelWidthPixelsLabel As Label
    Friend WithEvents LabelHeightTextBox As TextBox
    Friend WithEvents LabelHeightLabel As Label
    Friend WithEvents LabelWidthTextBox As TextBox
    Friend WithEvents LabelWidthLabel As Label
    Friend WithEvents Line2TextBox As TextBox
    Friend WithEvents Line2TextLabel As Label
    Friend WithEvents Line1TextBox As TextBox
    Friend WithEvents Line1TextLabel As Label
    Friend WithEvents WarningLabel As Label
    Friend WithEvents HeaderHeightPixelsLabel As Label
    Friend WithEvents HeaderYPositionPixelsLabel As Label
    Friend WithEvents HeaderHeightTextBox As TextBox
    Friend WithEvents HeaderHeightLabel As Label
    Friend WithEvents HeaderYPositionTextBox As TextBox
    Friend WithEvents HeaderYPositionLabel As Label
    Friend WithEvents BarcodeHeightPixelsLabel As Label
    Friend WithEvents BarcodeWidthPixelsLabel As Label
    Friend WithEvents BarcodeHeightTextBox As TextBox
    Friend WithEvents BarcodeHeightLabel As Label
    Friend WithEvents BarcodeWidthTextBox As TextBox
    Friend WithEvents BarcodeWidthLabel As Label
    Friend WithEvents Line2HeightPixelsLabel As Label
    Friend WithEvents Line2YPixelsLabel As Label
    Friend WithEvents Line2HeightTextBox As TextBox
    Friend WithEvents Line2HeightLabel As Label
    Friend WithEvents Line2YPositionTextBox As TextBox
    Friend WithEvents Line2YPositionLabel As Label
    Friend WithEvents Line2FontSizePointsLabel As Label
    Friend WithEvents Line2FontStyleComboBox As ComboBox
    Friend WithEvents Line2FontStyleLabel As Label
    Friend WithEvents Line2FontSizeTextBox As TextBox
    Friend WithEvents Line2FontSizeLabel As Label
    Friend WithEvents Line1HeightPixelsLabel As Label
    Friend WithEvents Line1YPixelsLabel As Label
    Friend WithEvents Line1HeightTextBox As TextBox
    Friend WithEvents Line1HeightLabel As Label
    Friend WithEvents Line1YPositionTextBox As TextBox
    Friend WithEvents Line1YPositionLabel As Label
    Friend WithEvents Line1FontSizePointsLabel As Label
    Friend WithEvents Line1FontStyleComboBox As ComboBox
    Friend WithEvents Line1FontStyleLabel As Label
    Friend WithEvents Line1FontSizeTextBox As TextBox
    Friend WithEvents Line1FontSizeLabel As Label
    Friend WithEvents BarcodeLabelHeightPixelsLabel As Label
    Friend WithEvents BarcodeLabelYPixelsLabel As Label
    Friend WithEvents BarcodeLabelHeightTextBox As TextBox
    Friend WithEvents BarcodeLabelHeightLabel As Label
    Friend WithEvents BarcodeLabelYPositionTextBox As TextBox
    Friend WithEvents BarcodeLabelYPositionLabel As Label
    Friend WithEvents BarcodeLabelFontSizePointsLabel As Label
    Friend WithEvents BarcodeYPixelsLabel As Label
    Friend WithEvents BarcodeLabelFontSizeTextBox As TextBox
    Friend WithEvents BarcodeLabelFontSizeLabel As Label
    Friend WithEvents BarcodeYPositionTextBox As TextBox
    Friend WithEvents BarcodeYPositionLabel As Label
    Friend WithEvents ButtonGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents KeywordsPanel As Panel
    Friend WithEvents CompanyKeywordsLabel As Label
    Friend WithEvents ItemKeywordsLabel As Label
    Friend WithEvents TemplateContextMenu As ContextMenuStrip
    Friend WithEvents ResetTemplateDefaultsMenuItem As ToolStripMenuItem
End Class
