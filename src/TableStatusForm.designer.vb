<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableStatusForm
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TableStatusForm))
        Me.GroupBoxData = New System.Windows.Forms.GroupBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.TableGrid = New System.Windows.Forms.DataGridView()
        Me.TableNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StartTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ServedByColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClearAllLink = New System.Windows.Forms.LinkLabel()
        Me.TotalAmountLabel = New System.Windows.Forms.Label()
        Me.GroupBoxData.SuspendLayout()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TableGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxData
        '
        Me.GroupBoxData.Controls.Add(Me.NoRecordsImage)
        Me.GroupBoxData.Controls.Add(Me.TableGrid)
        Me.GroupBoxData.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.GroupBoxData.Location = New System.Drawing.Point(12, 10)
        Me.GroupBoxData.Name = "GroupBoxData"
        Me.GroupBoxData.Size = New System.Drawing.Size(763, 513)
        Me.GroupBoxData.TabIndex = 150
        Me.GroupBoxData.TabStop = False
        Me.GroupBoxData.Text = "Current table status"
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = ImageResources.IconNoResult
        Me.NoRecordsImage.Location = New System.Drawing.Point(293, 214)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(176, 110)
        Me.NoRecordsImage.TabIndex = 166
        Me.NoRecordsImage.TabStop = False
        '
        'TableGrid
        '
        Me.TableGrid.AllowUserToAddRows = False
        Me.TableGrid.AllowUserToDeleteRows = False
        Me.TableGrid.AllowUserToResizeColumns = False
        Me.TableGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.TableGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.TableGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableGrid.CausesValidation = False
        Me.TableGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.TableGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TableGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.TableGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TableNoColumn, Me.AmountColumn, Me.StatusColumn, Me.StartTimeColumn, Me.ServedByColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TableGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.TableGrid.EnableHeadersVisualStyles = False
        Me.TableGrid.Location = New System.Drawing.Point(6, 19)
        Me.TableGrid.MultiSelect = False
        Me.TableGrid.Name = "DataGridView1"
        Me.TableGrid.ReadOnly = True
        Me.TableGrid.RowHeadersVisible = False
        Me.TableGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.TableGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TableGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.TableGrid.ShowCellErrors = False
        Me.TableGrid.ShowCellToolTips = False
        Me.TableGrid.ShowEditingIcon = False
        Me.TableGrid.ShowRowErrors = False
        Me.TableGrid.Size = New System.Drawing.Size(752, 488)
        Me.TableGrid.TabIndex = 0
        '
        'TableNoColumn
        '
        Me.TableNoColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TableNoColumn.DataPropertyName = "TableName"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableNoColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TableNoColumn.FillWeight = 50.0!
        Me.TableNoColumn.HeaderText = "Table No."
        Me.TableNoColumn.Name = "SerialNo"
        Me.TableNoColumn.ReadOnly = True
        Me.TableNoColumn.Width = 150
        '
        'AmountColumn
        '
        Me.AmountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.AmountColumn.DataPropertyName = "TotalPrice"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(0, 0, 50, 0)
        Me.AmountColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.AmountColumn.HeaderText = "Amount"
        Me.AmountColumn.Name = "Total"
        Me.AmountColumn.ReadOnly = True
        Me.AmountColumn.Width = 150
        '
        'StatusColumn
        '
        Me.StatusColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StatusColumn.DataPropertyName = "Status"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.StatusColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.StatusColumn.HeaderText = "Status"
        Me.StatusColumn.Name = "IType"
        Me.StatusColumn.ReadOnly = True
        Me.StatusColumn.Width = 150
        '
        'StartTimeColumn
        '
        Me.StartTimeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.StartTimeColumn.DataPropertyName = "StartTime"
        Me.StartTimeColumn.HeaderText = "Start Time"
        Me.StartTimeColumn.Name = "StartTime"
        Me.StartTimeColumn.ReadOnly = True
        Me.StartTimeColumn.Width = 150
        '
        'ServedByColumn
        '
        Me.ServedByColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ServedByColumn.DataPropertyName = "ServedBy"
        Me.ServedByColumn.HeaderText = "Served By"
        Me.ServedByColumn.Name = "ServedBy"
        Me.ServedByColumn.ReadOnly = True
        Me.ServedByColumn.Width = 150
        '
        'ClearAllLink
        '
        Me.ClearAllLink.AutoSize = True
        Me.ClearAllLink.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.ClearAllLink.LinkColor = System.Drawing.Color.Red
        Me.ClearAllLink.Location = New System.Drawing.Point(8, 533)
        Me.ClearAllLink.Name = "btncancel"
        Me.ClearAllLink.Size = New System.Drawing.Size(97, 19)
        Me.ClearAllLink.TabIndex = 151
        Me.ClearAllLink.TabStop = True
        Me.ClearAllLink.Text = "Clear all tables"
        '
        'TotalAmountLabel
        '
        Me.TotalAmountLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TotalAmountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.TotalAmountLabel.Location = New System.Drawing.Point(459, 533)
        Me.TotalAmountLabel.Name = "lblamount"
        Me.TotalAmountLabel.Size = New System.Drawing.Size(316, 19)
        Me.TotalAmountLabel.TabIndex = 267
        Me.TotalAmountLabel.Text = "Total Amount : 0"
        Me.TotalAmountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableStatusForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(786, 561)
        Me.Controls.Add(Me.TotalAmountLabel)
        Me.Controls.Add(Me.ClearAllLink)
        Me.Controls.Add(Me.GroupBoxData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtablestatus"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Table Status"
        Me.GroupBoxData.ResumeLayout(False)
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TableGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxData As GroupBox
    Friend WithEvents TableGrid As DataGridView
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents TableNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents StatusColumn As DataGridViewTextBoxColumn
    Friend WithEvents StartTimeColumn As DataGridViewTextBoxColumn
    Friend WithEvents ServedByColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClearAllLink As LinkLabel
    Friend WithEvents TotalAmountLabel As Label
End Class
