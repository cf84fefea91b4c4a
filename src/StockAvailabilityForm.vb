' Shows a stock-availability report that can be filtered by group, brand, item name, item code,
' rack, status and date, and exported as a PDF, a print job, an email or an Excel workbook. Load
' checks view rights, fills the lookup combos and the product suggestion dictionary, then creates
' the report and stock table columns before anything reads them. SearchButton_Click stores the
' filters in the search fields and starts LoadWorker. RunWorkerCompleted then binds a copy of
' dsspecification to the grid and shows totalstock. GetBalance, GetPurchasePrice and GetValuation
' work only on in-memory DataTables. The export buttons all read dsrepttable, whose layout depends
' on Defaults.ShowLogo.
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class StockAvailabilityForm
    ' localdb connection string
    Dim dbreaderstring As String = BillingData.GetConnectionString
    Dim conn As New SqlCeConnection(dbreaderstring)
    ''' <summary>
    ''' Grid source table; the grid is only ever bound to copies of it, and CellFormatting reads
    ''' this table's DefaultView by row index.
    ''' </summary>
    Dim dsspecification As New DataTable
    ''' <summary>
    ''' Ledger rows with ItemId, CrQty and DrQty columns, which GetBalance sums per product.
    ''' </summary>
    Dim dsproductserial As New DataTable
    Dim dsproducts As New DataTable
    ''' <summary>
    ''' Rows for the PDF, print, email and Excel exports; FnCreateTable gives it seven typed columns
    ''' or nine string columns, depending on Defaults.ShowLogo.
    ''' </summary>
    Dim dsrepttable As New DataTable
    ''' <summary>
    ''' Stock lots with price, quantity and tax rate per product, walked newest first by
    ''' GetValuation.
    ''' </summary>
    Dim dsproductstock As New DataTable
    ''' <summary>
    ''' Purchase rows; GetPurchasePrice takes the one with the highest ID for a product.
    ''' </summary>
    Dim dsproductpurchase As New DataTable
    Dim dsproductdisplay As New DataTable
    ''' <summary>
    ''' Set when the user closes the form while LoadWorker is busy, so RunWorkerCompleted closes the
    ''' form once the worker stops.
    ''' </summary>
    Dim issave As Boolean = False
    Dim searchdate As Date
    Dim searchstatus As String = String.Empty
    Dim searchsearchtype As String = String.Empty
    Dim searchstockstatus As String = String.Empty
    ''' <summary>
    ''' Grand total shown in TotalLabel and written to the TOTAL row of the Excel exports.
    ''' </summary>
    Dim totalstock As Decimal = 0
    Dim searchgroup As String = String.Empty
    Dim searchbrand As String = String.Empty
    Dim searchitem As String = String.Empty
    Dim searchlocationcode As String = String.Empty
    Dim searchitemcode As String = String.Empty
    ''' <summary>
    ''' Read from DashboardForm when this form is constructed, so later changes on the dashboard are
    ''' not picked up.
    ''' </summary>
    Dim searchval As String = (My.Forms.DashboardForm.CompareSymbol)
    Dim searchqty As String = String.Empty
    Dim dstax As New DataTable
    ''' <summary>
    ''' Maps each product name to its lower-cased form; the key is shown in the list and the value
    ''' is matched against the typed text.
    ''' </summary>
    Dim suggestions As New Dictionary(Of String, String)
    ''' <summary>
    ''' Tells ItemNameBox_Leave that focus is moving into the suggestion list on purpose, so the
    ''' list must stay open that one time.
    ''' </summary>
    Dim itemlistvisible As Boolean = False
    Dim doesProductsExist As Boolean = False
    ''' <summary>
    ''' When True, the Excel, PDF, print and email buttons return at once; only
    ''' StockAvailabilityForm_Shown sets it.
    ''' </summary>
    Dim isdemo As Boolean = False
    Dim stockrow As Long = 0
    Dim stockseriesrow As Long = 0
    Dim stocktracker As Long = 0
    ''' <summary>
    ''' Scratch results of the last GetBalance call, kept on the form rather than returned
    ''' separately.
    ''' </summary>
    Dim totalposqty As Decimal = 0
    Dim totalnegativeqty As Decimal = 0
    Dim totalbalancestock As Decimal = 0
    Dim dsreportheader As New DataTable
    Dim filepath As String = String.Empty

    Public Sub New()
        InitializeComponent()
#If False Then
        AddHandler LoadWorker.DoWork, AddressOf LoadWorker_DoWork
#End If
    End Sub

    ''' <summary>
    ''' Closes the form straight away when the user lacks View rights on the report, before any
    ''' lookup data is loaded.
    ''' </summary>
    Private Sub StockAvailabilityForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        'Users access privileges
        If UserRights.IsAllowed("stock_availabiity_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' The grid uses designer-defined columns; column 0 holds the serial number written in
        ' RowPrePaint and column 4 holds the stock colored in CellFormatting.
        ResultsGrid.AutoGenerateColumns = False

        ' Without the logo setting, grid columns 6 and 7 are hidden and column 1 is widened to
        ' fill the space, matching the seven-column report layout.
        If Defaults.ShowLogo = False Then
            ResultsGrid.Columns(7).Visible = False
            ResultsGrid.Columns(6).Visible = False
            ResultsGrid.Columns(1).Width = 495
        End If

        ResultsGroup.Text = "Stock availability as on " + (Format(Now, "dd-MM-yyyy"))

        ' Must run before the first keystroke in ItemNameBox, because the suggestion handlers read
        ' suggestions and doesProductsExist.
        Call FnListAutoComplete()
        Call FnLoadBrand()
        Call FnLoadGroup()
        Call FnLoadRack()

        ' Index 1 is the default stock status, and ResetButton_Click restores the same index.
        StatusCombo.SelectedIndex = 1
        DatePicker.Value = Now.Date

        ' Both column sets are created once per form instance; running these again would throw,
        ' because the columns already exist.
        Call FnCreateTable()
        Call FnCreateTable3()

        ResultsGrid.Visible = False
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ' The en-IN culture groups digits in lakhs, so 1234567.5 appears as 12,34,567.50 after the
        ' currency symbol.
        TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + totalstock.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

    End Sub
    ''' <summary>
    ''' Column order must match both the report definition chosen in FnReportviewer and the header
    ''' cells the Excel exports write over row 1.
    ''' </summary>
    Private Sub FnCreateTable()
        ' create columns of Table
        If Defaults.ShowLogo = False Then
            dsrepttable.Columns.Add("Serial", GetType(String))
            dsrepttable.Columns.Add("ItemName", GetType(String))
            dsrepttable.Columns.Add("ItemCode", GetType(String))
            dsrepttable.Columns.Add("Rack", GetType(String))
            dsrepttable.Columns.Add("Stock", GetType(String))
            dsrepttable.Columns.Add("Unit", GetType(String))
            dsrepttable.Columns.Add("Valuation", GetType(Decimal))
        Else
            dsrepttable.Columns.Add("Col1", GetType(String))
            dsrepttable.Columns.Add("Col2", GetType(String))
            dsrepttable.Columns.Add("Col3", GetType(String))
            dsrepttable.Columns.Add("Col4", GetType(String))
            dsrepttable.Columns.Add("Col5", GetType(String))
            dsrepttable.Columns.Add("Col6", GetType(String))
            dsrepttable.Columns.Add("Col7", GetType(String))
            dsrepttable.Columns.Add("Col8", GetType(String))
            dsrepttable.Columns.Add("Col9", GetType(String))
        End If

    End Sub

    ''' <summary>
    ''' Defines the lot table read by GetValuation; its rows are sorted by StockTrackerId, so that
    ''' column must hold increasing values for newer lots.
    ''' </summary>
    Private Sub FnCreateTable3()
        ' create columns of Table
        dsproductstock.Columns.Add("ProductId", GetType(String))
        dsproductstock.Columns.Add("PurchasePrice", GetType(Decimal))
        dsproductstock.Columns.Add("Qty", GetType(Decimal))
        dsproductstock.Columns.Add("IGSTRate", GetType(String))
        dsproductstock.Columns.Add("StockTrackerId", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' Clearing Text after binding leaves the combo blank, so an untouched filter counts as empty
    ''' in SearchButton_Click.
    ''' </summary>
    Private Sub FnLoadGroup()
        GroupCombo.DataSource = BillingData.LoadLookupTable("group")
        GroupCombo.ValueMember = "Id"
        GroupCombo.DisplayMember = "GroupName"
        GroupCombo.Text = ""
    End Sub

    Private Sub FnLoadBrand()
        BrandCombo.DataSource = BillingData.LoadLookupTable("brand")
        BrandCombo.ValueMember = "Id"
        BrandCombo.DisplayMember = "BrandName"
        BrandCombo.Text = ""
    End Sub

    ''' <summary>
    ''' Rack uses the same column as value and display, because the search filters on the rack text
    ''' itself, not on an id.
    ''' </summary>
    Private Sub FnLoadRack()
        RackCombo.DataSource = BillingData.LoadLookupTable("rack")
        RackCombo.ValueMember = "LocationRack"
        RackCombo.DisplayMember = "LocationRack"
        RackCombo.Text = ""
    End Sub
    ''' <summary>
    ''' Product names must be unique, because Dictionary.Add throws on a repeated key and Load would
    ''' then fail.
    ''' </summary>
    Private Sub FnListAutoComplete()

        dstax = BillingData.LoadLookupTable("product")

        ' check products exist in a datatable
        If dstax.Rows.Count > 0 Then
            doesProductsExist = True
        End If

        ' load dictionary of products 
        ' display autocompleteitems from dictionary 
        For Each row As DataRow In dstax.Rows
            ' The lower-cased copy lets ItemNameBox_TextChanged match without regard to case.
            suggestions.Add(row("ProductName").ToString, row("ProductName").ToString.ToLower)
        Next

    End Sub
    ''' <summary>
    ''' Lists every product whose lower-cased name contains the typed text anywhere, not just at the
    ''' start; for example "ill" matches "Drill Bit".
    ''' </summary>
    Private Sub ItemNameBox_TextChanged(sender As Object, e As EventArgs) Handles ItemNameBox.TextChanged
        If Trim(ItemNameBox.Text).Count > 0 Then
            SuggestionList.Items.Clear()
            If doesProductsExist Then
                Dim search As String
                ' Trim and ToLower here mirror the lower-cased dictionary values, so "  BOLT "
                ' finds "Hex bolt".
                search = Trim(ItemNameBox.Text).ToLower
                SuggestionList.BeginUpdate()

                For Each value In suggestions
                    If value.Value.Contains(search) Then
                        SuggestionList.Items.Add(value.Key)
                    End If
                Next

                SuggestionList.EndUpdate()
                ' Each row gets 20 pixels up to 19 items, so 7 matches give 140; from 20 items up
                ' the height is capped at 245 and the list scrolls.
                If SuggestionList.Items.Count > 0 Then
                    If SuggestionList.Items.Count < 20 Then
                        SuggestionList.Height = 20 * SuggestionList.Items.Count
                    Else
                        SuggestionList.Height = 245
                    End If
                    SuggestionList.Visible = True
                    ' Raised so the Leave event that follows a click into the list does not hide
                    ' it.
                    itemlistvisible = True
                Else
                    SuggestionList.Visible = False
                End If
                Exit Sub
            End If
        Else
            FnHideListBox()
        End If
    End Sub
    ''' <summary>
    ''' Items are cleared as well as hidden, so the next Down or Up key rebuilds the full list
    ''' without duplicating entries.
    ''' </summary>
    Private Sub FnHideListBox()
        SuggestionList.Visible = False
        SuggestionList.Items.Clear()
    End Sub
    ''' <summary>
    ''' Tab jumps to the code box; Down or PageDown opens the list at its first item, and Up or
    ''' PageUp opens it at its last item.
    ''' </summary>
    Private Sub ItemNameBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemNameBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            ItemCodeBox.Focus()
            FnHideListBox()
            e.Handled = True
            Exit Sub
        End If
        ' If the list is already showing filtered matches, focus just moves into it; otherwise
        ' every product is loaded, whatever is typed.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Next Then
            If SuggestionList.Visible Then
                SuggestionList.SelectedIndex = 0
                itemlistvisible = True
                SuggestionList.Focus()
                e.Handled = True
                Exit Sub
            End If
            ' An empty dictionary leaves the list hidden, and the block below then adds nothing
            ' and moves no focus.
            If suggestions.Count > 0 Then
                SuggestionList.Visible = True
            End If
            SuggestionList.BeginUpdate()
            For Each value In suggestions
                SuggestionList.Items.Add(value.Key)
            Next
            SuggestionList.EndUpdate()
            If SuggestionList.Items.Count > 0 Then
                If SuggestionList.Items.Count < 20 Then
                    SuggestionList.Height = 20 * SuggestionList.Items.Count
                Else
                    SuggestionList.Height = 245
                End If
                SuggestionList.SelectedIndex = 0
                itemlistvisible = True
                SuggestionList.Focus()
            End If
            e.Handled = True
        End If
        ' The same as the Down branch, except that the last item is selected, so the user can
        ' scroll upward from the bottom.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Prior Then
            If SuggestionList.Visible Then
                SuggestionList.SelectedIndex = SuggestionList.Items.Count - 1
                itemlistvisible = True
                SuggestionList.Focus()
                e.Handled = True
                Exit Sub
            End If
            If suggestions.Count > 0 Then
                SuggestionList.Visible = True
            End If
            SuggestionList.BeginUpdate()
            For Each value In suggestions
                SuggestionList.Items.Add(value.Key)
            Next
            SuggestionList.EndUpdate()
            If SuggestionList.Items.Count > 0 Then
                If SuggestionList.Items.Count < 20 Then
                    SuggestionList.Height = 20 * SuggestionList.Items.Count
                Else
                    SuggestionList.Height = 245
                End If
                SuggestionList.SelectedIndex = SuggestionList.Items.Count - 1
                itemlistvisible = True
                SuggestionList.Focus()
            End If
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter copies the highlighted name into ItemNameBox and moves on to the code box; Escape only
    ''' closes the list.
    ''' </summary>
    Private Sub SuggestionList_KeyDown(sender As Object, e As KeyEventArgs) Handles SuggestionList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemNameBox.Text = SuggestionList.SelectedItem
            ItemCodeBox.Focus()
            FnHideListBox()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            FnHideListBox()
            e.Handled = True
            Exit Sub
        End If
    End Sub
    Private Sub SuggestionList_MouseClick(sender As Object, e As MouseEventArgs) Handles SuggestionList.MouseClick

        If SuggestionList.Items.Count > 0 And SuggestionList.SelectedIndex > -1 Then
            ItemNameBox.Text = SuggestionList.SelectedItem
            ItemCodeBox.Focus()
            FnHideListBox()
        End If
    End Sub

    ''' <summary>
    ''' Skips hiding once when the flag is set, because focus is moving into the list; the flag is
    ''' reset so a later leave does hide it.
    ''' </summary>
    Private Sub ItemNameBox_Leave(sender As Object, e As EventArgs) Handles ItemNameBox.Leave
        If itemlistvisible Then
            itemlistvisible = False
            Exit Sub
        End If
        FnHideListBox()
    End Sub
    ''' <summary>
    ''' Tab normally moves focus before KeyDown runs, so it is caught here to accept the highlighted
    ''' name the same way Enter does.
    ''' </summary>
    Private Sub SuggestionList_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles SuggestionList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemNameBox.Text = SuggestionList.SelectedItem
            ItemCodeBox.Focus()
            FnHideListBox()
            ' Marking Tab as an input key stops the default focus move, which would otherwise skip
            ' past ItemCodeBox.
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Any focus loss closes the list, including focus moved away by the accept handlers above,
    ''' which have already hidden it.
    ''' </summary>
    Private Sub SuggestionList_LostFocus(sender As Object, e As EventArgs) Handles SuggestionList.LostFocus
        FnHideListBox()
    End Sub
    Private Sub form_click(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        FnHideListBox()
    End Sub
    ''' <summary>
    ''' With group, brand, item name and item code all blank, the search type is "ALL"; otherwise it
    ''' is "GENERAL", after group and brand names are resolved to ids. The rack filter applies in
    ''' both cases.
    ''' </summary>
    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        ' SelectedIndex is stored as text, so the default index 1 becomes "1".
        searchstockstatus = StatusCombo.SelectedIndex
        searchdate = DatePicker.Value.Date
        searchlocationcode = String.Empty
        ' validations
        If Trim(RackCombo.Text) <> "" Then
            searchlocationcode = Trim(RackCombo.Text)
        End If


        ' Rack alone does not make a search "GENERAL"; it is taken into searchlocationcode in both
        ' branches.
        If Trim(GroupCombo.Text) = "" And Trim(BrandCombo.Text) = "" And Trim(ItemNameBox.Text) = "" And Trim(ItemCodeBox.Text) = "" Then
            If LoadWorker.IsBusy <> True Then
                ResultsGroup.Text = "Stock availability as on " + (Format(searchdate, "dd-MM-yyyy"))
                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ' The grid is bound to a copy and hidden while the worker runs, so rows added to
                ' dsspecification off the UI thread never reach a bound control.
                ResultsGrid.DataSource = dsspecification.Copy
                ResultsGrid.Visible = False
                searchsearchtype = "ALL"
                LoadWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If

        ' validations
        searchgroup = String.Empty
        If Trim(GroupCombo.Text) <> "" Then
            ' In Visual Basic a String compared with Nothing is also equal when it is empty, so an
            ' id lookup that yields "" is rejected as well.
            searchgroup = BillingData.GetGroupIdByName(Trim(GroupCombo.Text))
            If searchgroup = Nothing Then
                MessageBox.Show("Select or enter valid group name")
                Exit Sub
            End If
        End If
        searchbrand = String.Empty
        If Trim(BrandCombo.Text) <> "" Then
            searchbrand = BillingData.GetBrandIdByName(Trim(BrandCombo.Text))
            If searchbrand = Nothing Then
                MessageBox.Show("Select or enter valid brand name")
                Exit Sub
            End If
        End If

        searchitem = String.Empty
        If Trim(ItemNameBox.Text) <> "" Then
            searchitem = Trim(ItemNameBox.Text)
            If searchitem = Nothing Then
                MessageBox.Show("Select or enter valid item name")
            End If
        End If

        searchitemcode = String.Empty
        If Trim(ItemCodeBox.Text) <> "" Then
            searchitemcode = Trim(ItemCodeBox.Text)
        End If

        ' Only one load can run at a time; a second click while busy shows a message instead of
        ' restarting the worker.
        If LoadWorker.IsBusy <> True Then
            ResultsGroup.Text = "Stock availability as on " + (Format(searchdate, "dd-MM-yyyy"))
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.DataSource = dsspecification.Copy
            ResultsGrid.Visible = False
            searchsearchtype = "GENERAL"
            LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after LoadWorker ends, so it is where results are shown.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' A close was requested during the load; the form now closes, and nothing is shown or
        ' reported.
        If issave Then
            Me.Close()
            issave = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Zero rows show the empty-state image instead of an empty grid.
        If dsspecification.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If
        ResultsGrid.RowTemplate.Height = 35
        ' Rebinding a fresh copy shows the loaded rows, and dsspecification stays free for the
        ' next load.
        ResultsGrid.DataSource = dsspecification.Copy
        ResultsGrid.ClearSelection()
        TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + totalstock.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    ''' <summary>
    ''' Numbers rows by their position on screen, so serials stay 1, 2, 3 after sorting or
    ''' filtering. The cell is written only when its value differs, which avoids a write on every
    ''' repaint.
    ''' </summary>
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub
    ''' <summary>
    ''' Colors the stock column red when the row's Balance is negative and green otherwise,
    ''' including zero.
    ''' </summary>
    Private Sub ResultsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        Dim stock As String
        Dim stockvalue As String
        stock = String.Empty
        stockvalue = String.Empty
        If e.RowIndex >= 0 Then
            If e.RowIndex <= (dsspecification.Rows.Count - 1) Then
                ' The grid row index is used directly as an index into dsspecification's
                ' DefaultView, so colors stay correct only while both keep the same row order.
                Dim row As DataRowView = dsspecification.DefaultView.Item(e.RowIndex)
                stock = Val(row("Balance").ToString)
                stockvalue = Val(row("Valuation").ToString)
                ' Val turns a blank or non-numeric Balance into 0, so such rows are shown green.
                If CDec(stock) < 0 Then
                    ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
                Else
                    ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green
                End If
            End If
        End If
    End Sub

    Private Sub StockAvailabilityForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Drops the table reference as the form closes.
    ''' </summary>
    Private Sub StockAvailabilityForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        dsspecification = Nothing
    End Sub
    ''' <summary>
    ''' If the worker is still running, the close is cancelled, a cancel is requested and the form
    ''' is disabled. RunWorkerCompleted then sees issave and closes the form.
    ''' </summary>
    Private Sub StockAvailabilityForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If LoadWorker.IsBusy = True Then
            issave = True
            If LoadWorker.IsBusy <> False Then
                ' Notify the worker thread that a cancel has been requested.
                ' The cancel will not actually happen until the thread in the 
                ' DoWork checks the LoadWorker.CancellationPending flag. 
                LoadWorker.CancelAsync()
                ' Cancelling stops the form from being disposed while the worker may still be
                ' using its tables.
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restores the same default filters as Load and empties the grid source, so a later export
    ''' warning depends only on dsrepttable.
    ''' </summary>
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        StatusCombo.SelectedIndex = 1
        ResultsGrid.Visible = False
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True

        BrandCombo.Text = ""
        ItemCodeBox.Text = ""
        GroupCombo.Text = ""
        ItemNameBox.Text = ""
        GroupCombo.Focus()
        DatePicker.Value = Now.Date
        RackCombo.Text = ""
        dsspecification.Rows.Clear()
        ' Nothing assigned to a Decimal is 0, so the label shows 0.00.
        totalstock = Nothing
        TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + totalstock.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))


    End Sub
    ''' <summary>
    ''' Balance is the sum of CrQty minus the sum of DrQty for the product; for example, receipts of
    ''' 10 and 5 with a sale of 3 give 12.
    ''' </summary>
    Public Function GetBalance(ByVal ProductId As String) As Decimal
        ' When no rows match, Compute returns DBNull, which ToString turns into an empty string
        ' and Val turns into 0.
        Dim totalpurchase As String = dsproductserial.Compute("Sum(CrQty)", "ItemId='" + ProductId + "'").ToString
        Dim totalsold As String = dsproductserial.Compute("Sum(DrQty)", "ItemId='" + ProductId + "'").ToString
        totalposqty = Val(totalpurchase.ToString)
        totalnegativeqty = Val(totalsold.ToString)
        ' The parts are kept in form fields, so each call overwrites the previous product's
        ' figures.
        totalbalancestock = totalposqty - totalnegativeqty
        Return totalbalancestock
    End Function
    ''' <summary>
    ''' Price from the newest purchase row, raised by its IGST rate; for example, 100 at 18 becomes
    ''' 118. If the product has no purchase rows, the untaxed purchase price from the product table
    ''' is used.
    ''' </summary>
    Public Function GetPurchasePrice(ByVal ProductId As String) As Decimal
        Dim selectedrow() As System.Data.DataRow
        Dim productprice As Decimal = 0
        Dim igstrate As String = String.Empty
        ' Sorting by ID DESC puts the newest purchase first, and only that row is used.
        selectedrow = dsproductpurchase.Select("ProductId='" + ProductId + "'", "ID DESC")
        If selectedrow.Length > 0 Then
            igstrate = String.Empty
            igstrate = selectedrow(0).Item("IGSTRate").ToString

            productprice = CDec(Val(selectedrow(0)("PurchasePrice").ToString))
            ' A blank or zero rate leaves the price untaxed.
            If Val(igstrate) > 0 Then
                Dim igstvalue As Decimal = (Val(igstrate)) / 100
                Dim gstvalue As Decimal = (productprice * igstvalue)
                productprice = productprice + gstvalue
            End If
        Else
            Dim selectedrowitem() As System.Data.DataRow
            ' The Id filter is not quoted, so ProductId must be numeric here; if no product row
            ' matches, indexing element 0 throws.
            selectedrowitem = dsproducts.Select("Id=" + ProductId, "ID")
            productprice = CDec(selectedrowitem(0).Item("PurchasePrice").ToString)
        End If
        Return productprice
    End Function
    ''' <summary>
    ''' Values a quantity by consuming stock lots newest first, each at its purchase price plus
    ''' IGST. For example, 12 units against lots of 5 at 100 with 18% and 10 at 50 with no tax give
    ''' 5×118 plus 7×50, which is 940.
    ''' </summary>
    Public Function GetValuation(ByVal ProductId As String, selectedseriesrow As Decimal) As Decimal
        Dim qty As Decimal = selectedseriesrow
        Dim rowselected As Decimal = selectedseriesrow
        Dim selectedrow() As System.Data.DataRow
        Dim productprice As Decimal = 0
        Dim igstrate As String = String.Empty
        Dim productpricewithgst As Decimal = 0

        ' StockTrackerId DESC makes the newest lot come first, so recent prices value most of the
        ' stock.
        selectedrow = dsproductstock.Select("ProductId='" + ProductId + "'", "StockTrackerId DESC")
        If selectedrow.Length > 0 Then
            For Each row In selectedrow
                igstrate = String.Empty
                igstrate = row.Item("IGSTRate").ToString
                ' Holds the quantity still unvalued before this lot is taken off, which is what
                ' the final partial lot is charged for.
                rowselected = qty
                ' A positive result means this lot is used up and the walk goes on; zero or below
                ' means this lot covers the rest.
                qty = Convert.ToDouble(qty) - Val(row.Item("Qty"))

                ' In the 12-unit example, the second lot leaves 7 − 10 = −3, so only the 7 units
                ' still needed are charged at 50.
                If qty <= 0 Then
                    'remaining quantity is covered by this stock row
                    productprice = Val(row.Item("PurchasePrice"))
                    If Val(igstrate) > 0 Then
                        Dim gstvalue As Decimal = Val(igstrate) / 100
                        gstvalue = productprice * gstvalue
                        productprice = productprice + gstvalue
                        productpricewithgst = productpricewithgst + (productprice * rowselected)
                    Else
                        productpricewithgst = productpricewithgst + (productprice * rowselected)
                    End If
                    Exit For
                Else
                    productprice = Val(row.Item("PurchasePrice"))
                    If Val(igstrate) > 0 Then
                        Dim igstvalue As Decimal = Val(igstrate) / 100
                        igstvalue = productprice * igstvalue
                        productprice = productprice + igstvalue
                        ' A fully used lot adds its whole quantity at the taxed price, 5 × 118 =
                        ' 590 in the example.
                        productpricewithgst = Convert.ToDouble(productpricewithgst) + (Convert.ToDouble(productprice) * Val(row.Item("Qty")))
                    Else
                        productpricewithgst = Convert.ToDouble(productpricewithgst) + (Convert.ToDouble(productprice) * Val(row.Item("Qty")))
                    End If
                End If
            Next

            'value any quantity left over at the item's purchase price
            If qty > 0 Then
                Dim selectedrowitem() As System.Data.DataRow
                selectedrowitem = dsproducts.Select("Id=" + ProductId, "ID")
                ' Units left over after every lot is used, for example 3 more than all lots
                ' together, are valued at the product's untaxed purchase price.
                productprice = CDec(selectedrowitem(0).Item("PurchasePrice").ToString)
                Dim remainingvalue As Decimal = productprice * qty
                productpricewithgst = productpricewithgst + remainingvalue
            End If
        Else
            ' With no lots at all, the whole quantity is valued at the product's untaxed purchase
            ' price, for example 4 × 250 = 1000.
            Dim selectedrowitem() As System.Data.DataRow
            selectedrowitem = dsproducts.Select("Id=" + ProductId, "ID")
            productprice = CDec(selectedrowitem(0).Item("PurchasePrice").ToString)
            productpricewithgst = productprice * selectedseriesrow
        End If
        Return productpricewithgst

    End Function
    ''' <summary>
    ''' The export, print and email buttons share FnReportviewer and differ only in the action
    ''' string passed to it; No on the dialog, which is the default button, does nothing.
    ''' </summary>
    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click

        If isdemo = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            FnReportviewer("EXPORT")
        End If

    End Sub
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If isdemo = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            FnReportviewer("PRINT")
        End If
    End Sub
    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click

        If isdemo = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            FnReportviewer("EMAIL")
        End If

    End Sub
    ''' <summary>
    ''' Builds one local report from the header data and dsrepttable and passes it to
    ''' InvoicePrinter2.HandleReportAction with the action string and a temp PDF path.
    ''' </summary>
    Private Sub FnReportviewer(ByVal printtype As String)

        ' Exits with a warning when dsrepttable has no rows, so no empty report is produced.
        If dsrepttable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim condition As String = String.Empty

        dsreportheader = BillingData.GetHeaderPrintData("")
        Cursor = Cursors.WaitCursor
        Dim report As New LocalReport        'inistialzed the Microsoft.Reporting.WinForms.LocalReport

        Try

            ' These data source names must match the datasets named in the embedded report
            ' definition, or rendering fails.
            report.DataSources.Add(New ReportDataSource("DataSet1", dsreportheader))
            report.DataSources.Add(New ReportDataSource("DataSet2", dsrepttable))
            ' The report template must fit the column set FnCreateTable chose for the same
            ' setting: the nine-column layout with the logo setting, the seven-column one without
            ' it.
            If Defaults.ShowLogo = True Then
                report.ReportEmbeddedResource = "ZalvoVia.rptstockavailablemultireport.rdlc"
            Else
                report.ReportEmbeddedResource = "ZalvoVia.rptstockavailablereport.rdlc"
            End If


            Dim tempfolder As String = String.Empty
            ' DIRECTORY FOR PATH
            tempfolder = System.IO.Path.Combine(System.IO.Path.GetTempPath, "ZalvoVia")
            If System.IO.Directory.Exists(tempfolder) Then
                System.IO.Directory.Delete(tempfolder, True)
                System.IO.Directory.CreateDirectory(tempfolder)
            Else
                System.IO.Directory.CreateDirectory(tempfolder)
            End If

            Dim reportfilename As String = "Current_Stock_Report.pdf"
            filepath = tempfolder + "\" + reportfilename 'create a temp file for PDF

            ' The returned text decides the message: "SUCCESS" confirms only exports, "INVALID"
            ' shows an error, and any other value shows nothing.
            Dim Message As String = InvoicePrinter2.HandleReportAction(printtype, tempfolder, reportfilename, filepath, report, "", "")

            report.Dispose()
            Cursor = Cursors.Default
            ' The report is already disposed and the cursor restored, so these messages only
            ' inform the user.
            If Message = "SUCCESS" Then
                If printtype = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf Message = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If
        Catch ex As Exception
            report.Dispose()
            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The Excel layout follows the same logo setting as dsrepttable's columns: seven columns or
    ''' nine.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If isdemo = True Then
            Exit Sub
        End If
        If Defaults.ShowLogo = False Then
            FnExcelGeneralBatch()
        Else
            FnMultiCurrencyExcelbatch()
        End If


    End Sub
    ''' <summary>
    ''' Writes dsrepttable to a single worksheet, replaces the header row with display names, adds a
    ''' bold TOTAL row, then saves where the user picks and opens the file.
    ''' </summary>
    Private Sub FnExcelGeneralBatch()

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            Try
                Using excel As New ExcelPackage()
                    Dim workSheet = excel.Workbook.Worksheets.Add("Current Stock")
                    ' True writes the column names into row 1, so data rows take rows 2 to N+1.
                    workSheet.Cells("A1").LoadFromDataTable(dsrepttable, True)
                    workSheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                    ' Addition binds tighter than &, so with 10 data rows this is cell D13,
                    ' leaving row 12 blank between the data and the total.
                    workSheet.Cells("D" & (dsrepttable.Rows.Count) + 3).Value = "TOTAL"
                    workSheet.Cells("E" & (dsrepttable.Rows.Count) + 3).Value = totalstock
                    workSheet.Cells("D" & (dsrepttable.Rows.Count) + 3).Style.Font.Bold = True
                    workSheet.Cells("E" & (dsrepttable.Rows.Count) + 3).Style.Font.Bold = True
                    workSheet.Column(1).Width = 15
                    workSheet.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    workSheet.Column(2).Width = 75
                    workSheet.Column(3).Width = 20
                    workSheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    workSheet.Column(4).Width = 15
                    workSheet.Column(5).Width = 15
                    workSheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    workSheet.Column(6).Width = 15
                    workSheet.Column(7).Width = 15
                    workSheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    ' These captions replace the DataTable column names that LoadFromDataTable
                    ' wrote into row 1.
                    workSheet.Cells("A1").Value = "SNo."
                    workSheet.Cells("B1").Value = "Item Name"
                    workSheet.Cells("C1").Value = "Item Code"
                    workSheet.Cells("D1").Value = "Location/Rack"
                    workSheet.Cells("E1").Value = "Current Stock"
                    workSheet.Cells("F1").Value = "UoM"
                    workSheet.Cells("G1").Value = "Valuation"
                    Dim allrowone As ExcelRange = workSheet.Cells("A1:G1")
                    allrowone.Style.Font.Bold = True
                    allrowone.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    allrowone.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    allrowone.Style.Fill.PatternType = ExcelFillStyle.Solid
                    allrowone.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                    Dim svfile1 As New SaveFileDialog
                    svfile1.FileName = "Current_Stock_Report"
                    svfile1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"

                    svfile1.FilterIndex = 1


                    If svfile1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' The file is created and closed first, then fully overwritten with the
                        ' package bytes.
                        File.Create(svfile1.FileName).Close()
                        File.WriteAllBytes(svfile1.FileName, excel.GetAsByteArray)
                        Cursor = Cursors.Default

                        ' Opens the saved workbook with the application the system links to its
                        ' extension.
                        Process.Start(svfile1.FileName)
                    End If
                    Cursor = Cursors.Default
                End Using
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' The same as FnExcelGeneralBatch for the nine-column layout; the total sits in columns H and
    ''' I, and the captions repeat Stock and UoM for the second pair of columns.
    ''' </summary>
    Private Sub FnMultiCurrencyExcelbatch()
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
            Try
                Using excel As New ExcelPackage()
                    Dim workSheet = excel.Workbook.Worksheets.Add("Current Stock")
                    workSheet.Cells("A1").LoadFromDataTable(dsrepttable, True)
                    workSheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                    ' With 10 data rows this writes TOTAL to H13 and the total to I13.
                    workSheet.Cells("H" & (dsrepttable.Rows.Count) + 3).Value = "TOTAL"
                    workSheet.Cells("I" & (dsrepttable.Rows.Count) + 3).Value = totalstock
                    workSheet.Cells("H" & (dsrepttable.Rows.Count) + 3).Style.Font.Bold = True
                    workSheet.Cells("I" & (dsrepttable.Rows.Count) + 3).Style.Font.Bold = True
                    workSheet.Column(1).Width = 15
                    workSheet.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    workSheet.Column(2).Width = 75
                    workSheet.Column(3).Width = 20
                    workSheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    workSheet.Column(4).Width = 15
                    workSheet.Column(5).Width = 15
                    workSheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    workSheet.Column(6).Width = 15
                    workSheet.Column(7).Width = 15
                    workSheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                    workSheet.Column(8).Width = 15
                    workSheet.Column(9).Width = 15
                    workSheet.Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right


                    workSheet.Cells("A1").Value = "SNo."
                    workSheet.Cells("B1").Value = "Item Name"
                    workSheet.Cells("C1").Value = "Item Code"
                    workSheet.Cells("D1").Value = "Location/Rack"
                    workSheet.Cells("E1").Value = "Stock"
                    workSheet.Cells("F1").Value = "UoM"
                    workSheet.Cells("G1").Value = "Stock"
                    workSheet.Cells("H1").Value = "UoM"
                    workSheet.Cells("I1").Value = "Valuation"
                    Dim allrowone As ExcelRange = workSheet.Cells("A1:I1")
                    allrowone.Style.Font.Bold = True
                    allrowone.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    allrowone.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    allrowone.Style.Fill.PatternType = ExcelFillStyle.Solid
                    allrowone.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                    Dim svfile1 As New SaveFileDialog
                    svfile1.FileName = "Current_Stock_Report"
                    svfile1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"

                    svfile1.FilterIndex = 1


                    If svfile1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        File.Create(svfile1.FileName).Close()
                        File.WriteAllBytes(svfile1.FileName, excel.GetAsByteArray)
                        Cursor = Cursors.Default

                        Process.Start(svfile1.FileName)
                    End If
                    Cursor = Cursors.Default
                End Using
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            Cursor = Cursors.Default
        End If


    End Sub

    ''' <summary>
    ''' In admin mode without the report.export role, the grid is limited to single-cell selection,
    ''' clipboard copy is turned off, and isdemo makes all four export buttons do nothing.
    ''' </summary>
    Private Sub StockAvailabilityForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ResultsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
            ' The flag is set in Shown, after Load, so the export handlers only check it once the
            ' form is visible.
            isdemo = True

            ToolTipHelp.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
            ToolTipHelp.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
            ToolTipHelp.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            ToolTipHelp.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")

        End If
    End Sub


End Class
