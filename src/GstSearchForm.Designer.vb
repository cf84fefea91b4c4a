<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GstSearchForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GstSearchForm))
        Me.CriteriaGroupBox = New System.Windows.Forms.GroupBox()
        Me.UptoPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromPicker = New System.Windows.Forms.DateTimePicker()
        Me.FromLabel = New System.Windows.Forms.Label()
        Me.UptoLabel = New System.Windows.Forms.Label()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ButtonGroupBox = New System.Windows.Forms.GroupBox()
        Me.CriteriaGroupBox.SuspendLayout()
        Me.ButtonGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'CriteriaGroupBox
        '
        Me.CriteriaGroupBox.Controls.Add(Me.UptoPicker)
        Me.CriteriaGroupBox.Controls.Add(Me.FromPicker)
        Me.CriteriaGroupBox.Controls.Add(Me.FromLabel)
        Me.CriteriaGroupBox.Controls.Add(Me.UptoLabel)
        Me.CriteriaGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CriteriaGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.CriteriaGroupBox.Name = "GroupBox1"
        Me.CriteriaGroupBox.Size = New System.Drawing.Size(378, 112)
        Me.CriteriaGroupBox.TabIndex = 160
        Me.CriteriaGroupBox.TabStop = False
        Me.CriteriaGroupBox.Text = "Search criteria"
        '
        'UptoPicker
        '
        Me.UptoPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.UptoPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.UptoPicker.Location = New System.Drawing.Point(124, 68)
        Me.UptoPicker.Name = "dtpupto"
        Me.UptoPicker.Size = New System.Drawing.Size(210, 23)
        Me.UptoPicker.TabIndex = 148
        '
        'FromPicker
        '
        Me.FromPicker.CustomFormat = "dd-MMMM-yyyy"
        Me.FromPicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromPicker.Location = New System.Drawing.Point(124, 29)
        Me.FromPicker.Name = "dtpfrom"
        Me.FromPicker.Size = New System.Drawing.Size(210, 23)
        Me.FromPicker.TabIndex = 147
        '
        'FromLabel
        '
        Me.FromLabel.AutoSize = True
        Me.FromLabel.Location = New System.Drawing.Point(60, 35)
        Me.FromLabel.Name = "Label1"
        Me.FromLabel.Size = New System.Drawing.Size(35, 15)
        Me.FromLabel.TabIndex = 146
        Me.FromLabel.Text = "From"
        '
        'UptoLabel
        '
        Me.UptoLabel.AutoSize = True
        Me.UptoLabel.Location = New System.Drawing.Point(60, 73)
        Me.UptoLabel.Name = "Label24"
        Me.UptoLabel.Size = New System.Drawing.Size(33, 15)
        Me.UptoLabel.TabIndex = 145
        Me.UptoLabel.Text = "Upto"
        '
        'SearchButton
        '
        Me.SearchButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.SearchButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SearchButton.FlatAppearance.BorderSize = 0
        Me.SearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SearchButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SearchButton.ForeColor = System.Drawing.Color.White
        Me.SearchButton.Image = ImageResources.IconSearch24
        Me.SearchButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchButton.Location = New System.Drawing.Point(7, 16)
        Me.SearchButton.Name = "btnsearch"
        Me.SearchButton.Size = New System.Drawing.Size(80, 35)
        Me.SearchButton.TabIndex = 7
        Me.SearchButton.Text = "Search"
        Me.SearchButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SearchButton.UseVisualStyleBackColor = False
        '
        'ButtonGroupBox
        '
        Me.ButtonGroupBox.Controls.Add(Me.SearchButton)
        Me.ButtonGroupBox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ButtonGroupBox.Location = New System.Drawing.Point(296, 130)
        Me.ButtonGroupBox.Name = "GroupBox3"
        Me.ButtonGroupBox.Size = New System.Drawing.Size(94, 61)
        Me.ButtonGroupBox.TabIndex = 161
        Me.ButtonGroupBox.TabStop = False
        '
        'frmgstsearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(401, 199)
        Me.Controls.Add(Me.ButtonGroupBox)
        Me.Controls.Add(Me.CriteriaGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgstsearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GST Record Search"
        Me.CriteriaGroupBox.ResumeLayout(False)
        Me.CriteriaGroupBox.PerformLayout()
        Me.ButtonGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CriteriaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents UptoPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents UptoLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonGroupBox As System.Windows.Forms.GroupBox
End Class
