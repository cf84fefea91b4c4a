<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmtablereservation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtablereservation))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtContactNo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.CmbMin = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.TxtNoOfPersons = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmbHour = New System.Windows.Forms.ComboBox()
        Me.LblNo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ErrorPhone = New System.Windows.Forms.PictureBox()
        Me.ErrorPersons = New System.Windows.Forms.PictureBox()
        Me.ErrorName = New System.Windows.Forms.PictureBox()
        Me.BtnCancel = New System.Windows.Forms.LinkLabel()
        Me.BtnArrived = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorPersons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtContactNo)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtNotes)
        Me.GroupBox1.Controls.Add(Me.CmbMin)
        Me.GroupBox1.Controls.Add(Me.ErrorPhone)
        Me.GroupBox1.Controls.Add(Me.ErrorPersons)
        Me.GroupBox1.Controls.Add(Me.ErrorName)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtName)
        Me.GroupBox1.Controls.Add(Me.DtpDate)
        Me.GroupBox1.Controls.Add(Me.TxtNoOfPersons)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.CmbHour)
        Me.GroupBox1.Controls.Add(Me.LblNo)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(733, 145)
        Me.GroupBox1.TabIndex = 132
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reservation Details"
        '
        'TxtContactNo
        '
        Me.TxtContactNo.Location = New System.Drawing.Point(498, 70)
        Me.TxtContactNo.MaxLength = 10
        Me.TxtContactNo.Name = "txtcontactno"
        Me.TxtContactNo.Size = New System.Drawing.Size(200, 23)
        Me.TxtContactNo.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DarkGray
        Me.Label7.Location = New System.Drawing.Point(601, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "Minute"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DarkGray
        Me.Label5.Location = New System.Drawing.Point(495, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 15)
        Me.Label5.TabIndex = 187
        Me.Label5.Text = "Hour"
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(498, 109)
        Me.TxtNotes.MaxLength = 500
        Me.TxtNotes.Name = "txtnotes"
        Me.TxtNotes.Size = New System.Drawing.Size(200, 23)
        Me.TxtNotes.TabIndex = 6
        '
        'CmbMin
        '
        Me.CmbMin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMin.FormattingEnabled = True
        Me.CmbMin.Items.AddRange(New Object() {"00", "15", "30", "45"})
        Me.CmbMin.Location = New System.Drawing.Point(604, 31)
        Me.CmbMin.Name = "cmbmin"
        Me.CmbMin.Size = New System.Drawing.Size(94, 23)
        Me.CmbMin.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(458, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 15)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "*"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(103, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 15)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "*"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(57, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 15)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "*"
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(121, 70)
        Me.TxtName.MaxLength = 50
        Me.TxtName.Name = "txtname"
        Me.TxtName.Size = New System.Drawing.Size(200, 23)
        Me.TxtName.TabIndex = 3
        '
        'DtpDate
        '
        Me.DtpDate.CustomFormat = "dd-MMMM-yyyy"
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDate.Location = New System.Drawing.Point(121, 31)
        Me.DtpDate.Name = "dtpdate"
        Me.DtpDate.Size = New System.Drawing.Size(200, 23)
        Me.DtpDate.TabIndex = 0
        '
        'TxtNoOfPersons
        '
        Me.TxtNoOfPersons.Location = New System.Drawing.Point(121, 109)
        Me.TxtNoOfPersons.MaxLength = 10
        Me.TxtNoOfPersons.Name = "txtnoofpersons"
        Me.TxtNoOfPersons.Size = New System.Drawing.Size(200, 23)
        Me.TxtNoOfPersons.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(22, 34)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 15)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Date"
        '
        'CmbHour
        '
        Me.CmbHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbHour.FormattingEnabled = True
        Me.CmbHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.CmbHour.Location = New System.Drawing.Point(498, 31)
        Me.CmbHour.Name = "cmbhour"
        Me.CmbHour.Size = New System.Drawing.Size(94, 23)
        Me.CmbHour.TabIndex = 1
        '
        'LblNo
        '
        Me.LblNo.AutoSize = True
        Me.LblNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNo.Location = New System.Drawing.Point(399, 34)
        Me.LblNo.Name = "lblno"
        Me.LblNo.Size = New System.Drawing.Size(33, 15)
        Me.LblNo.TabIndex = 11
        Me.LblNo.Text = "Time"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(399, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 15)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Phone No."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "No. of Persons"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(399, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Special Notes"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnSave)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(643, 163)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(102, 62)
        Me.GroupBox3.TabIndex = 133
        Me.GroupBox3.TabStop = False
        '
        'BtnSave
        '
        Me.BtnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.BtnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSave.FlatAppearance.BorderSize = 0
        Me.BtnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSave.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnSave.ForeColor = System.Drawing.Color.White
        Me.BtnSave.Image = ImageResources.IconSave24
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(9, 17)
        Me.BtnSave.Name = "btnsave"
        Me.BtnSave.Size = New System.Drawing.Size(84, 35)
        Me.BtnSave.TabIndex = 8
        Me.BtnSave.Text = "Save"
        Me.BtnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'ErrorPhone
        '
        Me.ErrorPhone.Image = ImageResources.IconError24
        Me.ErrorPhone.Location = New System.Drawing.Point(704, 69)
        Me.ErrorPhone.Name = "ErrorPhone"
        Me.ErrorPhone.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPhone.TabIndex = 136
        Me.ErrorPhone.TabStop = False
        Me.ErrorPhone.Visible = False
        '
        'ErrorPersons
        '
        Me.ErrorPersons.Image = ImageResources.IconError24
        Me.ErrorPersons.Location = New System.Drawing.Point(327, 108)
        Me.ErrorPersons.Name = "ErrorPersons"
        Me.ErrorPersons.Size = New System.Drawing.Size(24, 24)
        Me.ErrorPersons.TabIndex = 133
        Me.ErrorPersons.TabStop = False
        Me.ErrorPersons.Visible = False
        '
        'ErrorName
        '
        Me.ErrorName.Image = ImageResources.IconError24
        Me.ErrorName.Location = New System.Drawing.Point(327, 69)
        Me.ErrorName.Name = "ErrorName"
        Me.ErrorName.Size = New System.Drawing.Size(24, 24)
        Me.ErrorName.TabIndex = 132
        Me.ErrorName.TabStop = False
        Me.ErrorName.Visible = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AutoSize = True
        Me.BtnCancel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnCancel.Location = New System.Drawing.Point(9, 191)
        Me.BtnCancel.Name = "btncancel"
        Me.BtnCancel.Size = New System.Drawing.Size(124, 19)
        Me.BtnCancel.TabIndex = 134
        Me.BtnCancel.Text = "Cancel Reservation"
        Me.BtnCancel.Visible = False
        '
        'BtnArrived
        '
        Me.BtnArrived.AutoSize = True
        Me.BtnArrived.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.BtnArrived.Location = New System.Drawing.Point(149, 191)
        Me.BtnArrived.Name = "btnarrived"
        Me.BtnArrived.Size = New System.Drawing.Size(93, 19)
        Me.BtnArrived.TabIndex = 135
        Me.BtnArrived.Text = "Guest Arrived"
        Me.BtnArrived.Visible = False
        '
        'frmtablereservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(756, 234)
        Me.Controls.Add(Me.BtnArrived)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtablereservation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Table Reservation"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.ErrorPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorPersons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorPhone As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorPersons As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorName As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents DtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtNoOfPersons As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CmbHour As System.Windows.Forms.ComboBox
    Friend WithEvents LblNo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbMin As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtContactNo As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnArrived As System.Windows.Forms.LinkLabel
End Class
