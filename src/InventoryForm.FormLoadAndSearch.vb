' Runs a per-invoice profit report form. On load it checks the edition mode and the user's view
' right, then gives three in-memory DataTables their column schemas and resets the dates and
' totals labels. On show it locks down grid selection and export tooltips in one mode, then clicks
' Search. Search copies today's picker dates into _fromDate and _uptoDate and starts
' BackgroundSearchWorker. Reset restores the defaults and searches again. Closing while the worker
' runs is held off: the worker is asked to cancel, _closeOnComplete is set, and the form is
' disabled instead of closing.
Partial Public Class InventoryForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ExcelExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents PdfExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents ProfitLabel As System.Windows.Forms.Label
    Friend WithEvents BackgroundSearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents CogsLabel As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents AmountLabel As System.Windows.Forms.Label
    Friend WithEvents ThirtyDaysLabel As System.Windows.Forms.Label
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderLabel As System.Windows.Forms.Label
    Friend WithEvents WaitMessageLabel As System.Windows.Forms.Label
    Friend WithEvents TodayLabel As System.Windows.Forms.Label
    Friend WithEvents ReportGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SevenDaysLabel As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UptoPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxAmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTipControl As System.Windows.Forms.ToolTip

#Region "Form Basic functions"

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When IsAdminMode is true the form closes and returns before any setup, so the tables get
        ' no columns on this path.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The right is looked up by the report key and "View". A denied user sees the message and
        ' the form closes before any columns or dates are set.
        If Not (UserRights.IsAllowed("invoicewise_profit_margin_report", "View")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' With auto-generation off, the grid keeps only its designer columns and does not add one
        ' per DataTable column.
        ReportGrid.AutoGenerateColumns = False
        ReportGrid.RowTemplate.Height = 35
        FromPicker.Value = Now
        UptoPicker.Value = Now
        ' Only the date part is stored, so both bounds are midnight today and the first search
        ' covers one day.
        _fromDate = FromPicker.Value.Date
        _uptoDate = UptoPicker.Value.Date
        TypeComboBox.SelectedIndex = 0
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ReportGrid.Visible = False
        ' The schemas must exist before OnSearchClick copies _resultTable. Adding a column name a
        ' second time would throw, so these calls suit the single Load event only.
        AddResultColumns()
        AddDetailColumns()
        AddStockTrackerColumns()
        ' Totals start at zero, for example "Total Amount : $ 0.00" when the currency symbol is
        ' "$".
        AmountLabel.Text = "Total Amount : " + Defaults.CurrencySymbol + " 0.00"
        CogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " 0.00"
        ProfitLabel.Text = "Profit : " + Defaults.CurrencySymbol + " 0.00"
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In admin mode without the "report.export" role, the grid allows one selected cell and no
        ' clipboard copy, and _isBusy is set before the export buttons get tooltips.
        If AccessControl.IsAdminMode AndAlso Not (AccessControl.IsRoleValid("report.export")) Then
            ReportGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ReportGrid.MultiSelect = False
            ReportGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            _isBusy = True
            ToolTipControl.SetToolTip(PdfExportButton, "This feature is not available in the Lite Edition.")
            ToolTipControl.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
            ToolTipControl.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            ToolTipControl.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If
        ' Every time the form is shown, a search runs at once for the dates set in Load.
        SearchButton.PerformClick()
    End Sub

#End Region

#Region "Form Designing"

    Private Sub AddResultColumns()
        ' TranDate is typed DateTime and the money columns are Decimal, so amounts keep exact
        ' decimal values rather than binary floating-point ones.
        _resultTable.Columns.Add("Id", GetType(String))
        _resultTable.Columns.Add("InvoiceTranId", GetType(String))
        _resultTable.Columns.Add("TranDate", GetType(DateTime))
        _resultTable.Columns.Add("InvoiceNo", GetType(String))
        _resultTable.Columns.Add("ClientName", GetType(String))
        _resultTable.Columns.Add("ContactNo", GetType(String))
        _resultTable.Columns.Add("ItemId", GetType(String))
        _resultTable.Columns.Add("Amount", GetType(Decimal))
        _resultTable.Columns.Add("COGS", GetType(Decimal))
        _resultTable.Columns.Add("Margin", GetType(Decimal))
    End Sub

    Private Sub AddDetailColumns()
        ' Eight columns, all strings, named only by position.
        _detailTable.Columns.Add("Col1", GetType(String))
        _detailTable.Columns.Add("Col2", GetType(String))
        _detailTable.Columns.Add("Col3", GetType(String))
        _detailTable.Columns.Add("Col4", GetType(String))
        _detailTable.Columns.Add("Col5", GetType(String))
        _detailTable.Columns.Add("Col6", GetType(String))
        _detailTable.Columns.Add("Col7", GetType(String))
        _detailTable.Columns.Add("Col8", GetType(String))
    End Sub

    Private Sub AddStockTrackerColumns()
        ' Prices and quantities are Decimal, and StockTrackerId is Decimal too, while ProductId
        ' and IGSTRate are strings.
        _stockTrackerTable.Columns.Add("ProductId", GetType(String))
        _stockTrackerTable.Columns.Add("PurchasePrice", GetType(Decimal))
        _stockTrackerTable.Columns.Add("Qty", GetType(Decimal))
        _stockTrackerTable.Columns.Add("IGSTRate", GetType(String))
        _stockTrackerTable.Columns.Add("StockTrackerId", GetType(Decimal))
    End Sub

#End Region

    Private Sub OnResetClick(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Puts back the same defaults as Load and searches again. If the worker is still busy, the
        ' click only shows the busy message.
        TypeComboBox.SelectedIndex = 0
        FromPicker.Value = Now
        UptoPicker.Value = Now
        _fromDate = FromPicker.Value.Date
        _uptoDate = UptoPicker.Value.Date
        SearchButton.PerformClick()
    End Sub

    Private Sub OnReportRowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ReportGrid.RowPrePaint
        ' Writes a 1-based serial into the first cell as each row paints, so row 0 shows 1 and row
        ' 4 shows 5. Rows with a negative index are skipped. The value is written only when it
        ' differs, which avoids setting a cell on every repaint.
        If e.RowIndex >= 0 AndAlso Not Equals(ReportGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(ReportGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ReportGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the normal close, so OnFormClosing still delays the close while a
        ' search runs.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

#Region "RetrieveStockMovement Background task code"

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' CancelAsync only requests a stop. e.Cancel keeps the form open and disabling it blocks
        ' further input until the worker finishes.
        If BackgroundSearchWorker.IsBusy Then
            _closeOnComplete = True
            If BackgroundSearchWorker.IsBusy Then
                BackgroundSearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If

        End If
    End Sub

    Private Sub OnSearchClick(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' RunWorkerAsync throws if the worker is already running, so a second search while busy
        ' only gets a message.
        If Not (BackgroundSearchWorker.IsBusy) Then
            ' Start the asynchronous operation 

            WaitMessageLabel.Text = "Please wait......preparing"
            WaitMessageLabel.Visible = True
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' DataTable.Copy gives the grid its own table, so later changes to _resultTable don't
            ' show in the grid until it is bound again.
            ReportGrid.DataSource = _resultTable.Copy()
            ReportGrid.Visible = False
            ' The range is read from the pickers here, before RunWorkerAsync, so changes to the
            ' pickers during the run do not alter these fields.
            _fromDate = FromPicker.Value.Date
            _uptoDate = UptoPicker.Value.Date
            BackgroundSearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

#End Region

End Class
