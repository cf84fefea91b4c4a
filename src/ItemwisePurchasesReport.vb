' Builds an item-wise purchase report. Purchase lines within a date range are merged into one row
' per product, with summed quantity, amount and tax; the search can be narrowed by supplier,
' purchase type, product group, brand or a single product. The search button picks one of three
' modes, copies the filters and dates into fields and starts SearchWorker. Its DoWork fills
' DTResult, derives per-name quantity totals in DTResultChart and refreshes DTExport;
' RunWorkerCompleted then binds the grid, shows totals and draws a ten-bar chart. DTExport is
' rebuilt only while DataTableHasNew is set, which happens after each search and each grid sort,
' and it feeds both the report used for PDF, print and email and the Excel export. A text box with
' a suggestion list built from itemsDic helps pick a product, coordinated through canEnterKeyPress
' across the text box and list events.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class ItemwisePurchasesReport
    ''' <summary>
    ''' The connection string is read once when the form is created. The field connection con is
    ''' opened and closed only by CreateComboSupplier; each search query in BackgroundSearch_DoWork
    ''' opens its own connection in a Using block whose local con shadows this field.
    ''' </summary>
    Dim Constring As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(Constring)
    ''' <summary>
    ''' Set when the user closes the form while a search is running; RunWorkerCompleted checks it
    ''' first and closes the form instead of showing results.
    ''' </summary>
    Dim DeleteSearch As Boolean = False
    ''' <summary>
    ''' Holds one row per ProductId with summed quantity, amount and tax amount for the current
    ''' search. It is cleared at the start of each DoWork run and becomes the grid's data source
    ''' once the search completes.
    ''' </summary>
    Dim DTResult As New DataTable
    ''' <summary>
    ''' Per-item-name quantity totals for the chart, rebuilt from DTResult at the end of each
    ''' search.
    ''' </summary>
    Dim DTResultChart As New DataTable
    ''' <summary>
    ''' Export rows in grid order with a serial number, all stored as text. The same table serves
    ''' the PDF, print and email report and the Excel export.
    ''' </summary>
    Dim DTExport As New DataTable
    ''' <summary>
    ''' Dirty flag, set after a search and after the grid is sorted. AddDataToExport rebuilds
    ''' DTExport only while it is True and then clears it.
    ''' </summary>
    Dim DataTableHasNew As Boolean = False
    Dim SupplierName As String = String.Empty
    ''' <summary>
    ''' Search date bounds, copied from the pickers as date-only values just before the worker
    ''' starts, so the worker never reads the picker controls.
    ''' </summary>
    Dim dtpfrom_value As Date
    Dim dtpupto_value As Date
    ''' <summary>
    ''' Copied from the type combo on every selection change. The value "All" selects the queries
    ''' that have no P.PurchaseType filter.
    ''' </summary>
    Dim PurchaseType As String = String.Empty
    ''' <summary>
    ''' One of "ALL", "SUPPLIER" or "GENERAL", chosen by the search button and read by DoWork to
    ''' pick the query path.
    ''' </summary>
    Dim SearchType As String = String.Empty
    Dim DTReports As New DataTable
    ''' <summary>
    ''' Maps each product name to its lower-case form, so typed text can be matched
    ''' case-insensitively without lowering every name on each keystroke.
    ''' </summary>
    Dim itemsDic As New Dictionary(Of String, String)()
    ''' <summary>
    ''' True while the suggestion list has just been opened or focused from the text box. The text
    ''' box Leave handler consumes it once, so that moving focus into the list does not hide the
    ''' list.
    ''' </summary>
    Dim canEnterKeyPress As Boolean = False
    ''' <summary>
    ''' True only when at least one product was loaded; it gates the typed-text filtering in
    ''' TextChanged.
    ''' </summary>
    Dim canShowItems As Boolean = False
    ''' <summary>
    ''' Ids resolved from the group, brand and item inputs for GENERAL searches. Each is reset to an
    ''' empty string before resolving, and an empty value means that filter is not applied.
    ''' </summary>
    Dim GroupId As String = String.Empty
    Dim BrandId As String = String.Empty
    Dim ItemId As String = String.Empty
    ''' <summary>
    ''' While True, the Excel, PDF, print and email handlers return at once. It is set only by the
    ''' Shown handler.
    ''' </summary>
    Dim DisableMenuTempTrial As Boolean = False
    Dim ErrorMessage As String = String.Empty
    Dim DTCompany As New DataTable
    ''' <summary>
    ''' Full path of the PDF built by the last report action, passed on to the shared report
    ''' handler.
    ''' </summary>
    Dim pdffilepath As String = String.Empty
    ''' <summary>
    ''' A user without the view right gets a warning, and the form closes before any table or combo
    ''' is built.
    ''' </summary>
    Private Sub frmreportitemwisepurchases_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("itemwise_purchase_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' The grid columns are defined ahead; without this, binding DTResult would add a column
        ' for every table field.
        ResultGrid.AutoGenerateColumns = False
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30) ' get date of 30 days before
        UptoPicker.Value = Now ' get current date

        ' Only the date part is kept, so both bounds are midnight values of the chosen days.
        dtpfrom_value = FromPicker.Value.Date
        dtpupto_value = UptoPicker.Value.Date

        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultGrid.Visible = False

        ' The three tables must get their columns here, before any search, because rows are later
        ' added to them by position.
        CreateSearchTable()
        CreateSearchTableChart()
        CreateSearchTableExport()
        CreateComboBrand()
        CreateComboGroup()
        CreateComboSupplier()
        AddListItemsAutoComplete()

        ' select all item in the combo box
        TypeCombo.SelectedIndex = 0

        ' display total
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " 0.00"

    End Sub
    Private Sub CreateSearchTable()

        ' ItemId, ItemName, Qty, Amount
        ' this table is used to show on the gridview control and only display datas
        ' datas in this table is used to show in the Report Viewer
        ' create column in table

        DTResult.Columns.Add("ItemId", GetType(String))
        ' Column order is fixed because DoWork adds rows positionally as ItemId, ItemName, Qty,
        ' Amount, Tax, TaxAmount. Qty and TaxAmount arrive as strings and are converted to Decimal
        ' by the column type.
        DTResult.Columns.Add("ItemName", GetType(String))
        DTResult.Columns.Add("Qty", GetType(Decimal))
        DTResult.Columns.Add("Amount", GetType(Decimal))
        ' Tax holds a rate label such as "18 %", or an empty string. It is text and is never
        ' summed.
        DTResult.Columns.Add("Tax", GetType(String))
        DTResult.Columns.Add("TaxAmount", GetType(Decimal))

    End Sub
    Private Sub CreateSearchTableChart()

        ' ItemName, Total
        ' this table is used to show on the chart and display total items purchased quantitywise
        ' DO NOT DISPLAY TAX DATAS

        DTResultChart.Columns.Add("ItemName", GetType(String))
        ' Total holds summed quantity, not money. When the chart is drawn, padding rows ("", 0)
        ' are added to this same table.
        DTResultChart.Columns.Add("Total", GetType(Decimal))

    End Sub
    Private Sub CreateSearchTableExport()

        ' Generic text columns. AddDataToExport fills them as serial number, item, quantity,
        ' amount, tax label, tax amount and total, and the Excel export relabels the headers in
        ' that order.
        DTExport.Columns.Add("Col1", GetType(String))
        DTExport.Columns.Add("Col2", GetType(String))
        DTExport.Columns.Add("Col3", GetType(String))
        DTExport.Columns.Add("Col4", GetType(String))
        DTExport.Columns.Add("Col5", GetType(String))
        DTExport.Columns.Add("Col6", GetType(String))
        DTExport.Columns.Add("Col7", GetType(String))

    End Sub
    Private Sub CreateComboGroup()
        'create combo
        GroupCombo.DataSource = BillingData.LoadLookupTable("group")
        GroupCombo.ValueMember = "Id"
        GroupCombo.DisplayMember = "GroupName"
        GroupCombo.Text = ""
    End Sub
    Private Sub CreateComboBrand()
        'create combo
        BrandCombo.DataSource = BillingData.LoadLookupTable("brand")
        BrandCombo.ValueMember = "Id"
        BrandCombo.DisplayMember = "BrandName"
        BrandCombo.Text = ""
    End Sub
    Private Sub CreateComboSupplier()
        'create combo
        Dim DataAdapterCombo As New SqlCeDataAdapter
        Dim CommandCombo As SqlCeCommand
        Dim DataSetCombo As New DataSet
        Dim sqlSearchQuery As String = Nothing

        ' Lists only suppliers not marked deleted, newest Id first.
        sqlSearchQuery = "SELECT Id, CompanyName FROM SupplierRegister where Deleted = 0 order by Id desc"
        ' This is the only use of the shared field connection; it is closed right after the fill,
        ' before the table is bound.
        con.Open()
        CommandCombo = New SqlCeCommand(sqlSearchQuery, con)
        DataAdapterCombo.SelectCommand = CommandCombo
        DataAdapterCombo.Fill(DataSetCombo)
        DataAdapterCombo.Dispose()
        CommandCombo.Dispose()
        con.Close()

        SupplierCombo.DataSource = DataSetCombo.Tables(0)
        SupplierCombo.ValueMember = "Id"
        SupplierCombo.DisplayMember = "CompanyName"
        SupplierCombo.Text = ""

    End Sub

    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        ' Clears every filter and restores the default 30-day range, then searches through the
        ' button so the usual mode selection applies; with all filters empty that is an ALL
        ' search.
        ItemTextBox.Text = ""
        GroupCombo.Text = ""
        BrandCombo.Text = ""
        SupplierCombo.Text = ""
        ' Setting index 0 raises SelectedIndexChanged only if the index actually changes, and that
        ' handler is what resets PurchaseType.
        TypeCombo.SelectedIndex = 0

        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30) ' get a previous date
        UptoPicker.Value = Now ' get current date

        dtpfrom_value = FromPicker.Value.Date
        dtpupto_value = UptoPicker.Value.Date

        ' trigger search event handler
        SearchButton.PerformClick()

    End Sub

    Private Sub DataGridView1_RowPrePaint(ByVal sender As Object, _
    ByVal e As DataGridViewRowPrePaintEventArgs) _
          Handles ResultGrid.RowPrePaint
        ' Writes the 1-based display position into the first cell as each row is painted, so the
        ' serial follows the current sort order. Comparing first avoids rewriting the value on
        ' every repaint.
        If e.RowIndex >= 0 Then
            If Not Equals(ResultGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub
    Private Sub frmreportitemwisepurchases_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'press esc to close the form
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub frmreportitemwisepurchases_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While a search runs, the close is cancelled and the form disabled. RunWorkerCompleted
        ' sees DeleteSearch and calls Close again; by then IsBusy is False, so the close goes
        ' through. DoWork does not check CancellationPending, so the form stays disabled until the
        ' search finishes.
        If SearchWorker.IsBusy Then
            DeleteSearch = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        ' The filter texts choose the mode. All four empty gives ALL; only the supplier filled
        ' gives SUPPLIER; any group, brand or item text gives GENERAL, whether or not a supplier
        ' is chosen.
        If Trim(GroupCombo.Text) = "" And Trim(BrandCombo.Text) = "" And Trim(ItemTextBox.Text) = "" And Trim(SupplierCombo.Text) = "" Then

            ' ALL - all combobox free and no item typed and supplier combobox is empty
            ' invoke all datas from date to today

            If SearchWorker.IsBusy <> True Then

                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ResultGrid.Visible = False

                ' In this branch the supplier box is empty, and the ALL queries never bind
                ' @SearchWord, so this value plays no part in the search.
                SupplierName = BillingData.GetActiveSupplierIdByCompany(Trim(SupplierCombo.Text))
                dtpfrom_value = FromPicker.Value.Date
                dtpupto_value = UptoPicker.Value.Date
                SearchType = "ALL"

                ' The worker reads SearchType, the date fields and the filter ids set by this
                ' handler, so they must be assigned before RunWorkerAsync.
                SearchWorker.RunWorkerAsync()

            Else

                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If

        ElseIf Trim(GroupCombo.Text) = "" And Trim(BrandCombo.Text) = "" And Trim(ItemTextBox.Text) = "" And Trim(SupplierCombo.Text) <> "" Then

            ' SUPPLIER - all combobox free and no item typed but supplier combobox is selected
            ' invoke all datas for the selected supplier from date to today

            If SearchWorker.IsBusy <> True Then

                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ResultGrid.Visible = False

                SupplierName = BillingData.GetActiveSupplierIdByCompany(Trim(SupplierCombo.Text))
                dtpfrom_value = FromPicker.Value.Date
                dtpupto_value = UptoPicker.Value.Date
                SearchType = "SUPPLIER"

                SearchWorker.RunWorkerAsync()

            Else

                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If

        Else

            ' GENERAL - there is datas in the combobox or supplier combobox or the item textbox and/or no combobox may be empty
            ' invoke datas based on the combobox values, item in the textbox and/or supplier name from date to today

            GroupId = String.Empty
            ' Names are resolved here on the UI thread, and a name that matches nothing stops the
            ' search before the worker starts. When an item is given, its id takes precedence over
            ' group and brand in DoWork.
            If Trim(GroupCombo.Text) <> "" Then
                GroupId = BillingData.GetGroupIdByName(Trim(GroupCombo.Text))
                ' In VB both an empty string and Nothing equal Nothing. An unknown name stops the
                ' search after the message.
                If GroupId = Nothing Then
                    MessageBox.Show("Select or enter valid group name")
                    Exit Sub
                End If
            End If

            BrandId = String.Empty
            If Trim(BrandCombo.Text) <> "" Then
                BrandId = BillingData.GetBrandIdByName(Trim(BrandCombo.Text))
                If BrandId = Nothing Then
                    MessageBox.Show("Select or enter valid brand name")
                    Exit Sub
                End If
            End If

            ItemId = String.Empty
            If Trim(ItemTextBox.Text) <> "" Then
                ItemId = BillingData.GetProductIdByName(Trim(ItemTextBox.Text))
                If ItemId = Nothing Then
                    MessageBox.Show("Select or enter valid item name")
                    Exit Sub
                End If
            End If

            If SearchWorker.IsBusy <> True Then

                LoadingImage.Visible = True
                NoRecordsImage.Visible = False
                ResultGrid.Visible = False

                SupplierName = BillingData.GetActiveSupplierIdByCompany(Trim(SupplierCombo.Text))
                dtpfrom_value = FromPicker.Value.Date
                dtpupto_value = UptoPicker.Value.Date
                SearchType = "GENERAL"

                SearchWorker.RunWorkerAsync()

            Else

                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If

        End If

    End Sub

    Private Sub BackgroundSearch_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        ' LOOP THROUGH PRODUCTPURCHASES AND PURCHASEPARTICULARS TABLE AND GET SUPPLIERID, PRODUCTID, QTY, AND TOTALPRICE
        ' IF PRODUCTID IS MATCHING WITH ANOTHER ONE, ADD THE VALUE WITH PREVIOUS ONE FOUND
        ' IF PRODUCTID IS A NEW ONE, INSERT THE ROW

        Dim DTAutoFill As New DataTable
        ' Each run starts from an empty result table, so rows from the previous search are gone
        ' even if this run fails.
        DTResult.Clear()

        ' temporary variable
        Dim TempQuery As String = String.Empty
        Dim RowNumber As Integer

        ' The three modes share the same merge loop and differ only in which purchase lines they
        ' fetch.
        Select Case SearchType
            Case "ALL"

                ' select all items and not select any particular supplier

                If PurchaseType = "All" Then

                    ' Comma join between the purchase header and its lines, with a left join to
                    ' ProductMaster so a line whose product record is missing still returns, with
                    ' a null ProductName. Lines flagged deleted are excluded.
                    TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "p.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and PP.Deleted = 0 Order By P.Id ASC"

                Else

                    ' Same query with a P.PurchaseType filter taken from the type combo.
                    TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "P.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = @Type and PP.Deleted = 0 Order By P.Id ASC"

                End If


                ' execute query to search the database
                ' loop through each line found and fill in the data grid view

                Using con As New SqlCeConnection(Constring)
                    Using cmd As New SqlCeCommand(TempQuery, con)
                        ' Type is bound whichever query was chosen, though only the typed query
                        ' references @Type.
                        cmd.Parameters.AddWithValue("FromDate", dtpfrom_value)
                        cmd.Parameters.AddWithValue("ToDate", dtpupto_value)
                        cmd.Parameters.AddWithValue("Type", PurchaseType)
                        Using DA1 As New SqlCeDataAdapter(cmd)

                            DA1.Fill(DTAutoFill)

                        End Using
                    End Using
                End Using

                ' Any exception inside this loop is swallowed, so the search completes with the
                ' rows merged up to that point.
                Try

                    Dim idia, idaa, idno As Integer
                    idia = 0
                    idaa = 0
                    idno = 0

                    Dim TempQtyVariable As Decimal
                    Dim TempAmount As Decimal
                    TempQtyVariable = 0
                    TempAmount = 0

                    Dim TempTax As Decimal = 0
                    Dim TempTaxAmount As Decimal = 0

                    Dim TempLoopAmount As Decimal

                    Dim TaxString As String = String.Empty

                    ' Merges purchase lines into one DTResult row per ProductId. The Select finds
                    ' no match for a new product, FirstOrDefault gives Nothing, and IndexOf
                    ' returns -1. Example: two lines of one product, qty 2 worth 100 and qty 3
                    ' worth 200, both at rate 5, end as qty 5, amount 300, tax amount 15.00.
                    For Each DR As DataRow In DTAutoFill.Rows

                        ' SEE IF THE ITEM ALREADY IS LISTED IN THE TEMPORARY TABLE
                        ' THE PROCESS IS FASTER THAN FINDING EACH ROW
                        ' datagridview query
                        idia = DTResult.Rows.IndexOf(DTResult.Select(String.Format("ItemId = '{0}'", DR.Item("ProductId").ToString)).FirstOrDefault)

                        ' tax amount = tax rate / 100 * total price

                        TempTax = Val(DR.Item("IGSTRate"))
                        ' Val reads the leading number of the rate, so "18" gives 18 and an empty
                        ' rate gives 0. The rate becomes a fraction and is multiplied by the line
                        ' total; for example, 18 on 500.00 gives 90.00.
                        If TempTax > 0 Then
                            TempTax = TempTax / 100
                        End If
                        TempTax = TempTax * CDec(DR.Item("TotalPrice"))

                        ' concat % in taxstring
                        TaxString = DR.Item("IGSTRate")

                        ' The rate label gets a " %" suffix, as in "18 %". When the type filter is
                        ' All, the label is blanked, so only the amount columns carry tax.
                        If TaxString <> "" Then
                            If PurchaseType = "All" Then
                                TaxString = ""
                            Else
                                TaxString = TaxString & " " & "%"
                            End If
                        End If

                        ' A negative index means there is no row for this ProductId yet. When a
                        ' row exists, only Qty, Amount and TaxAmount are added to, and the Tax
                        ' label of the first line found for that product is kept.
                        If idia < 0 Then
                            ' NEW ITEM, INSERT THE ROW
                            DTResult.Rows.Add(DR.Item("ProductId").ToString, DR.Item("ProductName").ToString, DR.Item("Qty").ToString, CDec(DR.Item("TotalPrice")), TaxString, Format(TempTax, "0.00"))
                        Else
                            ' PREVIOUS ITEM FOUND, ADD THE PREVIOUS AMOUNT AND QTY WITH CURRENT AMOUNT AND QTY
                            DTResult.Rows(idia).Item("Qty") = Decimal.Add(DR.Item("Qty").ToString, DTResult.Rows(idia).Item("Qty"))
                            DTResult.Rows(idia).Item("Amount") =
                                Decimal.Add(DR.Item("TotalPrice"), DTResult.Rows(idia).Item("Amount"))
                            TempLoopAmount = Decimal.Add(TempTax, DTResult.Rows(idia).Item("TaxAmount"))
                            ' The merged tax amount is rounded to two places after each addition;
                            ' new rows get a two-place value through Format(TempTax, "0.00").
                            DTResult.Rows(idia).Item("TaxAmount") = Math.Round(TempLoopAmount, 2)
                        End If

                        RowNumber = RowNumber + 1

                    Next
                    RowNumber = 0

                Catch ex As Exception
                    ' error in loop
                End Try

            ' Same flow as ALL, with an extra P.SupplierId filter bound from SupplierName.
            Case "SUPPLIER"

                ' select all items and select particular supplier

                If PurchaseType = "All" Then

                    TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "P.SupplierId = @SearchWord and P.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and PP.Deleted = 0 Order By P.Id ASC"

                Else

                    TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "P.SupplierId = @SearchWord and P.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = @Type and PP.Deleted = 0 Order By P.Id ASC"

                End If

                ' execute query to search the database
                ' loop through each line found and fill in the data grid view

                Using con As New SqlCeConnection(Constring)
                    Using cmd As New SqlCeCommand(TempQuery, con)
                        cmd.Parameters.AddWithValue("@SearchWord", SupplierName)
                        cmd.Parameters.AddWithValue("FromDate", dtpfrom_value)
                        cmd.Parameters.AddWithValue("ToDate", dtpupto_value)
                        cmd.Parameters.AddWithValue("Type", PurchaseType)
                        Using DA1 As New SqlCeDataAdapter(cmd)

                            DA1.Fill(DTAutoFill)

                        End Using
                    End Using
                End Using

                Try

                    Dim idia, idaa, idno As Integer
                    idia = 0
                    idaa = 0
                    idno = 0


                    Dim TempQtyVariable As Decimal
                    Dim TempAmount As Decimal
                    TempQtyVariable = 0
                    TempAmount = 0

                    Dim TempTax As Decimal = 0
                    Dim TempTaxAmount As Decimal = 0

                    Dim TempLoopAmount As Decimal

                    Dim TaxString As String = String.Empty

                    For Each DR As DataRow In DTAutoFill.Rows

                        ' SEE IF THE ITEM ALREADY IS LISTED IN THE TEMPORARY TABLE
                        ' THE PROCESS IS FASTER THAN FINDING EACH ROW
                        ' datagridview query
                        idia = DTResult.Rows.IndexOf(DTResult.Select(String.Format("ItemId = '{0}'", DR.Item("ProductId").ToString)).FirstOrDefault)

                        ' tax amount = tax rate / 100 * total price

                        TempTax = Val(DR.Item("IGSTRate"))
                        If TempTax > 0 Then
                            TempTax = TempTax / 100
                        End If
                        TempTax = TempTax * CDec(DR.Item("TotalPrice"))

                        ' concat % in taxstring
                        TaxString = DR.Item("IGSTRate")

                        ' In this mode the " %" suffix is added for every purchase type, including
                        ' All.
                        If TaxString <> "" Then
                            TaxString = TaxString & " " & "%"
                        End If

                        If idia < 0 Then
                            ' NEW ITEM, INSERT THE ROW
                            DTResult.Rows.Add(DR.Item("ProductId").ToString, DR.Item("ProductName").ToString, DR.Item("Qty").ToString, CDec(DR.Item("TotalPrice")), TaxString, Format(TempTax, "0.00"))
                        Else
                            ' PREVIOUS ITEM FOUND, ADD THE PREVIOUS AMOUNT AND QTY WITH CURRENT AMOUNT AND QTY
                            DTResult.Rows(idia).Item("Qty") = Decimal.Add(DR.Item("Qty").ToString, DTResult.Rows(idia).Item("Qty"))
                            DTResult.Rows(idia).Item("Amount") =
                                Decimal.Add(DR.Item("TotalPrice"), DTResult.Rows(idia).Item("Amount"))
                            TempLoopAmount = Decimal.Add(TempTax, DTResult.Rows(idia).Item("TaxAmount"))
                            DTResult.Rows(idia).Item("TaxAmount") = Math.Round(TempLoopAmount, 2)
                        End If

                        RowNumber = RowNumber + 1

                    Next
                    RowNumber = 0

                Catch ex As Exception
                    ' error in loop
                End Try

            ' Works in two stages: first the matching product ids from ProductMaster, then one
            ' purchase query per product id, merged into DTResult with the same loop.
            Case "GENERAL"

                ' GROUP AND/OR BRAND IS SELECTED BUT ITEM NOT SELECTED
                ' ALL SUPPLIER NOT SELECTED BUT GROUP/BRAND/ITEM MAY BE SELECTED

                If GroupId <> String.Empty And BrandId = String.Empty Then
                    ' The search button enters GENERAL only when group, brand or item text is
                    ' present, and each present one resolved to an id, so one of these four
                    ' queries is always chosen. A set ItemId overrides the group and brand
                    ' queries.
                    TempQuery = "SELECT Id from ProductMaster WHERE GroupName = @GroupId Order By Id ASC"
                End If

                If GroupId <> String.Empty And BrandId <> String.Empty Then
                    TempQuery = "SELECT Id from ProductMaster WHERE GroupName = @GroupId and Brand = @BrandId Order By Id ASC"
                End If

                If GroupId = String.Empty And BrandId <> String.Empty Then
                    TempQuery = "SELECT Id from ProductMaster WHERE Brand = @BrandId Order By Id ASC"
                End If

                ' SEARCH BY ITEM WHETHER GROUP AND/OR BRAND SELECTED OR NOT
                If ItemId <> String.Empty Then
                    TempQuery = "SELECT Id from ProductMaster WHERE Id = @ItemId Order By Id ASC"
                End If

                Using con As New SqlCeConnection(Constring)
                    Using cmd As New SqlCeCommand(TempQuery, con)
                        ' All three parameters are bound whichever query was chosen.
                        cmd.Parameters.AddWithValue("ItemId", ItemId)
                        cmd.Parameters.AddWithValue("GroupId", GroupId)
                        cmd.Parameters.AddWithValue("BrandId", BrandId)
                        Using DA1 As New SqlCeDataAdapter(cmd)

                            DA1.Fill(DTAutoFill)

                        End Using
                    End Using
                End Using

                ' OBTAIN INVOICE IDS through ITEM ID
                ' filling in the actual datas in the datagridview in loop otherwise if the data is huge
                ' and users select the general search it will consume huge temporary memory
                Dim dtAutoFillExtract As New DataTable

                Try

                    ' Each product id gets its own query. dtAutoFillExtract is emptied first so
                    ' rows from the previous product are not merged twice; its columns are kept
                    ' and reused by the next Fill.
                    For Each daeh As DataRow In DTAutoFill.Rows

                        dtAutoFillExtract.Clear()

                        ' An empty SupplierName drops the supplier filter; otherwise only
                        ' purchases from that supplier count.
                        If SupplierName = "" Then

                            ' ALL SUPPLIER, GROUP AND/OR BRAND SELECTED BUT ITEM SELECTED

                            If PurchaseType = "All" Then

                                TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "PP.ProductId = @ItemId and P.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and PP.Deleted = 0 Order By P.Id ASC"

                            Else

                                TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "PP.ProductId = @ItemId and P.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = @Type and PP.Deleted = 0 Order By P.Id ASC"

                            End If

                        Else

                            If PurchaseType = "All" Then

                                TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "P.SupplierId = @SearchWord and PP.ProductId = @ItemId and P.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and PP.Deleted = 0 Order By P.Id ASC"

                            Else

                                TempQuery = "SELECT PP.PurchaseId, PM.ProductName, PP.Qty, PP.TotalPrice, PP.IGSTRate, PP.ProductId " &
                            "from ProductPurchases P, PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PM.Id = PP.ProductId WHERE " &
                            "P.SupplierId = @SearchWord and PP.ProductId = @ItemId and P.PurchaseId = PP.PurchaseId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and P.PurchaseType = @Type and PP.Deleted = 0 Order By P.Id ASC"

                            End If


                        End If

                        Using con As New SqlCeConnection(Constring)
                            Using cmd As New SqlCeCommand(TempQuery, con)
                                cmd.Parameters.AddWithValue("@SearchWord", SupplierName)
                                cmd.Parameters.AddWithValue("FromDate", dtpfrom_value)
                                cmd.Parameters.AddWithValue("ToDate", dtpupto_value)
                                cmd.Parameters.AddWithValue("Type", PurchaseType)
                                ' ItemId here is the current product id from the first stage, not
                                ' the ItemId field.
                                cmd.Parameters.AddWithValue("ItemId", daeh.Item("Id").ToString)
                                Using DA1 As New SqlCeDataAdapter(cmd)

                                    DA1.Fill(dtAutoFillExtract)

                                End Using
                            End Using
                        End Using

                        ' A failure inside one product's merge ends that product only, and the
                        ' outer loop moves on to the next id. A failure in the query itself
                        ' reaches the outer catch and stops all remaining products.
                        Try

                            Dim idia, idaa, idno As Integer
                            idia = 0
                            idaa = 0
                            idno = 0


                            Dim TempQtyVariable As Decimal
                            Dim TempAmount As Decimal
                            TempQtyVariable = 0
                            TempAmount = 0

                            Dim TempTax As Decimal = 0
                            Dim TempTaxAmount As Decimal = 0

                            Dim TempLoopAmount As Decimal

                            Dim TaxString As String = String.Empty

                            For Each DR As DataRow In dtAutoFillExtract.Rows

                                ' SEE IF THE ITEM ALREADY IS LISTED IN THE TEMPORARY TABLE
                                ' THE PROCESS IS FASTER THAN FINDING EACH ROW
                                ' datagridview query
                                idia = DTResult.Rows.IndexOf(DTResult.Select(String.Format("ItemId = '{0}'", DR.Item("ProductId").ToString)).FirstOrDefault)

                                ' tax amount = tax rate / 100 * total price

                                TempTax = Val(DR.Item("IGSTRate"))
                                If TempTax > 0 Then
                                    TempTax = TempTax / 100
                                End If
                                TempTax = TempTax * CDec(DR.Item("TotalPrice"))

                                ' concat % in taxstring
                                TaxString = DR.Item("IGSTRate")

                                If TaxString <> "" Then
                                    If PurchaseType = "All" Then
                                        TaxString = ""
                                    Else
                                        TaxString = TaxString & " " & "%"
                                    End If
                                End If

                                If idia < 0 Then
                                    ' NEW ITEM, INSERT THE ROW
                                    DTResult.Rows.Add(DR.Item("ProductId").ToString, DR.Item("ProductName").ToString, DR.Item("Qty").ToString, CDec(DR.Item("TotalPrice")), TaxString, Format(TempTax, "0.00"))
                                Else
                                    ' PREVIOUS ITEM FOUND, ADD THE PREVIOUS AMOUNT AND QTY WITH CURRENT AMOUNT AND QTY
                                    DTResult.Rows(idia).Item("Qty") = Decimal.Add(DR.Item("Qty").ToString, DTResult.Rows(idia).Item("Qty"))
                                    DTResult.Rows(idia).Item("Amount") =
                                        Decimal.Add(DR.Item("TotalPrice"), DTResult.Rows(idia).Item("Amount"))
                                    TempLoopAmount = Decimal.Add(TempTax, DTResult.Rows(idia).Item("TaxAmount"))
                                    DTResult.Rows(idia).Item("TaxAmount") = Math.Round(TempLoopAmount, 2)
                                End If

                                RowNumber = RowNumber + 1

                            Next
                            RowNumber = 0

                        Catch ex As Exception
                            ' error in loop
                        End Try

                    Next

                Catch ex As Exception
                    ' error in loop
                End Try

        End Select

        '  THIS SUMMARIZES THE ITEMS FROM ALL SUPPLIER
        Dim TempWholeRowNumber As Integer

        ' The chart table is keyed by item name, so different product ids sharing a name, or rows
        ' with no product name, fall into one bar whose Total adds their quantities.
        DTResultChart.Clear()
        TempWholeRowNumber = 0

        For Each DR As DataRow In DTResult.Rows

            TempWholeRowNumber = DTResultChart.Rows.IndexOf(DTResultChart.Select(String.Format("ItemName = '{0}'", DR.Item("ItemName"))).FirstOrDefault)

            If TempWholeRowNumber < 0 Then
                DTResultChart.Rows.Add(DR.Item("ItemName"), DR.Item("Qty"))
            Else
                DTResultChart.Rows(TempWholeRowNumber).Item("Total") = Decimal.Add(DR.Item("Qty"), DTResultChart.Rows(TempWholeRowNumber).Item("Total"))
            End If

        Next

        ' Marks the export table stale and rebuilds it at once, so DTExport matches the fresh
        ' results before any export.
        DataTableHasNew = True

        AddDataToExport()
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' IF ERROR OCCURED DISPLAY THE ERROR MESSAGE

        If ErrorMessage <> String.Empty Then
            MessageBox.Show(ErrorMessage)
        End If

        ' DELETE SEARCH TRUE (User click close button in the form)
        ' Close form and reset variable deletesearch to false
        ' DELETE SEARCH FALSE
        ' Do work after search query is successful

        If DeleteSearch = True Then
            Me.Close()
            DeleteSearch = False
            Exit Sub
        End If

        ' HIDE LOADING IMAGE

        LoadingImage.Visible = False
        ' An empty result shows the no-records image and zero totals, but still rebinds the grid
        ' and redraws the chart below, which hides itself when there are no rows.
        If DTResult.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultGrid.Visible = False
            AmountSummaryLabel.Text = "Amount : " & Defaults.CurrencySymbol & " 0.00"
            TaxSummaryLabel.Text = "Tax : " & Defaults.CurrencySymbol & " 0.00"
            TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " 0.00"
        Else
            NoRecordsImage.Visible = False
            ResultGrid.Visible = True

            Dim TempAmount As Decimal = 0
            Dim TempTaxAmount As Decimal = 0
            Dim TempTotalAmount As Decimal = 0

            ' Compute returns DBNull when there is nothing to sum; IIf then gives "0", which is
            ' converted to Decimal on assignment.
            TempAmount = IIf(IsDBNull(DTResult.Compute("SUM(Amount)", "")), "0", DTResult.Compute("SUM(Amount)", ""))
            AmountSummaryLabel.Text = "Amount : " & Defaults.CurrencySymbol & " " & (TempAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            TempTaxAmount = IIf(IsDBNull(DTResult.Compute("SUM(TaxAmount)", "")), "0", DTResult.Compute("SUM(TaxAmount)", ""))
            TaxSummaryLabel.Text = "Tax : " & Defaults.CurrencySymbol & " " & (TempTaxAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            ' The grand total is amount plus tax, shown with Indian digit grouping, so 1234567.5
            ' shows as 12,34,567.50.
            TempTotalAmount = Decimal.Add(TempAmount, TempTaxAmount)
            TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & (TempTotalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN")))

        End If

        ResultGrid.RowTemplate.Height = 35
        ' Rebinding after each search makes the grid show the refreshed table; ClearSelection
        ' drops the default first-row selection.
        ResultGrid.DataSource = DTResult
        ResultGrid.ClearSelection()

        CreateChartTopFiveClients()

    End Sub
    Private Sub cmbtype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeCombo.SelectedIndexChanged
        ' Any selection change, including the ones made by Load and reset, copies the chosen text;
        ' "All" removes the type filter in every mode.
        PurchaseType = TypeCombo.SelectedItem
    End Sub
    Private Sub AddListItemsAutoComplete()

        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box

        DTReports = BillingData.LoadLookupTable("product")

        ' With no products, typed text never opens the list, though the Down and Up keys still try
        ' to fill it.
        If DTReports.Rows.Count > 0 Then
            canShowItems = True
        End If

        For Each row As DataRow In DTReports.Rows
            ' Dictionary.Add throws on a repeated key, so two products with the same name raise an
            ' exception while the form loads.
            itemsDic.Add(row("ProductName").ToString(), row("ProductName").ToString().ToLower())
        Next

    End Sub
    Private Sub txtitems_TextChanged(sender As Object, e As EventArgs) Handles ItemTextBox.TextChanged

        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box

        Dim enteredText As String

        ' Rebuilds the list from every product whose lower-case name contains the trimmed
        ' lower-case text; for example, "ric" matches "Rice Bag". The list is 20 pixels per entry
        ' below 20 entries (4 matches give 80), otherwise a fixed 245.
        If Trim(ItemTextBox.Text).Count > 0 Then

            ' The list is cleared whenever the text is non-empty, but when no products were loaded
            ' its visibility is left as it was.
            SuggestionList.Items.Clear()

            If canShowItems = True Then

                enteredText = Trim(ItemTextBox.Text).ToLower()

                SuggestionList.BeginUpdate()

                Dim mypair As KeyValuePair(Of String, String)

                For Each mypair In itemsDic
                    If mypair.Value.Contains(enteredText) Then
                        SuggestionList.Items.Add(mypair.Key)
                    End If

                Next

                SuggestionList.EndUpdate()

                If SuggestionList.Items.Count > 0 Then
                    If SuggestionList.Items.Count < 20 Then
                        SuggestionList.Height = 20 * SuggestionList.Items.Count
                    Else
                        SuggestionList.Height = 245
                    End If
                    SuggestionList.Visible = True
                    ' The flag lets the next Leave of the text box keep the list open, so the user
                    ' can move into it.
                    canEnterKeyPress = True
                Else
                    SuggestionList.Visible = False
                End If
            End If

        Else
            ' Empty or blank text hides and empties the list.
            HideListItemsElements()
        End If

    End Sub
    Private Sub HideListItemsElements()
        SuggestionList.Visible = False
        SuggestionList.Items.Clear()
    End Sub
    Private Sub txtitems_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemTextBox.KeyDown

        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box

        If e.KeyCode = Keys.Tab Then
            ' Tab skips the list and moves on to the supplier box.
            SupplierCombo.Focus()
            HideListItemsElements()
            e.Handled = True
            Exit Sub
        End If

        ' Keys.Next is Page Down. With the list showing, Down or Page Down moves into it at the
        ' first entry.
        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then

            If SuggestionList.Visible = True Then
                SuggestionList.SelectedIndex = 0
                canEnterKeyPress = True
                SuggestionList.Focus()
                e.Handled = True
                Exit Sub
            End If


            ' With the list hidden, the full product list is loaded instead. It is appended to
            ' whatever Items holds, which is empty after HideListItemsElements.
            If itemsDic.Count > 0 Then
                SuggestionList.Visible = True
            End If

            SuggestionList.BeginUpdate()

            Dim mypair As KeyValuePair(Of String, String)

            For Each mypair In itemsDic
                SuggestionList.Items.Add(mypair.Key)
            Next

            SuggestionList.EndUpdate()

            If SuggestionList.Items.Count > 0 Then
                If SuggestionList.Items.Count < 20 Then
                    SuggestionList.Height = 20 * SuggestionList.Items.Count
                Else
                    SuggestionList.Height = 245
                End If
                SuggestionList.SelectedIndex = 0
                canEnterKeyPress = True
                SuggestionList.Focus()
            End If

            ' Handled stops the text box from also processing the key.
            e.Handled = True

        End If

        ' Keys.Prior is Page Up. Up mirrors Down but starts at the last entry.
        If e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then

            If SuggestionList.Visible = True Then
                SuggestionList.SelectedIndex = SuggestionList.Items.Count - 1
                canEnterKeyPress = True
                SuggestionList.Focus()
                e.Handled = True
                Exit Sub
            End If

            If itemsDic.Count > 0 Then
                SuggestionList.Visible = True
            End If

            SuggestionList.BeginUpdate()

            Dim mypair As KeyValuePair(Of String, String)

            For Each mypair In itemsDic
                SuggestionList.Items.Add(mypair.Key)
            Next

            SuggestionList.EndUpdate()

            If SuggestionList.Items.Count > 0 Then
                If SuggestionList.Items.Count < 20 Then
                    SuggestionList.Height = 20 * SuggestionList.Items.Count
                Else
                    SuggestionList.Height = 245
                End If
                SuggestionList.SelectedIndex = SuggestionList.Items.Count - 1
                canEnterKeyPress = True
                SuggestionList.Focus()
            End If
            e.Handled = True

        End If

    End Sub

    Private Sub listitems_KeyDown(sender As Object, e As KeyEventArgs) Handles SuggestionList.KeyDown
        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box
        If e.KeyCode = Keys.Enter Then
            ' Setting the text raises TextChanged, which refills and shows the list. Hiding
            ' afterwards closes it again, so this order matters.
            ItemTextBox.Text = SuggestionList.SelectedItem
            SupplierCombo.Focus()
            HideListItemsElements()
            e.Handled = True
            Exit Sub
        End If

        ' Escape closes only the list and keeps the typed text.
        If e.KeyCode = Keys.Escape Then
            HideListItemsElements()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub listitems_MouseClick(sender As Object, e As MouseEventArgs) Handles SuggestionList.MouseClick
        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box
        If SuggestionList.Items.Count > 0 And SuggestionList.SelectedIndex > -1 Then
            ItemTextBox.Text = SuggestionList.SelectedItem
            SupplierCombo.Focus()
            HideListItemsElements()
        End If
    End Sub

    Private Sub txtitems_Leave(sender As Object, e As EventArgs) Handles ItemTextBox.Leave
        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box

        If canEnterKeyPress = True Then
            canEnterKeyPress = False
        Else
            HideListItemsElements()
        End If

    End Sub

    Private Sub listitems_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles SuggestionList.PreviewKeyDown
        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = SuggestionList.SelectedItem
            SupplierCombo.Focus()
            HideListItemsElements()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub listitems_LostFocus(sender As Object, e As EventArgs) Handles SuggestionList.LostFocus
        ' this is an extra feature in combobox - user types a product name our list of products appears and
        ' user can select from that
        ' an additional feature so that user doesnt type whole name
        ' WORKS WITH COMBINATION OF COMMAND keydown and previewkeydown in a text box
        HideListItemsElements()
    End Sub

    Private Sub frmreportitemwisepurchases_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ' Clicking the form background closes the list.
        HideListItemsElements()
    End Sub
    Private Sub CreateChartTopFiveClients()

        ' All grid lines, axis lines, axis labels and tick marks are turned off, so only the bars
        ' and their point labels show.
        ItemChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False

        ItemChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        ItemChart.ChartAreas(0).AxisX.LineWidth = 0
        ItemChart.ChartAreas(0).AxisY.LineWidth = 0

        ItemChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        ItemChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        ItemChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False

        ItemChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ItemChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        ' clear the chart
        ItemChart.Series("Series1").Points.Clear()

        ' VARIABLES 
        Dim dtscale As New DataTable
        ' dtscale refers to the same table as DTResultChart, not a copy. The padding rows below
        ' are therefore added to DTResultChart itself and stay until the next search clears it.
        dtscale = DTResultChart
        Dim i, p, no, nooftotals, maxvode As Integer
        i = 0
        no = dtscale.Rows.Count

        ' With no items the chart is hidden, so padding runs only when at least one item exists.
        If no <= 0 Then
            ItemChart.Visible = False
            Exit Sub
        Else
            ItemChart.Visible = True
        End If

        maxvode = 10 - no

        ' fill the chart with empty rows up to 10 items
        If no < 10 Then
            Do Until no = 10
                dtscale.Rows.Add("", 0)
                no = no + 1
            Loop
        End If

        ' sort in descending order
        dtscale.DefaultView.Sort = "Total DESC"
        ' ToTable makes a sorted copy, so from here on dtscale no longer refers to DTResultChart.
        dtscale = dtscale.DefaultView.ToTable

        ' Take(10) keeps the ten largest totals. Padding guarantees at least ten rows, so
        ' CopyToDataTable never receives an empty sequence.
        dtscale = dtscale.AsEnumerable.Take(10).CopyToDataTable

        ' sort in ascending order to show the bar chart correctly
        dtscale.DefaultView.Sort = "Total ASC"
        ' Re-sorting ascending adds the largest total last. Totals 50, 20 and 5 plus seven padding
        ' rows go in as seven zeros, then 5, 20, 50.
        dtscale = dtscale.DefaultView.ToTable

        i = 0

        For Each dr As DataRow In dtscale.Rows

            If p > 10 Then
                Exit For
            End If

            ' Every point uses X value 0. i tracks the index of the point just added, so the label
            ' lands on the right bar.
            ItemChart.Series("Series1").Points.AddXY(0, Val(dr("Total")))
            ItemChart.Series("Series1").YValueMembers = Val(dr("Total"))
            ' Padding rows have blank names and get no label.
            If dr("ItemName").ToString <> "" Then
                'if item name length greater than 25, cut string in datapoint label and concat ...
                If dr("ItemName").ToString.Length > 25 Then
                    ' Names longer than 25 characters are cut to their first 25 and marked with
                    ' "...", followed by the formatted quantity total.
                    ItemChart.Series("Series1").Points(i).Label = dr("ItemName").ToString.Substring(0,
                                                                                       25) & "... : " &
                                                                     AppUtilities.FormatAmount(
                                                                         Val(dr("Total")))
                Else
                    'if less then display full name
                    ItemChart.Series("Series1").Points(i).Label = dr("itemName").ToString & " : " &
                                                                     AppUtilities.FormatAmount(
                                                                         Val(dr("Total")))
                End If
            End If
            i = i + 1
            p = p + 1
        Next

        ItemChart.ResetAutoValues()

    End Sub
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfButton.Click

        ' Returns silently when the Shown handler has disabled exports.
        If DisableMenuTempTrial = True Then
            Exit Sub
        End If

        ' The confirmation defaults to the second button (No), so pressing Enter cancels.
        Select Case MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2
            )
            Case Windows.Forms.DialogResult.Yes

                ExportOrPrintReports("EXPORT")

            Case Else
                Exit Sub

        End Select
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click

        If DisableMenuTempTrial = True Then
            Exit Sub
        End If


        Select Case MessageBox.Show("Are you sure to print search results?", "User Confirmation",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2
            )
            Case Windows.Forms.DialogResult.Yes

                ExportOrPrintReports("PRINT")

            Case Else
                Exit Sub

        End Select
    End Sub
    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click

        If DisableMenuTempTrial = True Then
            Exit Sub
        End If

        Select Case MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2
            )
            Case Windows.Forms.DialogResult.Yes

                ExportOrPrintReports("EMAIL")

            Case Else
                Exit Sub

        End Select

    End Sub

    Private Sub ExportOrPrintReports(ByVal ExportOrPrint As String)

        ' Rebuilds DTExport first if the results or the sort order changed since the last build.
        AddDataToExport()

        If DTExport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' DataSet1 gets the company header data and DataSet2 the export rows; these names must
        ' match the datasets declared in the embedded report.
        DTCompany = BillingData.GetHeaderPrintData("")

        Dim rvDailySalesReport As LocalReport = New LocalReport()

        Try

            With rvDailySalesReport

                .DataSources.Add(New ReportDataSource("DataSet1", DTCompany))
                .DataSources.Add(New ReportDataSource("DataSet2", DTExport))
                .ReportEmbeddedResource = "ZalvoVia.rptitemwisesalesreport.rdlc"

                Dim TitleParams As New ReportParameter("documentTitle", "ITEMWISE PURCHASE REPORT")
                ' Both dates are printed as dd-MM-yyyy.
                Dim DateRangeParams As New ReportParameter("timePeriod", "From " & Format(dtpfrom_value, "dd-MM-yyyy") & " to " & Format(dtpupto_value, "dd-MM-yyyy"))

                Dim Params() As ReportParameter = {DateRangeParams, TitleParams}

                .SetParameters(Params)

                Dim ExportPath As String = String.Empty
                ExportPath = Path.Combine(Path.GetTempPath, "ZalvoVia")

                ' The temp subfolder is deleted with its contents and recreated, so only the file
                ' from this action remains. If a file in it is locked, Delete throws and the catch
                ' shows the generic error.
                If Directory.Exists(ExportPath) = False Then
                    Directory.CreateDirectory(ExportPath)
                Else
                    Directory.Delete(ExportPath, True)
                    Directory.CreateDirectory(ExportPath)
                End If

                ' Dashes become underscores, giving a name of the form
                ' Itemwise_Purchases_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
                Dim dtpfrom_value1 As String = Format(dtpfrom_value, "dd-MM-yyyy").Replace("-", "_")
                Dim dtpupto_value1 As String = Format(dtpupto_value, "dd-MM-yyyy").Replace("-", "_")

                Dim filename As String = "Itemwise_Purchases" & "_" & dtpfrom_value1 & "_to_" & dtpupto_value1 & ".pdf"

                pdffilepath = ExportPath & "\" & filename

                ' The shared handler performs the export, print or email and reports the outcome
                ' as a status string.
                Dim ExportError As String = InvoicePrinter2.HandleReportAction(ExportOrPrint, ExportPath, filename, pdffilepath, rvDailySalesReport, "", "")

                rvDailySalesReport.Dispose()

                Cursor = Cursors.Default

                ' Only an EXPORT success is announced here. Print and email successes show
                ' nothing, and status strings other than the three listed produce no message.
                If ExportError = "SUCCESS" Then
                    If ExportOrPrint = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                ElseIf ExportError = "INVALID" Then
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf ExportError = "FILE IN USE" Then
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End With

        Catch ex As Exception

            Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click

        If DisableMenuTempTrial = True Then
            Exit Sub
        End If

        ' DTExport is built before asking, so an empty result is reported before the confirmation.
        AddDataToExport()

        If DTExport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Select Case MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2
            )
            Case Windows.Forms.DialogResult.Yes

                Try
                    Dim package As New OfficeOpenXml.ExcelPackage
                    Dim worksheet As ExcelWorksheet
                    worksheet = package.Workbook.Worksheets.Add("Itemwise Purchases")

                    ' LoadFromDataTable with headers writes Col1 to Col7 in row 1 and the data
                    ' from row 2, and the header cells are overwritten below. Every export column
                    ' is text, so the cells hold strings.
                    worksheet.Cells("A1").LoadFromDataTable(DTExport, True)
                    worksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

                    worksheet.Column(1).Width = 10.0
                    worksheet.Column(2).Width = 40.0
                    worksheet.Column(3).Width = 20.0
                    worksheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    worksheet.Column(4).Width = 20.0
                    worksheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    worksheet.Column(5).Width = 20.0
                    worksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    worksheet.Column(6).Width = 20.0
                    worksheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
                    worksheet.Column(7).Width = 20.0
                    worksheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                    worksheet.Cells("A1").Value = "S.No."
                    worksheet.Cells("B1").Value = "Item"
                    worksheet.Cells("C1").Value = "Qty."
                    worksheet.Cells("D1").Value = "Amount"
                    worksheet.Cells("E1").Value = "Tax (%)"
                    worksheet.Cells("F1").Value = "Tax Amount"
                    worksheet.Cells("G1").Value = "Total Amount"

                    ' The style covers the whole first row, up to the last sheet column XFD, not
                    ' just the seven headers.
                    Dim rowRange As ExcelRange = worksheet.Cells("A1:XFD1")
                    rowRange.Style.Font.Bold = True
                    rowRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    rowRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    rowRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                    rowRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                    ' Lets handle saving the file
                    Dim saveFileDialog As New SaveFileDialog

                    Dim dtpfrom_value1 As String = Format(dtpfrom_value, "dd-MM-yyyy").Replace("-", "_")
                    Dim dtpupto_value1 As String = Format(dtpupto_value, "dd-MM-yyyy").Replace("-", "_")

                    ' The default name follows the PDF pattern without an extension; the first
                    ' filter supplies .xlsx.
                    saveFileDialog.FileName = "Itemwise_Purchases" & "_" & dtpfrom_value1 & "_to_" & dtpupto_value1
                    saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    saveFileDialog.FilterIndex = 1
                    ' Nothing is written when the dialog is cancelled. Otherwise the file is
                    ' created, filled with the package bytes and opened with its associated
                    ' program.
                    If saveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                        ' create the file
                        Dim stream As System.IO.FileStream = System.IO.File.Create(saveFileDialog.FileName)
                        stream.Close()

                        ' dump data from package object to the created file
                        System.IO.File.WriteAllBytes(saveFileDialog.FileName, package.GetAsByteArray)

                        ' dispose file so access to it is available whenever needed
                        stream.Dispose()

                        Cursor = Cursors.Default
                        System.Diagnostics.Process.Start(saveFileDialog.FileName)

                    End If
                    Cursor = Cursors.Default
                    rowRange.Dispose()
                    worksheet.Dispose()
                    package.Dispose()

                Catch ex As Exception

                    ' Any failure, including a file locked by another program, shows the generic
                    ' message.
                    Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try

                Cursor = Cursors.Default

            Case Else
                Exit Sub

        End Select
    End Sub
    Private Sub AddDataToExport()

        ' Runs only when flagged, so repeated exports of unchanged results reuse the existing
        ' DTExport.
        If DataTableHasNew = True Then

            Dim RowNumber As Integer = 1

            Dim Col1 As String = String.Empty
            Dim Col2 As String = String.Empty
            Dim Col3 As String = String.Empty
            Dim Col4 As String = String.Empty
            Dim Col5 As String = String.Empty
            Dim Col6 As String = String.Empty
            Dim Col7 As String = String.Empty

            DTExport.Clear()

            ' DefaultView carries the sort the user applied in the grid, so the export lists rows
            ' in the order shown. RowNumber numbers them 1, 2, 3 in that order.
            For Each DR As DataRow In DTResult.DefaultView.ToTable.Rows

                Col1 = DR("ItemName").ToString
                Col2 = DR("Qty").ToString

                Col3 = DR("Amount").ToString
                Col4 = DR("Tax").ToString
                Col5 = DR("TaxAmount").ToString

                ' Total is amount plus tax amount through Val; Amount 300 and TaxAmount 15.00 give
                ' "315.00", and large values use Indian grouping like the labels.
                Col6 = CDec(Val(Col3) + Val(Col5)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

                DTExport.Rows.Add(RowNumber, Col1, Col2, Col3, Col4, Col5, Col6)

                RowNumber = RowNumber + 1

            Next

            DataTableHasNew = False

        End If

    End Sub
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles ResultGrid.Sorted
        ' Sorting the grid changes the DefaultView order, so the export must be rebuilt.
        DataTableHasNew = True
    End Sub
    Private Sub btntoday_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        ' Each quick range sets both pickers and searches through the button, which copies the
        ' date part of each picker.
        HideListItemsElements()
        FromPicker.Value = Now
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        HideListItemsElements()
        ' Yesterday uses the same day for both bounds.
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UptoPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub
    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        HideListItemsElements()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        HideListItemsElements()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    Private Sub frmreportitemwisepurchases_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With admin mode on and the export role missing, grid selection is limited to single
        ' cells with clipboard copy off. DisableMenuTempTrial makes every export handler return,
        ' and the tooltips explain the disabled buttons.
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ResultGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultGrid.MultiSelect = False
            ResultGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            DisableMenuTempTrial = True
            ToolTipHelper.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
            ToolTipHelper.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
            ToolTipHelper.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            ToolTipHelper.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If
    End Sub
End Class
