' Runs the customer profit report form's setup and starts its searches. On load it checks the
' edition and the user's rights, sets both date pickers to today, builds the column layouts of
' three in-memory tables and shows zero totals. A search click shows the loading state, binds a
' copy of the invoice table to the grid, stores the picker dates in _fromDate and _toDate, and
' starts SearchWorker. The Shown handler and Reset both end by clicking Search, so a first search
' runs as soon as the form appears. Closing while the worker runs cancels the close, sets
' _closeRequested, asks the worker to cancel and disables the form.
Partial Class CustomerProfitForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrintActionPanel As Panel
    Friend WithEvents PrintButton As PictureBox
    Friend WithEvents EmailActionPanel As Panel
    Friend WithEvents EmailButton As PictureBox
    Friend WithEvents PdfActionPanel As Panel
    Friend WithEvents ExportPdfButton As PictureBox
    Friend WithEvents ExcelActionPanel As Panel
    Friend WithEvents ExportExcelButton As PictureBox
    Friend WithEvents FilterPanel As Panel
    Friend WithEvents TotalAmountLabel As Label
    Friend WithEvents Last30DaysLabel As Label
    Friend WithEvents YesterdayLabel As Label
    Friend WithEvents TypeComboBox As ComboBox
    Friend WithEvents SearchTypeLabel As Label
    Friend WithEvents DateRangeLabel As Label
    Friend WithEvents TitleLabel As Label
    Friend WithEvents TodayLabel As Label
    Friend WithEvents Last7DaysLabel As Label
    Friend WithEvents SummaryPanel As Panel
    Friend WithEvents TotalLabel As Label
    Friend WithEvents ContentPanel As Panel
    Friend WithEvents DataGroupBox As GroupBox
    Friend WithEvents WaitMessageLabel As Label
    Friend WithEvents LoadingImage As PictureBox
    Friend WithEvents NoRecordsImage As PictureBox
    Friend WithEvents ResultsGrid As DataGridView
    Friend WithEvents FromDatePicker As DateTimePicker
    Friend WithEvents SearchButton As Button
    Friend WithEvents UptoDatePicker As DateTimePicker
    Friend WithEvents ResetButton As Button
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SerialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents ClientNameColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContactNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents HintToolTip As ToolTip

    Private Sub HandleLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When IsAdminMode is true the form is closed and the edition message shown; all of the
        ' setup below runs only in the other branch.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
            ' The right is looked up by report key and "View"; on denial Exit Sub skips the setup
            ' after the form is closed.
            If UserRights.IsAllowed("customerwise_profit_margin_report", "View") = False Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
                Exit Sub
            End If

            ' Without this the grid would add a column of its own for every DataTable column when
            ' a table copy is bound.
            ResultsGrid.AutoGenerateColumns = False
            ResultsGrid.RowTemplate.Height = 35

            ' Both pickers start at the current moment, but only the date part is stored, so a
            ' load at 15:40 gives a one-day range of today at midnight to today at midnight.
            FromDatePicker.Value = Now
            UptoDatePicker.Value = Now
            _fromDate = FromDatePicker.Value.Date
            _toDate = UptoDatePicker.Value.Date

            ' The combo box must hold at least one item, or setting index 0 throws
            ' ArgumentOutOfRangeException.
            TypeComboBox.SelectedIndex = 0
            ' Until a search fills it, the grid stays hidden and the no-records image is shown.
            LoadingImage.Visible = False
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False

            ' The schemas are added once per load; adding an existing column name again would
            ' throw DuplicateNameException.
            BuildInvoiceColumns()
            BuildSummaryColumns()
            BuildPurchaseColumns()

            ' Placeholder totals, formatted with the configured currency symbol, stay until a
            ' search sets new values.
            TotalAmountLabel.Text = "Total Amount : " + Defaults.CurrencySymbol + " 0.00"
            CogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " 0.00"
            TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " 0.00"
        End If
    End Sub

    Private Sub ApplyLiteRestrictions(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode = True Then
            ' Without the "report.export" role the grid allows only single-cell selection and no
            ' clipboard copy, and the four action buttons get the edition tooltip.
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                _isBusy = True

                HintToolTip.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HintToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If

        ' Runs in every case, so the first search for today's range starts as soon as the form is
        ' shown.
        SearchButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Amount, COGS and Margin are typed Decimal so they can be summed without parsing; the other
    ''' fields are strings except TranDate.
    ''' </summary>
    Private Sub BuildInvoiceColumns()
        _invoiceTable.Columns.Add("Id", GetType(String))
        _invoiceTable.Columns.Add("InvoiceTranId", GetType(String))
        _invoiceTable.Columns.Add("TranDate", GetType(Date))
        _invoiceTable.Columns.Add("InvoiceNo", GetType(String))
        _invoiceTable.Columns.Add("ClientName", GetType(String))
        _invoiceTable.Columns.Add("ContactNo", GetType(String))
        _invoiceTable.Columns.Add("ItemId", GetType(String))
        _invoiceTable.Columns.Add("Amount", GetType(Decimal))
        _invoiceTable.Columns.Add("COGS", GetType(Decimal))
        _invoiceTable.Columns.Add("Margin", GetType(Decimal))
        _invoiceTable.Columns.Add("AccountId", GetType(String))
    End Sub

    ''' <summary>
    ''' Seven generic string columns, so each value put here is already formatted text.
    ''' </summary>
    Private Sub BuildSummaryColumns()
        _reportTable.Columns.Add("Col1", GetType(String))
        _reportTable.Columns.Add("Col2", GetType(String))
        _reportTable.Columns.Add("Col3", GetType(String))
        _reportTable.Columns.Add("Col4", GetType(String))
        _reportTable.Columns.Add("Col5", GetType(String))
        _reportTable.Columns.Add("Col6", GetType(String))
        _reportTable.Columns.Add("Col7", GetType(String))
    End Sub

    Private Sub BuildPurchaseColumns()
        _purchaseTable.Columns.Add("ProductId", GetType(String))
        _purchaseTable.Columns.Add("PurchasePrice", GetType(Decimal))
        _purchaseTable.Columns.Add("Qty", GetType(Decimal))
        _purchaseTable.Columns.Add("IGSTRate", GetType(String))
        _purchaseTable.Columns.Add("StockTrackerId", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Restores the same type and dates as the load and then searches again.
    ''' </summary>
    Private Sub HandleResetClick(sender As Object, e As EventArgs) Handles ResetButton.Click
        TypeComboBox.SelectedIndex = 0
        FromDatePicker.Value = Now
        UptoDatePicker.Value = Now
        _fromDate = FromDatePicker.Value.Date
        _toDate = UptoDatePicker.Value.Date

        SearchButton.PerformClick()
    End Sub

    Private Sub ShowRowNumbers(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        ' Writes a one-based serial into the first cell, so row index 4 shows 5; the value is only
        ' written when it differs, so the repaint does not keep setting it.
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub HandleEscapeKey(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the normal close path, so a running search is cancelled before the
        ' form can close.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close is cancelled and the form disabled so no further input reaches it while the
        ' worker stops; _closeRequested records that a close was asked for.
        If SearchWorker.IsBusy Then
            _closeRequested = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub HandleSearchClick(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' RunWorkerAsync on a busy worker would throw InvalidOperationException, so a second click
        ' only shows a warning.
        If Not SearchWorker.IsBusy Then
            WaitMessageLabel.Text = "Please wait......preparing"
            WaitMessageLabel.Visible = True
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' The grid is bound to a copy, so it never holds the shared _invoiceTable itself.
            ResultsGrid.DataSource = _invoiceTable.Copy()
            ResultsGrid.Visible = False
            ' The dates are read here on the UI thread, before the worker starts, so the worker
            ' uses the range shown at click time.
            _fromDate = FromDatePicker.Value.Date
            _toDate = UptoDatePicker.Value.Date
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
