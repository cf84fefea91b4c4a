<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintTemplateForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintTemplateForm))
        Me.A4HeaderLabel = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.A4TabLabel = New System.Windows.Forms.Label()
        Me.A5TabLabel = New System.Windows.Forms.Label()
        Me.Thermal58TabLabel = New System.Windows.Forms.Label()
        Me.Thermal72TabLabel = New System.Windows.Forms.Label()
        Me.A4Panel = New System.Windows.Forms.Panel()
        Me.A4Pro1Link = New System.Windows.Forms.LinkLabel()
        Me.A4Classic3Link = New System.Windows.Forms.LinkLabel()
        Me.A4Classic2Link = New System.Windows.Forms.LinkLabel()
        Me.A4Classic1Link = New System.Windows.Forms.LinkLabel()
        Me.A4Trend6Link = New System.Windows.Forms.LinkLabel()
        Me.A4Trend5Link = New System.Windows.Forms.LinkLabel()
        Me.A4Trend4Link = New System.Windows.Forms.LinkLabel()
        Me.A4Trend3Link = New System.Windows.Forms.LinkLabel()
        Me.A4Trend2Link = New System.Windows.Forms.LinkLabel()
        Me.A4Trend1Link = New System.Windows.Forms.LinkLabel()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.A5Panel = New System.Windows.Forms.Panel()
        Me.A5Classic4Link = New System.Windows.Forms.LinkLabel()
        Me.A5Classic3Link = New System.Windows.Forms.LinkLabel()
        Me.A5Classic2Link = New System.Windows.Forms.LinkLabel()
        Me.A5Classic1Link = New System.Windows.Forms.LinkLabel()
        Me.A5HeaderLabel = New System.Windows.Forms.Label()
        Me.Thermal58Panel = New System.Windows.Forms.Panel()
        Me.Thermal58Classic2Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal58Classic1Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal58Trend2Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal58Trend1Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal58HeaderLabel = New System.Windows.Forms.Label()
        Me.Thermal72Panel = New System.Windows.Forms.Panel()
        Me.Thermal72Classic6Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Classic5Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Classic4Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Classic3Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Classic2Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Classic1Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Trend6Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Trend5Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Trend4Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Trend3Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Trend2Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72Trend1Link = New System.Windows.Forms.LinkLabel()
        Me.Thermal72HeaderLabel = New System.Windows.Forms.Label()
        Me.SelectButton = New System.Windows.Forms.Button()
        Me.TemplatePreview = New System.Windows.Forms.PictureBox()
        Me.A4Panel.SuspendLayout()
        Me.InfoPanel.SuspendLayout()
        Me.A5Panel.SuspendLayout()
        Me.Thermal58Panel.SuspendLayout()
        Me.Thermal72Panel.SuspendLayout()
        CType(Me.TemplatePreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'A4HeaderLabel
        '
        Me.A4HeaderLabel.AutoSize = True
        Me.A4HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4HeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.A4HeaderLabel.Location = New System.Drawing.Point(3, 3)
        Me.A4HeaderLabel.Name = "Label1"
        Me.A4HeaderLabel.Size = New System.Drawing.Size(194, 19)
        Me.A4HeaderLabel.TabIndex = 230
        Me.A4HeaderLabel.Text = "List of available A4 templates :"
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.Red
        Me.CancelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.FlatAppearance.BorderSize = 0
        Me.CancelButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CancelButton.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.CancelButton.ForeColor = System.Drawing.Color.White
        Me.CancelButton.Location = New System.Drawing.Point(16, 505)
        Me.CancelButton.Name = "btncancel"
        Me.CancelButton.Size = New System.Drawing.Size(52, 30)
        Me.CancelButton.TabIndex = 229
        Me.CancelButton.TabStop = False
        Me.CancelButton.Text = "X"
        Me.CancelButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CancelButton.UseVisualStyleBackColor = False
        Me.CancelButton.Visible = False
        '
        'OkButton
        '
        Me.OkButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OkButton.Location = New System.Drawing.Point(694, 349)
        Me.OkButton.Name = "btnok"
        Me.OkButton.Size = New System.Drawing.Size(26, 23)
        Me.OkButton.TabIndex = 247
        Me.OkButton.TabStop = False
        Me.OkButton.Text = "1"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'A4TabLabel
        '
        Me.A4TabLabel.AutoSize = True
        Me.A4TabLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.A4TabLabel.Font = New System.Drawing.Font("Segoe UI", 11.5!, System.Drawing.FontStyle.Underline)
        Me.A4TabLabel.ForeColor = System.Drawing.Color.Teal
        Me.A4TabLabel.Location = New System.Drawing.Point(12, 9)
        Me.A4TabLabel.Name = "LinkA4"
        Me.A4TabLabel.Size = New System.Drawing.Size(102, 21)
        Me.A4TabLabel.TabIndex = 248
        Me.A4TabLabel.Text = "A4 Templates"
        '
        'A5TabLabel
        '
        Me.A5TabLabel.AutoSize = True
        Me.A5TabLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.A5TabLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.A5TabLabel.ForeColor = System.Drawing.Color.Teal
        Me.A5TabLabel.Location = New System.Drawing.Point(117, 9)
        Me.A5TabLabel.Name = "LinkA5"
        Me.A5TabLabel.Size = New System.Drawing.Size(99, 20)
        Me.A5TabLabel.TabIndex = 249
        Me.A5TabLabel.Text = "A5 Templates"
        '
        'Thermal58TabLabel
        '
        Me.Thermal58TabLabel.AutoSize = True
        Me.Thermal58TabLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Thermal58TabLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thermal58TabLabel.ForeColor = System.Drawing.Color.Teal
        Me.Thermal58TabLabel.Location = New System.Drawing.Point(222, 9)
        Me.Thermal58TabLabel.Name = "Link58"
        Me.Thermal58TabLabel.Size = New System.Drawing.Size(147, 20)
        Me.Thermal58TabLabel.TabIndex = 250
        Me.Thermal58TabLabel.Text = "Thermal / PoS 58mm"
        '
        'Thermal72TabLabel
        '
        Me.Thermal72TabLabel.AutoSize = True
        Me.Thermal72TabLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Thermal72TabLabel.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thermal72TabLabel.ForeColor = System.Drawing.Color.Teal
        Me.Thermal72TabLabel.Location = New System.Drawing.Point(375, 9)
        Me.Thermal72TabLabel.Name = "Link72"
        Me.Thermal72TabLabel.Size = New System.Drawing.Size(147, 20)
        Me.Thermal72TabLabel.TabIndex = 251
        Me.Thermal72TabLabel.Text = "Thermal / PoS 72mm"
        '
        'A4Panel
        '
        Me.A4Panel.Controls.Add(Me.A4Pro1Link)
        Me.A4Panel.Controls.Add(Me.A4Classic3Link)
        Me.A4Panel.Controls.Add(Me.A4Classic2Link)
        Me.A4Panel.Controls.Add(Me.A4Classic1Link)
        Me.A4Panel.Controls.Add(Me.A4Trend6Link)
        Me.A4Panel.Controls.Add(Me.A4Trend5Link)
        Me.A4Panel.Controls.Add(Me.A4Trend4Link)
        Me.A4Panel.Controls.Add(Me.A4Trend3Link)
        Me.A4Panel.Controls.Add(Me.A4Trend2Link)
        Me.A4Panel.Controls.Add(Me.A4Trend1Link)
        Me.A4Panel.Controls.Add(Me.A4HeaderLabel)
        Me.A4Panel.Location = New System.Drawing.Point(16, 42)
        Me.A4Panel.Name = "PanelA4"
        Me.A4Panel.Size = New System.Drawing.Size(537, 318)
        Me.A4Panel.TabIndex = 252
        Me.A4Panel.Visible = False
        '
        'A4Pro1Link
        '
        Me.A4Pro1Link.AutoSize = True
        Me.A4Pro1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Pro1Link.Location = New System.Drawing.Point(174, 35)
        Me.A4Pro1Link.Name = "linka4pro1"
        Me.A4Pro1Link.Size = New System.Drawing.Size(96, 19)
        Me.A4Pro1Link.TabIndex = 240
        Me.A4Pro1Link.TabStop = True
        Me.A4Pro1Link.Text = "A4 Pro Style 1"
        '
        'A4Classic3Link
        '
        Me.A4Classic3Link.AutoSize = True
        Me.A4Classic3Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Classic3Link.Location = New System.Drawing.Point(3, 267)
        Me.A4Classic3Link.Name = "linka4classic3"
        Me.A4Classic3Link.Size = New System.Drawing.Size(115, 19)
        Me.A4Classic3Link.TabIndex = 239
        Me.A4Classic3Link.TabStop = True
        Me.A4Classic3Link.Text = "A4 Classic Style 3"
        '
        'A4Classic2Link
        '
        Me.A4Classic2Link.AutoSize = True
        Me.A4Classic2Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Classic2Link.Location = New System.Drawing.Point(3, 238)
        Me.A4Classic2Link.Name = "linka4classic2"
        Me.A4Classic2Link.Size = New System.Drawing.Size(115, 19)
        Me.A4Classic2Link.TabIndex = 238
        Me.A4Classic2Link.TabStop = True
        Me.A4Classic2Link.Text = "A4 Classic Style 2"
        '
        'A4Classic1Link
        '
        Me.A4Classic1Link.AutoSize = True
        Me.A4Classic1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Classic1Link.Location = New System.Drawing.Point(3, 209)
        Me.A4Classic1Link.Name = "linka4classic1"
        Me.A4Classic1Link.Size = New System.Drawing.Size(115, 19)
        Me.A4Classic1Link.TabIndex = 237
        Me.A4Classic1Link.TabStop = True
        Me.A4Classic1Link.Text = "A4 Classic Style 1"
        '
        'A4Trend6Link
        '
        Me.A4Trend6Link.AutoSize = True
        Me.A4Trend6Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Trend6Link.Location = New System.Drawing.Point(3, 180)
        Me.A4Trend6Link.Name = "linka4trend6"
        Me.A4Trend6Link.Size = New System.Drawing.Size(109, 19)
        Me.A4Trend6Link.TabIndex = 236
        Me.A4Trend6Link.TabStop = True
        Me.A4Trend6Link.Text = "A4 Trend Style 6"
        '
        'A4Trend5Link
        '
        Me.A4Trend5Link.AutoSize = True
        Me.A4Trend5Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Trend5Link.Location = New System.Drawing.Point(3, 151)
        Me.A4Trend5Link.Name = "linka4trend5"
        Me.A4Trend5Link.Size = New System.Drawing.Size(109, 19)
        Me.A4Trend5Link.TabIndex = 235
        Me.A4Trend5Link.TabStop = True
        Me.A4Trend5Link.Text = "A4 Trend Style 5"
        '
        'A4Trend4Link
        '
        Me.A4Trend4Link.AutoSize = True
        Me.A4Trend4Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Trend4Link.Location = New System.Drawing.Point(3, 122)
        Me.A4Trend4Link.Name = "linka4trend4"
        Me.A4Trend4Link.Size = New System.Drawing.Size(109, 19)
        Me.A4Trend4Link.TabIndex = 234
        Me.A4Trend4Link.TabStop = True
        Me.A4Trend4Link.Text = "A4 Trend Style 4"
        '
        'A4Trend3Link
        '
        Me.A4Trend3Link.AutoSize = True
        Me.A4Trend3Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Trend3Link.Location = New System.Drawing.Point(3, 93)
        Me.A4Trend3Link.Name = "linka4trend3"
        Me.A4Trend3Link.Size = New System.Drawing.Size(109, 19)
        Me.A4Trend3Link.TabIndex = 233
        Me.A4Trend3Link.TabStop = True
        Me.A4Trend3Link.Text = "A4 Trend Style 3"
        '
        'A4Trend2Link
        '
        Me.A4Trend2Link.AutoSize = True
        Me.A4Trend2Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Trend2Link.Location = New System.Drawing.Point(3, 64)
        Me.A4Trend2Link.Name = "linka4trend2"
        Me.A4Trend2Link.Size = New System.Drawing.Size(109, 19)
        Me.A4Trend2Link.TabIndex = 232
        Me.A4Trend2Link.TabStop = True
        Me.A4Trend2Link.Text = "A4 Trend Style 2"
        '
        'A4Trend1Link
        '
        Me.A4Trend1Link.AutoSize = True
        Me.A4Trend1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A4Trend1Link.Location = New System.Drawing.Point(3, 35)
        Me.A4Trend1Link.Name = "linka4trend1"
        Me.A4Trend1Link.Size = New System.Drawing.Size(109, 19)
        Me.A4Trend1Link.TabIndex = 231
        Me.A4Trend1Link.TabStop = True
        Me.A4Trend1Link.Text = "A4 Trend Style 1"
        '
        'InfoPanel
        '
        Me.InfoPanel.BackColor = System.Drawing.SystemColors.Info
        Me.InfoPanel.Controls.Add(Me.InfoLabel)
        Me.InfoPanel.Location = New System.Drawing.Point(16, 541)
        Me.InfoPanel.Name = "Panel2"
        Me.InfoPanel.Size = New System.Drawing.Size(514, 56)
        Me.InfoPanel.TabIndex = 239
        '
        'InfoLabel
        '
        Me.InfoLabel.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.InfoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InfoLabel.Location = New System.Drawing.Point(4, 4)
        Me.InfoLabel.Name = "Label5"
        Me.InfoLabel.Size = New System.Drawing.Size(507, 52)
        Me.InfoLabel.TabIndex = 231
        Me.InfoLabel.Text = resources.GetString("Label5.Text")
        '
        'A5Panel
        '
        Me.A5Panel.Controls.Add(Me.A5Classic4Link)
        Me.A5Panel.Controls.Add(Me.A5Classic3Link)
        Me.A5Panel.Controls.Add(Me.A5Classic2Link)
        Me.A5Panel.Controls.Add(Me.A5Classic1Link)
        Me.A5Panel.Controls.Add(Me.A5HeaderLabel)
        Me.A5Panel.Location = New System.Drawing.Point(16, 366)
        Me.A5Panel.Name = "PanelA5"
        Me.A5Panel.Size = New System.Drawing.Size(537, 41)
        Me.A5Panel.TabIndex = 253
        Me.A5Panel.Visible = False
        '
        'A5Classic4Link
        '
        Me.A5Classic4Link.AutoSize = True
        Me.A5Classic4Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A5Classic4Link.Location = New System.Drawing.Point(3, 123)
        Me.A5Classic4Link.Name = "linka5classic4"
        Me.A5Classic4Link.Size = New System.Drawing.Size(115, 19)
        Me.A5Classic4Link.TabIndex = 234
        Me.A5Classic4Link.TabStop = True
        Me.A5Classic4Link.Text = "A5 Classic Style 4"
        '
        'A5Classic3Link
        '
        Me.A5Classic3Link.AutoSize = True
        Me.A5Classic3Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A5Classic3Link.Location = New System.Drawing.Point(3, 93)
        Me.A5Classic3Link.Name = "linka5classic3"
        Me.A5Classic3Link.Size = New System.Drawing.Size(115, 19)
        Me.A5Classic3Link.TabIndex = 233
        Me.A5Classic3Link.TabStop = True
        Me.A5Classic3Link.Text = "A5 Classic Style 3"
        '
        'A5Classic2Link
        '
        Me.A5Classic2Link.AutoSize = True
        Me.A5Classic2Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A5Classic2Link.Location = New System.Drawing.Point(3, 64)
        Me.A5Classic2Link.Name = "linka5classic2"
        Me.A5Classic2Link.Size = New System.Drawing.Size(115, 19)
        Me.A5Classic2Link.TabIndex = 232
        Me.A5Classic2Link.TabStop = True
        Me.A5Classic2Link.Text = "A5 Classic Style 2"
        '
        'A5Classic1Link
        '
        Me.A5Classic1Link.AutoSize = True
        Me.A5Classic1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A5Classic1Link.Location = New System.Drawing.Point(3, 35)
        Me.A5Classic1Link.Name = "linka5classic1"
        Me.A5Classic1Link.Size = New System.Drawing.Size(115, 19)
        Me.A5Classic1Link.TabIndex = 231
        Me.A5Classic1Link.TabStop = True
        Me.A5Classic1Link.Text = "A5 Classic Style 1"
        '
        'A5HeaderLabel
        '
        Me.A5HeaderLabel.AutoSize = True
        Me.A5HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A5HeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.A5HeaderLabel.Location = New System.Drawing.Point(3, 3)
        Me.A5HeaderLabel.Name = "Label6"
        Me.A5HeaderLabel.Size = New System.Drawing.Size(194, 19)
        Me.A5HeaderLabel.TabIndex = 230
        Me.A5HeaderLabel.Text = "List of available A5 templates :"
        '
        'Thermal58Panel
        '
        Me.Thermal58Panel.Controls.Add(Me.Thermal58Classic2Link)
        Me.Thermal58Panel.Controls.Add(Me.Thermal58Classic1Link)
        Me.Thermal58Panel.Controls.Add(Me.Thermal58Trend2Link)
        Me.Thermal58Panel.Controls.Add(Me.Thermal58Trend1Link)
        Me.Thermal58Panel.Controls.Add(Me.Thermal58HeaderLabel)
        Me.Thermal58Panel.Location = New System.Drawing.Point(16, 415)
        Me.Thermal58Panel.Name = "Panel58"
        Me.Thermal58Panel.Size = New System.Drawing.Size(537, 34)
        Me.Thermal58Panel.TabIndex = 254
        Me.Thermal58Panel.Visible = False
        '
        'Thermal58Classic2Link
        '
        Me.Thermal58Classic2Link.AutoSize = True
        Me.Thermal58Classic2Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal58Classic2Link.Location = New System.Drawing.Point(3, 122)
        Me.Thermal58Classic2Link.Name = "link58classic2"
        Me.Thermal58Classic2Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal58Classic2Link.TabIndex = 234
        Me.Thermal58Classic2Link.TabStop = True
        Me.Thermal58Classic2Link.Text = "58mm Classic Style 2"
        '
        'Thermal58Classic1Link
        '
        Me.Thermal58Classic1Link.AutoSize = True
        Me.Thermal58Classic1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal58Classic1Link.Location = New System.Drawing.Point(3, 93)
        Me.Thermal58Classic1Link.Name = "link58classic1"
        Me.Thermal58Classic1Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal58Classic1Link.TabIndex = 233
        Me.Thermal58Classic1Link.TabStop = True
        Me.Thermal58Classic1Link.Text = "58mm Classic Style 1"
        '
        'Thermal58Trend2Link
        '
        Me.Thermal58Trend2Link.AutoSize = True
        Me.Thermal58Trend2Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal58Trend2Link.Location = New System.Drawing.Point(3, 64)
        Me.Thermal58Trend2Link.Name = "link58trend2"
        Me.Thermal58Trend2Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal58Trend2Link.TabIndex = 232
        Me.Thermal58Trend2Link.TabStop = True
        Me.Thermal58Trend2Link.Text = "58mm Trend Style 2"
        '
        'Thermal58Trend1Link
        '
        Me.Thermal58Trend1Link.AutoSize = True
        Me.Thermal58Trend1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal58Trend1Link.Location = New System.Drawing.Point(3, 35)
        Me.Thermal58Trend1Link.Name = "link58trend1"
        Me.Thermal58Trend1Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal58Trend1Link.TabIndex = 231
        Me.Thermal58Trend1Link.TabStop = True
        Me.Thermal58Trend1Link.Text = "58mm Trend Style 1"
        '
        'Thermal58HeaderLabel
        '
        Me.Thermal58HeaderLabel.AutoSize = True
        Me.Thermal58HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal58HeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Thermal58HeaderLabel.Location = New System.Drawing.Point(3, 3)
        Me.Thermal58HeaderLabel.Name = "Label7"
        Me.Thermal58HeaderLabel.Size = New System.Drawing.Size(366, 19)
        Me.Thermal58HeaderLabel.TabIndex = 230
        Me.Thermal58HeaderLabel.Text = "List of available 58mm / 2.5 inch PoS / Thermal templates :"
        '
        'Thermal72Panel
        '
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Classic6Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Classic5Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Classic4Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Classic3Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Classic2Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Classic1Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Trend6Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Trend5Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Trend4Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Trend3Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Trend2Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72Trend1Link)
        Me.Thermal72Panel.Controls.Add(Me.Thermal72HeaderLabel)
        Me.Thermal72Panel.Location = New System.Drawing.Point(16, 464)
        Me.Thermal72Panel.Name = "Panel72"
        Me.Thermal72Panel.Size = New System.Drawing.Size(537, 42)
        Me.Thermal72Panel.TabIndex = 255
        Me.Thermal72Panel.Visible = False
        '
        'Thermal72Classic6Link
        '
        Me.Thermal72Classic6Link.AutoSize = True
        Me.Thermal72Classic6Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Classic6Link.Location = New System.Drawing.Point(174, 180)
        Me.Thermal72Classic6Link.Name = "link72classic6"
        Me.Thermal72Classic6Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal72Classic6Link.TabIndex = 244
        Me.Thermal72Classic6Link.TabStop = True
        Me.Thermal72Classic6Link.Text = "72mm Classic Style 6"
        '
        'Thermal72Classic5Link
        '
        Me.Thermal72Classic5Link.AutoSize = True
        Me.Thermal72Classic5Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Classic5Link.Location = New System.Drawing.Point(174, 151)
        Me.Thermal72Classic5Link.Name = "link72classic5"
        Me.Thermal72Classic5Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal72Classic5Link.TabIndex = 243
        Me.Thermal72Classic5Link.TabStop = True
        Me.Thermal72Classic5Link.Text = "72mm Classic Style 5"
        '
        'Thermal72Classic4Link
        '
        Me.Thermal72Classic4Link.AutoSize = True
        Me.Thermal72Classic4Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Classic4Link.Location = New System.Drawing.Point(174, 122)
        Me.Thermal72Classic4Link.Name = "link72classic4"
        Me.Thermal72Classic4Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal72Classic4Link.TabIndex = 242
        Me.Thermal72Classic4Link.TabStop = True
        Me.Thermal72Classic4Link.Text = "72mm Classic Style 4"
        '
        'Thermal72Classic3Link
        '
        Me.Thermal72Classic3Link.AutoSize = True
        Me.Thermal72Classic3Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Classic3Link.Location = New System.Drawing.Point(174, 93)
        Me.Thermal72Classic3Link.Name = "link72classic3"
        Me.Thermal72Classic3Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal72Classic3Link.TabIndex = 241
        Me.Thermal72Classic3Link.TabStop = True
        Me.Thermal72Classic3Link.Text = "72mm Classic Style 3"
        '
        'Thermal72Classic2Link
        '
        Me.Thermal72Classic2Link.AutoSize = True
        Me.Thermal72Classic2Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Classic2Link.Location = New System.Drawing.Point(174, 64)
        Me.Thermal72Classic2Link.Name = "link72classic2"
        Me.Thermal72Classic2Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal72Classic2Link.TabIndex = 240
        Me.Thermal72Classic2Link.TabStop = True
        Me.Thermal72Classic2Link.Text = "72mm Classic Style 2"
        '
        'Thermal72Classic1Link
        '
        Me.Thermal72Classic1Link.AutoSize = True
        Me.Thermal72Classic1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Classic1Link.Location = New System.Drawing.Point(174, 35)
        Me.Thermal72Classic1Link.Name = "link72classic1"
        Me.Thermal72Classic1Link.Size = New System.Drawing.Size(138, 19)
        Me.Thermal72Classic1Link.TabIndex = 239
        Me.Thermal72Classic1Link.TabStop = True
        Me.Thermal72Classic1Link.Text = "72mm Classic Style 1"
        '
        'Thermal72Trend6Link
        '
        Me.Thermal72Trend6Link.AutoSize = True
        Me.Thermal72Trend6Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Trend6Link.Location = New System.Drawing.Point(3, 180)
        Me.Thermal72Trend6Link.Name = "link72trend6"
        Me.Thermal72Trend6Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal72Trend6Link.TabIndex = 238
        Me.Thermal72Trend6Link.TabStop = True
        Me.Thermal72Trend6Link.Text = "72mm Trend Style 6"
        '
        'Thermal72Trend5Link
        '
        Me.Thermal72Trend5Link.AutoSize = True
        Me.Thermal72Trend5Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Trend5Link.Location = New System.Drawing.Point(3, 151)
        Me.Thermal72Trend5Link.Name = "link72trend5"
        Me.Thermal72Trend5Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal72Trend5Link.TabIndex = 237
        Me.Thermal72Trend5Link.TabStop = True
        Me.Thermal72Trend5Link.Text = "72mm Trend Style 5"
        '
        'Thermal72Trend4Link
        '
        Me.Thermal72Trend4Link.AutoSize = True
        Me.Thermal72Trend4Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Trend4Link.Location = New System.Drawing.Point(3, 122)
        Me.Thermal72Trend4Link.Name = "link72trend4"
        Me.Thermal72Trend4Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal72Trend4Link.TabIndex = 236
        Me.Thermal72Trend4Link.TabStop = True
        Me.Thermal72Trend4Link.Text = "72mm Trend Style 4"
        '
        'Thermal72Trend3Link
        '
        Me.Thermal72Trend3Link.AutoSize = True
        Me.Thermal72Trend3Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Trend3Link.Location = New System.Drawing.Point(3, 93)
        Me.Thermal72Trend3Link.Name = "link72trend3"
        Me.Thermal72Trend3Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal72Trend3Link.TabIndex = 235
        Me.Thermal72Trend3Link.TabStop = True
        Me.Thermal72Trend3Link.Text = "72mm Trend Style 3"
        '
        'Thermal72Trend2Link
        '
        Me.Thermal72Trend2Link.AutoSize = True
        Me.Thermal72Trend2Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Trend2Link.Location = New System.Drawing.Point(3, 64)
        Me.Thermal72Trend2Link.Name = "link72trend2"
        Me.Thermal72Trend2Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal72Trend2Link.TabIndex = 234
        Me.Thermal72Trend2Link.TabStop = True
        Me.Thermal72Trend2Link.Text = "72mm Trend Style 2"
        '
        'Thermal72Trend1Link
        '
        Me.Thermal72Trend1Link.AutoSize = True
        Me.Thermal72Trend1Link.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72Trend1Link.Location = New System.Drawing.Point(3, 35)
        Me.Thermal72Trend1Link.Name = "link72trend1"
        Me.Thermal72Trend1Link.Size = New System.Drawing.Size(132, 19)
        Me.Thermal72Trend1Link.TabIndex = 231
        Me.Thermal72Trend1Link.TabStop = True
        Me.Thermal72Trend1Link.Text = "72mm Trend Style 1"
        '
        'Thermal72HeaderLabel
        '
        Me.Thermal72HeaderLabel.AutoSize = True
        Me.Thermal72HeaderLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Thermal72HeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Thermal72HeaderLabel.Location = New System.Drawing.Point(3, 3)
        Me.Thermal72HeaderLabel.Name = "Label8"
        Me.Thermal72HeaderLabel.Size = New System.Drawing.Size(366, 19)
        Me.Thermal72HeaderLabel.TabIndex = 230
        Me.Thermal72HeaderLabel.Text = "List of available 72mm / 3.5 inch PoS / Thermal templates :"
        '
        'SelectButton
        '
        Me.SelectButton.BackColor = System.Drawing.Color.Red
        Me.SelectButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectButton.FlatAppearance.BorderSize = 0
        Me.SelectButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectButton.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.SelectButton.ForeColor = System.Drawing.Color.White
        Me.SelectButton.Image = ImageResources.IconHandRight24
        Me.SelectButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SelectButton.Location = New System.Drawing.Point(559, 562)
        Me.SelectButton.Name = "btnselect"
        Me.SelectButton.Size = New System.Drawing.Size(426, 35)
        Me.SelectButton.TabIndex = 256
        Me.SelectButton.Text = "    Click here to select this template for printing"
        Me.SelectButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SelectButton.UseVisualStyleBackColor = False
        '
        'TemplatePreview
        '
        Me.TemplatePreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TemplatePreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.TemplatePreview.Image = ImageResources.IconA4Pro1
        Me.TemplatePreview.Location = New System.Drawing.Point(559, 11)
        Me.TemplatePreview.Name = "ImageTemplate"
        Me.TemplatePreview.Size = New System.Drawing.Size(426, 543)
        Me.TemplatePreview.TabIndex = 231
        Me.TemplatePreview.TabStop = False
        '
        'PrintTemplateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(995, 606)
        Me.Controls.Add(Me.SelectButton)
        Me.Controls.Add(Me.Thermal72Panel)
        Me.Controls.Add(Me.Thermal58Panel)
        Me.Controls.Add(Me.A5Panel)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.A4Panel)
        Me.Controls.Add(Me.Thermal72TabLabel)
        Me.Controls.Add(Me.Thermal58TabLabel)
        Me.Controls.Add(Me.A5TabLabel)
        Me.Controls.Add(Me.A4TabLabel)
        Me.Controls.Add(Me.TemplatePreview)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprintingdoctype"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Document Printing Template"
        Me.A4Panel.ResumeLayout(False)
        Me.A4Panel.PerformLayout()
        Me.InfoPanel.ResumeLayout(False)
        Me.A5Panel.ResumeLayout(False)
        Me.A5Panel.PerformLayout()
        Me.Thermal58Panel.ResumeLayout(False)
        Me.Thermal58Panel.PerformLayout()
        Me.Thermal72Panel.ResumeLayout(False)
        Me.Thermal72Panel.PerformLayout()
        CType(Me.TemplatePreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents A4HeaderLabel As Label
    Friend WithEvents CancelButton As Button
    Friend WithEvents TemplatePreview As PictureBox
    Friend WithEvents OkButton As Button
    Friend WithEvents A4TabLabel As Label
    Friend WithEvents A5TabLabel As Label
    Friend WithEvents Thermal58TabLabel As Label
    Friend WithEvents Thermal72TabLabel As Label
    Friend WithEvents A4Panel As Panel
    Friend WithEvents A4Classic1Link As LinkLabel
    Friend WithEvents A4Trend6Link As LinkLabel
    Friend WithEvents A4Trend5Link As LinkLabel
    Friend WithEvents A4Trend4Link As LinkLabel
    Friend WithEvents A4Trend3Link As LinkLabel
    Friend WithEvents A4Trend2Link As LinkLabel
    Friend WithEvents A4Trend1Link As LinkLabel
    Friend WithEvents InfoPanel As Panel
    Friend WithEvents InfoLabel As Label
    Friend WithEvents A4Classic2Link As LinkLabel
    Friend WithEvents A5Panel As Panel
    Friend WithEvents A5Classic2Link As LinkLabel
    Friend WithEvents A5Classic1Link As LinkLabel
    Friend WithEvents A5HeaderLabel As Label
    Friend WithEvents Thermal58Panel As Panel
    Friend WithEvents Thermal58Classic2Link As LinkLabel
    Friend WithEvents Thermal58Classic1Link As LinkLabel
    Friend WithEvents Thermal58Trend2Link As LinkLabel
    Friend WithEvents Thermal58Trend1Link As LinkLabel
    Friend WithEvents Thermal58HeaderLabel As Label
    Friend WithEvents Thermal72Panel As Panel
    Friend WithEvents Thermal72Trend1Link As LinkLabel
    Friend WithEvents Thermal72HeaderLabel As Label
    Friend WithEvents Thermal72Trend3Link As LinkLabel
    Friend WithEvents Thermal72Trend2Link As LinkLabel
    Friend WithEvents Thermal72Classic6Link As LinkLabel
    Friend WithEvents Thermal72Classic5Link As LinkLabel
    Friend WithEvents Thermal72Classic4Link As LinkLabel
    Friend WithEvents Thermal72Classic3Link As LinkLabel
    Friend WithEvents Thermal72Classic2Link As LinkLabel
    Friend WithEvents Thermal72Classic1Link As LinkLabel
    Friend WithEvents Thermal72Trend6Link As LinkLabel
    Friend WithEvents Thermal72Trend5Link As LinkLabel
    Friend WithEvents Thermal72Trend4Link As LinkLabel
    Friend WithEvents SelectButton As Button
    Friend WithEvents A5Classic3Link As LinkLabel
    Friend WithEvents A4Classic3Link As LinkLabel
    Friend WithEvents A5Classic4Link As LinkLabel
    Friend WithEvents A4Pro1Link As LinkLabel
End Class
