<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GenerateInvoiceForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GenerateInvoiceForm))
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtsellercity = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbsellerstate = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtsellerpincode = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtselleraddress = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtsellergstin = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelServer = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblrequest = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtclientgstin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtclientaddress = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbclientstate = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtclientcity = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtclientpincode = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtshippingpincode = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtshippingcity = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbshippingstate = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtshippingaddress = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtdispatchpincode = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtdispatchcity = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbdispatchstate = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtdispatchaddress = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtshippinggstin = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtdispatchcompany = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtshippingname = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtsellerbusinessname = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtclientname = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.LinkLoadFromCustomer = New System.Windows.Forms.LinkLabel()
        Me.chkincludeshipping = New System.Windows.Forms.CheckBox()
        Me.chkincludedispatch = New System.Windows.Forms.CheckBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TimerActivation = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLoadFromSeller = New System.Windows.Forms.LinkLabel()
        Me.PanelServer.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(652, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(12, 15)
        Me.Label22.TabIndex = 521
        Me.Label22.Text = "*"
        '
        'txtsellercity
        '
        Me.txtsellercity.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtsellercity.Location = New System.Drawing.Point(630, 47)
        Me.txtsellercity.MaxLength = 50
        Me.txtsellercity.Name = "txtsellercity"
        Me.txtsellercity.Size = New System.Drawing.Size(200, 25)
        Me.txtsellercity.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label23.Location = New System.Drawing.Point(627, 29)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 17)
        Me.Label23.TabIndex = 520
        Me.Label23.Text = "City"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(41, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(12, 15)
        Me.Label19.TabIndex = 519
        Me.Label19.Text = "*"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label20.Location = New System.Drawing.Point(9, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 17)
        Me.Label20.TabIndex = 518
        Me.Label20.Text = "State"
        '
        'cmbsellerstate
        '
        Me.cmbsellerstate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbsellerstate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbsellerstate.Enabled = False
        Me.cmbsellerstate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsellerstate.FormattingEnabled = True
        Me.cmbsellerstate.Location = New System.Drawing.Point(12, 93)
        Me.cmbsellerstate.MaxLength = 50
        Me.cmbsellerstate.Name = "cmbsellerstate"
        Me.cmbsellerstate.Size = New System.Drawing.Size(200, 25)
        Me.cmbsellerstate.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(264, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(12, 15)
        Me.Label8.TabIndex = 517
        Me.Label8.Text = "*"
        '
        'txtsellerpincode
        '
        Me.txtsellerpincode.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtsellerpincode.Location = New System.Drawing.Point(218, 93)
        Me.txtsellerpincode.MaxLength = 6
        Me.txtsellerpincode.Name = "txtsellerpincode"
        Me.txtsellerpincode.Size = New System.Drawing.Size(200, 25)
        Me.txtsellerpincode.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label10.Location = New System.Drawing.Point(215, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 17)
        Me.Label10.TabIndex = 516
        Me.Label10.Text = "Pincode"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(472, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 15)
        Me.Label3.TabIndex = 515
        Me.Label3.Text = "*"
        '
        'txtselleraddress
        '
        Me.txtselleraddress.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtselleraddress.Location = New System.Drawing.Point(424, 47)
        Me.txtselleraddress.MaxLength = 200
        Me.txtselleraddress.Name = "txtselleraddress"
        Me.txtselleraddress.Size = New System.Drawing.Size(200, 25)
        Me.txtselleraddress.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label4.Location = New System.Drawing.Point(421, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 17)
        Me.Label4.TabIndex = 514
        Me.Label4.Text = "Address"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(48, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 15)
        Me.Label7.TabIndex = 513
        Me.Label7.Text = "*"
        '
        'txtsellergstin
        '
        Me.txtsellergstin.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtsellergstin.Location = New System.Drawing.Point(12, 47)
        Me.txtsellergstin.MaxLength = 15
        Me.txtsellergstin.Name = "txtsellergstin"
        Me.txtsellergstin.ReadOnly = True
        Me.txtsellergstin.Size = New System.Drawing.Size(200, 25)
        Me.txtsellergstin.TabIndex = 0
        Me.txtsellergstin.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label9.Location = New System.Drawing.Point(9, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 17)
        Me.Label9.TabIndex = 512
        Me.Label9.Text = "GSTIN"
        '
        'PanelServer
        '
        Me.PanelServer.BackColor = System.Drawing.Color.White
        Me.PanelServer.Controls.Add(Me.Label50)
        Me.PanelServer.Controls.Add(Me.lblrequest)
        Me.PanelServer.Controls.Add(Me.ProgressBar1)
        Me.PanelServer.Location = New System.Drawing.Point(0, 390)
        Me.PanelServer.Name = "PanelServer"
        Me.PanelServer.Size = New System.Drawing.Size(94, 158)
        Me.PanelServer.TabIndex = 518
        Me.PanelServer.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(89, 492)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(647, 17)
        Me.Label50.TabIndex = 5
        Me.Label50.Text = "Warning : Do not attempt to close application while this process is running as it" & _
    " may leads to data corruption."
        '
        'lblrequest
        '
        Me.lblrequest.AutoSize = True
        Me.lblrequest.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrequest.Location = New System.Drawing.Point(48, 97)
        Me.lblrequest.Name = "lblrequest"
        Me.lblrequest.Size = New System.Drawing.Size(398, 17)
        Me.lblrequest.TabIndex = 1
        Me.lblrequest.Text = "Please wait . . . . . attempting to generate e-invoice on GST network"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(51, 123)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(739, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.btnsave)
        Me.Panel1.Location = New System.Drawing.Point(0, 512)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(923, 35)
        Me.Panel1.TabIndex = 517
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnsave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsave.FlatAppearance.BorderSize = 0
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsave.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.btnsave.ForeColor = System.Drawing.Color.White
        Me.btnsave.Image = CType(ImageResources.IconServices24, System.Drawing.Image)
        Me.btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsave.Location = New System.Drawing.Point(670, 0)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(170, 35)
        Me.btnsave.TabIndex = 20
        Me.btnsave.Text = "Generate E-Invoice"
        Me.btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(48, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 15)
        Me.Label1.TabIndex = 524
        Me.Label1.Text = "*"
        '
        'txtclientgstin
        '
        Me.txtclientgstin.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtclientgstin.Location = New System.Drawing.Point(12, 175)
        Me.txtclientgstin.MaxLength = 15
        Me.txtclientgstin.Name = "txtclientgstin"
        Me.txtclientgstin.ReadOnly = True
        Me.txtclientgstin.Size = New System.Drawing.Size(200, 25)
        Me.txtclientgstin.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label2.Location = New System.Drawing.Point(9, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 17)
        Me.Label2.TabIndex = 523
        Me.Label2.Text = "GSTIN"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(472, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 15)
        Me.Label5.TabIndex = 527
        Me.Label5.Text = "*"
        '
        'txtclientaddress
        '
        Me.txtclientaddress.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtclientaddress.Location = New System.Drawing.Point(424, 175)
        Me.txtclientaddress.MaxLength = 200
        Me.txtclientaddress.Name = "txtclientaddress"
        Me.txtclientaddress.Size = New System.Drawing.Size(200, 25)
        Me.txtclientaddress.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label6.Location = New System.Drawing.Point(421, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 17)
        Me.Label6.TabIndex = 526
        Me.Label6.Text = "Address"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label21.Location = New System.Drawing.Point(9, 202)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 17)
        Me.Label21.TabIndex = 529
        Me.Label21.Text = "State"
        '
        'cmbclientstate
        '
        Me.cmbclientstate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbclientstate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbclientstate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbclientstate.FormattingEnabled = True
        Me.cmbclientstate.Location = New System.Drawing.Point(12, 221)
        Me.cmbclientstate.MaxLength = 50
        Me.cmbclientstate.Name = "cmbclientstate"
        Me.cmbclientstate.Size = New System.Drawing.Size(200, 25)
        Me.cmbclientstate.TabIndex = 10
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(651, 156)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(12, 15)
        Me.Label25.TabIndex = 533
        Me.Label25.Text = "*"
        '
        'txtclientcity
        '
        Me.txtclientcity.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtclientcity.Location = New System.Drawing.Point(630, 175)
        Me.txtclientcity.MaxLength = 50
        Me.txtclientcity.Name = "txtclientcity"
        Me.txtclientcity.Size = New System.Drawing.Size(200, 25)
        Me.txtclientcity.TabIndex = 9
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label26.Location = New System.Drawing.Point(627, 157)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 17)
        Me.Label26.TabIndex = 532
        Me.Label26.Text = "City"
        '
        'txtclientpincode
        '
        Me.txtclientpincode.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtclientpincode.Location = New System.Drawing.Point(218, 221)
        Me.txtclientpincode.MaxLength = 6
        Me.txtclientpincode.Name = "txtclientpincode"
        Me.txtclientpincode.Size = New System.Drawing.Size(200, 25)
        Me.txtclientpincode.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label12.Location = New System.Drawing.Point(215, 202)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 17)
        Me.Label12.TabIndex = 535
        Me.Label12.Text = "Pincode"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(264, 329)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(12, 15)
        Me.Label13.TabIndex = 551
        Me.Label13.Text = "*"
        '
        'txtshippingpincode
        '
        Me.txtshippingpincode.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtshippingpincode.Location = New System.Drawing.Point(218, 349)
        Me.txtshippingpincode.MaxLength = 6
        Me.txtshippingpincode.Name = "txtshippingpincode"
        Me.txtshippingpincode.Size = New System.Drawing.Size(200, 25)
        Me.txtshippingpincode.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label14.Location = New System.Drawing.Point(215, 330)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 17)
        Me.Label14.TabIndex = 550
        Me.Label14.Text = "Pincode"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(652, 284)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(12, 15)
        Me.Label15.TabIndex = 548
        Me.Label15.Text = "*"
        '
        'txtshippingcity
        '
        Me.txtshippingcity.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtshippingcity.Location = New System.Drawing.Point(630, 303)
        Me.txtshippingcity.MaxLength = 50
        Me.txtshippingcity.Name = "txtshippingcity"
        Me.txtshippingcity.Size = New System.Drawing.Size(200, 25)
        Me.txtshippingcity.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label16.Location = New System.Drawing.Point(627, 285)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 17)
        Me.Label16.TabIndex = 547
        Me.Label16.Text = "City"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(41, 329)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(12, 15)
        Me.Label17.TabIndex = 545
        Me.Label17.Text = "*"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label18.Location = New System.Drawing.Point(9, 330)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 17)
        Me.Label18.TabIndex = 544
        Me.Label18.Text = "State"
        '
        'cmbshippingstate
        '
        Me.cmbshippingstate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbshippingstate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbshippingstate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbshippingstate.FormattingEnabled = True
        Me.cmbshippingstate.Location = New System.Drawing.Point(12, 349)
        Me.cmbshippingstate.MaxLength = 50
        Me.cmbshippingstate.Name = "cmbshippingstate"
        Me.cmbshippingstate.Size = New System.Drawing.Size(200, 25)
        Me.cmbshippingstate.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(472, 283)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(12, 15)
        Me.Label24.TabIndex = 542
        Me.Label24.Text = "*"
        '
        'txtshippingaddress
        '
        Me.txtshippingaddress.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtshippingaddress.Location = New System.Drawing.Point(424, 303)
        Me.txtshippingaddress.MaxLength = 200
        Me.txtshippingaddress.Name = "txtshippingaddress"
        Me.txtshippingaddress.Size = New System.Drawing.Size(200, 25)
        Me.txtshippingaddress.TabIndex = 14
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label28.Location = New System.Drawing.Point(421, 284)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 17)
        Me.Label28.TabIndex = 541
        Me.Label28.Text = "Address"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(58, 458)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(12, 15)
        Me.Label31.TabIndex = 566
        Me.Label31.Text = "*"
        '
        'txtdispatchpincode
        '
        Me.txtdispatchpincode.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtdispatchpincode.Location = New System.Drawing.Point(12, 477)
        Me.txtdispatchpincode.MaxLength = 6
        Me.txtdispatchpincode.Name = "txtdispatchpincode"
        Me.txtdispatchpincode.Size = New System.Drawing.Size(200, 25)
        Me.txtdispatchpincode.TabIndex = 22
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label32.Location = New System.Drawing.Point(9, 458)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(54, 17)
        Me.Label32.TabIndex = 565
        Me.Label32.Text = "Pincode"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(445, 412)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(12, 15)
        Me.Label33.TabIndex = 563
        Me.Label33.Text = "*"
        '
        'txtdispatchcity
        '
        Me.txtdispatchcity.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtdispatchcity.Location = New System.Drawing.Point(424, 431)
        Me.txtdispatchcity.MaxLength = 50
        Me.txtdispatchcity.Name = "txtdispatchcity"
        Me.txtdispatchcity.Size = New System.Drawing.Size(200, 25)
        Me.txtdispatchcity.TabIndex = 20
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label34.Location = New System.Drawing.Point(421, 413)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 17)
        Me.Label34.TabIndex = 562
        Me.Label34.Text = "City"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Location = New System.Drawing.Point(659, 411)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(12, 15)
        Me.Label35.TabIndex = 560
        Me.Label35.Text = "*"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label36.Location = New System.Drawing.Point(627, 412)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(37, 17)
        Me.Label36.TabIndex = 559
        Me.Label36.Text = "State"
        '
        'cmbdispatchstate
        '
        Me.cmbdispatchstate.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdispatchstate.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbdispatchstate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdispatchstate.FormattingEnabled = True
        Me.cmbdispatchstate.Location = New System.Drawing.Point(630, 431)
        Me.cmbdispatchstate.MaxLength = 50
        Me.cmbdispatchstate.Name = "cmbdispatchstate"
        Me.cmbdispatchstate.Size = New System.Drawing.Size(200, 25)
        Me.cmbdispatchstate.TabIndex = 21
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(266, 411)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(12, 15)
        Me.Label37.TabIndex = 557
        Me.Label37.Text = "*"
        '
        'txtdispatchaddress
        '
        Me.txtdispatchaddress.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtdispatchaddress.Location = New System.Drawing.Point(218, 431)
        Me.txtdispatchaddress.MaxLength = 200
        Me.txtdispatchaddress.Name = "txtdispatchaddress"
        Me.txtdispatchaddress.Size = New System.Drawing.Size(200, 25)
        Me.txtdispatchaddress.TabIndex = 19
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label38.Location = New System.Drawing.Point(215, 412)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 17)
        Me.Label38.TabIndex = 556
        Me.Label38.Text = "Address"
        '
        'txtshippinggstin
        '
        Me.txtshippinggstin.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtshippinggstin.Location = New System.Drawing.Point(12, 303)
        Me.txtshippinggstin.MaxLength = 15
        Me.txtshippinggstin.Name = "txtshippinggstin"
        Me.txtshippinggstin.Size = New System.Drawing.Size(200, 25)
        Me.txtshippinggstin.TabIndex = 12
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label40.Location = New System.Drawing.Point(9, 284)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 17)
        Me.Label40.TabIndex = 553
        Me.Label40.Text = "GSTIN"
        '
        'txtdispatchcompany
        '
        Me.txtdispatchcompany.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtdispatchcompany.Location = New System.Drawing.Point(12, 431)
        Me.txtdispatchcompany.MaxLength = 100
        Me.txtdispatchcompany.Name = "txtdispatchcompany"
        Me.txtdispatchcompany.Size = New System.Drawing.Size(200, 25)
        Me.txtdispatchcompany.TabIndex = 18
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label29.Location = New System.Drawing.Point(9, 412)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(96, 17)
        Me.Label29.TabIndex = 568
        Me.Label29.Text = "Business Name"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(0, 124)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(927, 4)
        Me.Panel2.TabIndex = 569
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(0, 252)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(927, 4)
        Me.Panel3.TabIndex = 570
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(0, 380)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(927, 4)
        Me.Panel4.TabIndex = 571
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(100, 411)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(12, 15)
        Me.Label11.TabIndex = 572
        Me.Label11.Text = "*"
        '
        'txtshippingname
        '
        Me.txtshippingname.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtshippingname.Location = New System.Drawing.Point(218, 303)
        Me.txtshippingname.MaxLength = 100
        Me.txtshippingname.Name = "txtshippingname"
        Me.txtshippingname.Size = New System.Drawing.Size(200, 25)
        Me.txtshippingname.TabIndex = 13
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label27.Location = New System.Drawing.Point(215, 284)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(96, 17)
        Me.Label27.TabIndex = 574
        Me.Label27.Text = "Business Name"
        '
        'txtsellerbusinessname
        '
        Me.txtsellerbusinessname.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtsellerbusinessname.Location = New System.Drawing.Point(218, 47)
        Me.txtsellerbusinessname.MaxLength = 100
        Me.txtsellerbusinessname.Name = "txtsellerbusinessname"
        Me.txtsellerbusinessname.Size = New System.Drawing.Size(200, 25)
        Me.txtsellerbusinessname.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label30.Location = New System.Drawing.Point(215, 28)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 17)
        Me.Label30.TabIndex = 576
        Me.Label30.Text = "Business Name"
        '
        'txtclientname
        '
        Me.txtclientname.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtclientname.Location = New System.Drawing.Point(218, 175)
        Me.txtclientname.MaxLength = 100
        Me.txtclientname.Name = "txtclientname"
        Me.txtclientname.Size = New System.Drawing.Size(200, 25)
        Me.txtclientname.TabIndex = 7
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.5!)
        Me.Label39.Location = New System.Drawing.Point(215, 156)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(96, 17)
        Me.Label39.TabIndex = 578
        Me.Label39.Text = "Business Name"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label41.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(128, 25)
        Me.Label41.TabIndex = 579
        Me.Label41.Text = "SELLER DETAILS"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label42.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(0, 128)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(128, 25)
        Me.Label42.TabIndex = 580
        Me.Label42.Text = "CUSTOMER DETAILS"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label43.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(0, 256)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 25)
        Me.Label43.TabIndex = 581
        Me.Label43.Text = "SHIPPING DETAILS"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Label44.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(0, 384)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(128, 25)
        Me.Label44.TabIndex = 582
        Me.Label44.Text = "DISPATCH DETAILS"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Red
        Me.Label45.Location = New System.Drawing.Point(41, 201)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(12, 15)
        Me.Label45.TabIndex = 583
        Me.Label45.Text = "*"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Red
        Me.Label46.Location = New System.Drawing.Point(306, 27)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(12, 15)
        Me.Label46.TabIndex = 584
        Me.Label46.Text = "*"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Red
        Me.Label47.Location = New System.Drawing.Point(264, 201)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(12, 15)
        Me.Label47.TabIndex = 585
        Me.Label47.Text = "*"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Red
        Me.Label48.Location = New System.Drawing.Point(306, 155)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(12, 15)
        Me.Label48.TabIndex = 586
        Me.Label48.Text = "*"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(306, 283)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(12, 15)
        Me.Label49.TabIndex = 587
        Me.Label49.Text = "*"
        '
        'LinkLoadFromCustomer
        '
        Me.LinkLoadFromCustomer.AutoSize = True
        Me.LinkLoadFromCustomer.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLoadFromCustomer.Location = New System.Drawing.Point(687, 354)
        Me.LinkLoadFromCustomer.Name = "LinkLoadFromCustomer"
        Me.LinkLoadFromCustomer.Size = New System.Drawing.Size(143, 15)
        Me.LinkLoadFromCustomer.TabIndex = 588
        Me.LinkLoadFromCustomer.TabStop = True
        Me.LinkLoadFromCustomer.Text = "Same as Customer Details"
        '
        'chkincludeshipping
        '
        Me.chkincludeshipping.AutoSize = True
        Me.chkincludeshipping.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkincludeshipping.Location = New System.Drawing.Point(700, 261)
        Me.chkincludeshipping.Name = "chkincludeshipping"
        Me.chkincludeshipping.Size = New System.Drawing.Size(130, 19)
        Me.chkincludeshipping.TabIndex = 589
        Me.chkincludeshipping.TabStop = False
        Me.chkincludeshipping.Text = "Include in E-Invoice"
        Me.chkincludeshipping.UseVisualStyleBackColor = True
        '
        'chkincludedispatch
        '
        Me.chkincludedispatch.AutoSize = True
        Me.chkincludedispatch.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkincludedispatch.Location = New System.Drawing.Point(700, 389)
        Me.chkincludedispatch.Name = "chkincludedispatch"
        Me.chkincludedispatch.Size = New System.Drawing.Size(130, 19)
        Me.chkincludedispatch.TabIndex = 590
        Me.chkincludedispatch.TabStop = False
        Me.chkincludedispatch.Text = "Include in E-Invoice"
        Me.chkincludedispatch.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'TimerActivation
        '
        Me.TimerActivation.Interval = 1000
        '
        'LinkLoadFromSeller
        '
        Me.LinkLoadFromSeller.AutoSize = True
        Me.LinkLoadFromSeller.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLoadFromSeller.Location = New System.Drawing.Point(711, 489)
        Me.LinkLoadFromSeller.Name = "LinkLoadFromSeller"
        Me.LinkLoadFromSeller.Size = New System.Drawing.Size(119, 15)
        Me.LinkLoadFromSeller.TabIndex = 591
        Me.LinkLoadFromSeller.TabStop = True
        Me.LinkLoadFromSeller.Text = "Same as Seller Details"
        '
        'GenerateInvoiceForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(840, 548)
        Me.Controls.Add(Me.PanelServer)
        Me.Controls.Add(Me.LinkLoadFromSeller)
        Me.Controls.Add(Me.chkincludedispatch)
        Me.Controls.Add(Me.chkincludeshipping)
        Me.Controls.Add(Me.LinkLoadFromCustomer)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.txtclientname)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.txtsellerbusinessname)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtshippingname)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtdispatchcompany)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtdispatchpincode)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtdispatchcity)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.cmbdispatchstate)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.txtdispatchaddress)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.txtshippinggstin)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtshippingpincode)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtshippingcity)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cmbshippingstate)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtshippingaddress)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtclientpincode)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtclientcity)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cmbclientstate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtclientaddress)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtclientgstin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtsellercity)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtsellergstin)
        Me.Controls.Add(Me.cmbsellerstate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtsellerpincode)
        Me.Controls.Add(Me.txtselleraddress)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgenerateinvoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generate E-invoice"
        Me.PanelServer.ResumeLayout(False)
        Me.PanelServer.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label22 As Label
    Friend WithEvents txtsellercity As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents cmbsellerstate As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtsellerpincode As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtselleraddress As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtsellergstin As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents btnsave As Button
    Friend WithEvents PanelServer As Panel
    Friend WithEvents lblrequest As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents txtclientgstin As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtclientaddress As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents cmbclientstate As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents txtclientcity As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txtclientpincode As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtshippingpincode As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txtshippingcity As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents cmbshippingstate As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtshippingaddress As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents txtdispatchpincode As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents txtdispatchcity As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents cmbdispatchstate As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents txtdispatchaddress As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents txtshippinggstin As TextBox
    Friend WithEvents Label40 As Label
    Friend WithEvents txtdispatchcompany As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents txtshippingname As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtsellerbusinessname As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents txtclientname As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents LinkLoadFromCustomer As LinkLabel
    Friend WithEvents chkincludeshipping As CheckBox
    Friend WithEvents chkincludedispatch As CheckBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerActivation As Timer
    Friend WithEvents Label50 As Label
    Friend WithEvents LinkLoadFromSeller As LinkLabel
End Class
