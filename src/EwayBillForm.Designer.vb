Partial Class EwayBillForm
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
        Me.GenerateTokenButton = New System.Windows.Forms.Button()
        Me.AccessTokenBox = New System.Windows.Forms.TextBox()
        Me.RegisterBusinessButton = New System.Windows.Forms.Button()
        Me.GenerateEWayBillButton = New System.Windows.Forms.Button()
        Me.ReplyJsonBox = New System.Windows.Forms.TextBox()
        Me.ReplyJsonLabel = New System.Windows.Forms.Label()
        Me.ErrorMessageLabel = New System.Windows.Forms.Label()
        Me.ErrorMessageBox = New System.Windows.Forms.TextBox()
        Me.CancelEWayBillButton = New System.Windows.Forms.Button()
        Me.EWayBillNoLabel = New System.Windows.Forms.Label()
        Me.EWayBillNoBox = New System.Windows.Forms.TextBox()
        Me.GstinLabel = New System.Windows.Forms.Label()
        Me.GetDetailsButton = New System.Windows.Forms.Button()
        Me.GstinBox = New System.Windows.Forms.TextBox()
        Me.GenerateEInvoiceButton = New System.Windows.Forms.Button()
        Me.EInvoiceReplyLabel = New System.Windows.Forms.Label()
        Me.EInvoiceReplyBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'GenerateTokenButton
        '
        Me.GenerateTokenButton.Location = New System.Drawing.Point(12, 12)
        Me.GenerateTokenButton.Name = "Button1"
        Me.GenerateTokenButton.Size = New System.Drawing.Size(213, 23)
        Me.GenerateTokenButton.TabIndex = 0
        Me.GenerateTokenButton.Text = "Generate Access Token"
        Me.GenerateTokenButton.UseVisualStyleBackColor = True
        '
        'AccessTokenBox
        '
        Me.AccessTokenBox.Location = New System.Drawing.Point(240, 12)
        Me.AccessTokenBox.Name = "TextBox1"
        Me.AccessTokenBox.Size = New System.Drawing.Size(313, 20)
        Me.AccessTokenBox.TabIndex = 1
        '
        'RegisterBusinessButton
        '
        Me.RegisterBusinessButton.Location = New System.Drawing.Point(12, 41)
        Me.RegisterBusinessButton.Name = "Button2"
        Me.RegisterBusinessButton.Size = New System.Drawing.Size(213, 23)
        Me.RegisterBusinessButton.TabIndex = 2
        Me.RegisterBusinessButton.Text = "Register Business"
        Me.RegisterBusinessButton.UseVisualStyleBackColor = True
        '
        'GenerateEWayBillButton
        '
        Me.GenerateEWayBillButton.Location = New System.Drawing.Point(12, 70)
        Me.GenerateEWayBillButton.Name = "Button3"
        Me.GenerateEWayBillButton.Size = New System.Drawing.Size(213, 23)
        Me.GenerateEWayBillButton.TabIndex = 3
        Me.GenerateEWayBillButton.Text = "Generate E-Way Bill"
        Me.GenerateEWayBillButton.UseVisualStyleBackColor = True
        '
        'ReplyJsonBox
        '
        Me.ReplyJsonBox.Location = New System.Drawing.Point(83, 106)
        Me.ReplyJsonBox.Multiline = True
        Me.ReplyJsonBox.Name = "TextBox2"
        Me.ReplyJsonBox.Size = New System.Drawing.Size(501, 152)
        Me.ReplyJsonBox.TabIndex = 4
        '
        'ReplyJsonLabel
        '
        Me.ReplyJsonLabel.AutoSize = True
        Me.ReplyJsonLabel.Location = New System.Drawing.Point(12, 109)
        Me.ReplyJsonLabel.Name = "Label1"
        Me.ReplyJsonLabel.Size = New System.Drawing.Size(65, 13)
        Me.ReplyJsonLabel.TabIndex = 5
        Me.ReplyJsonLabel.Text = "JSON Reply"
        '
        'ErrorMessageLabel
        '
        Me.ErrorMessageLabel.AutoSize = True
        Me.ErrorMessageLabel.Location = New System.Drawing.Point(2, 269)
        Me.ErrorMessageLabel.Name = "Label2"
        Me.ErrorMessageLabel.Size = New System.Drawing.Size(75, 13)
        Me.ErrorMessageLabel.TabIndex = 6
        Me.ErrorMessageLabel.Text = "Error Message"
        '
        'ErrorMessageBox
        '
        Me.ErrorMessageBox.Location = New System.Drawing.Point(83, 269)
        Me.ErrorMessageBox.Multiline = True
        Me.ErrorMessageBox.Name = "TextBox3"
        Me.ErrorMessageBox.Size = New System.Drawing.Size(501, 161)
        Me.ErrorMessageBox.TabIndex = 7
        '
        'CancelEWayBillButton
        '
        Me.CancelEWayBillButton.Location = New System.Drawing.Point(402, 70)
        Me.CancelEWayBillButton.Name = "Button4"
        Me.CancelEWayBillButton.Size = New System.Drawing.Size(151, 23)
        Me.CancelEWayBillButton.TabIndex = 8
        Me.CancelEWayBillButton.Text = "Cancel E-Way Bill"
        Me.CancelEWayBillButton.UseVisualStyleBackColor = True
        '
        'EWayBillNoLabel
        '
        Me.EWayBillNoLabel.AutoSize = True
        Me.EWayBillNoLabel.Location = New System.Drawing.Point(12, 444)
        Me.EWayBillNoLabel.Name = "lblewaybillno"
        Me.EWayBillNoLabel.Size = New System.Drawing.Size(69, 13)
        Me.EWayBillNoLabel.TabIndex = 9
        Me.EWayBillNoLabel.Text = "Eway Bill No."
        '
        'EWayBillNoBox
        '
        Me.EWayBillNoBox.Location = New System.Drawing.Point(83, 441)
        Me.EWayBillNoBox.Name = "TextBox4"
        Me.EWayBillNoBox.Size = New System.Drawing.Size(313, 20)
        Me.EWayBillNoBox.TabIndex = 10
        '
        'GstinLabel
        '
        Me.GstinLabel.AutoSize = True
        Me.GstinLabel.Location = New System.Drawing.Point(12, 486)
        Me.GstinLabel.Name = "Label3"
        Me.GstinLabel.Size = New System.Drawing.Size(43, 13)
        Me.GstinLabel.TabIndex = 11
        Me.GstinLabel.Text = "GSTIN "
        '
        'GetDetailsButton
        '
        Me.GetDetailsButton.Location = New System.Drawing.Point(402, 481)
        Me.GetDetailsButton.Name = "Button5"
        Me.GetDetailsButton.Size = New System.Drawing.Size(151, 23)
        Me.GetDetailsButton.TabIndex = 12
        Me.GetDetailsButton.Text = "Get Details"
        Me.GetDetailsButton.UseVisualStyleBackColor = True
        '
        'GstinBox
        '
        Me.GstinBox.Location = New System.Drawing.Point(83, 483)
        Me.GstinBox.Name = "TextBox5"
        Me.GstinBox.Size = New System.Drawing.Size(313, 20)
        Me.GstinBox.TabIndex = 13
        '
        'GenerateEInvoiceButton
        '
        Me.GenerateEInvoiceButton.Location = New System.Drawing.Point(626, 10)
        Me.GenerateEInvoiceButton.Name = "Button6"
        Me.GenerateEInvoiceButton.Size = New System.Drawing.Size(213, 23)
        Me.GenerateEInvoiceButton.TabIndex = 14
        Me.GenerateEInvoiceButton.Text = "Generate E-Invoice"
        Me.GenerateEInvoiceButton.UseVisualStyleBackColor = True
        '
        'EInvoiceReplyLabel
        '
        Me.EInvoiceReplyLabel.AutoSize = True
        Me.EInvoiceReplyLabel.Location = New System.Drawing.Point(628, 46)
        Me.EInvoiceReplyLabel.Name = "Label4"
        Me.EInvoiceReplyLabel.Size = New System.Drawing.Size(65, 13)
        Me.EInvoiceReplyLabel.TabIndex = 16
        Me.EInvoiceReplyLabel.Text = "JSON Reply"
        '
        'EInvoiceReplyBox
        '
        Me.EInvoiceReplyBox.Location = New System.Drawing.Point(699, 43)
        Me.EInvoiceReplyBox.Multiline = True
        Me.EInvoiceReplyBox.Name = "TextBox6"
        Me.EInvoiceReplyBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.EInvoiceReplyBox.Size = New System.Drawing.Size(501, 387)
        Me.EInvoiceReplyBox.TabIndex = 15
        '
        'EwayBillForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1240, 561)
        Me.Controls.Add(Me.EInvoiceReplyLabel)
        Me.Controls.Add(Me.EInvoiceReplyBox)
        Me.Controls.Add(Me.GenerateEInvoiceButton)
        Me.Controls.Add(Me.GstinBox)
        Me.Controls.Add(Me.GetDetailsButton)
        Me.Controls.Add(Me.GstinLabel)
        Me.Controls.Add(Me.EWayBillNoBox)
        Me.Controls.Add(Me.EWayBillNoLabel)
        Me.Controls.Add(Me.CancelEWayBillButton)
        Me.Controls.Add(Me.ErrorMessageBox)
        Me.Controls.Add(Me.ErrorMessageLabel)
        Me.Controls.Add(Me.ReplyJsonLabel)
        Me.Controls.Add(Me.ReplyJsonBox)
        Me.Controls.Add(Me.GenerateEWayBillButton)
        Me.Controls.Add(Me.RegisterBusinessButton)
        Me.Controls.Add(Me.AccessTokenBox)
        Me.Controls.Add(Me.GenerateTokenButton)
        Me.Name = "frmewaybilltest"
        Me.Text = "frmewaybilltest"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GenerateTokenButton As Button
    Friend WithEvents AccessTokenBox As TextBox
    Friend WithEvents RegisterBusinessButton As Button
    Friend WithEvents GenerateEWayBillButton As Button
    Friend WithEvents ReplyJsonBox As TextBox
    Friend WithEvents ReplyJsonLabel As Label
    Friend WithEvents ErrorMessageLabel As Label
    Friend WithEvents ErrorMessageBox As TextBox
    Friend WithEvents CancelEWayBillButton As Button
    Friend WithEvents EWayBillNoLabel As Label
    Friend WithEvents EWayBillNoBox As TextBox
    Friend WithEvents GstinLabel As Label
    Friend WithEvents GetDetailsButton As Button
    Friend WithEvents GstinBox As TextBox
    Friend WithEvents GenerateEInvoiceButton As Button
    Friend WithEvents EInvoiceReplyLabel As Label
    Friend WithEvents EInvoiceReplyBox As TextBox
End Class
