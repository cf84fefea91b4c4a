<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiscountDialog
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
        Me.DiscountTabs = New System.Windows.Forms.TabControl()
        Me.PercentPage = New System.Windows.Forms.TabPage()
        Me.PercentSign = New System.Windows.Forms.Label()
        Me.Percent5 = New System.Windows.Forms.Button()
        Me.CustomPercentText = New System.Windows.Forms.Label()
        Me.Percent10 = New System.Windows.Forms.Button()
        Me.ApplyPercent = New System.Windows.Forms.Button()
        Me.Percent15 = New System.Windows.Forms.Button()
        Me.CustomPercent = New System.Windows.Forms.TextBox()
        Me.Percent20 = New System.Windows.Forms.Button()
        Me.Percent60 = New System.Windows.Forms.Button()
        Me.Percent25 = New System.Windows.Forms.Button()
        Me.Percent40 = New System.Windows.Forms.Button()
        Me.Percent30 = New System.Windows.Forms.Button()
        Me.AmountPage = New System.Windows.Forms.TabPage()
        Me.CurrencySign = New System.Windows.Forms.Label()
        Me.Amount5 = New System.Windows.Forms.Button()
        Me.CustomAmountText = New System.Windows.Forms.Label()
        Me.Amount10 = New System.Windows.Forms.Button()
        Me.ApplyAmount = New System.Windows.Forms.Button()
        Me.Amount20 = New System.Windows.Forms.Button()
        Me.CustomAmount = New System.Windows.Forms.TextBox()
        Me.Amount50 = New System.Windows.Forms.Button()
        Me.Amount1000 = New System.Windows.Forms.Button()
        Me.Amount100 = New System.Windows.Forms.Button()
        Me.Amount500 = New System.Windows.Forms.Button()
        Me.Amount200 = New System.Windows.Forms.Button()
        Me.DiscountTabs.SuspendLayout()
        Me.PercentPage.SuspendLayout()
        Me.AmountPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'DiscountTabs
        '
        Me.DiscountTabs.Controls.Add(Me.PercentPage)
        Me.DiscountTabs.Controls.Add(Me.AmountPage)
        Me.DiscountTabs.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiscountTabs.Location = New System.Drawing.Point(12, 12)
        Me.DiscountTabs.Name = "TabControl1"
        Me.DiscountTabs.SelectedIndex = 0
        Me.DiscountTabs.Size = New System.Drawing.Size(418, 227)
        Me.DiscountTabs.TabIndex = 199
        '
        'PercentPage
        '
        Me.PercentPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PercentPage.Controls.Add(Me.PercentSign)
        Me.PercentPage.Controls.Add(Me.Percent5)
        Me.PercentPage.Controls.Add(Me.CustomPercentText)
        Me.PercentPage.Controls.Add(Me.Percent10)
        Me.PercentPage.Controls.Add(Me.ApplyPercent)
        Me.PercentPage.Controls.Add(Me.Percent15)
        Me.PercentPage.Controls.Add(Me.CustomPercent)
        Me.PercentPage.Controls.Add(Me.Percent20)
        Me.PercentPage.Controls.Add(Me.Percent60)
        Me.PercentPage.Controls.Add(Me.Percent25)
        Me.PercentPage.Controls.Add(Me.Percent40)
        Me.PercentPage.Controls.Add(Me.Percent30)
        Me.PercentPage.Location = New System.Drawing.Point(4, 24)
        Me.PercentPage.Name = "TabPage1"
        Me.PercentPage.Padding = New System.Windows.Forms.Padding(3)
        Me.PercentPage.Size = New System.Drawing.Size(410, 199)
        Me.PercentPage.TabIndex = 0
        Me.PercentPage.Text = "Percent"
        '
        'PercentSign
        '
        Me.PercentSign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PercentSign.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.PercentSign.ForeColor = System.Drawing.Color.White
        Me.PercentSign.Location = New System.Drawing.Point(206, 150)
        Me.PercentSign.Name = "Label24"
        Me.PercentSign.Size = New System.Drawing.Size(34, 34)
        Me.PercentSign.TabIndex = 199
        Me.PercentSign.Text = "%"
        Me.PercentSign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Percent5
        '
        Me.Percent5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent5.FlatAppearance.BorderSize = 0
        Me.Percent5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent5.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent5.ForeColor = System.Drawing.Color.White
        Me.Percent5.Location = New System.Drawing.Point(16, 16)
        Me.Percent5.Name = "btn5"
        Me.Percent5.Size = New System.Drawing.Size(75, 40)
        Me.Percent5.TabIndex = 188
        Me.Percent5.TabStop = False
        Me.Percent5.Text = "5%"
        Me.Percent5.UseVisualStyleBackColor = False
        '
        'CustomPercentText
        '
        Me.CustomPercentText.AutoSize = True
        Me.CustomPercentText.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CustomPercentText.Location = New System.Drawing.Point(12, 126)
        Me.CustomPercentText.Name = "Label5"
        Me.CustomPercentText.Size = New System.Drawing.Size(119, 21)
        Me.CustomPercentText.TabIndex = 198
        Me.CustomPercentText.Text = "Custom Percent"
        '
        'Percent10
        '
        Me.Percent10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent10.FlatAppearance.BorderSize = 0
        Me.Percent10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent10.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent10.ForeColor = System.Drawing.Color.White
        Me.Percent10.Location = New System.Drawing.Point(117, 16)
        Me.Percent10.Name = "btn10"
        Me.Percent10.Size = New System.Drawing.Size(75, 40)
        Me.Percent10.TabIndex = 189
        Me.Percent10.TabStop = False
        Me.Percent10.Text = "10%"
        Me.Percent10.UseVisualStyleBackColor = False
        '
        'ApplyPercent
        '
        Me.ApplyPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ApplyPercent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyPercent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ApplyPercent.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ApplyPercent.ForeColor = System.Drawing.Color.White
        Me.ApplyPercent.Image = ImageResources.IconExit24
        Me.ApplyPercent.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApplyPercent.Location = New System.Drawing.Point(250, 149)
        Me.ApplyPercent.Name = "btnapply"
        Me.ApplyPercent.Size = New System.Drawing.Size(144, 36)
        Me.ApplyPercent.TabIndex = 197
        Me.ApplyPercent.Text = "Apply Discount"
        Me.ApplyPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ApplyPercent.UseVisualStyleBackColor = False
        '
        'Percent15
        '
        Me.Percent15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent15.FlatAppearance.BorderSize = 0
        Me.Percent15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent15.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent15.ForeColor = System.Drawing.Color.White
        Me.Percent15.Location = New System.Drawing.Point(218, 16)
        Me.Percent15.Name = "btn15"
        Me.Percent15.Size = New System.Drawing.Size(75, 40)
        Me.Percent15.TabIndex = 190
        Me.Percent15.TabStop = False
        Me.Percent15.Text = "15%"
        Me.Percent15.UseVisualStyleBackColor = False
        '
        'CustomPercent
        '
        Me.CustomPercent.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.CustomPercent.Location = New System.Drawing.Point(16, 150)
        Me.CustomPercent.MaxLength = 5
        Me.CustomPercent.Name = "txtcustom"
        Me.CustomPercent.Size = New System.Drawing.Size(224, 34)
        Me.CustomPercent.TabIndex = 0
        '
        'Percent20
        '
        Me.Percent20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent20.FlatAppearance.BorderSize = 0
        Me.Percent20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent20.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent20.ForeColor = System.Drawing.Color.White
        Me.Percent20.Location = New System.Drawing.Point(319, 16)
        Me.Percent20.Name = "btn20"
        Me.Percent20.Size = New System.Drawing.Size(75, 40)
        Me.Percent20.TabIndex = 191
        Me.Percent20.TabStop = False
        Me.Percent20.Text = "20%"
        Me.Percent20.UseVisualStyleBackColor = False
        '
        'Percent60
        '
        Me.Percent60.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent60.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent60.FlatAppearance.BorderSize = 0
        Me.Percent60.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent60.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent60.ForeColor = System.Drawing.Color.White
        Me.Percent60.Location = New System.Drawing.Point(319, 72)
        Me.Percent60.Name = "btn60"
        Me.Percent60.Size = New System.Drawing.Size(75, 40)
        Me.Percent60.TabIndex = 195
        Me.Percent60.TabStop = False
        Me.Percent60.Text = "60%"
        Me.Percent60.UseVisualStyleBackColor = False
        '
        'Percent25
        '
        Me.Percent25.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent25.FlatAppearance.BorderSize = 0
        Me.Percent25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent25.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent25.ForeColor = System.Drawing.Color.White
        Me.Percent25.Location = New System.Drawing.Point(16, 72)
        Me.Percent25.Name = "btn25"
        Me.Percent25.Size = New System.Drawing.Size(75, 40)
        Me.Percent25.TabIndex = 192
        Me.Percent25.TabStop = False
        Me.Percent25.Text = "25%"
        Me.Percent25.UseVisualStyleBackColor = False
        '
        'Percent40
        '
        Me.Percent40.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent40.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent40.FlatAppearance.BorderSize = 0
        Me.Percent40.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent40.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent40.ForeColor = System.Drawing.Color.White
        Me.Percent40.Location = New System.Drawing.Point(218, 72)
        Me.Percent40.Name = "btn40"
        Me.Percent40.Size = New System.Drawing.Size(75, 40)
        Me.Percent40.TabIndex = 194
        Me.Percent40.TabStop = False
        Me.Percent40.Text = "40%"
        Me.Percent40.UseVisualStyleBackColor = False
        '
        'Percent30
        '
        Me.Percent30.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Percent30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Percent30.FlatAppearance.BorderSize = 0
        Me.Percent30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Percent30.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Percent30.ForeColor = System.Drawing.Color.White
        Me.Percent30.Location = New System.Drawing.Point(117, 72)
        Me.Percent30.Name = "btn30"
        Me.Percent30.Size = New System.Drawing.Size(75, 40)
        Me.Percent30.TabIndex = 193
        Me.Percent30.TabStop = False
        Me.Percent30.Text = "30%"
        Me.Percent30.UseVisualStyleBackColor = False
        '
        'AmountPage
        '
        Me.AmountPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AmountPage.Controls.Add(Me.CurrencySign)
        Me.AmountPage.Controls.Add(Me.Amount5)
        Me.AmountPage.Controls.Add(Me.CustomAmountText)
        Me.AmountPage.Controls.Add(Me.Amount10)
        Me.AmountPage.Controls.Add(Me.ApplyAmount)
        Me.AmountPage.Controls.Add(Me.Amount20)
        Me.AmountPage.Controls.Add(Me.CustomAmount)
        Me.AmountPage.Controls.Add(Me.Amount50)
        Me.AmountPage.Controls.Add(Me.Amount1000)
        Me.AmountPage.Controls.Add(Me.Amount100)
        Me.AmountPage.Controls.Add(Me.Amount500)
        Me.AmountPage.Controls.Add(Me.Amount200)
        Me.AmountPage.Location = New System.Drawing.Point(4, 24)
        Me.AmountPage.Name = "TabPage2"
        Me.AmountPage.Padding = New System.Windows.Forms.Padding(3)
        Me.AmountPage.Size = New System.Drawing.Size(410, 199)
        Me.AmountPage.TabIndex = 1
        Me.AmountPage.Text = "Amount"
        '
        'CurrencySign
        '
        Me.CurrencySign.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.CurrencySign.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CurrencySign.ForeColor = System.Drawing.Color.White
        Me.CurrencySign.Location = New System.Drawing.Point(16, 150)
        Me.CurrencySign.Name = "lblsign1"
        Me.CurrencySign.Size = New System.Drawing.Size(49, 34)
        Me.CurrencySign.TabIndex = 211
        Me.CurrencySign.Text = "Rs."
        Me.CurrencySign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Amount5
        '
        Me.Amount5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount5.FlatAppearance.BorderSize = 0
        Me.Amount5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount5.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount5.ForeColor = System.Drawing.Color.White
        Me.Amount5.Location = New System.Drawing.Point(16, 16)
        Me.Amount5.Name = "btnamt5"
        Me.Amount5.Size = New System.Drawing.Size(75, 40)
        Me.Amount5.TabIndex = 201
        Me.Amount5.TabStop = False
        Me.Amount5.Text = "5"
        Me.Amount5.UseVisualStyleBackColor = False
        '
        'CustomAmountText
        '
        Me.CustomAmountText.AutoSize = True
        Me.CustomAmountText.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.CustomAmountText.Location = New System.Drawing.Point(12, 126)
        Me.CustomAmountText.Name = "Label2"
        Me.CustomAmountText.Size = New System.Drawing.Size(124, 21)
        Me.CustomAmountText.TabIndex = 210
        Me.CustomAmountText.Text = "Custom Amount"
        '
        'Amount10
        '
        Me.Amount10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount10.FlatAppearance.BorderSize = 0
        Me.Amount10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount10.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount10.ForeColor = System.Drawing.Color.White
        Me.Amount10.Location = New System.Drawing.Point(117, 16)
        Me.Amount10.Name = "btnamt10"
        Me.Amount10.Size = New System.Drawing.Size(75, 40)
        Me.Amount10.TabIndex = 202
        Me.Amount10.TabStop = False
        Me.Amount10.Text = "10"
        Me.Amount10.UseVisualStyleBackColor = False
        '
        'ApplyAmount
        '
        Me.ApplyAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.ApplyAmount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ApplyAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ApplyAmount.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ApplyAmount.ForeColor = System.Drawing.Color.White
        Me.ApplyAmount.Image = ImageResources.IconExit24
        Me.ApplyAmount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApplyAmount.Location = New System.Drawing.Point(250, 149)
        Me.ApplyAmount.Name = "btnapplydiscountamt"
        Me.ApplyAmount.Size = New System.Drawing.Size(144, 36)
        Me.ApplyAmount.TabIndex = 209
        Me.ApplyAmount.Text = "Apply Discount"
        Me.ApplyAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ApplyAmount.UseVisualStyleBackColor = False
        '
        'Amount20
        '
        Me.Amount20.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount20.FlatAppearance.BorderSize = 0
        Me.Amount20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount20.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount20.ForeColor = System.Drawing.Color.White
        Me.Amount20.Location = New System.Drawing.Point(218, 16)
        Me.Amount20.Name = "btnamt20"
        Me.Amount20.Size = New System.Drawing.Size(75, 40)
        Me.Amount20.TabIndex = 203
        Me.Amount20.TabStop = False
        Me.Amount20.Text = "20"
        Me.Amount20.UseVisualStyleBackColor = False
        '
        'CustomAmount
        '
        Me.CustomAmount.Font = New System.Drawing.Font("Segoe UI", 15.0!)
        Me.CustomAmount.Location = New System.Drawing.Point(64, 150)
        Me.CustomAmount.MaxLength = 6
        Me.CustomAmount.Name = "txtcustomamt"
        Me.CustomAmount.Size = New System.Drawing.Size(175, 34)
        Me.CustomAmount.TabIndex = 200
        '
        'Amount50
        '
        Me.Amount50.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount50.FlatAppearance.BorderSize = 0
        Me.Amount50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount50.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount50.ForeColor = System.Drawing.Color.White
        Me.Amount50.Location = New System.Drawing.Point(319, 16)
        Me.Amount50.Name = "btnamt50"
        Me.Amount50.Size = New System.Drawing.Size(75, 40)
        Me.Amount50.TabIndex = 204
        Me.Amount50.TabStop = False
        Me.Amount50.Text = "50"
        Me.Amount50.UseVisualStyleBackColor = False
        '
        'Amount1000
        '
        Me.Amount1000.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount1000.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount1000.FlatAppearance.BorderSize = 0
        Me.Amount1000.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount1000.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount1000.ForeColor = System.Drawing.Color.White
        Me.Amount1000.Location = New System.Drawing.Point(319, 72)
        Me.Amount1000.Name = "btnamt1000"
        Me.Amount1000.Size = New System.Drawing.Size(75, 40)
        Me.Amount1000.TabIndex = 208
        Me.Amount1000.TabStop = False
        Me.Amount1000.Text = "1000"
        Me.Amount1000.UseVisualStyleBackColor = False
        '
        'Amount100
        '
        Me.Amount100.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount100.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount100.FlatAppearance.BorderSize = 0
        Me.Amount100.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount100.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount100.ForeColor = System.Drawing.Color.White
        Me.Amount100.Location = New System.Drawing.Point(16, 72)
        Me.Amount100.Name = "btnamt100"
        Me.Amount100.Size = New System.Drawing.Size(75, 40)
        Me.Amount100.TabIndex = 205
        Me.Amount100.TabStop = False
        Me.Amount100.Text = "100"
        Me.Amount100.UseVisualStyleBackColor = False
        '
        'Amount500
        '
        Me.Amount500.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount500.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount500.FlatAppearance.BorderSize = 0
        Me.Amount500.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount500.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount500.ForeColor = System.Drawing.Color.White
        Me.Amount500.Location = New System.Drawing.Point(218, 72)
        Me.Amount500.Name = "btnamt500"
        Me.Amount500.Size = New System.Drawing.Size(75, 40)
        Me.Amount500.TabIndex = 207
        Me.Amount500.TabStop = False
        Me.Amount500.Text = "500"
        Me.Amount500.UseVisualStyleBackColor = False
        '
        'Amount200
        '
        Me.Amount200.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Amount200.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Amount200.FlatAppearance.BorderSize = 0
        Me.Amount200.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Amount200.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Amount200.ForeColor = System.Drawing.Color.White
        Me.Amount200.Location = New System.Drawing.Point(117, 72)
        Me.Amount200.Name = "btnamt200"
        Me.Amount200.Size = New System.Drawing.Size(75, 40)
        Me.Amount200.TabIndex = 206
        Me.Amount200.TabStop = False
        Me.Amount200.Text = "200"
        Me.Amount200.UseVisualStyleBackColor = False
        '
        'DiscountDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(440, 251)
        Me.Controls.Add(Me.DiscountTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmapplydiscount"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Apply Discount"
        Me.DiscountTabs.ResumeLayout(False)
        Me.PercentPage.ResumeLayout(False)
        Me.PercentPage.PerformLayout()
        Me.AmountPage.ResumeLayout(False)
        Me.AmountPage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DiscountTabs As System.Windows.Forms.TabControl
    Friend WithEvents PercentPage As System.Windows.Forms.TabPage
    Friend WithEvents AmountPage As System.Windows.Forms.TabPage
    Friend WithEvents PercentSign As System.Windows.Forms.Label
    Friend WithEvents Percent5 As System.Windows.Forms.Button
    Friend WithEvents CustomPercentText As System.Windows.Forms.Label
    Friend WithEvents Percent10 As System.Windows.Forms.Button
    Friend WithEvents ApplyPercent As System.Windows.Forms.Button
    Friend WithEvents Percent15 As System.Windows.Forms.Button
    Friend WithEvents CustomPercent As System.Windows.Forms.TextBox
    Friend WithEvents Percent20 As System.Windows.Forms.Button
    Friend WithEvents Percent60 As System.Windows.Forms.Button
    Friend WithEvents Percent25 As System.Windows.Forms.Button
    Friend WithEvents Percent40 As System.Windows.Forms.Button
    Friend WithEvents Percent30 As System.Windows.Forms.Button
    Friend WithEvents CurrencySign As System.Windows.Forms.Label
    Friend WithEvents Amount5 As System.Windows.Forms.Button
    Friend WithEvents CustomAmountText As System.Windows.Forms.Label
    Friend WithEvents Amount10 As System.Windows.Forms.Button
    Friend WithEvents ApplyAmount As System.Windows.Forms.Button
    Friend WithEvents Amount20 As System.Windows.Forms.Button
    Friend WithEvents CustomAmount As System.Windows.Forms.TextBox
    Friend WithEvents Amount50 As System.Windows.Forms.Button
    Friend WithEvents Amount1000 As System.Windows.Forms.Button
    Friend WithEvents Amount100 As System.Windows.Forms.Button
    Friend WithEvents Amount500 As System.Windows.Forms.Button
    Friend WithEvents Amount200 As System.Windows.Forms.Button
End Class
