<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShippingInfoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShippingInfoForm))
        Me.ShippingInfoGroup = New System.Windows.Forms.GroupBox()
        Me.MiscBox = New System.Windows.Forms.TextBox()
        Me.MiscLabel = New System.Windows.Forms.Label()
        Me.TransporterGstinBox = New System.Windows.Forms.TextBox()
        Me.TransporterGstinLabel = New System.Windows.Forms.Label()
        Me.TransporterNameBox = New System.Windows.Forms.TextBox()
        Me.TransporterNameLabel = New System.Windows.Forms.Label()
        Me.ShippingMethodLabel = New System.Windows.Forms.Label()
        Me.VehicleNoBox = New System.Windows.Forms.TextBox()
        Me.VehicleNoLabel = New System.Windows.Forms.Label()
        Me.DeliveryNoteBox = New System.Windows.Forms.TextBox()
        Me.ReferenceNoLabel = New System.Windows.Forms.Label()
        Me.ButtonGroup = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ShippingMethodCombo = New System.Windows.Forms.ComboBox()
        Me.ShippingInfoGroup.SuspendLayout()
        Me.ButtonGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'ShippingInfoGroup
        '
        Me.ShippingInfoGroup.Controls.Add(Me.ShippingMethodCombo)
        Me.ShippingInfoGroup.Controls.Add(Me.MiscBox)
        Me.ShippingInfoGroup.Controls.Add(Me.MiscLabel)
        Me.ShippingInfoGroup.Controls.Add(Me.TransporterGstinBox)
        Me.ShippingInfoGroup.Controls.Add(Me.TransporterGstinLabel)
        Me.ShippingInfoGroup.Controls.Add(Me.TransporterNameBox)
        Me.ShippingInfoGroup.Controls.Add(Me.TransporterNameLabel)
        Me.ShippingInfoGroup.Controls.Add(Me.ShippingMethodLabel)
        Me.ShippingInfoGroup.Controls.Add(Me.VehicleNoBox)
        Me.ShippingInfoGroup.Controls.Add(Me.VehicleNoLabel)
        Me.ShippingInfoGroup.Controls.Add(Me.DeliveryNoteBox)
        Me.ShippingInfoGroup.Controls.Add(Me.ReferenceNoLabel)
        Me.ShippingInfoGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ShippingInfoGroup.Location = New System.Drawing.Point(12, 12)
        Me.ShippingInfoGroup.Name = "GroupBox1"
        Me.ShippingInfoGroup.Size = New System.Drawing.Size(354, 235)
        Me.ShippingInfoGroup.TabIndex = 135
        Me.ShippingInfoGroup.TabStop = False
        Me.ShippingInfoGroup.Text = "Information related to shipping"
        '
        'MiscBox
        '
        Me.MiscBox.Location = New System.Drawing.Point(133, 200)
        Me.MiscBox.MaxLength = 100
        Me.MiscBox.Name = "txtmisc"
        Me.MiscBox.Size = New System.Drawing.Size(210, 23)
        Me.MiscBox.TabIndex = 5
        '
        'MiscLabel
        '
        Me.MiscLabel.AutoSize = True
        Me.MiscLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MiscLabel.Location = New System.Drawing.Point(17, 203)
        Me.MiscLabel.Name = "Label4"
        Me.MiscLabel.Size = New System.Drawing.Size(82, 15)
        Me.MiscLabel.TabIndex = 210
        Me.MiscLabel.Text = "Miscellaneous"
        '
        'TransporterGstinBox
        '
        Me.TransporterGstinBox.Location = New System.Drawing.Point(133, 166)
        Me.TransporterGstinBox.MaxLength = 15
        Me.TransporterGstinBox.Name = "txttransportergstin"
        Me.TransporterGstinBox.Size = New System.Drawing.Size(210, 23)
        Me.TransporterGstinBox.TabIndex = 4
        '
        'TransporterGstinLabel
        '
        Me.TransporterGstinLabel.AutoSize = True
        Me.TransporterGstinLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransporterGstinLabel.Location = New System.Drawing.Point(17, 169)
        Me.TransporterGstinLabel.Name = "Label3"
        Me.TransporterGstinLabel.Size = New System.Drawing.Size(101, 15)
        Me.TransporterGstinLabel.TabIndex = 208
        Me.TransporterGstinLabel.Text = "Transporter GSTIN"
        '
        'TransporterNameBox
        '
        Me.TransporterNameBox.Location = New System.Drawing.Point(133, 132)
        Me.TransporterNameBox.MaxLength = 50
        Me.TransporterNameBox.Name = "txttransportername"
        Me.TransporterNameBox.Size = New System.Drawing.Size(210, 23)
        Me.TransporterNameBox.TabIndex = 3
        '
        'TransporterNameLabel
        '
        Me.TransporterNameLabel.AutoSize = True
        Me.TransporterNameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransporterNameLabel.Location = New System.Drawing.Point(17, 135)
        Me.TransporterNameLabel.Name = "Label2"
        Me.TransporterNameLabel.Size = New System.Drawing.Size(101, 15)
        Me.TransporterNameLabel.TabIndex = 206
        Me.TransporterNameLabel.Text = "Transporter Name"
        '
        'ShippingMethodLabel
        '
        Me.ShippingMethodLabel.AutoSize = True
        Me.ShippingMethodLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShippingMethodLabel.Location = New System.Drawing.Point(17, 101)
        Me.ShippingMethodLabel.Name = "Label29"
        Me.ShippingMethodLabel.Size = New System.Drawing.Size(99, 15)
        Me.ShippingMethodLabel.TabIndex = 201
        Me.ShippingMethodLabel.Text = "Shipping Method"
        '
        'VehicleNoBox
        '
        Me.VehicleNoBox.Location = New System.Drawing.Point(133, 64)
        Me.VehicleNoBox.MaxLength = 25
        Me.VehicleNoBox.Name = "txtvehno"
        Me.VehicleNoBox.Size = New System.Drawing.Size(210, 23)
        Me.VehicleNoBox.TabIndex = 1
        '
        'VehicleNoLabel
        '
        Me.VehicleNoLabel.AutoSize = True
        Me.VehicleNoLabel.Location = New System.Drawing.Point(17, 67)
        Me.VehicleNoLabel.Name = "Label5"
        Me.VehicleNoLabel.Size = New System.Drawing.Size(66, 15)
        Me.VehicleNoLabel.TabIndex = 132
        Me.VehicleNoLabel.Text = "Vehicle No."
        '
        'DeliveryNoteBox
        '
        Me.DeliveryNoteBox.Location = New System.Drawing.Point(133, 30)
        Me.DeliveryNoteBox.MaxLength = 25
        Me.DeliveryNoteBox.Name = "txtdelnote"
        Me.DeliveryNoteBox.Size = New System.Drawing.Size(210, 23)
        Me.DeliveryNoteBox.TabIndex = 0
        '
        'ReferenceNoLabel
        '
        Me.ReferenceNoLabel.AutoSize = True
        Me.ReferenceNoLabel.Location = New System.Drawing.Point(17, 33)
        Me.ReferenceNoLabel.Name = "Label1"
        Me.ReferenceNoLabel.Size = New System.Drawing.Size(81, 15)
        Me.ReferenceNoLabel.TabIndex = 2
        Me.ReferenceNoLabel.Text = "Reference No."
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Controls.Add(Me.SaveButton)
        Me.ButtonGroup.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroup.Location = New System.Drawing.Point(272, 253)
        Me.ButtonGroup.Name = "GroupBox7"
        Me.ButtonGroup.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroup.TabIndex = 172
        Me.ButtonGroup.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconAddPlus24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Add"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'ShippingMethodCombo
        '
        Me.ShippingMethodCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShippingMethodCombo.FormattingEnabled = True
        Me.ShippingMethodCombo.Items.AddRange(New Object() {"BY HAND", "BY ROAD"})
        Me.ShippingMethodCombo.Location = New System.Drawing.Point(133, 98)
        Me.ShippingMethodCombo.Name = "cmbshippingmethod"
        Me.ShippingMethodCombo.Size = New System.Drawing.Size(210, 23)
        Me.ShippingMethodCombo.TabIndex = 2
        '
        'ShippingInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(376, 321)
        Me.Controls.Add(Me.ButtonGroup)
        Me.Controls.Add(Me.ShippingInfoGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpurchaseoptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shipping Info"
        Me.ShippingInfoGroup.ResumeLayout(False)
        Me.ShippingInfoGroup.PerformLayout()
        Me.ButtonGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ShippingInfoGroup As GroupBox
    Friend WithEvents ShippingMethodLabel As Label
    Friend WithEvents VehicleNoBox As TextBox
    Friend WithEvents VehicleNoLabel As Label
    Friend WithEvents DeliveryNoteBox As TextBox
    Friend WithEvents ReferenceNoLabel As Label
    Friend WithEvents TransporterGstinBox As TextBox
    Friend WithEvents TransporterGstinLabel As Label
    Friend WithEvents TransporterNameBox As TextBox
    Friend WithEvents TransporterNameLabel As Label
    Friend WithEvents MiscBox As TextBox
    Friend WithEvents MiscLabel As Label
    Friend WithEvents ButtonGroup As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents ShippingMethodCombo As ComboBox
End Class
