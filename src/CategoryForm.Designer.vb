<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CategoryForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryForm))
        Me.ParentCategoryEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.SubCategoryCheckBox = New System.Windows.Forms.CheckBox()
        Me.ParentCategoryLabel = New System.Windows.Forms.Label()
        Me.RequiredMarkLabel = New System.Windows.Forms.Label()
        Me.ErrorIcon = New System.Windows.Forms.PictureBox()
        Me.CategoryTextBox = New System.Windows.Forms.TextBox()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.CategoryPanel = New System.Windows.Forms.Panel()
        Me.ParentPanel = New System.Windows.Forms.Panel()
        Me.ButtonPanel = New System.Windows.Forms.Panel()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.EnabledCheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.ParentCategoryEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        Me.CategoryPanel.SuspendLayout()
        Me.ParentPanel.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ParentCategoryEdit
        '
        Me.ParentCategoryEdit.Location = New System.Drawing.Point(15, 24)
        Me.ParentCategoryEdit.Name = "LookUpParent"
        Me.ParentCategoryEdit.Properties.AcceptEditorTextAsNewValue = DevExpress.Utils.DefaultBoolean.[False]
        Me.ParentCategoryEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ParentCategoryEdit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.4!)
        Me.ParentCategoryEdit.Properties.Appearance.Options.UseFont = True
        Me.ParentCategoryEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ParentCategoryEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Category", "Category")})
        Me.ParentCategoryEdit.Properties.ImmediatePopup = True
        Me.ParentCategoryEdit.Properties.NullText = "Select"
        Me.ParentCategoryEdit.Properties.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.StartsWith
        Me.ParentCategoryEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ParentCategoryEdit.Size = New System.Drawing.Size(259, 24)
        Me.ParentCategoryEdit.TabIndex = 73
        '
        'SubCategoryCheckBox
        '
        Me.SubCategoryCheckBox.AutoSize = True
        Me.SubCategoryCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubCategoryCheckBox.Location = New System.Drawing.Point(15, 55)
        Me.SubCategoryCheckBox.Name = "chkissub"
        Me.SubCategoryCheckBox.Size = New System.Drawing.Size(129, 19)
        Me.SubCategoryCheckBox.TabIndex = 72
        Me.SubCategoryCheckBox.Text = "This is sub category"
        Me.SubCategoryCheckBox.UseVisualStyleBackColor = True
        '
        'ParentCategoryLabel
        '
        Me.ParentCategoryLabel.AutoSize = True
        Me.ParentCategoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParentCategoryLabel.Location = New System.Drawing.Point(12, 6)
        Me.ParentCategoryLabel.Name = "Label17"
        Me.ParentCategoryLabel.Size = New System.Drawing.Size(92, 15)
        Me.ParentCategoryLabel.TabIndex = 78
        Me.ParentCategoryLabel.Text = "Parent Category"
        '
        'RequiredMarkLabel
        '
        Me.RequiredMarkLabel.AutoSize = True
        Me.RequiredMarkLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequiredMarkLabel.ForeColor = System.Drawing.Color.Red
        Me.RequiredMarkLabel.Location = New System.Drawing.Point(64, 6)
        Me.RequiredMarkLabel.Name = "Label14"
        Me.RequiredMarkLabel.Size = New System.Drawing.Size(12, 15)
        Me.RequiredMarkLabel.TabIndex = 77
        Me.RequiredMarkLabel.Text = "*"
        '
        'ErrorIcon
        '
        Me.ErrorIcon.Image = ImageResources.IconError16
        Me.ErrorIcon.Location = New System.Drawing.Point(258, 9)
        Me.ErrorIcon.Name = "ErrorEmail"
        Me.ErrorIcon.Size = New System.Drawing.Size(16, 16)
        Me.ErrorIcon.TabIndex = 76
        Me.ErrorIcon.TabStop = False
        Me.ErrorIcon.Visible = False
        '
        'CategoryTextBox
        '
        Me.CategoryTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryTextBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CategoryTextBox.Location = New System.Drawing.Point(15, 26)
        Me.CategoryTextBox.MaxLength = 50
        Me.CategoryTextBox.Name = "txtcat"
        Me.CategoryTextBox.Size = New System.Drawing.Size(259, 23)
        Me.CategoryTextBox.TabIndex = 71
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.Location = New System.Drawing.Point(12, 8)
        Me.CategoryLabel.Name = "Label16"
        Me.CategoryLabel.Size = New System.Drawing.Size(55, 15)
        Me.CategoryLabel.TabIndex = 75
        Me.CategoryLabel.Text = "Category"
        '
        'MainLayoutPanel
        '
        Me.MainLayoutPanel.ColumnCount = 1
        Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MainLayoutPanel.Controls.Add(Me.CategoryPanel, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.ParentPanel, 0, 1)
        Me.MainLayoutPanel.Controls.Add(Me.ButtonPanel, 0, 2)
        Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.MainLayoutPanel.Name = "TableLayoutPanel1"
        Me.MainLayoutPanel.RowCount = 3
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.MainLayoutPanel.Size = New System.Drawing.Size(299, 199)
        Me.MainLayoutPanel.TabIndex = 79
        '
        'CategoryPanel
        '
        Me.CategoryPanel.Controls.Add(Me.EnabledCheckBox)
        Me.CategoryPanel.Controls.Add(Me.CategoryTextBox)
        Me.CategoryPanel.Controls.Add(Me.RequiredMarkLabel)
        Me.CategoryPanel.Controls.Add(Me.CategoryLabel)
        Me.CategoryPanel.Controls.Add(Me.ErrorIcon)
        Me.CategoryPanel.Controls.Add(Me.SubCategoryCheckBox)
        Me.CategoryPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryPanel.Location = New System.Drawing.Point(3, 3)
        Me.CategoryPanel.Name = "Panel1"
        Me.CategoryPanel.Size = New System.Drawing.Size(293, 77)
        Me.CategoryPanel.TabIndex = 0
        '
        'ParentPanel
        '
        Me.ParentPanel.Controls.Add(Me.ParentCategoryEdit)
        Me.ParentPanel.Controls.Add(Me.ParentCategoryLabel)
        Me.ParentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParentPanel.Location = New System.Drawing.Point(3, 86)
        Me.ParentPanel.Name = "PanelParent"
        Me.ParentPanel.Size = New System.Drawing.Size(293, 58)
        Me.ParentPanel.TabIndex = 1
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.SaveButton)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPanel.Location = New System.Drawing.Point(3, 150)
        Me.ButtonPanel.Name = "Panel3"
        Me.ButtonPanel.Size = New System.Drawing.Size(293, 46)
        Me.ButtonPanel.TabIndex = 2
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = ImageResources.IconSave24
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(15, 5)
        Me.SaveButton.Name = "btnadd"
        Me.SaveButton.Size = New System.Drawing.Size(259, 35)
        Me.SaveButton.TabIndex = 75
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'EnabledCheckBox
        '
        Me.EnabledCheckBox.AutoSize = True
        Me.EnabledCheckBox.Checked = True
        Me.EnabledCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnabledCheckBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnabledCheckBox.Location = New System.Drawing.Point(213, 55)
        Me.EnabledCheckBox.Name = "chkenabled"
        Me.EnabledCheckBox.Size = New System.Drawing.Size(68, 19)
        Me.EnabledCheckBox.TabIndex = 78
        Me.EnabledCheckBox.Text = "Enabled"
        Me.EnabledCheckBox.UseVisualStyleBackColor = True
        '
        'CategoryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(299, 199)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoreaddcategory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Category"
        CType(Me.ParentCategoryEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.CategoryPanel.ResumeLayout(False)
        Me.CategoryPanel.PerformLayout()
        Me.ParentPanel.ResumeLayout(False)
        Me.ParentPanel.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ParentCategoryEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents SubCategoryCheckBox As CheckBox
    Friend WithEvents ParentCategoryLabel As Label
    Friend WithEvents RequiredMarkLabel As Label
    Friend WithEvents ErrorIcon As PictureBox
    Friend WithEvents CategoryTextBox As TextBox
    Friend WithEvents CategoryLabel As Label
    Friend WithEvents MainLayoutPanel As TableLayoutPanel
    Friend WithEvents CategoryPanel As Panel
    Friend WithEvents ParentPanel As Panel
    Friend WithEvents ButtonPanel As Panel
    Friend WithEvents SaveButton As Button
    Friend WithEvents EnabledCheckBox As CheckBox
End Class
