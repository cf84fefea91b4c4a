' Prepares the profit and loss summary window: it checks edition and user rights, sets the date
' range to today, builds the in-memory tables the search fills, and starts a search as soon as the
' window is shown. A search is always started by clicking SearchButton in code, whether from the
' first showing or from the last-seven-days shortcut. The date fields and the DataTables are
' shared state that the search code reads. Closing is held back while SearchWorker is running, so
' the form is not torn down in the middle of a search.
Imports System.Reflection
Imports Microsoft.Reporting.WinForms

Partial Public Class ProfitLossSummaryForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents YesterdayLabel As System.Windows.Forms.Label
    Friend WithEvents Last7DaysLabel As System.Windows.Forms.Label
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents UpToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpToLabel As System.Windows.Forms.Label
    Friend WithEvents FromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents DateRangePanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderPanel2 As System.Windows.Forms.Panel
    Friend WithEvents LoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ContentPanel As System.Windows.Forms.Panel
    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolbarPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExportPanel As System.Windows.Forms.Panel
    Friend WithEvents EmailButton As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel As System.Windows.Forms.Panel
    Friend WithEvents ExportPdfButton As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelExportButton As System.Windows.Forms.PictureBox
    Friend WithEvents WaitMessageLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Blank1Column and Blank2Column match the Blank1 and Blank2 columns of _summaryTable and act
    ''' as spacer columns in the grid.
    ''' </summary>
    Friend WithEvents Blank1Column As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTypeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtySoldColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Blank2Column As System.Windows.Forms.DataGridViewTextBoxColumn

    Private _cancelRequested As Boolean
    ''' <summary>
    ''' With As New on a list of names, each name gets its own separate DataTable, so the five
    ''' tables never share rows or columns.
    ''' </summary>
    Private _itemsTable, _expensesTable, _summaryTable, _profitSummaryTable, _costTable As New DataTable
#If False Then
    Private _fromDate, _toDate As Date
#End If

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When this mode is on, the form closes and shows the message before any table or control
        ' is set up.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If Not UserRights.IsAllowed("profit_loss_summary_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' Binding a DataTable would otherwise add a grid column for every table column, so only
        ' the designer columns are shown.
        ReportGrid.AutoGenerateColumns = False
        ' Both pickers start at today, so the automatic search on Shown covers only the current
        ' day.
        FromPicker.Value = Now()
        UpToPicker.Value = Now()
        _fromDate = FromPicker.Value.Date
        _toDate = UpToPicker.Value.Date
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ReportGrid.Visible = False
        ' These builders add columns to fixed tables and are called only here, because adding the
        ' same column name twice raises an exception.
        BuildItemColumns()
        BuildProfitSummaryColumns()
        BuildCostColumns()
        ' DoubleBuffered is protected on DataGridView, so reflection sets it to reduce flicker
        ' when large results repaint.
        ReportGrid.GetType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(ReportGrid, True, Nothing)
    End Sub

    ''' <summary>
    ''' Shown fires once, after the form is first shown, so the first search runs only once the
    ''' window is visible.
    ''' </summary>
    Private Sub SearchOnShown(sender As Object, e As EventArgs) Handles Me.Shown
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Eight generic string columns hold formatted text for the profit summary, not numbers.
    ''' </summary>
    Private Sub BuildProfitSummaryColumns()
        _profitSummaryTable.Columns.Add("Col1", GetType(String))
        _profitSummaryTable.Columns.Add("Col2", GetType(String))
        _profitSummaryTable.Columns.Add("Col3", GetType(String))
        _profitSummaryTable.Columns.Add("Col4", GetType(String))
        _profitSummaryTable.Columns.Add("Col5", GetType(String))
        _profitSummaryTable.Columns.Add("Col6", GetType(String))
        _profitSummaryTable.Columns.Add("Col7", GetType(String))
        _profitSummaryTable.Columns.Add("Col8", GetType(String))
    End Sub

    Private Sub BuildItemColumns()
        _itemsTable.Columns.Add("Id", GetType(String))
        _itemsTable.Columns.Add("ItemId", GetType(String))
        _itemsTable.Columns.Add("ItemName", GetType(String))
        _itemsTable.Columns.Add("Qty", GetType(String))
        ' Amount, COGS and Margin are Decimal so they can be added up and compared, while Qty
        ' stays text.
        _itemsTable.Columns.Add("Amount", GetType(Decimal))
        _itemsTable.Columns.Add("COGS", GetType(Decimal))
        _itemsTable.Columns.Add("Margin", GetType(Decimal))

        ' Every summary column is text because this table holds values already formatted for
        ' display.
        _summaryTable.Columns.Add("Blank1", GetType(String))
        _summaryTable.Columns.Add("ItemName", GetType(String))
        _summaryTable.Columns.Add("Amount", GetType(String))
        _summaryTable.Columns.Add("Share", GetType(String))
        _summaryTable.Columns.Add("Param", GetType(String))
        _summaryTable.Columns.Add("Blank2", GetType(String))

        _expensesTable.Columns.Add("Id", GetType(String))
        _expensesTable.Columns.Add("ExpenseName", GetType(String))
        _expensesTable.Columns.Add("Amount", GetType(Decimal))
    End Sub
    Private Sub BuildCostColumns()
        _costTable.Columns.Add("ProductId", GetType(String))
        _costTable.Columns.Add("PurchasePrice", GetType(Decimal))
        _costTable.Columns.Add("Qty", GetType(Decimal))
        _costTable.Columns.Add("IGSTRate", GetType(String))
        ' StockTrackerId is typed Decimal, not String like ProductId.
        _costTable.Columns.Add("StockTrackerId", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Disabling both pickers keeps the user from editing the fixed seven-day range that this
    ''' shortcut sets.
    ''' </summary>
    Private Sub OnLast7DaysClick(sender As Object, e As EventArgs)
        FromPicker.Enabled = False
        UpToPicker.Enabled = False
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        ' Dropping the time part means the range covers whole days.
        _fromDate = FromPicker.Value.Date
        _toDate = UpToPicker.Value.Date
        SearchButton.PerformClick()
    End Sub
    ''' <summary>
    ''' Escape goes through Close, so the busy check in OnFormClosing still applies.
    ''' </summary>
    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While the worker is busy, the close is refused: the flag records that the close came
        ' during a search, cancellation is requested, and the disabled form blocks further input.
        If SearchWorker.IsBusy Then
            _cancelRequested = True
            SearchWorker.CancelAsync()
            e.Cancel = True
            Me.Enabled = False
        End If
    End Sub
End Class
