<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddAssetForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddAssetForm))
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.BalanceDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.ErrorAcNameIcon = New System.Windows.Forms.PictureBox()
        Me.CurrencyLabel = New System.Windows.Forms.Label()
        Me.OpeningBalanceBox = New System.Windows.Forms.TextBox()
        Me.AssetValueLabel = New System.Windows.Forms.Label()
        Me.AssetCodeBox = New System.Windows.Forms.TextBox()
        Me.AssetCodeLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.AssetNameBox = New System.Windows.Forms.TextBox()
        Me.AssetNameLabel = New System.Windows.Forms.Label()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.AssetDetailsGroupBox = New System.Windows.Forms.GroupBox()
        CType(Me.ErrorAcNameIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGroupBox.SuspendLayout()
        Me.AssetDetailsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'DateLabel
        '
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(13, 22)
        Me.DateLabel.Name = "Label7"
        Me.DateLabel.Size = New System.Drawing.Size(31, 15)
        Me.DateLabel.TabIndex = 209
        Me.DateLabel.Text = "Date"
        '
        'BalanceDatePicker
        '
        Me.BalanceDatePicker.CustomFormat = "dd-MMMM-yyyy"
        Me.BalanceDatePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.BalanceDatePicker.Location = New System.Drawing.Point(17, 40)
        Me.BalanceDatePicker.Name = "dtpbalancedate"
        Me.BalanceDatePicker.Size = New System.Drawing.Size(210, 23)
        Me.BalanceDatePicker.TabIndex = 0
        '
        'ErrorAcNameIcon
        '
        Me.ErrorAcNameIcon.Image = CType(ImageResources.IconError24, System.Drawing.Image)
        Me.ErrorAcNameIcon.Location = New System.Drawing.Point(488, 39)
        Me.ErrorAcNameIcon.Name = "ErrorAcName"
        Me.ErrorAcNameIcon.Size = New System.Drawing.Size(24, 24)
        Me.ErrorAcNameIcon.TabIndex = 203
        Me.ErrorAcNameIcon.TabStop = False
        Me.ErrorAcNameIcon.Visible = False
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencyLabel.ForeColor = System.Drawing.Color.White
        Me.CurrencyLabel.Location = New System.Drawing.Point(272, 84)
        Me.CurrencyLabel.Name = "lbls1"
        Me.CurrencyLabel.Size = New System.Drawing.Size(30, 23)
        Me.CurrencyLabel.TabIndex = 202
        Me.CurrencyLabel.Text = "Rs."
        Me.CurrencyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpeningBalanceBox
        '
        Me.OpeningBalanceBox.Location = New System.Drawing.Point(302, 84)
        Me.OpeningBalanceBox.MaxLength = 10
        Me.OpeningBalanceBox.Name = "txtopbalance"
        Me.OpeningBalanceBox.Size = New System.Drawing.Size(180, 23)
        Me.OpeningBalanceBox.TabIndex = 3
        '
        'AssetValueLabel
        '
        Me.AssetValueLabel.AutoSize = True
        Me.AssetValueLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssetValueLabel.Location = New System.Drawing.Point(269, 66)
        Me.AssetValueLabel.Name = "Label29"
        Me.AssetValueLabel.Size = New System.Drawing.Size(66, 15)
        Me.AssetValueLabel.TabIndex = 201
        Me.AssetValueLabel.Text = "Asset Value"
        '
        'AssetCodeBox
        '
        Me.AssetCodeBox.Location = New System.Drawing.Point(17, 84)
        Me.AssetCodeBox.MaxLength = 30
        Me.AssetCodeBox.Name = "txtassetcode"
        Me.AssetCodeBox.Size = New System.Drawing.Size(210, 23)
        Me.AssetCodeBox.TabIndex = 2
        '
        'AssetCodeLabel
        '
        Me.AssetCodeLabel.AutoSize = True
        Me.AssetCodeLabel.Location = New System.Drawing.Point(14, 66)
        Me.AssetCodeLabel.Name = "Label3"
        Me.AssetCodeLabel.Size = New System.Drawing.Size(66, 15)
        Me.AssetCodeLabel.TabIndex = 129
        Me.AssetCodeLabel.Text = "Asset Code"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(335, 19)
        Me.RequiredMarkLabel.Name = "Label6"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 127
        Me.RequiredMarkLabel.Text = "*"
        '
        'AssetNameBox
        '
        Me.AssetNameBox.Location = New System.Drawing.Point(272, 40)
        Me.AssetNameBox.MaxLength = 30
        Me.AssetNameBox.Name = "txtacname"
        Me.AssetNameBox.Size = New System.Drawing.Size(210, 23)
        Me.AssetNameBox.TabIndex = 1
        '
        'AssetNameLabel
        '
        Me.AssetNameLabel.AutoSize = True
        Me.AssetNameLabel.Location = New System.Drawing.Point(269, 22)
        Me.AssetNameLabel.Name = "Label1"
        Me.AssetNameLabel.Size = New System.Drawing.Size(70, 15)
        Me.AssetNameLabel.TabIndex = 2
        Me.AssetNameLabel.Text = "Asset Name"
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SaveButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(435, 140)
        Me.ButtonGroupBox.Name = "GroupBox7"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 60)
        Me.ButtonGroupBox.TabIndex = 175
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
        Me.SaveButton.Image = CType(ImageResources.IconSave24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(80, 35)
        Me.SaveButton.TabIndex = 9
        Me.SaveButton.Text = "Save"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AssetDetailsGroupBox
        '
        Me.AssetDetailsGroupBox.Controls.Add(Me.DateLabel)
        Me.AssetDetailsGroupBox.Controls.Add(Me.BalanceDatePicker)
        Me.AssetDetailsGroupBox.Controls.Add(Me.ErrorAcNameIcon)
        Me.AssetDetailsGroupBox.Controls.Add(Me.CurrencyLabel)
        Me.AssetDetailsGroupBox.Controls.Add(Me.OpeningBalanceBox)
        Me.AssetDetailsGroupBox.Controls.Add(Me.AssetValueLabel)
        Me.AssetDetailsGroupBox.Controls.Add(Me.AssetCodeBox)
        Me.AssetDetailsGroupBox.Controls.Add(Me.AssetCodeLabel)
        Me.AssetDetailsGroupBox.Controls.Add(Me.RequiredMarkLabel)
        Me.AssetDetailsGroupBox.Controls.Add(Me.AssetNameBox)
        Me.AssetDetailsGroupBox.Controls.Add(Me.AssetNameLabel)
        Me.AssetDetailsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AssetDetailsGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.AssetDetailsGroupBox.Name = "GroupBox1"
        Me.AssetDetailsGroupBox.Size = New System.Drawing.Size(517, 122)
        Me.AssetDetailsGroupBox.TabIndex = 174
        Me.AssetDetailsGroupBox.TabStop = False
        Me.AssetDetailsGroupBox.Text = "Asset details"
        '
        'AddAssetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(539, 209)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.AssetDetailsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddassetmaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Asset Account"
        CType(Me.ErrorAcNameIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.AssetDetailsGroupBox.ResumeLayout(False)
        Me.AssetDetailsGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DateLabel As Label
    Friend WithEvents BalanceDatePicker As DateTimePicker
    Friend WithEvents ErrorAcNameIcon As PictureBox
    Friend WithEvents CurrencyLabel As Label
    Friend WithEvents OpeningBalanceBox As TextBox
    Friend WithEvents AssetValueLabel As Label
    Friend WithEvents AssetCodeBox As TextBox
    Friend WithEvents AssetCodeLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents AssetNameBox As TextBox
    Friend WithEvents AssetNameLabel As Label
    Friend WithEvents ButtonGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents AssetDetailsGroupBox As GroupBox
End Class
