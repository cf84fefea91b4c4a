<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssociatedCollectionForm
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssociatedCollectionForm))
        Me.CountLabel = New System.Windows.Forms.Label()
        Me.CategoryTokenEdit = New DevExpress.XtraEditors.TokenEdit()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.BundleCountLabel = New System.Windows.Forms.Label()
        Me.BundleTokenEdit = New DevExpress.XtraEditors.TokenEdit()
        Me.BundleLabel = New System.Windows.Forms.Label()
        Me.ActionGroupBox = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        CType(Me.CategoryTokenEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BundleTokenEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'CountLabel
        '
        Me.CountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CountLabel.Location = New System.Drawing.Point(371, 7)
        Me.CountLabel.Name = "lblcount"
        Me.CountLabel.Size = New System.Drawing.Size(149, 20)
        Me.CountLabel.TabIndex = 353
        Me.CountLabel.Text = "0 / 20"
        Me.CountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CategoryTokenEdit
        '
        Me.CategoryTokenEdit.Location = New System.Drawing.Point(12, 29)
        Me.CategoryTokenEdit.Name = "TokenCategories"
        Me.CategoryTokenEdit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.35!)
        Me.CategoryTokenEdit.Properties.Appearance.Options.UseFont = True
        Me.CategoryTokenEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.CategoryTokenEdit.Properties.MaxTokenCount = 40
        Me.CategoryTokenEdit.Properties.MinRowCount = 9
        Me.CategoryTokenEdit.Properties.PopupFilterMode = DevExpress.XtraEditors.TokenEditPopupFilterMode.Contains
        Me.CategoryTokenEdit.Properties.Separators.AddRange(New String() {","})
        Me.CategoryTokenEdit.Size = New System.Drawing.Size(505, 174)
        Me.CategoryTokenEdit.TabIndex = 352
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.Location = New System.Drawing.Point(9, 11)
        Me.CategoryLabel.Name = "Label7"
        Me.CategoryLabel.Size = New System.Drawing.Size(180, 15)
        Me.CategoryLabel.TabIndex = 351
        Me.CategoryLabel.Text = "You may also like item collection"
        '
        'BundleCountLabel
        '
        Me.BundleCountLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BundleCountLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BundleCountLabel.Location = New System.Drawing.Point(371, 210)
        Me.BundleCountLabel.Name = "lblbundlecount"
        Me.BundleCountLabel.Size = New System.Drawing.Size(149, 20)
        Me.BundleCountLabel.TabIndex = 356
        Me.BundleCountLabel.Text = "0 / 3"
        Me.BundleCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BundleTokenEdit
        '
        Me.BundleTokenEdit.Location = New System.Drawing.Point(12, 232)
        Me.BundleTokenEdit.Name = "TokenBundle"
        Me.BundleTokenEdit.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI", 9.35!)
        Me.BundleTokenEdit.Properties.Appearance.Options.UseFont = True
        Me.BundleTokenEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.BundleTokenEdit.Properties.MaxTokenCount = 3
        Me.BundleTokenEdit.Properties.PopupFilterMode = DevExpress.XtraEditors.TokenEditPopupFilterMode.Contains
        Me.BundleTokenEdit.Properties.Separators.AddRange(New String() {","})
        Me.BundleTokenEdit.Size = New System.Drawing.Size(505, 22)
        Me.BundleTokenEdit.TabIndex = 355
        '
        'BundleLabel
        '
        Me.BundleLabel.AutoSize = True
        Me.BundleLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BundleLabel.Location = New System.Drawing.Point(9, 214)
        Me.BundleLabel.Name = "Label2"
        Me.BundleLabel.Size = New System.Drawing.Size(234, 15)
        Me.BundleLabel.TabIndex = 354
        Me.BundleLabel.Text = "Frequently Bought Together / Bundle Items"
        '
        'ActionGroupBox
        '
        Me.ActionGroupBox.Controls.Add(Me.SaveButton)
        Me.ActionGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ActionGroupBox.Location = New System.Drawing.Point(419, 265)
        Me.ActionGroupBox.Name = "GroupBox7"
        Me.ActionGroupBox.Size = New System.Drawing.Size(98, 60)
        Me.ActionGroupBox.TabIndex = 357
        Me.ActionGroupBox.TabStop = False
        '
        'SaveButton
        '
        Me.SaveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SaveButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SaveButton.FlatAppearance.BorderSize = 0
        Me.SaveButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SaveButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SaveButton.ForeColor = System.Drawing.Color.White
        Me.SaveButton.Image = CType(ImageResources.IconExit24, System.Drawing.Image)
        Me.SaveButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SaveButton.Location = New System.Drawing.Point(7, 16)
        Me.SaveButton.Name = "btnsave"
        Me.SaveButton.Size = New System.Drawing.Size(84, 35)
        Me.SaveButton.TabIndex = 8
        Me.SaveButton.Text = "Set"
        Me.SaveButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SaveButton.UseVisualStyleBackColor = False
        '
        'AssociatedCollectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(528, 334)
        Me.Controls.Add(Me.ActionGroupBox)
        Me.Controls.Add(Me.BundleCountLabel)
        Me.Controls.Add(Me.BundleTokenEdit)
        Me.Controls.Add(Me.BundleLabel)
        Me.Controls.Add(Me.CountLabel)
        Me.Controls.Add(Me.CategoryTokenEdit)
        Me.Controls.Add(Me.CategoryLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmstoreitemcollection"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Associated Collection and Bundles"
        CType(Me.CategoryTokenEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BundleTokenEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryTokenEdit As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents CategoryLabel As System.Windows.Forms.Label
    Friend WithEvents BundleCountLabel As System.Windows.Forms.Label
    Friend WithEvents BundleTokenEdit As DevExpress.XtraEditors.TokenEdit
    Friend WithEvents BundleLabel As System.Windows.Forms.Label
    Friend WithEvents ActionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
