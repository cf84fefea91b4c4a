<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CollectionEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CollectionEditForm))
        Me.NameRequiredLabel = New System.Windows.Forms.Label()
        Me.NameErrorIcon = New System.Windows.Forms.PictureBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.ItemsTokenEdit = New DevExpress.XtraEditors.TokenEdit()
        Me.ItemsLabel = New System.Windows.Forms.Label()
        Me.SettingsGroupBox = New System.Windows.Forms.GroupBox()
        Me.CartPageHintLabel = New System.Windows.Forms.Label()
        Me.ShowOnCartCheckBox = New System.Windows.Forms.CheckBox()
        Me.VisitorHintLabel = New System.Windows.Forms.Label()
        Me.SearchHintLabel = New System.Windows.Forms.Label()
        Me.DetailHintLabel = New System.Windows.Forms.Label()
        Me.HomeHintLabel = New System.Windows.Forms.Label()
        Me.ShowOnSearchCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowOnDetailCheckBox = New System.Windows.Forms.CheckBox()
        Me.EnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowOnHomeCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaveGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.ItemsRequiredLabel = New System.Windows.Forms.Label()
        Me.ItemErrorIcon = New System.Windows.Forms.PictureBox()
        Me.LockIcon = New System.Windows.Forms.PictureBox()
        Me.DisplayOrderLabel = New System.Windows.Forms.Label()
        Me.DisplayOrderTextBox = New System.Windows.Forms.TextBox()
        Me.DisplayOrderHintLabel = New System.Windows.Forms.Label()
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsTokenEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsGroupBox.SuspendLayout()
        Me.SaveGroupBox.SuspendLayout()
        CType(Me.ItemErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LockIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NameRequiredLabel
        '
        Me.NameRequiredLabel.AutoSize = True
        Me.NameRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.NameRequiredLabel.Location = New System.Drawing.Point(104, 8)
        Me.NameRequiredLabel.Name = "Label1"
        Me.NameRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.NameRequiredLabel.TabIndex = 155
        Me.NameRequiredLabel.Text = "*"
        '
        'NameErrorIcon
        '
        Me.NameErrorIcon.Image = ImageResources.IconError24
        Me.NameErrorIcon.Location = New System.Drawing.Point(522, 28)
        Me.NameErrorIcon.Name = "ErrorName"
        Me.NameErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.NameErrorIcon.TabIndex = 154
        Me.NameErrorIcon.TabStop = False
        Me.NameErrorIcon.Visible = False
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NameTextBox.Location = New System.Drawing.Point(12, 29)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "txtname"
        Me.NameTextBox.Size = New System.Drawing.Size(504, 23)
        Me.NameTextBox.TabIndex = 153
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NameLabel.Location = New System.Drawing.Point(11, 11)
        Me.NameLabel.Name = "Label4"
        Me.NameLabel.Size = New System.Drawing.Size(96, 15)
        Me.NameLabel.TabIndex = 152
        Me.NameLabel.Text = "Collection Name"
        '
        'ItemsTokenEdit
        '
        Me.ItemsTokenEdit.Location = New System.Drawing.Point(12, 89)
        Me.ItemsTokenEdit.Name = "TokenCategories"
        Me.ItemsTokenEdit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.35!)
        Me.ItemsTokenEdit.Properties.Appearance.Options.UseFont = True
        Me.ItemsTokenEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.ItemsTokenEdit.Properties.MaxTokenCount = 40
        Me.ItemsTokenEdit.Properties.MinRowCount = 13
        Me.ItemsTokenEdit.Properties.PopupFilterMode = DevExpress.XtraEditors.TokenEditPopupFilterMode.StartWith
        Me.ItemsTokenEdit.Properties.Separators.AddRange(New String() {","})
        Me.ItemsTokenEdit.Size = New System.Drawing.Size(505, 250)
        Me.ItemsTokenEdit.TabIndex = 345
        '
        'ItemsLabel
        '
        Me.ItemsLabel.AutoSize = True
        Me.ItemsLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemsLabel.Location = New System.Drawing.Point(9, 71)
        Me.ItemsLabel.Name = "Label7"
        Me.ItemsLabel.Size = New System.Drawing.Size(36, 15)
        Me.ItemsLabel.TabIndex = 344
        Me.ItemsLabel.Text = "Items"
        '
        'SettingsGroupBox
        '
        Me.SettingsGroupBox.Controls.Add(Me.DisplayOrderHintLabel)
        Me.SettingsGroupBox.Controls.Add(Me.DisplayOrderTextBox)
        Me.SettingsGroupBox.Controls.Add(Me.DisplayOrderLabel)
        Me.SettingsGroupBox.Controls.Add(Me.CartPageHintLabel)
        Me.SettingsGroupBox.Controls.Add(Me.ShowOnCartCheckBox)
        Me.SettingsGroupBox.Controls.Add(Me.VisitorHintLabel)
        Me.SettingsGroupBox.Controls.Add(Me.SearchHintLabel)
        Me.SettingsGroupBox.Controls.Add(Me.DetailHintLabel)
        Me.SettingsGroupBox.Controls.Add(Me.HomeHintLabel)
        Me.SettingsGroupBox.Controls.Add(Me.ShowOnSearchCheckBox)
        Me.SettingsGroupBox.Controls.Add(Me.ShowOnDetailCheckBox)
        Me.SettingsGroupBox.Controls.Add(Me.EnabledCheckBox)
        Me.SettingsGroupBox.Controls.Add(Me.ShowOnHomeCheckBox)
        Me.SettingsGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsGroupBox.Location = New System.Drawing.Point(552, 8)
        Me.SettingsGroupBox.Name = "GroupBox8"
        Me.SettingsGroupBox.Size = New System.Drawing.Size(165, 331)
        Me.SettingsGroupBox.TabIndex = 346
        Me.SettingsGroupBox.TabStop = False
        Me.SettingsGroupBox.Text = "Settings"
        '
        'CartPageHintLabel
        '
        Me.CartPageHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CartPageHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.CartPageHintLabel.Location = New System.Drawing.Point(9, 135)
        Me.CartPageHintLabel.Name = "Label18"
        Me.CartPageHintLabel.Size = New System.Drawing.Size(150, 15)
        Me.CartPageHintLabel.TabIndex = 343
        Me.CartPageHintLabel.Text = "Show collection on cart page"
        '
        'ShowOnCartCheckBox
        '
        Me.ShowOnCartCheckBox.AutoSize = True
        Me.ShowOnCartCheckBox.Location = New System.Drawing.Point(12, 113)
        Me.ShowOnCartCheckBox.Name = "chkoncartpage"
        Me.ShowOnCartCheckBox.Size = New System.Drawing.Size(103, 19)
        Me.ShowOnCartCheckBox.TabIndex = 342
        Me.ShowOnCartCheckBox.Text = "Show on 'Cart'"
        Me.ShowOnCartCheckBox.UseVisualStyleBackColor = True
        '
        'VisitorHintLabel
        '
        Me.VisitorHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisitorHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.VisitorHintLabel.Location = New System.Drawing.Point(9, 223)
        Me.VisitorHintLabel.Name = "Label17"
        Me.VisitorHintLabel.Size = New System.Drawing.Size(141, 15)
        Me.VisitorHintLabel.TabIndex = 341
        Me.VisitorHintLabel.Text = "Show collection to the visitor"
        '
        'SearchHintLabel
        '
        Me.SearchHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.SearchHintLabel.Location = New System.Drawing.Point(9, 180)
        Me.SearchHintLabel.Name = "Label16"
        Me.SearchHintLabel.Size = New System.Drawing.Size(150, 15)
        Me.SearchHintLabel.TabIndex = 340
        Me.SearchHintLabel.Text = "Show collection on search page"
        '
        'DetailHintLabel
        '
        Me.DetailHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.DetailHintLabel.Location = New System.Drawing.Point(9, 90)
        Me.DetailHintLabel.Name = "Label14"
        Me.DetailHintLabel.Size = New System.Drawing.Size(150, 15)
        Me.DetailHintLabel.TabIndex = 339
        Me.DetailHintLabel.Text = "Show collection on item detail page"
        '
        'HomeHintLabel
        '
        Me.HomeHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HomeHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.HomeHintLabel.Location = New System.Drawing.Point(9, 45)
        Me.HomeHintLabel.Name = "Label8"
        Me.HomeHintLabel.Size = New System.Drawing.Size(150, 15)
        Me.HomeHintLabel.TabIndex = 338
        Me.HomeHintLabel.Text = "Show collection on store home page"
        '
        'ShowOnSearchCheckBox
        '
        Me.ShowOnSearchCheckBox.AutoSize = True
        Me.ShowOnSearchCheckBox.Location = New System.Drawing.Point(12, 158)
        Me.ShowOnSearchCheckBox.Name = "chkonsearchpage"
        Me.ShowOnSearchCheckBox.Size = New System.Drawing.Size(116, 19)
        Me.ShowOnSearchCheckBox.TabIndex = 1
        Me.ShowOnSearchCheckBox.Text = "Show on 'Search'"
        Me.ShowOnSearchCheckBox.UseVisualStyleBackColor = True
        '
        'ShowOnDetailCheckBox
        '
        Me.ShowOnDetailCheckBox.AutoSize = True
        Me.ShowOnDetailCheckBox.Location = New System.Drawing.Point(12, 68)
        Me.ShowOnDetailCheckBox.Name = "chkondetailpage"
        Me.ShowOnDetailCheckBox.Size = New System.Drawing.Size(138, 19)
        Me.ShowOnDetailCheckBox.TabIndex = 2
        Me.ShowOnDetailCheckBox.Text = "Show on 'Item Detail'"
        Me.ShowOnDetailCheckBox.UseVisualStyleBackColor = True
        '
        'EnabledCheckBox
        '
        Me.EnabledCheckBox.AutoSize = True
        Me.EnabledCheckBox.Checked = True
        Me.EnabledCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnabledCheckBox.Location = New System.Drawing.Point(12, 203)
        Me.EnabledCheckBox.Name = "chkenabled"
        Me.EnabledCheckBox.Size = New System.Drawing.Size(68, 19)
        Me.EnabledCheckBox.TabIndex = 3
        Me.EnabledCheckBox.Text = "Enabled"
        Me.EnabledCheckBox.UseVisualStyleBackColor = True
        '
        'ShowOnHomeCheckBox
        '
        Me.ShowOnHomeCheckBox.AutoSize = True
        Me.ShowOnHomeCheckBox.Location = New System.Drawing.Point(12, 23)
        Me.ShowOnHomeCheckBox.Name = "chkonhomepage"
        Me.ShowOnHomeCheckBox.Size = New System.Drawing.Size(114, 19)
        Me.ShowOnHomeCheckBox.TabIndex = 0
        Me.ShowOnHomeCheckBox.Text = "Show on 'Home'"
        Me.ShowOnHomeCheckBox.UseVisualStyleBackColor = True
        '
        'SaveGroupBox
        '
        Me.SaveGroupBox.Controls.Add(Me.SaveButton)
        Me.SaveGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SaveGroupBox.Location = New System.Drawing.Point(619, 345)
        Me.SaveGroupBox.Name = "GroupBox7"
        Me.SaveGroupBox.Size = New System.Drawing.Size(98, 60)
        Me.SaveGroupBox.TabIndex = 347
        Me.SaveGroupBox.TabStop = False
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
        'CountLabel
        '
        Me.CountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CountLabel.Location = New System.Drawing.Point(371, 67)
        Me.CountLabel.Name = "lblcount"
        Me.CountLabel.Size = New System.Drawing.Size(149, 20)
        Me.CountLabel.TabIndex = 348
        Me.CountLabel.Text = "0 / 40"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ItemsRequiredLabel
        '
        Me.ItemsRequiredLabel.AutoSize = True
        Me.ItemsRequiredLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemsRequiredLabel.ForeColor = System.Drawing.Color.Red
        Me.ItemsRequiredLabel.Location = New System.Drawing.Point(41, 68)
        Me.ItemsRequiredLabel.Name = "Label2"
        Me.ItemsRequiredLabel.Size = New System.Drawing.Size(12, 15)
        Me.ItemsRequiredLabel.TabIndex = 349
        Me.ItemsRequiredLabel.Text = "*"
        '
        'ItemErrorIcon
        '
        Me.ItemErrorIcon.Image = ImageResources.IconError24
        Me.ItemErrorIcon.Location = New System.Drawing.Point(523, 315)
        Me.ItemErrorIcon.Name = "ErrorItem"
        Me.ItemErrorIcon.Size = New System.Drawing.Size(24, 24)
        Me.ItemErrorIcon.TabIndex = 350
        Me.ItemErrorIcon.TabStop = False
        Me.ItemErrorIcon.Visible = False
        '
        'LockIcon
        '
        Me.LockIcon.Image = ImageResources.IconLockGray16
        Me.LockIcon.Location = New System.Drawing.Point(500, 10)
        Me.LockIcon.Name = "imglock"
        Me.LockIcon.Size = New System.Drawing.Size(16, 16)
        Me.LockIcon.TabIndex = 351
        Me.LockIcon.TabStop = False
        Me.LockIcon.Visible = False
        '
        'DisplayOrderLabel
        '
        Me.DisplayOrderLabel.AutoSize = True
        Me.DisplayOrderLabel.Location = New System.Drawing.Point(9, 243)
        Me.DisplayOrderLabel.Name = "Label3"
        Me.DisplayOrderLabel.Size = New System.Drawing.Size(78, 15)
        Me.DisplayOrderLabel.TabIndex = 344
        Me.DisplayOrderLabel.Text = "Display Order"
        '
        'DisplayOrderTextBox
        '
        Me.DisplayOrderTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.DisplayOrderTextBox.Location = New System.Drawing.Point(12, 261)
        Me.DisplayOrderTextBox.MaxLength = 3
        Me.DisplayOrderTextBox.Name = "txtdisplayorder"
        Me.DisplayOrderTextBox.Size = New System.Drawing.Size(138, 23)
        Me.DisplayOrderTextBox.TabIndex = 4
        '
        'DisplayOrderHintLabel
        '
        Me.DisplayOrderHintLabel.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisplayOrderHintLabel.ForeColor = System.Drawing.Color.Gray
        Me.DisplayOrderHintLabel.Location = New System.Drawing.Point(10, 287)
        Me.DisplayOrderHintLabel.Name = "Label5"
        Me.DisplayOrderHintLabel.Size = New System.Drawing.Size(141, 36)
        Me.DisplayOrderHintLabel.TabIndex = 353
        Me.DisplayOrderHintLabel.Text = "Order in which collections are displayed in reltion with other collections"
        '
        'CollectionEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(729, 414)
        Me.Controls.Add(Me.LockIcon)
        Me.Controls.Add(Me.ItemErrorIcon)
        Me.Controls.Add(Me.ItemsRequiredLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.SaveGroupBox)
        Me.Controls.Add(Me.SettingsGroupBox)
        Me.Controls.Add(Me.ItemsTokenEdit)
        Me.Controls.Add(Me.ItemsLabel)
        Me.Controls.Add(Me.NameRequiredLabel)
        Me.Controls.Add(Me.NameErrorIcon)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoreaddcollection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Collection"
        CType(Me.NameErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsTokenEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsGroupBox.ResumeLayout(False)
        Me.SettingsGroupBox.PerformLayout()
        Me.SaveGroupBox.ResumeLayout(False)
        CType(Me.ItemErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LockIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NameRequiredLabel As Label
    Friend WithEvents NameErrorIcon As PictureBox
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents NameLabel As Label
    Friend WithEvents ItemsTokenEdit As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents ItemsLabel As Label
    Friend WithEvents SettingsGroupBox As GroupBox
    Friend WithEvents CartPageHintLabel As Label
    Friend WithEvents ShowOnCartCheckBox As CheckBox
    Friend WithEvents VisitorHintLabel As Label
    Friend WithEvents SearchHintLabel As Label
    Friend WithEvents DetailHintLabel As Label
    Friend WithEvents HomeHintLabel As Label
    Friend WithEvents ShowOnSearchCheckBox As CheckBox
    Friend WithEvents ShowOnDetailCheckBox As CheckBox
    Friend WithEvents EnabledCheckBox As CheckBox
    Friend WithEvents ShowOnHomeCheckBox As CheckBox
    Friend WithEvents SaveGroupBox As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents CountLabel As Label
    Friend WithEvents ItemsRequiredLabel As Label
    Friend WithEvents ItemErrorIcon As PictureBox
    Friend WithEvents LockIcon As PictureBox
    Friend WithEvents DisplayOrderHintLabel As Label
    Friend WithEvents DisplayOrderTextBox As TextBox
    Friend WithEvents DisplayOrderLabel As Label
End Class
