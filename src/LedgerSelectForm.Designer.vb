<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LedgerSelectForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LedgerSelectForm))
        Me.ClientButton = New System.Windows.Forms.Button()
        Me.SupplierButton = New System.Windows.Forms.Button()
        Me.StaffButton = New System.Windows.Forms.Button()
        Me.CashButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ClientButton
        '
        Me.ClientButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientButton.Location = New System.Drawing.Point(16, 16)
        Me.ClientButton.Name = "btnclient"
        Me.ClientButton.Size = New System.Drawing.Size(200, 50)
        Me.ClientButton.TabIndex = 0
        Me.ClientButton.Text = "Customer Ledger"
        Me.ClientButton.UseVisualStyleBackColor = True
        '
        'SupplierButton
        '
        Me.SupplierButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupplierButton.Location = New System.Drawing.Point(233, 16)
        Me.SupplierButton.Name = "btnsupplier"
        Me.SupplierButton.Size = New System.Drawing.Size(200, 50)
        Me.SupplierButton.TabIndex = 1
        Me.SupplierButton.Text = "Supplier Ledger"
        Me.SupplierButton.UseVisualStyleBackColor = True
        '
        'StaffButton
        '
        Me.StaffButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StaffButton.Location = New System.Drawing.Point(16, 81)
        Me.StaffButton.Name = "btnstaff"
        Me.StaffButton.Size = New System.Drawing.Size(200, 50)
        Me.StaffButton.TabIndex = 2
        Me.StaffButton.Text = "Staff Ledger"
        Me.StaffButton.UseVisualStyleBackColor = True
        '
        'CashButton
        '
        Me.CashButton.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CashButton.Location = New System.Drawing.Point(233, 81)
        Me.CashButton.Name = "btncash"
        Me.CashButton.Size = New System.Drawing.Size(200, 50)
        Me.CashButton.TabIndex = 3
        Me.CashButton.Text = "Cash Ledger"
        Me.CashButton.UseVisualStyleBackColor = True
        '
        'LedgerSelectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(449, 146)
        Me.Controls.Add(Me.CashButton)
        Me.Controls.Add(Me.StaffButton)
        Me.Controls.Add(Me.SupplierButton)
        Me.Controls.Add(Me.ClientButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmselectledger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Ledger Type"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ClientButton As Button
    Friend WithEvents SupplierButton As Button
    Friend WithEvents StaffButton As Button
    Friend WithEvents CashButton As Button
End Class
