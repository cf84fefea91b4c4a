<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttendanceTimingsForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AttendanceTimingsForm))
        Me.BackgroundSearch = New System.ComponentModel.BackgroundWorker()
        Me.VisitHistoryGroupBox = New System.Windows.Forms.GroupBox()
        Me.LoadingImage = New System.Windows.Forms.PictureBox()
        Me.NoRecordsImage = New System.Windows.Forms.PictureBox()
        Me.TimingsGrid = New System.Windows.Forms.DataGridView()
        Me.SerialNumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EntryTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExitTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EntryTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExitTypeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EntryDeviceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExitDeviceColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VisitHistoryGroupBox.SuspendLayout()
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimingsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackgroundSearch
        '
        Me.BackgroundSearch.WorkerSupportsCancellation = True
        '
        'VisitHistoryGroupBox
        '
        Me.VisitHistoryGroupBox.Controls.Add(Me.LoadingImage)
        Me.VisitHistoryGroupBox.Controls.Add(Me.NoRecordsImage)
        Me.VisitHistoryGroupBox.Controls.Add(Me.TimingsGrid)
        Me.VisitHistoryGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.VisitHistoryGroupBox.Name = "GroupBoxVisitHistory"
        Me.VisitHistoryGroupBox.Size = New System.Drawing.Size(719, 405)
        Me.VisitHistoryGroupBox.TabIndex = 167
        Me.VisitHistoryGroupBox.TabStop = False
        Me.VisitHistoryGroupBox.Text = "Timing records"
        '
        'LoadingImage
        '
        Me.LoadingImage.Image = CType(ImageResources.IconLoading, System.Drawing.Image)
        Me.LoadingImage.Location = New System.Drawing.Point(334, 177)
        Me.LoadingImage.Name = "ImageLoading"
        Me.LoadingImage.Size = New System.Drawing.Size(50, 50)
        Me.LoadingImage.TabIndex = 172
        Me.LoadingImage.TabStop = False
        Me.LoadingImage.Visible = False
        '
        'NoRecordsImage
        '
        Me.NoRecordsImage.Image = CType(ImageResources.IconNoResultSmall, System.Drawing.Image)
        Me.NoRecordsImage.Location = New System.Drawing.Point(309, 172)
        Me.NoRecordsImage.Name = "ImageNoRecords"
        Me.NoRecordsImage.Size = New System.Drawing.Size(100, 60)
        Me.NoRecordsImage.TabIndex = 171
        Me.NoRecordsImage.TabStop = False
        '
        'TimingsGrid
        '
        Me.TimingsGrid.AllowUserToAddRows = False
        Me.TimingsGrid.AllowUserToDeleteRows = False
        Me.TimingsGrid.AllowUserToResizeColumns = False
        Me.TimingsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TimingsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.TimingsGrid.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.TimingsGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TimingsGrid.CausesValidation = False
        Me.TimingsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(122, Byte), Integer), CType(CType(232, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 5, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TimingsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.TimingsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TimingsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialNumberColumn, Me.EntryTimeColumn, Me.ExitTimeColumn, Me.EntryTypeColumn, Me.ExitTypeColumn, Me.EntryDeviceColumn, Me.ExitDeviceColumn})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TimingsGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.TimingsGrid.EnableHeadersVisualStyles = False
        Me.TimingsGrid.Location = New System.Drawing.Point(6, 22)
        Me.TimingsGrid.Name = "DataGridView1"
        Me.TimingsGrid.ReadOnly = True
        Me.TimingsGrid.RowHeadersVisible = False
        Me.TimingsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TimingsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.TimingsGrid.ShowCellErrors = False
        Me.TimingsGrid.ShowCellToolTips = False
        Me.TimingsGrid.ShowEditingIcon = False
        Me.TimingsGrid.ShowRowErrors = False
        Me.TimingsGrid.Size = New System.Drawing.Size(708, 377)
        Me.TimingsGrid.TabIndex = 100
        Me.TimingsGrid.TabStop = False
        '
        'SerialNumberColumn
        '
        Me.SerialNumberColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SerialNumberColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.SerialNumberColumn.HeaderText = "S.No."
        Me.SerialNumberColumn.Name = "DataGridViewTextBoxColumn35"
        Me.SerialNumberColumn.ReadOnly = True
        Me.SerialNumberColumn.Width = 55
        '
        'EntryTimeColumn
        '
        Me.EntryTimeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EntryTimeColumn.DataPropertyName = "EntryTime"
        Me.EntryTimeColumn.HeaderText = "Entry Time"
        Me.EntryTimeColumn.Name = "EntryTime"
        Me.EntryTimeColumn.ReadOnly = True
        '
        'ExitTimeColumn
        '
        Me.ExitTimeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExitTimeColumn.DataPropertyName = "ExitTime"
        Me.ExitTimeColumn.HeaderText = "Exit Time"
        Me.ExitTimeColumn.Name = "Ref"
        Me.ExitTimeColumn.ReadOnly = True
        '
        'EntryTypeColumn
        '
        Me.EntryTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EntryTypeColumn.DataPropertyName = "EntryType"
        Me.EntryTypeColumn.HeaderText = "Entry Type"
        Me.EntryTypeColumn.Name = "Machine"
        Me.EntryTypeColumn.ReadOnly = True
        Me.EntryTypeColumn.Width = 125
        '
        'ExitTypeColumn
        '
        Me.ExitTypeColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExitTypeColumn.DataPropertyName = "ExitType"
        Me.ExitTypeColumn.HeaderText = "Exit Type"
        Me.ExitTypeColumn.Name = "ExitType"
        Me.ExitTypeColumn.ReadOnly = True
        Me.ExitTypeColumn.Width = 125
        '
        'EntryDeviceColumn
        '
        Me.EntryDeviceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.EntryDeviceColumn.DataPropertyName = "EntryMachineId"
        Me.EntryDeviceColumn.HeaderText = "Entry Device"
        Me.EntryDeviceColumn.Name = "EntryDevice"
        Me.EntryDeviceColumn.ReadOnly = True
        '
        'ExitDeviceColumn
        '
        Me.ExitDeviceColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ExitDeviceColumn.DataPropertyName = "ExitMachineId"
        Me.ExitDeviceColumn.HeaderText = "Exit Device"
        Me.ExitDeviceColumn.Name = "ExitDevice"
        Me.ExitDeviceColumn.ReadOnly = True
        '
        'AttendanceTimingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(741, 427)
        Me.Controls.Add(Me.VisitHistoryGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmreportattendancetimings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attendance Timings"
        Me.VisitHistoryGroupBox.ResumeLayout(False)
        CType(Me.LoadingImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoRecordsImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimingsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents VisitHistoryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TimingsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents SerialNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EntryTimeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExitTimeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EntryTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExitTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EntryDeviceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExitDeviceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
