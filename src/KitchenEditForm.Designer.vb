<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KitchenEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KitchenEditForm))
        Me.KitchenDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.KotPrinterComboBox = New System.Windows.Forms.ComboBox()
        Me.PrintParamComboBox = New System.Windows.Forms.ComboBox()
        Me.PrintParamLabel = New System.Windows.Forms.Label()
        Me.KotPrintSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.KotPrintSizeLabel = New System.Windows.Forms.Label()
        Me.PrinterRequiredMark = New System.Windows.Forms.Label()
        Me.KotPrinterLabel = New System.Windows.Forms.Label()
        Me.NameRequiredMark = New System.Windows.Forms.Label()
        Me.KitchenNameTextBox = New System.Windows.Forms.TextBox()
        Me.KitchenNameLabel = New System.Windows.Forms.Label()
        Me.PrinterErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.KitchenDetailsGroup.SuspendLayout()
        CType(Me.PrinterErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'KitchenDetailsGroup
        '
        Me.KitchenDetailsGroup.Controls.Add(Me.KotPrinterComboBox)
        Me.KitchenDetailsGroup.Controls.Add(Me.PrintParamComboBox)
        Me.KitchenDetailsGroup.Controls.Add(Me.PrintParamLabel)
        Me.KitchenDetailsGroup.Controls.Add(Me.KotPrintSizeComboBox)
        Me.KitchenDetailsGroup.Controls.Add(Me.PrinterErrorIcon)
        Me.KitchenDetailsGroup.Controls.Add(Me.NameErrorIcon)
        Me.KitchenDetailsGroup.Controls.Add(Me.KotPrintSizeLabel)
        Me.KitchenDetailsGroup.Controls.Add(Me.PrinterRequiredMark)
        Me.KitchenDetailsGroup.Controls.Add(Me.KotPrinterLabel)
        Me.KitchenDetailsGroup.Controls.Add(Me.NameRequiredMark)
        Me.KitchenDetailsGroup.Controls.Add(Me.KitchenNameTextBox)
        Me.KitchenDetailsGroup.Controls.Add(Me.KitchenNameLabel)
        Me.KitchenDetailsGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KitchenDetailsGroup.Location = New System.Drawing.Point(12, 12)
        Me.KitchenDetailsGroup.Name = "GroupBox1"
        Me.KitchenDetailsGroup.Size = New System.Drawing.Size(814, 103)
        Me.KitchenDetailsGroup.TabIndex = 136
        Me.KitchenDetailsGroup.TabStop = False
        Me.KitchenDetailsGroup.Text = "Kitchen Details"
        '
        'KotPrinterComboBox
        '
        Me.KotPrinterComboBox.FormattingEnabled = True
        Me.KotPrinterComboBox.Location = New System.Drawing.Point(566, 30)
        Me.KotPrinterComboBox.Name = "cmbprinter"
        Me.KotPrinterComboBox.Size = New System.Drawing.Size(210, 23)
        Me.KotPrinterComboBox.TabIndex = 1
        '
        'PrintParamComboBox
        '
        Me.PrintParamComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PrintParamComboBox.FormattingEnabled = True
        Me.PrintParamComboBox.Items.AddRange(New Object() {"Actual Size", "Fit"})
        Me.PrintParamComboBox.Location = New System.Drawing.Point(566, 65)
        Me.PrintParamComboBox.Name = "cmbprintparam"
        Me.PrintParamComboBox.Size = New System.Drawing.Size(210, 23)
        Me.PrintParamComboBox.TabIndex = 3
        '
        'PrintParamLabel
        '
        Me.PrintParamLabel.AutoSize = True
        Me.PrintParamLabel.Location = New System.Drawing.Point(436, 68)
        Me.PrintParamLabel.Name = "Label4"
        Me.PrintParamLabel.Size = New System.Drawing.Size(69, 15)
        Me.PrintParamLabel.TabIndex = 207
        Me.PrintParamLabel.Text = "Print Param"
        '
        'KotPrintSizeComboBox
        '
        Me.KotPrintSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KotPrintSizeComboBox.FormattingEnabled = True
        Me.KotPrintSizeComboBox.Items.AddRange(New Object() {"Auto", "72mm", "58mm"})
        Me.KotPrintSizeComboBox.Location = New System.Drawing.Point(153, 65)
        Me.KotPrintSizeComboBox.Name = "cmbkotprintsize"
        Me.KotPrintSizeComboBox.Size = New System.Drawing.Size(210, 23)
        Me.KotPrintSizeComboBox.TabIndex = 2
        '
        'KotPrintSizeLabel
        '
        Me.KotPrintSizeLabel.AutoSize = True
        Me.KotPrintSizeLabel.Location = New System.Drawing.Point(23, 68)
        Me.KotPrintSizeLabel.Name = "Label5"
        Me.KotPrintSizeLabel.Size = New System.Drawing.Size(78, 15)
        Me.KotPrintSizeLabel.TabIndex = 132
        Me.KotPrintSizeLabel.Text = "KoT Print Size"
        '
        'PrinterRequiredMark
        '
        Me.PrinterRequiredMark.AutoSize = True
        Me.PrinterRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrinterRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.PrinterRequiredMark.Location = New System.Drawing.Point(497, 30)
        Me.PrinterRequiredMark.Name = "Label2"
        Me.PrinterRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.PrinterRequiredMark.TabIndex = 130
        Me.PrinterRequiredMark.Text = "*"
        '
        'KotPrinterLabel
        '
        Me.KotPrinterLabel.AutoSize = True
        Me.KotPrinterLabel.Location = New System.Drawing.Point(436, 33)
        Me.KotPrinterLabel.Name = "Label3"
        Me.KotPrinterLabel.Size = New System.Drawing.Size(65, 15)
        Me.KotPrinterLabel.TabIndex = 129
        Me.KotPrinterLabel.Text = "KoT Printer"
        '
        'NameRequiredMark
        '
        Me.NameRequiredMark.AutoSize = True
        Me.NameRequiredMark.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRequiredMark.ForeColor = System.Drawing.Color.Red
        Me.NameRequiredMark.Location = New System.Drawing.Point(106, 30)
        Me.NameRequiredMark.Name = "Label6"
        Me.NameRequiredMark.Size = New System.Drawing.Size(12, 15)
        Me.NameRequiredMark.TabIndex = 127
        Me.NameRequiredMark.Text = "*"
        '
        'KitchenNameTextBox
        '
        Me.KitchenNameTextBox.Location = New System.Drawing.Point(153, 30)
        Me.KitchenNameTextBox.MaxLength = 40
        Me.KitchenNameTextBox.Name = "txtkitchenname"
        Me.KitchenNameTextBox.Size = New System.Drawing.Size(210, 23)
        Me.KitchenNameTextBox.TabIndex = 0
        '
        'KitchenNameLabel
        '
        Me.KitchenNameLabel.AutoSize = True
        Me.KitchenNameLabel.Location = New System.Drawing.Point(23, 33)
        Me.KitchenNameLabel.Name = "Label1"
        Me.KitchenNameLabel.Size = New System.Drawing.Size(82, 15)
        Me.KitchenNameLabel.TabIndex = 2
        Me.KitchenNameLabel.Text = "Kitchen Name"
        '
        'PrinterErrorIcon
        '
        Me.PrinterErrorIcon.Image = ImageResources.IconError24
        Me.PrinterErrorIcon.Location = New System.Drawing.Point(782, 29)
        Me.PrinterErrorIcon.Name = "ErrorPrinter"
        Me.PrinterErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.PrinterErrorIcon.TabIndex = 205
        Me.PrinterErrorIcon.TabStop = False
        Me.PrinterErrorIcon.Visible = False
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(369, 29)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 203
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Controls.Add(Me.SaveButton)
        Me.ButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroup.Location = New System.Drawing.Point(730, 121)
        Me.ButtonGroup.Name = "GroupBox7"
        Me.ButtonGroup.Size = New System.Drawing.Size(96, 60)
        Me.ButtonGroup.TabIndex = 174
        Me.ButtonGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(6, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Update"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'KitchenEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(838, 191)
        Me.Controls.Add(Me.ButtonGroup)
        Me.Controls.Add(Me.KitchenDetailsGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmeditrestrokitchen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Kitchen"
        Me.KitchenDetailsGroup.ResumeLayout(False)
        Me.KitchenDetailsGroup.PerformLayout()
        CType(Me.PrinterErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KitchenDetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents KotPrinterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PrintParamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PrintParamLabel As System.Windows.Forms.Label
    Friend WithEvents KotPrintSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PrinterErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents NameErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents KotPrintSizeLabel As System.Windows.Forms.Label
    Friend WithEvents PrinterRequiredMark As System.Windows.Forms.Label
    Friend WithEvents KotPrinterLabel As System.Windows.Forms.Label
    Friend WithEvents NameRequiredMark As System.Windows.Forms.Label
    Friend WithEvents KitchenNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KitchenNameLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
