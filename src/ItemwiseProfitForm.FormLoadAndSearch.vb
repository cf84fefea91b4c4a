' Loads and drives the item-wise profit margin report screen. On Load it checks the edition and
' the View right, sets both date pickers to today, fills the group and brand lookups and defines
' the columns of three in-memory tables. Once the form is shown, it applies export restrictions
' and clicks Search. RunSearch turns the filters into shared fields (_fromDate, _toDate,
' FilterBrand, SelectedGroup, SelectedBrand), shows a waiting state and starts BackgroundSearch
' only when it is idle. Closing while that worker runs requests cancellation and refuses the
' close, and RowPrePaint keeps a serial number in the grid's first column.
Imports System.ComponentModel
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Container
Imports DevExpress.XtraRichEdit.Layout
Imports Newtonsoft.Json.Linq
Imports System.Net.Mail
Imports System.Drawing.Imaging
Imports System.Data.Common

Partial Public Class ItemwiseProfitForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBoxData As System.Windows.Forms.GroupBox
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents DateToPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateFromPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents AmountLabel2 As System.Windows.Forms.Label
    Friend WithEvents FiltersPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalsPanel As System.Windows.Forms.Panel
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents CaptionLabel As System.Windows.Forms.Label
    Friend WithEvents RangeLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TypeLabel2 As System.Windows.Forms.Label
    Friend WithEvents Last30DaysButton As System.Windows.Forms.Label
    Friend WithEvents TodayButton As System.Windows.Forms.Label
    Friend WithEvents YesterdayButton As System.Windows.Forms.Label
    Friend WithEvents Last7DaysButton As System.Windows.Forms.Label
    Friend WithEvents ImagePanel As System.Windows.Forms.Panel
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents ReportPanel As System.Windows.Forms.Panel
    Friend WithEvents LayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintPanel2 As System.Windows.Forms.Panel
    Friend WithEvents PrintButton2 As System.Windows.Forms.PictureBox
    Friend WithEvents EmailPanel2 As System.Windows.Forms.Panel
    Friend WithEvents EmailButton2 As System.Windows.Forms.PictureBox
    Friend WithEvents ExportPanel2 As System.Windows.Forms.Panel
    Friend WithEvents ExportPdfButton2 As System.Windows.Forms.PictureBox
    Friend WithEvents ExcelPanel As System.Windows.Forms.Panel
    Friend WithEvents ExcelExportButton2 As System.Windows.Forms.PictureBox
    Friend WithEvents WaitLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNoColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTypeColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtySoldColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxAmountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrandComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents BrandLabel2 As System.Windows.Forms.Label
    Friend WithEvents GroupComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupLabel2 As System.Windows.Forms.Label
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Set to True only in ApplyExportRestrictions, when admin mode lacks the report.export role.
    ''' </summary>
    Dim IsLITE As Boolean

    ''' <summary>
    ''' Each guard closes the form and exits before any control or table setup, so a refused user
    ''' never reaches LoadGroups or the column initialisers.
    ''' </summary>
    Private Sub FormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If Not UserRights.IsAllowed("itemwise_profit_margin_report", "View") = True Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ' With auto-generation off, the grid shows only its designer-defined columns, whatever
        ' columns the bound table carries.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowTemplate.Height = 35

        ' Both ends default to today. Taking .Date drops the time, so opening the form at 15:42
        ' stores today at 00:00 in both _fromDate and _toDate.
        Me.DateFromPicker.Value = Now
        Me.DateToPicker.Value = Now
        _fromDate = Me.DateFromPicker.Value.Date
        _toDate = Me.DateToPicker.Value.Date

        Me.TypeComboBox2.SelectedIndex = 0

        LoadGroups()
        LoadBrands()
        ' The form starts in the empty state, with the no-records image visible and the grid
        ' hidden.
        ImageLoading.Visible = False
        ImageNoRecords.Visible = True
        DataGridView1.Visible = False

        ' Each initialiser adds named columns to its table, so each must run only once per form
        ' instance; adding an existing column name to a DataTable throws.
        InitCogsColumns()

        InitSalesColumns()

        InitStockColumns()

        ' Totals start at zero in the form caption, currency symbol, space, amount, e.g. "Profit :
        ' " then the symbol then " 0.00".
        Me.AmountLabel2.Text = "Total Amount : " + Defaults.CurrencySymbol + " " + "0.00"
        Me.TotalCogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " " + "0.00"
        Me.TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " " + "0.00"

    End Sub

    ''' <summary>
    ''' Runs on Shown rather than Load, so the first search starts after the window is displayed.
    ''' Both branches end by clicking Search, which loads today's range.
    ''' </summary>
    Private Sub ApplyExportRestrictions(sender As Object, e As EventArgs) Handles Me.Shown

        If AccessControl.IsAdminMode Then
            ' Without the export role, the grid allows only single-cell selection and no clipboard
            ' copy, and the four output buttons get a Lite Edition tooltip.
            If AccessControl.IsRoleValid("report.export") = False Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                IsLITE = True
                ToolTipHelper.SetToolTip(ExcelExportButton2, "This feature is not available in the Lite Edition.")
                ToolTipHelper.SetToolTip(ExportPdfButton2, "This feature is not available in the Lite Edition.")
                ToolTipHelper.SetToolTip(EmailButton2, "This feature is not available in the Lite Edition.")
                ToolTipHelper.SetToolTip(PrintButton2, "This feature is not available in the Lite Edition.")
            End If
            Me.SearchButton.PerformClick()
            Exit Sub
        End If

        Me.SearchButton.PerformClick()

    End Sub

#Region "Labels"
    ''' <summary>
    ''' Schema of the table whose copy is bound to the grid in RunSearch. Amount, COGS and Margin
    ''' are Decimal, while Id, ItemId, ItemName and Qty are stored as String.
    ''' </summary>
    Private Sub InitSalesColumns()
        _salesTable.Columns.Add("Id", GetType(String))
        _salesTable.Columns.Add("ItemId", GetType(String))
        _salesTable.Columns.Add("ItemName", GetType(String))
        _salesTable.Columns.Add("Qty", GetType(String))
        _salesTable.Columns.Add("Amount", GetType(Decimal))
        _salesTable.Columns.Add("COGS", GetType(Decimal))
        _salesTable.Columns.Add("Margin", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Adds six generic String columns, Col1 to Col6, to ItemsTable.
    ''' </summary>
    Private Sub InitCogsColumns()
        ItemsTable.Columns.Add("Col1", GetType(String))
        ItemsTable.Columns.Add("Col2", GetType(String))
        ItemsTable.Columns.Add("Col3", GetType(String))
        ItemsTable.Columns.Add("Col4", GetType(String))
        ItemsTable.Columns.Add("Col5", GetType(String))
        ItemsTable.Columns.Add("Col6", GetType(String))

    End Sub

    ''' <summary>
    ''' TaxTable holds per-product purchase price, quantity, IGST rate and stock tracker id.
    ''' PurchasePrice, Qty and StockTrackerId are Decimal.
    ''' </summary>
    Private Sub InitStockColumns()
        TaxTable.Columns.Add("ProductId", GetType(String))
        TaxTable.Columns.Add("PurchasePrice", GetType(Decimal))
        TaxTable.Columns.Add("Qty", GetType(Decimal))
        TaxTable.Columns.Add("IGSTRate", GetType(String))
        TaxTable.Columns.Add("StockTrackerId", GetType(Decimal))
    End Sub
#End Region

    ''' <summary>
    ''' Binds the group lookup with Id as the value and GroupName as the display text. Clearing Text
    ''' afterwards leaves no group chosen, which RunSearch reads as no group filter.
    ''' </summary>
    Private Sub LoadGroups()

        Me.GroupComboBox2.DataSource = BillingData.LoadLookupTable("group")
        Me.GroupComboBox2.ValueMember = "Id"
        Me.GroupComboBox2.DisplayMember = "GroupName"
        Me.GroupComboBox2.Text = ""

    End Sub

    ''' <summary>
    ''' Binds the brand lookup the same way, with BrandName as the display text, and starts with the
    ''' box blank.
    ''' </summary>
    Private Sub LoadBrands()
        Me.BrandComboBox2.DataSource = BillingData.LoadLookupTable("brand")
        Me.BrandComboBox2.ValueMember = "Id"
        Me.BrandComboBox2.DisplayMember = "BrandName"
        Me.BrandComboBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Restores the same defaults as FormLoad (blank group and brand, the first type, today to
    ''' today) and reruns the search. With both boxes blank, RunSearch takes the ALL path.
    ''' </summary>
    Private Sub ResetFilters(sender As Object, e As EventArgs) Handles ResetButton.Click

        Me.GroupComboBox2.Text = ""
        Me.BrandComboBox2.Text = ""
        Me.TypeComboBox2.SelectedIndex = 0
        Me.DateFromPicker.Value = Now
        Me.DateToPicker.Value = Now
        _fromDate = Me.DateFromPicker.Value.Date
        _toDate = Me.DateToPicker.Value.Date
        Me.SearchButton.PerformClick()

    End Sub

    ''' <summary>
    ''' RowPrePaint fires for each row as it is drawn, so serial numbers follow display position:
    ''' the row at index 4 shows 5. The Equals test skips the write once the cell already holds that
    ''' Integer, because setting a value repaints the row.
    ''' </summary>
    Private Sub NumberRows(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub FormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While BackgroundSearch runs, the close is refused. Cancellation is requested, e.Cancel keeps
    ''' the form open and the form is disabled so no further input arrives. Me.IsBusy is set first.
    ''' </summary>
    Private Sub CancelBackgroundOnClose(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundSearch.IsBusy = True Then
            Me.IsBusy = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' There are two paths. With both group and brand blank, it skips the name lookups and sets
    ''' FilterBrand to ALL. Otherwise it resolves the entered names to ids and sets CUSTOM. Either
    ''' way the worker starts only when it is idle.
    ''' </summary>
    Private Sub RunSearch(sender As Object, e As EventArgs) Handles SearchButton.Click

        If Trim(GroupComboBox2.Text) = "" And Trim(BrandComboBox2.Text) = "" Then
            If Not BackgroundSearch.IsBusy() = True Then
                WaitLabel.Text = "Please wait......preparing"
                WaitLabel.Visible = True
                ImageLoading.Visible = True
                ImageNoRecords.Visible = False
                ' The grid is bound to a copy of _salesTable, not the table itself, and stays
                ' hidden behind the loading image while the worker runs.
                DataGridView1.DataSource = _salesTable.Copy
                DataGridView1.Visible = False
                _fromDate = DateFromPicker.Value.Date
                _toDate = DateToPicker.Value.Date
                FilterBrand = "ALL"
                BackgroundSearch.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Exit Sub
        End If

        ' Reset before the lookup so that a blank box leaves an empty id; for example, a
        ' brand-only search carries an empty SelectedGroup.
        SelectedGroup = String.Empty
        If Not Trim(GroupComboBox2.Text) = "" Then
            SelectedGroup = BillingData.GetGroupIdByName(Trim(GroupComboBox2.Text))
            ' If the lookup cannot match the entered name, the search stops with a message and the
            ' worker is not started.
            If SelectedGroup = vbNullString Then
                MessageBox.Show("Selected group is invalid!!")
                Exit Sub
            End If
        End If

        SelectedBrand = String.Empty
        If Not Trim(BrandComboBox2.Text) = "" Then
            SelectedBrand = BillingData.GetBrandIdByName(Trim(BrandComboBox2.Text))
            If SelectedBrand = vbNullString Then
                MessageBox.Show("Selected brand is invalid!!")
                Exit Sub
            End If
        End If

        ' Same screen and date preparation as the ALL path; only FilterBrand differs.
        If Not BackgroundSearch.IsBusy() = True Then
            WaitLabel.Text = "Please wait......preparing"
            WaitLabel.Visible = True
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.DataSource = _salesTable.Copy
            DataGridView1.Visible = False
            _fromDate = DateFromPicker.Value.Date
            _toDate = DateToPicker.Value.Date
            FilterBrand = "CUSTOM"
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub

End Class
