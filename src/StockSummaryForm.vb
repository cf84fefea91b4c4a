' Builds a stock summary for a date range and shows it in a grid. For each product it reports
' opening stock, inward and outward quantities inside the range, closing stock, net change and a
' low-stock flag, and the result can be printed, emailed or exported to PDF or Excel. The search
' button copies the filters and both dates into fields, then starts a BackgroundWorker. The worker
' queries the ItemRegister movements and the ProductMaster rows and fills the shared ReportTable,
' and the completion handler binds a copy of that table to the grid. ReportTable itself feeds the
' report output and the Excel export, so both reflect the last completed load. A product-name text
' box has its own suggestion list, built from an in-memory dictionary of product names.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.IO
Imports System.Globalization
Imports OfficeOpenXml

Public Class StockSummaryForm
    ''' <summary>
    ''' The connection string is read once when the form is constructed, and each query in the
    ''' worker opens its own short-lived connection from it.
    ''' </summary>
    Private ApplicationDBConnectionString As String = BillingData.GetConnectionString()
    Dim sqlConnection As SqlCeConnection = New SqlCeConnection(ApplicationDBConnectionString)
    Private CurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    Private ProductList As DataTable = New DataTable

    ''' <summary>
    ''' Maps each product name to its lowercase form. The key is what the suggestion list shows, and
    ''' the value is what typed text is matched against, which makes the filter case-insensitive.
    ''' </summary>
    Private dictitemnames As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set to True just before focus moves from the text box into the suggestion list, so the text
    ''' box's Leave handler keeps the list open that one time; Leave then resets it.
    ''' </summary>
    Private listboxshowing As Boolean = False
    ''' <summary>
    ''' True only when the product lookup returned at least one row. While it is False, the click
    ''' and typing handlers build no suggestion list.
    ''' </summary>
    Private allowweblookup As Boolean = False
    Private maxitems As String = String.Empty
    ''' <summary>
    ''' ALL when no filter was entered and GENERAL otherwise; LoadWorker_DoWork picks its product
    ''' query from this value.
    ''' </summary>
    Private ReportSearchType As String = String.Empty

    ''' <summary>
    ''' Every column is String, so quantities are stored already formatted. The table is refilled on
    ''' the worker thread and read afterwards by the grid binding, the report and the Excel export.
    ''' </summary>
    Dim ReportTable As DataTable = New DataTable
    ''' <summary>
    ''' Holds movements dated before the opening date; their credit and debit totals give each
    ''' item's opening stock.
    ''' </summary>
    Dim OpenStockTable As DataTable = New DataTable
    ''' <summary>
    ''' Holds movements dated inside the selected range; their totals give the inward and outward
    ''' columns.
    ''' </summary>
    Dim CurrentStockTable As DataTable = New DataTable
    Dim StopLoadGridTask As Boolean = False
    Dim StockSummaryIncludeZeroOpening As Boolean = False
    Dim LicenceRestrictedFeature As Boolean = False
    ''' <summary>
    ''' Holds the group id looked up from the combo box text; an empty string means no group filter.
    ''' </summary>
    Dim ReportGroupSearch As String = String.Empty
    Dim ReportBrandSearch As String = String.Empty
    ''' <summary>
    ''' Holds the trimmed product text, not an id; it is matched with LIKE, so it acts as a
    ''' substring filter.
    ''' </summary>
    Dim ReportProductSearch As String = String.Empty
    ''' <summary>
    ''' The search handlers copy both dates from the pickers on the UI thread, so the worker reads
    ''' plain fields and never touches the controls.
    ''' </summary>
    Dim OpeningDate As Date
    Dim ClosingDate As Date
    ''' <summary>
    ''' Set when the user closes the form while a load is running; the completion handler then
    ''' performs the close.
    ''' </summary>
    Dim CloseFormAfterSilentOpearation As Boolean = False
    ''' <summary>
    ''' Shown sets this to True when the role check fails, and while it is True the print, PDF,
    ''' email and Excel handlers return at once.
    ''' </summary>
    Dim PrintingExportingEmailingAvailable As Boolean = False
    Dim ProductTable As DataTable = New DataTable
    Dim ReportFilePath As String = String.Empty

    Private Sub StockSummaryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' The rights check runs before any lookup is loaded, so a denied user sees the message and
        ' the form closes without querying data.
        If UserRights.IsAllowed("stock_summary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' The default period is the date returned by AddDaysTo for -30 days, through to today.
        FromPicker.Value = AppUtilities.AddDaysTo(Now(), -30)
        UpToPicker.Value = Now()

        ' Seeding the date fields here means an export made before the first search still has a
        ' period for its title and file name.
        OpeningDate = FromPicker.Value.Date
        ClosingDate = UpToPicker.Value.Date

        ' The columns must exist before the worker adds rows, and it adds them by position in
        ' exactly this order.
        SetupReportTable()

        'Load brand and group at start
        LoadBrandDropDown()
        LoadGroupDropDown()
        LoadProductAutocomplete()

        ' The form starts with the no-records image until the first load finishes.
        StockGrid.Visible = False
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        StockGrid.RowTemplate.Height = 35
    End Sub

    ''' <summary>
    ''' Column order matters: DoWork adds rows positionally, the grid hides index 7 (LowStock), and
    ''' the Excel export labels columns A to H in this order.
    ''' </summary>
    Private Sub SetupReportTable()
        ReportTable.Columns.Add("SNo", GetType(String))
        ReportTable.Columns.Add("ProductName", GetType(String))
        ReportTable.Columns.Add("Opening", GetType(String))
        ReportTable.Columns.Add("Inward", GetType(String))
        ReportTable.Columns.Add("Outward", GetType(String))
        ReportTable.Columns.Add("Closing", GetType(String))
        ReportTable.Columns.Add("NetChange", GetType(String))
        ReportTable.Columns.Add("LowStock", GetType(String))
    End Sub

    Private Sub LoadGroupDropDown()
        ' The text is cleared after binding so no group is preselected; blank text means no group
        ' filter in SearchButton_Click.
        GroupComboBox.DataSource = BillingData.LoadLookupTable("group")
        GroupComboBox.ValueMember = "Id"
        GroupComboBox.DisplayMember = "GroupName"
        GroupComboBox.Text = ""
    End Sub

    Private Sub LoadBrandDropDown()
        ' The text is blanked the same way as the group box, so an untouched brand box adds no
        ' brand filter.
        BrandComboBox.DataSource = BillingData.LoadLookupTable("brand")
        BrandComboBox.ValueMember = "Id"
        BrandComboBox.DisplayMember = "BrandName"
        BrandComboBox.Text = ""
    End Sub

    Private Sub LoadProductAutocomplete()
        ' Replaces the product list and adds to the name dictionary; it runs once from Load.
        ProductList = BillingData.LoadLookupTable("product")

        ' Suggestions are enabled only when at least one product exists.
        If ProductList.Rows.Count > 0 Then allowweblookup = True

        For Each item As DataRow In ProductList.Rows
            ' Product names must be unique here, because Dictionary.Add throws an
            ' ArgumentException on a repeated key, and that would stop the form's Load.
            dictitemnames.Add(item("ProductName").ToString(), item("ProductName").ToString().ToLower())
        Next
    End Sub

    ''' <summary>
    ''' Works as a toggle: a click while the list is shown hides it, and a click while it is hidden
    ''' fills it with every product name.
    ''' </summary>
    Private Sub ShowItemsImage_Click(sender As Object, e As EventArgs) Handles ShowItemsImage.Click
        ' The list is cleared before the visibility test, so hiding it also empties it.
        ItemsList.Items.Clear()

        If ItemsList.Visible = True Then
            ItemsList.Visible = False
            Exit Sub
        End If

        If allowweblookup = True Then

            ItemsList.BeginUpdate()

            For Each item As KeyValuePair(Of String, String) In dictitemnames
                ItemsList.Items.Add(item.Key)
            Next

            ItemsList.EndUpdate()

            If ItemsList.Items.Count > 0 Then
                ' The height is 20 pixels per item, capped for long lists. For example, 5 items
                ' give a height of 100, while 20 or more items use the fixed 245.
                If ItemsList.Items.Count < 20 Then
                    ItemsList.Height = 20 * ItemsList.Items.Count
                Else
                    ItemsList.Height = 245
                End If

                ItemsList.Visible = True
                ' The flag is set before Focus, because moving focus raises the text box's Leave
                ' event, and that handler would otherwise hide the list.
                listboxshowing = True
                ItemsList.Focus()
            End If
        End If

    End Sub

    Private Sub ItemsTextBox_TextChanged(sender As Object, e As EventArgs) Handles ItemsTextBox.TextChanged
        Dim EnteredQuery As String

        ' Text made only of spaces counts as empty and clears the suggestions.
        If Trim(ItemsTextBox.Text).Count > 0 Then

            ItemsList.Items.Clear()

            If allowweblookup = True Then
                EnteredQuery = Trim(ItemsTextBox.Text).ToLower()

                ItemsList.BeginUpdate()

                For Each item As KeyValuePair(Of String, String) In dictitemnames
                    ' Matching is a substring test on the lowercase name. For example, typing
                    ' "Soap" becomes "soap" and matches a product named "Bath Soap".
                    If item.Value.Contains(EnteredQuery) Then
                        ItemsList.Items.Add(item.Key)
                    End If
                Next

                ItemsList.EndUpdate()

                If ItemsList.Items.Count > 0 Then
                    If ItemsList.Items.Count < 20 Then
                        ItemsList.Height = 20 * ItemsList.Items.Count
                    Else
                        ItemsList.Height = 245
                    End If

                    ItemsList.Visible = True
                    listboxshowing = True
                Else
                    ' When nothing matches, the list is hidden but the text is kept, so a
                    ' free-text search can still be run.
                    ItemsList.Visible = False
                End If

            End If

        Else
            ClearAutoCompleteResult()
        End If

    End Sub

    Private Sub ClearAutoCompleteResult()
        ItemsList.Visible = False
        ItemsList.Items.Clear()
    End Sub

    Private Sub ItemsTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemsTextBox.KeyDown
        ' Tab leaves for the From date picker and closes the suggestions. Handled stops the key
        ' from being processed a second time.
        If e.KeyCode = Keys.Tab Then
            FromPicker.Focus()
            ClearAutoCompleteResult()
            e.Handled = True
            Exit Sub
        End If

        ' Down or PageDown enters the list at its first item. If the list is hidden, it is first
        ' filled with every name.
        If e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Down Then
            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = 0
                listboxshowing = True
                ItemsList.Focus()
                e.Handled = True
                Exit Sub
            Else
                ' The list is shown only when names exist; the later count check then decides
                ' whether it takes focus.
                If dictitemnames.Count > 0 Then
                    ItemsList.Visible = True
                End If

                ItemsList.BeginUpdate()

                For Each item As KeyValuePair(Of String, String) In dictitemnames
                    ItemsList.Items.Add(item.Key)
                Next

                ItemsList.EndUpdate()

                If ItemsList.Items.Count > 0 Then
                    If ItemsList.Items.Count < 20 Then
                        ItemsList.Height = 20 * ItemsList.Items.Count
                    Else
                        ItemsList.Height = 245
                    End If


                    ItemsList.SelectedIndex = 0
                    listboxshowing = True
                    ItemsList.Focus()

                End If

                e.Handled = True
            End If
        End If

        ' Up or PageUp works like Down but selects the last item, so the user can start from the
        ' bottom of the list.
        If e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then
            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                listboxshowing = True
                ItemsList.Focus()
                e.Handled = True
                Exit Sub
            Else
                If dictitemnames.Count > 0 Then
                    ItemsList.Visible = True
                End If

                ItemsList.BeginUpdate()

                For Each item As KeyValuePair(Of String, String) In dictitemnames
                    ItemsList.Items.Add(item.Key)
                Next

                ItemsList.EndUpdate()

                If ItemsList.Items.Count > 0 Then
                    If ItemsList.Items.Count < 20 Then
                        ItemsList.Height = 20 * ItemsList.Items.Count
                    Else
                        ItemsList.Height = 245
                    End If

                    ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                    listboxshowing = True
                    ItemsList.Focus()

                End If

                e.Handled = True
            End If
        End If
    End Sub

    Private Sub ItemsList_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemsList.KeyDown
        ' Enter copies the selected name into the text box, which raises TextChanged and rebuilds
        ' the list; ClearAutoCompleteResult then hides it again.
        If e.KeyCode = Keys.Enter Then
            ItemsTextBox.Text = ItemsList.SelectedItem
            FromPicker.Focus()
            ClearAutoCompleteResult()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            ClearAutoCompleteResult()
            e.Handled = True
        End If
    End Sub

    Private Sub ItemsList_MouseClick(sender As Object, e As MouseEventArgs) Handles ItemsList.MouseClick
        ' The click is ignored unless an item is actually selected, so clicking an empty part of
        ' the list changes nothing.
        If ItemsList.Items.Count > 0 And ItemsList.SelectedIndex > -1 Then
            ItemsTextBox.Text = ItemsList.SelectedItem
            FromPicker.Focus()
            ClearAutoCompleteResult()
        End If
    End Sub

    ''' <summary>
    ''' When focus moved into the list on purpose, the list stays open once and the flag is cleared;
    ''' any other exit closes the suggestions.
    ''' </summary>
    Private Sub ItemsTextBox_Leave(sender As Object, e As EventArgs) Handles ItemsTextBox.Leave
        If listboxshowing = True Then
            listboxshowing = False
            Exit Sub
        Else
            ClearAutoCompleteResult()
        End If
    End Sub

    Private Sub ItemsList_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsList.PreviewKeyDown
        ' Tab chooses the selected item. Marking it as an input key keeps the form's normal Tab
        ' navigation from moving focus a second time.
        If e.KeyData = Keys.Tab Then
            ItemsTextBox.Text = ItemsList.SelectedItem
            FromPicker.Focus()
            ClearAutoCompleteResult()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Any loss of focus closes the list, including one caused by clicking elsewhere on the form.
    ''' </summary>
    Private Sub ItemsList_LostFocus(sender As Object, e As EventArgs) Handles ItemsList.LostFocus
        ClearAutoCompleteResult()
    End Sub

    Private Sub StockSummaryForm_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick
        ClearAutoCompleteResult()
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' With no group, brand or product text, the search runs in ALL mode and covers every
        ' product.
        If Trim(GroupComboBox.Text) = "" And Trim(BrandComboBox.Text) = "" And Trim(ItemsTextBox.Text) = "" Then
            ' Only one load may run at a time, because the worker refills the shared ReportTable
            ' and the stock tables.
            If Not LoadWorker.IsBusy() Then
                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                StockGrid.Visible = False
                ReportSearchType = "ALL"

                ' Both dates are truncated to midnight and copied before the worker starts.
                OpeningDate = FromPicker.Value.Date
                ClosingDate = UpToPicker.Value.Date

                LoadWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        Else
            ' Each filter is reset before its lookup, so a value from an earlier search cannot
            ' carry over into this one.
            ReportGroupSearch = String.Empty
            If Trim(GroupComboBox.Text) <> "" Then
                ReportGroupSearch = BillingData.GetGroupIdByName(Trim(GroupComboBox.Text))
                ' In Visual Basic, comparing a string to Nothing is also true for "". An unmatched
                ' name stops the search after the message.
                If ReportGroupSearch = Nothing Then MessageBox.Show("Select or enter valid group name") : Exit Sub
            End If

            ReportBrandSearch = String.Empty
            If Trim(BrandComboBox.Text) <> "" Then
                ReportBrandSearch = BillingData.GetBrandIdByName(Trim(BrandComboBox.Text))
                If ReportBrandSearch = Nothing Then MessageBox.Show("Select or enter valid brand name") : Exit Sub
            End If

            ReportProductSearch = String.Empty
            If Trim(ItemsTextBox.Text) <> "" Then
                ' The product text is passed on as typed (trimmed); DoWork wraps it for a LIKE
                ' match.
                ReportProductSearch = Trim(ItemsTextBox.Text)
            End If

            OpeningDate = FromPicker.Value.Date
            ClosingDate = UpToPicker.Value.Date

            ' GENERAL is set only on this path, which is reached when at least one of the three
            ' boxes has text.
            If Not LoadWorker.IsBusy() Then
                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                StockGrid.Visible = False
                ReportSearchType = "GENERAL"
                LoadWorker.RunWorkerAsync()
            Else
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and uses only fields, so all control access stays in the click and
    ''' completion handlers.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        ' Clearing the table first means the new rows replace the earlier ones, and SNo restarts
        ' at 1.
        ReportTable.Clear()

        Dim Query As String = String.Empty

        'Get stock movements within the period
        If StockSummaryIncludeZeroOpening Then
            ' Both branches run the same query, which returns every movement whose date lies
            ' within the inclusive range.
            Query = "Select ItemId, CrQty, DrQty from ItemRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Else
            Query = "Select ItemId, CrQty, DrQty from ItemRegister WHERE Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        End If


        Using sqlConnection As New SqlCeConnection(ApplicationDBConnectionString)
            Using sqlCommand As New SqlCeCommand(Query, sqlConnection)
                With sqlCommand
                    .Parameters.AddWithValue("FromDate", OpeningDate)
                    .Parameters.AddWithValue("ToDate", ClosingDate)
                End With
                Using sqlAdapter As New SqlCeDataAdapter(sqlCommand)
                    CurrentStockTable = New DataTable()
                    sqlAdapter.Fill(CurrentStockTable)
                End Using
            End Using
        End Using


        ' Everything before the opening date makes up the opening balance, so this query has no
        ' lower bound.
        Query = "Select ItemId, CrQty, DrQty from ItemRegister WHERE Deleted = 0 and TranDate < @FromDate"

        Using sqlConnection As New SqlCeConnection(ApplicationDBConnectionString)
            Using sqlCommand As New SqlCeCommand(Query, sqlConnection)
                sqlCommand.Parameters.AddWithValue("FromDate", OpeningDate)
                Using sqlAdapter As New SqlCeDataAdapter(sqlCommand)
                    OpenStockTable = New DataTable()
                    sqlAdapter.Fill(OpenStockTable)
                End Using
            End Using
        End Using

        'SET QUERY FOR FETCHING ITEMS DEPENDING ON SEARCH
        Dim SearchItemTable As DataTable
        ' In GENERAL mode at least one filter is non-empty, so exactly one of the seven
        ' combinations below matches and sets the query.
        If ReportSearchType = "GENERAL" Then
            If ReportGroupSearch <> String.Empty And ReportBrandSearch = String.Empty And ReportProductSearch = String.Empty Then
                Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where GroupName = @GroupId and Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
            End If

            If ReportGroupSearch = String.Empty And ReportBrandSearch <> String.Empty And ReportProductSearch = String.Empty Then
                Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where Brand = @BrandId and Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
            End If

            If ReportGroupSearch = String.Empty And ReportBrandSearch = String.Empty And ReportProductSearch <> String.Empty Then
                Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where ProductName like @ItemName and Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
            End If

            If ReportGroupSearch <> String.Empty And ReportBrandSearch <> String.Empty And ReportProductSearch = String.Empty Then
                Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where GroupName = @GroupId and Brand = @BrandId and Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
            End If

            If ReportGroupSearch <> String.Empty And ReportBrandSearch = String.Empty And ReportProductSearch <> String.Empty Then
                Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where GroupName = @GroupId and ProductName like @ItemName and Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
            End If

            If ReportGroupSearch = String.Empty And ReportBrandSearch <> String.Empty And ReportProductSearch <> String.Empty Then
                Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where Brand = @BrandId and ProductName like @ItemName and Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
            End If

            If ReportGroupSearch <> String.Empty And ReportBrandSearch <> String.Empty And ReportProductSearch <> String.Empty Then
                Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where GroupName = @GroupId and Brand = @BrandId and ProductName like @ItemName and Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
            End If
        Else
            ' ALL mode lists every non-deleted, non-internal product, with the newest Id first.
            Query = "Select Id, ProductName, ReorderingLevel from ProductMaster where Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"
        End If

        SearchItemTable = New DataTable()

        Using sqlConnection As New SqlCeConnection(ApplicationDBConnectionString)
            Using sqlCommand As New SqlCeCommand(Query, sqlConnection)
                With sqlCommand
                    ' All four parameters are added whichever query was chosen. The percent signs
                    ' make the match a substring test; for example, "oil" becomes "%oil%".
                    .Parameters.AddWithValue("ItemName", "%" & ReportProductSearch & "%")
                    .Parameters.AddWithValue("GroupId", ReportGroupSearch)
                    .Parameters.AddWithValue("BrandId", ReportBrandSearch)
                    .Parameters.AddWithValue("Type", "Product")
                End With
                Using sqlAdapter As New SqlCeDataAdapter(sqlCommand)
                    SearchItemTable = New DataTable()
                    sqlAdapter.Fill(SearchItemTable)
                End Using
            End Using
        End Using


        Dim ItemId As String = String.Empty
        Dim ItemOpeningStock As String = String.Empty
        Dim ItemMovementStock As String = String.Empty
        Dim ItemCurrentStock As String = String.Empty
        Dim ItemClosingStock As String = String.Empty
        Dim ItemNetChange As String = String.Empty
        Dim ItemLowStock As String = String.Empty
        Dim ItemSNo As Integer = 1

        ' Each product yields one report row, including products with no movements, which show
        ' zeros.
        For Each item As DataRow In SearchItemTable.Rows
            ItemId = item("Id")

            ' Opening equals the credit total minus the debit total before the range. For example,
            ' credits of 50 and debits of 20 give 30. An item with no rows gets DBNull from
            ' Compute, which is replaced by "0".
            ItemOpeningStock = AppUtilities.FormatAmount(CDec(IIf(IsDBNull(OpenStockTable.Compute("SUM(CrQty)", "ItemId = '" & ItemId & "'")), "0", OpenStockTable.Compute("SUM(CrQty)", "ItemId = '" & ItemId & "'"))) - IIf(IsDBNull(OpenStockTable.Compute("SUM(DrQty)", "ItemId = '" & ItemId & "'")), "0", OpenStockTable.Compute("SUM(DrQty)", "ItemId = '" & ItemId & "'")))

            ' The inward column is the total CrQty inside the range, with 0 when the item has no
            ' movements.
            ItemMovementStock = AppUtilities.FormatAmount(IIf(IsDBNull(CurrentStockTable.Compute("SUM(CrQty)", "ItemId = '" & ItemId & "'")), "0", CurrentStockTable.Compute("SUM(CrQty)", "ItemId = '" & ItemId & "'")))

            ' Despite the variable name, this holds the outward figure: the total DrQty inside the
            ' range.
            ItemCurrentStock = AppUtilities.FormatAmount(IIf(IsDBNull(CurrentStockTable.Compute("SUM(DrQty)", "ItemId = '" & ItemId & "'")), "0", CurrentStockTable.Compute("SUM(DrQty)", "ItemId = '" & ItemId & "'")))

            ' Closing is opening plus inward minus outward. For example, opening 10, inward 5 and
            ' outward 3 give closing 12. The inputs are the formatted strings, so FormatAmount
            ' output must stay convertible back with CDec.
            ItemClosingStock = AppUtilities.FormatAmount(CDec(ItemOpeningStock) + CDec(ItemMovementStock) - CDec(ItemCurrentStock))

            ' Net change is closing minus opening; with the figures above, 12 minus 10 gives 2.
            ItemNetChange = AppUtilities.FormatAmount(CDec(ItemClosingStock) - CDec(ItemOpeningStock))

            ' An item is flagged low when its reorder level is at or above the closing stock. For
            ' example, level 15 with closing 12 gives Y, and level 12 with closing 12 also gives
            ' Y. A null level always gives N.
            If item("ReorderingLevel") IsNot DBNull.Value Then
                If CDec(item("ReorderingLevel")) >= CDec(ItemClosingStock) Then
                    ItemLowStock = "Y"
                Else
                    ItemLowStock = "N"
                End If
            Else
                ItemLowStock = "N"
            End If

            ReportTable.Rows.Add(ItemSNo, item("ProductName"), ItemOpeningStock, ItemMovementStock, ItemCurrentStock, ItemClosingStock, ItemNetChange, ItemLowStock)

            ItemSNo = ItemSNo + 1
        Next

    End Sub


    ''' <summary>
    ''' Runs on the UI thread once DoWork has ended, whether it finished normally or threw.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        ' A close that was postponed while the worker ran happens here. By this point IsBusy is
        ' False, so FormClosing lets it proceed.
        If CloseFormAfterSilentOpearation = True Then
            Me.Close()
            CloseFormAfterSilentOpearation = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' A failed load shows the no-records image and a generic message, and the grid keeps its
        ' earlier data source.
        If e.Error IsNot Nothing Then
            NoRecordsImage.Visible = True
            StockGrid.Visible = False
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If ReportTable.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            StockGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            StockGrid.Visible = True
        End If

        ' The grid gets its own copy, so a later DoWork clearing and refilling ReportTable does
        ' not change the rows on screen while a load runs.
        StockGrid.DataSource = ReportTable.Copy()

        StockGrid.ClearSelection()

        ' The eighth column, LowStock, is hidden because the flag is shown as the row colour
        ' instead.
        StockGrid.Columns(7).Visible = False

    End Sub

    Private Sub StockGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles StockGrid.CellFormatting
        ' This reads the flag from the data row bound to the grid row, so sorting the grid keeps
        ' each flag with its own item.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= ReportTable.Rows.Count - 1 Then
            ' The bounds check uses ReportTable's row count, so after Reset clears that table no
            ' row is recoloured, even while the grid's copy still holds rows.
            Dim IsLowStock As String = CType(StockGrid.Rows(e.RowIndex).DataBoundItem, DataRowView)("LowStock").ToString()

            ' Only Y rows are painted red.
            If IsLowStock = "Y" Then StockGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
        End If

    End Sub

    Private Sub PdfButton_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        ' The flag set in Shown blocks the action before the confirmation appears; No, the default
        ' button, cancels it.
        If PrintingExportingEmailingAvailable Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ActivateReportPrintExportEmail("EXPORT")
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If PrintingExportingEmailingAvailable Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ActivateReportPrintExportEmail("PRINT")
    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If PrintingExportingEmailingAvailable Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ActivateReportPrintExportEmail("EMAIL")
    End Sub

    ''' <summary>
    ''' Renders ReportTable through the embedded report definition and passes the result, with the
    ''' requested action, to InvoicePrinter2.HandleReportAction.
    ''' </summary>
    Private Sub ActivateReportPrintExportEmail(ByVal Work As String)
        'Work = EXPORT, PRINT, EMAIL

        If ReportTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Lets start the report generation
        ProductTable = BillingData.GetHeaderPrintData("")
        Dim localReport As New LocalReport()
        Me.Cursor = Cursors.WaitCursor
        'Report Table - Contains the main report data

        Try
            ' The names DataSet1 and DataSet2 must match the dataset names inside the embedded
            ' report definition, or the report fails to render.
            localReport.DataSources.Add(New ReportDataSource("DataSet1", ProductTable))
            localReport.DataSources.Add(New ReportDataSource("DataSet2", ReportTable))
            localReport.ReportEmbeddedResource = "ZalvoVia.rptstocksummaryreport.rdlc"
            ' The period text shows both dates in dd-MM-yyyy form and uses the dates of the last
            ' search, not the current picker values.
            Dim Timeperiod As New ReportParameter("timePeriod", "From " & Format(OpeningDate, "dd-MM-yyyy") & " to " & Format(ClosingDate, "dd-MM-yyyy"))
            Dim reportparameters() As ReportParameter = {Timeperiod}
            localReport.SetParameters(reportparameters)

            Dim TempFolder As String = String.Empty
            TempFolder = Path.Combine(Path.GetTempPath, "ZalvoVia")

            ' The temporary folder is deleted and recreated on every run, so files from earlier
            ' reports are removed. A locked file makes Delete throw, and the Catch below reports
            ' it.
            If Not Directory.Exists(TempFolder) Then
                Directory.CreateDirectory(TempFolder)
            Else
                Directory.Delete(TempFolder, True)
                Directory.CreateDirectory(TempFolder)
            End If

            Dim FromDateString As String = Format(OpeningDate, "dd-MM-yyyy").Replace("-", "_")
            Dim ToDateString As String = Format(ClosingDate, "dd-MM-yyyy").Replace("-", "_")

            ' The file name takes the form Stock_Summary_dd_MM_yyyy_to_dd_MM_yyyy.pdf, with dashes
            ' replaced by underscores.
            Dim ReportFileName As String = "Stock_Summary_" & FromDateString & "_to_" & ToDateString & ".pdf"
            ReportFilePath = TempFolder & "\" & ReportFileName

            Dim PDFExportResponse As String = InvoicePrinter2.HandleReportAction(Work, TempFolder, ReportFileName, ReportFilePath, localReport, "", "")

            localReport.Dispose()
            Me.Cursor = Cursors.Default

            ' Only SUCCESS and INVALID produce a message, and a success message is shown only for
            ' EXPORT; any other response passes silently.
            If PDFExportResponse = "SUCCESS" Then
                If Work = "EXPORT" Then MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf PDFExportResponse = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' The cursor is restored here as well, so a failed render does not leave the wait
            ' cursor showing.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes ReportTable to an .xlsx file chosen by the user, then opens it with the program
    ''' associated with that file type.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If PrintingExportingEmailingAvailable Then Exit Sub

        If ReportTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        Try
            Using package As New ExcelPackage()
                Dim worksheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Stock Summary")

                ' LoadFromDataTable writes the raw column names into row 1, and the cells set
                ' below replace them with readable headers. The values are text, because every
                ' ReportTable column is a String.
                worksheet.Cells("A1").LoadFromDataTable(ReportTable, True)

                worksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                ' Columns 3 to 7 hold the numeric figures and are right-aligned; column 8 holds
                ' the Y/N flag and is centred.
                worksheet.Column(1).Width = 8
                worksheet.Column(2).Width = 50
                worksheet.Column(3).Width = 18
                worksheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                worksheet.Column(4).Width = 18
                worksheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                worksheet.Column(5).Width = 18
                worksheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                worksheet.Column(6).Width = 18
                worksheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                worksheet.Column(7).Width = 18
                worksheet.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                worksheet.Column(8).Width = 18
                worksheet.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center

                worksheet.Cells("A1").Value = "S.No."
                worksheet.Cells("B1").Value = "Item Name"
                worksheet.Cells("C1").Value = "Opening Stock"
                worksheet.Cells("D1").Value = "Inward Quantity"
                worksheet.Cells("E1").Value = "Outward Quantity"
                worksheet.Cells("F1").Value = "Closing Stock"
                worksheet.Cells("G1").Value = "Net Change"
                worksheet.Cells("H1").Value = "Is Low Stock"

                ' The styling covers the whole first row, from A to the last column in the sheet,
                ' not only the eight headers.
                Dim rngTitle = worksheet.Cells("A1:XFD1")
                rngTitle.Style.Font.Bold = True
                rngTitle.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                rngTitle.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                rngTitle.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                rngTitle.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)


                Dim SFD As New SaveFileDialog
                Dim FromDateString As String = Format(OpeningDate, "dd-MM-yyyy").Replace("-", "_")
                Dim ToDateString As String = Format(ClosingDate, "dd-MM-yyyy").Replace("-", "_")

                SFD.FileName = "Stock_Summary_" & FromDateString & "_to_" & ToDateString
                SFD.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                SFD.FilterIndex = 1

                ' Nothing is written if the dialog is cancelled. The file is created, closed, then
                ' overwritten with the package bytes.
                If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    System.IO.File.Create(SFD.FileName).Close()
                    System.IO.File.WriteAllBytes(SFD.FileName, package.GetAsByteArray())
                    Me.Cursor = Cursors.Default
                    Process.Start(SFD.FileName)
                End If
                Me.Cursor = Cursors.Default
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any failure in building or saving the file shows the shared generic error message.
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub StockSummaryForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing during a load is cancelled and the form is disabled. The close is retried from
        ' RunWorkerCompleted once DoWork has finished.
        If LoadWorker.IsBusy() Then
            CloseFormAfterSilentOpearation = True
            If LoadWorker.IsBusy() Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub StockSummaryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form and goes through FormClosing, so a running load still postpones
        ' the close.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the default period, clears all filters and empties ReportTable, so print and export
    ''' then report that no data is available.
    ''' </summary>
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now(), -30)
        UpToPicker.Value = Now()

        OpeningDate = FromPicker.Value.Date
        ClosingDate = UpToPicker.Value.Date

        ReportTable.Clear()
        StockGrid.Visible = False
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True

        BrandComboBox.Text = ""
        GroupComboBox.Text = ""
        ItemsTextBox.Text = ""
    End Sub

    Private Sub StockSummaryForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Only in admin mode, and only when the role check fails, the grid is limited to
        ' single-cell selection with clipboard copying turned off.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                StockGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                StockGrid.MultiSelect = False
                StockGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable

                ' Setting this flag makes every print, export and email handler return before
                ' asking for confirmation, and the tooltips explain why.
                PrintingExportingEmailingAvailable = True

                HelpToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                HelpToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
