<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RewardProgramForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RewardProgramForm))
        Me.ErrorFormula = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._chkactive = New System.Windows.Forms.CheckBox()
        Me._lblsellername = New System.Windows.Forms.Label()
        Me._btnsave = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ErrorExpire = New System.Windows.Forms.PictureBox()
        Me._txtexpireperiod = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._chkrewardroundoff = New System.Windows.Forms.CheckBox()
        Me._txtrewardmaxpointperinv = New System.Windows.Forms.TextBox()
        Me._lblsign2 = New System.Windows.Forms.Label()
        Me._txtrewardmininvvalue = New System.Windows.Forms.TextBox()
        Me._lblsign1 = New System.Windows.Forms.Label()
        Me._txtrewardgenerateamount = New System.Windows.Forms.TextBox()
        Me._txtrewardgeneratepoint = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me._txtredeemmaxpointsperinv = New System.Windows.Forms.TextBox()
        Me._txtpointminbalance = New System.Windows.Forms.TextBox()
        Me._txtredeemminpointperinv = New System.Windows.Forms.TextBox()
        Me._lblsign3 = New System.Windows.Forms.Label()
        Me._txtpointredeemvalue = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ErrorRedeemValue = New System.Windows.Forms.PictureBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me._lblrewardtext = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._lblredeemtext = New System.Windows.Forms.Label()
        CType(Me.ErrorFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorExpire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorRedeemValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorFormula
        '
        Me.ErrorFormula.Image = ImageResources.IconError24
        Me.ErrorFormula.Location = New System.Drawing.Point(500, 69)
        Me.ErrorFormula.Name = "ErrorFormula"
        Me.ErrorFormula.Size = New System.Drawing.Size(24, 24)
        Me.ErrorFormula.TabIndex = 181
        Me.ErrorFormula.TabStop = False
        Me.ErrorFormula.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 159)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 15)
        Me.Label1.TabIndex = 175
        '
        '_chkactive
        '
        Me._chkactive.AutoSize = True
        Me._chkactive.Location = New System.Drawing.Point(316, 30)
        Me._chkactive.Name = "chkactive"
        Me._chkactive.Size = New System.Drawing.Size(15, 14)
        Me._chkactive.TabIndex = 0
        Me._chkactive.UseVisualStyleBackColor = True
        '
        '_lblsellername
        '
        Me._lblsellername.AutoSize = True
        Me._lblsellername.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblsellername.ForeColor = System.Drawing.Color.Red
        Me._lblsellername.Location = New System.Drawing.Point(169, 70)
        Me._lblsellername.Name = "lblsellername"
        Me._lblsellername.Size = New System.Drawing.Size(12, 15)
        Me._lblsellername.TabIndex = 164
        Me._lblsellername.Text = "*"
        '
        '_btnsave
        '
        Me._btnsave.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me._btnsave.Cursor = System.Windows.Forms.Cursors.Hand
        Me._btnsave.FlatAppearance.BorderSize = 0
        Me._btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnsave.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._btnsave.ForeColor = System.Drawing.Color.White
        Me._btnsave.Image = ImageResources.IconSave24
        Me._btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._btnsave.Location = New System.Drawing.Point(7, 16)
        Me._btnsave.Name = "btnsave"
        Me._btnsave.Size = New System.Drawing.Size(80, 35)
        Me._btnsave.TabIndex = 8
        Me._btnsave.Text = "Save"
        Me._btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._btnsave.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(22, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(138, 15)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Activate reward program"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(246, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Minimum invoice value for generating points"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me._btnsave)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBox7.Location = New System.Drawing.Point(445, 507)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(95, 60)
        Me.GroupBox7.TabIndex = 214
        Me.GroupBox7.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me._lblrewardtext)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.ErrorExpire)
        Me.GroupBox1.Controls.Add(Me._txtexpireperiod)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me._chkrewardroundoff)
        Me.GroupBox1.Controls.Add(Me._txtrewardmaxpointperinv)
        Me.GroupBox1.Controls.Add(Me._lblsign2)
        Me.GroupBox1.Controls.Add(Me._txtrewardmininvvalue)
        Me.GroupBox1.Controls.Add(Me._lblsign1)
        Me.GroupBox1.Controls.Add(Me._txtrewardgenerateamount)
        Me.GroupBox1.Controls.Add(Me._txtrewardgeneratepoint)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ErrorFormula)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me._chkactive)
        Me.GroupBox1.Controls.Add(Me._lblsellername)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(528, 279)
        Me.GroupBox1.TabIndex = 161
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Point Setup"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(264, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 15)
        Me.Label6.TabIndex = 212
        Me.Label6.Text = "*"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = ImageResources.IconError24
        Me.PictureBox1.Location = New System.Drawing.Point(500, 129)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.TabIndex = 211
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'ErrorExpire
        '
        Me.ErrorExpire.Image = ImageResources.IconError24
        Me.ErrorExpire.Location = New System.Drawing.Point(500, 241)
        Me.ErrorExpire.Name = "ErrorExpire"
        Me.ErrorExpire.Size = New System.Drawing.Size(24, 24)
        Me.ErrorExpire.TabIndex = 205
        Me.ErrorExpire.TabStop = False
        Me.ErrorExpire.Visible = False
        '
        '_txtexpireperiod
        '
        Me._txtexpireperiod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me._txtexpireperiod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtexpireperiod.Location = New System.Drawing.Point(316, 242)
        Me._txtexpireperiod.MaxLength = 3
        Me._txtexpireperiod.Name = "txtexpireperiod"
        Me._txtexpireperiod.Size = New System.Drawing.Size(136, 23)
        Me._txtexpireperiod.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(455, 245)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 15)
        Me.Label10.TabIndex = 210
        Me.Label10.Text = "day(s)"
        '
        '_chkrewardroundoff
        '
        Me._chkrewardroundoff.AutoSize = True
        Me._chkrewardroundoff.Location = New System.Drawing.Point(316, 210)
        Me._chkrewardroundoff.Name = "chkrewardroundoff"
        Me._chkrewardroundoff.Size = New System.Drawing.Size(15, 14)
        Me._chkrewardroundoff.TabIndex = 5
        Me._chkrewardroundoff.UseVisualStyleBackColor = True
        '
        '_txtrewardmaxpointperinv
        '
        Me._txtrewardmaxpointperinv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me._txtrewardmaxpointperinv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtrewardmaxpointperinv.Location = New System.Drawing.Point(316, 169)
        Me._txtrewardmaxpointperinv.MaxLength = 5
        Me._txtrewardmaxpointperinv.Name = "txtrewardmaxpointperinv"
        Me._txtrewardmaxpointperinv.Size = New System.Drawing.Size(178, 23)
        Me._txtrewardmaxpointperinv.TabIndex = 4
        '
        '_lblsign2
        '
        Me._lblsign2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me._lblsign2.ForeColor = System.Drawing.Color.White
        Me._lblsign2.Location = New System.Drawing.Point(316, 130)
        Me._lblsign2.Name = "lblsign2"
        Me._lblsign2.Size = New System.Drawing.Size(30, 23)
        Me._lblsign2.TabIndex = 206
        Me._lblsign2.Text = "Rs."
        Me._lblsign2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtrewardmininvvalue
        '
        Me._txtrewardmininvvalue.Location = New System.Drawing.Point(345, 130)
        Me._txtrewardmininvvalue.MaxLength = 10
        Me._txtrewardmininvvalue.Name = "txtrewardmininvvalue"
        Me._txtrewardmininvvalue.Size = New System.Drawing.Size(149, 23)
        Me._txtrewardmininvvalue.TabIndex = 3
        '
        '_lblsign1
        '
        Me._lblsign1.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me._lblsign1.ForeColor = System.Drawing.Color.White
        Me._lblsign1.Location = New System.Drawing.Point(316, 69)
        Me._lblsign1.Name = "lblsign1"
        Me._lblsign1.Size = New System.Drawing.Size(30, 23)
        Me._lblsign1.TabIndex = 204
        Me._lblsign1.Text = "Rs."
        Me._lblsign1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtrewardgenerateamount
        '
        Me._txtrewardgenerateamount.Location = New System.Drawing.Point(346, 69)
        Me._txtrewardgenerateamount.MaxLength = 4
        Me._txtrewardgenerateamount.Name = "txtrewardgenerateamount"
        Me._txtrewardgenerateamount.Size = New System.Drawing.Size(50, 23)
        Me._txtrewardgenerateamount.TabIndex = 1
        '
        '_txtrewardgeneratepoint
        '
        Me._txtrewardgeneratepoint.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me._txtrewardgeneratepoint.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtrewardgeneratepoint.Location = New System.Drawing.Point(414, 70)
        Me._txtrewardgeneratepoint.MaxLength = 4
        Me._txtrewardgeneratepoint.Name = "txtrewardgeneratepoint"
        Me._txtrewardgeneratepoint.Size = New System.Drawing.Size(80, 23)
        Me._txtrewardgeneratepoint.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(22, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 15)
        Me.Label7.TabIndex = 185
        Me.Label7.Text = "Amount to points(*reward)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 245)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 15)
        Me.Label4.TabIndex = 184
        Me.Label4.Text = "Expire points after "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(22, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 15)
        Me.Label3.TabIndex = 183
        Me.Label3.Text = "Round off points per invoice"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 172)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(288, 15)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "Maximum points which can be generated per invoice"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._lblredeemtext)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me._txtredeemmaxpointsperinv)
        Me.GroupBox2.Controls.Add(Me._txtpointminbalance)
        Me.GroupBox2.Controls.Add(Me._txtredeemminpointperinv)
        Me.GroupBox2.Controls.Add(Me._lblsign3)
        Me.GroupBox2.Controls.Add(Me._txtpointredeemvalue)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.ErrorRedeemValue)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 297)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(528, 204)
        Me.GroupBox2.TabIndex = 212
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Redeem Setup"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(255, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 15)
        Me.Label11.TabIndex = 215
        Me.Label11.Text = "*"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(299, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 15)
        Me.Label9.TabIndex = 214
        Me.Label9.Text = "*"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = ImageResources.IconError24
        Me.PictureBox3.Location = New System.Drawing.Point(500, 128)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.TabIndex = 213
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = ImageResources.IconError24
        Me.PictureBox2.Location = New System.Drawing.Point(500, 89)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.TabIndex = 212
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        '_txtredeemmaxpointsperinv
        '
        Me._txtredeemmaxpointsperinv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me._txtredeemmaxpointsperinv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtredeemmaxpointsperinv.Location = New System.Drawing.Point(316, 90)
        Me._txtredeemmaxpointsperinv.MaxLength = 3
        Me._txtredeemmaxpointsperinv.Name = "txtredeemmaxpointsperinv"
        Me._txtredeemmaxpointsperinv.Size = New System.Drawing.Size(178, 23)
        Me._txtredeemmaxpointsperinv.TabIndex = 8
        '
        '_txtpointminbalance
        '
        Me._txtpointminbalance.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me._txtpointminbalance.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtpointminbalance.Location = New System.Drawing.Point(316, 166)
        Me._txtpointminbalance.MaxLength = 5
        Me._txtpointminbalance.Name = "txtpointminbalance"
        Me._txtpointminbalance.Size = New System.Drawing.Size(178, 23)
        Me._txtpointminbalance.TabIndex = 10
        '
        '_txtredeemminpointperinv
        '
        Me._txtredeemminpointperinv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me._txtredeemminpointperinv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me._txtredeemminpointperinv.Location = New System.Drawing.Point(316, 129)
        Me._txtredeemminpointperinv.MaxLength = 3
        Me._txtredeemminpointperinv.Name = "txtredeemminpointperinv"
        Me._txtredeemminpointperinv.Size = New System.Drawing.Size(178, 23)
        Me._txtredeemminpointperinv.TabIndex = 9
        '
        '_lblsign3
        '
        Me._lblsign3.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me._lblsign3.ForeColor = System.Drawing.Color.White
        Me._lblsign3.Location = New System.Drawing.Point(316, 26)
        Me._lblsign3.Name = "lblsign3"
        Me._lblsign3.Size = New System.Drawing.Size(30, 23)
        Me._lblsign3.TabIndex = 204
        Me._lblsign3.Text = "Rs."
        Me._lblsign3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtpointredeemvalue
        '
        Me._txtpointredeemvalue.Location = New System.Drawing.Point(345, 26)
        Me._txtpointredeemvalue.MaxLength = 10
        Me._txtpointredeemvalue.Name = "txtpointredeemvalue"
        Me._txtpointredeemvalue.Size = New System.Drawing.Size(149, 23)
        Me._txtpointredeemvalue.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(22, 30)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 15)
        Me.Label14.TabIndex = 185
        Me.Label14.Text = "Point redeem value"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(22, 169)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(233, 15)
        Me.Label17.TabIndex = 183
        Me.Label17.Text = "Minimum points balance to be maintained"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(22, 132)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(236, 15)
        Me.Label18.TabIndex = 182
        Me.Label18.Text = "Minimum points to be redeemed in invoice"
        '
        'ErrorRedeemValue
        '
        Me.ErrorRedeemValue.Image = ImageResources.IconError24
        Me.ErrorRedeemValue.Location = New System.Drawing.Point(500, 25)
        Me.ErrorRedeemValue.Name = "ErrorRedeemValue"
        Me.ErrorRedeemValue.Size = New System.Drawing.Size(24, 24)
        Me.ErrorRedeemValue.TabIndex = 181
        Me.ErrorRedeemValue.TabStop = False
        Me.ErrorRedeemValue.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(22, 159)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(0, 15)
        Me.Label19.TabIndex = 175
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(128, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(12, 15)
        Me.Label21.TabIndex = 164
        Me.Label21.Text = "*"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(22, 94)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(281, 15)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Maximum points which can be redeemed in invoice"
        '
        '_lblrewardtext
        '
        Me._lblrewardtext.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me._lblrewardtext.ForeColor = System.Drawing.Color.Gray
        Me._lblrewardtext.Location = New System.Drawing.Point(313, 95)
        Me._lblrewardtext.Name = "lblrewardtext"
        Me._lblrewardtext.Size = New System.Drawing.Size(181, 30)
        Me._lblrewardtext.TabIndex = 307
        Me._lblrewardtext.Text = "For every 'Rs.1' customer will receive '1' point(s)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label12.ForeColor = System.Drawing.Color.DarkGray
        Me.Label12.Location = New System.Drawing.Point(316, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 308
        Me.Label12.Text = "Amount"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label13.ForeColor = System.Drawing.Color.DarkGray
        Me.Label13.Location = New System.Drawing.Point(411, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 309
        Me.Label13.Text = "Points"
        Me.Label13.Visible = False
        '
        '_lblredeemtext
        '
        Me._lblredeemtext.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me._lblredeemtext.ForeColor = System.Drawing.Color.Gray
        Me._lblredeemtext.Location = New System.Drawing.Point(313, 52)
        Me._lblredeemtext.Name = "lblredeemtext"
        Me._lblredeemtext.Size = New System.Drawing.Size(181, 30)
        Me._lblredeemtext.TabIndex = 308
        Me._lblredeemtext.Text = "For every '1' point(s) customer can avail 'Rs. 1'"
        '
        'frmrewardprogramconfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(551, 577)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmrewardprogramconfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reward Program Setup"
        CType(Me.ErrorFormula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorExpire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorRedeemValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrorFormula As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents _chkactive As CheckBox
    Friend WithEvents _lblsellername As Label
    Friend WithEvents _btnsave As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents _txtrewardgeneratepoint As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents _txtexpireperiod As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents _chkrewardroundoff As CheckBox
    Friend WithEvents _txtrewardmaxpointperinv As TextBox
    Friend WithEvents _lblsign2 As Label
    Friend WithEvents _txtrewardmininvvalue As TextBox
    Friend WithEvents _lblsign1 As Label
    Friend WithEvents _txtrewardgenerateamount As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents _txtredeemminpointperinv As TextBox
    Friend WithEvents _lblsign3 As Label
    Friend WithEvents _txtpointredeemvalue As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents ErrorRedeemValue As PictureBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents _txtredeemmaxpointsperinv As TextBox
    Friend WithEvents _txtpointminbalance As TextBox
    Friend WithEvents ErrorExpire As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents _lblrewardtext As Label
    Friend WithEvents _lblredeemtext As Label
End Class
