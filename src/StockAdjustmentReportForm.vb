' Lists the stock adjustments of one product between two dates, totals credits against debits,
' draws a chart, and prints, emails or exports the list. A search copies the product id and dates
' on the UI thread. A BackgroundWorker then queries the SQL Server Compact table into
' dtmainrecords and derives four tables from it: the grid rows, a numbered string table for print
' and Excel, per-type totals, and per-month net figures. The completion handler binds the grid,
' fills the summary labels and draws the chart. Two labels switch the chart mode between "1" (by
' type) and "2" (by month). A typeahead list under the item box is filled from a product-name
' dictionary loaded once when the form loads.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports OfficeOpenXml
Imports Microsoft.Reporting.WinForms


Public Class StockAdjustmentReportForm

    ''' <summary>
    ''' Connection string read once when the form is constructed; each search opens its own
    ''' connection with it inside the worker.
    ''' </summary>
    Dim msAppPath As String = BillingData.GetConnectionString()
    Dim mcnAppDB As New SqlServerCe.SqlCeConnection(msAppPath)
    ''' <summary>
    ''' Raw query result. DoWork replaces it with a new table on each search, and Search_Complete
    ''' uses its row count to choose between the grid and the no-records image.
    ''' </summary>
    Dim dtmainrecords As New DataTable
    ''' <summary>
    ''' Grid source. SetTableHeader defines its six columns and DoWork fills them by position, so
    ''' the column order there and the value order in Rows.Add must match.
    ''' </summary>
    Dim dtadjustmentrecords As New DataTable
    ''' <summary>
    ''' Print and Excel source: seven string columns holding a 1-based serial number, a dd-MM-yyyy
    ''' date and the grid fields as text.
    ''' </summary>
    Dim dtadjustmentrecords2 As New DataTable
    ''' <summary>
    ''' Per-type quantity totals for chart mode "1". SetChartType pads it to 12 rows and replaces it
    ''' with a sorted copy, which keeps the columns so the next DoWork can still clear and fill it.
    ''' </summary>
    Dim dtcharttypes As New DataTable
    ''' <summary>
    ''' Per-month net quantity for chart mode "2", one row per calendar month, with the month number
    ''' in MonthCount for sorting.
    ''' </summary>
    Dim dtcharttypes2 As New DataTable
    ''' <summary>
    ''' Set when the form is asked to close during a search, so that Search_Complete closes the form
    ''' itself once the worker ends.
    ''' </summary>
    Dim mbquitform As Boolean = False
    ''' <summary>
    ''' "1" draws totals by adjustment type; any other value draws the monthly net figures.
    ''' </summary>
    Dim msGraphType As String = "1"
    ''' <summary>
    ''' Sum of Qty over DEBIT rows, with NoAddAmount holding the sum over CREDIT rows. DoWork resets
    ''' both and Search_Complete reads them for the inflow, outflow and net labels.
    ''' </summary>
    Dim NoReduceAMount As Decimal = Nothing
    Dim NoAddAmount As Decimal = Nothing
    ''' <summary>
    ''' Resolved from the item box on the UI thread in RunSearch, because the worker thread must not
    ''' read controls.
    ''' </summary>
    Dim msProductId As String = String.Empty
    ''' <summary>
    ''' The search range is copied from the pickers only on load, search and reset. The query and
    ''' the export file names therefore use the dates of the last search, not whatever the pickers
    ''' show now.
    ''' </summary>
    Dim mdtFromDate As Date
    Dim mdtToDate As Date
    ''' <summary>
    ''' Net flow, credits minus debits, set after each search.
    ''' </summary>
    Dim mdsPrint As Decimal
    Dim dtitemnames As New DataTable
    ''' <summary>
    ''' Maps each product name to its lower-cased form. The typeahead matches the input against the
    ''' value and shows the key.
    ''' </summary>
    Dim msearchItems As New Dictionary(Of String, String)
    ''' <summary>
    ''' Tells the item box's Leave handler that focus is moving into the list, so the list must stay
    ''' open.
    ''' </summary>
    Dim mbitemSelectedfromList As Boolean = False
    Dim mbIsItemsAvailable As Boolean = False
    Dim dtstore As New DataTable
    ''' <summary>
    ''' Cleared in Shown for admin mode without the export role; the print, PDF, email and Excel
    ''' handlers each exit at once when it is False.
    ''' </summary>
    Dim mbExportAllowed As Boolean = True
    ''' <summary>
    ''' Full path of the last PDF written to the temp folder, passed to HandleReportAction.
    ''' </summary>
    Dim msFileNames As String = String.Empty


    ''' <summary>
    ''' Closes at once when the user lacks view rights. The four table setup calls must run before
    ''' RunSearch, because DoWork fills those tables by column position. The default range is the
    ''' last 30 days up to today.
    ''' </summary>
    Private Sub frmreportstockadjustments_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If Not UserRights.IsAllowed("stock_adjustment_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        mdtFromDate = FromPicker.Value.Date
        mdtToDate = UptoPicker.Value.Date


        ' Loads the product dictionary once. The typeahead never reloads it, so products added
        ' while the form is open are not offered.
        ItemNamesInfo()
        SetTableHeader()
        SetTableHeader2()
        SetTableHeaderForPrint2()
        SetTableHeaderForPrint()
        RunSearch()


    End Sub


    Private Sub SetTableHeaderForPrint()

        dtadjustmentrecords2.Columns.Add("Col1", GetType(String))
        dtadjustmentrecords2.Columns.Add("Col2", GetType(String))
        dtadjustmentrecords2.Columns.Add("Col3", GetType(String))
        dtadjustmentrecords2.Columns.Add("Col4", GetType(String))
        dtadjustmentrecords2.Columns.Add("Col5", GetType(String))
        dtadjustmentrecords2.Columns.Add("Col6", GetType(String))
        dtadjustmentrecords2.Columns.Add("Col7", GetType(String))

    End Sub

    Private Sub SetTableHeader()

        dtadjustmentrecords.Columns.Add("TranDate", GetType(Date))
        dtadjustmentrecords.Columns.Add("AdjustType", GetType(String))
        dtadjustmentrecords.Columns.Add("AdjustReason", GetType(String))
        dtadjustmentrecords.Columns.Add("Qty", GetType(String))
        dtadjustmentrecords.Columns.Add("Amount", GetType(Decimal))
        dtadjustmentrecords.Columns.Add("Remarks", GetType(String))


    End Sub

    Private Sub SetTableHeader2()
        dtcharttypes.Columns.Add("Type", GetType(String))
        dtcharttypes.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub SetTableHeaderForPrint2()
        dtcharttypes2.Columns.Add("MonthCount", GetType(Int32))
        dtcharttypes2.Columns.Add("Type", GetType(String))
        dtcharttypes2.Columns.Add("Amount", GetType(Decimal))
    End Sub

    ''' <summary>
    ''' Starts a search unless one is already running; a request made while busy is refused, not
    ''' queued. Name validation happens only in SearchButton_Click, so load and reset search with
    ''' whatever the box holds.
    ''' </summary>
    Public Sub RunSearch()
        If SearchWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            DataGrid.Visible = False
            msProductId = BillingData.GetProductIdByName(Trim(ItemTextBox.Text))
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls: it reads only the fields set by the
    ''' caller and fills the data tables, which Search_Complete then displays. The tables are
    ''' cleared first so that a repeated search does not append to the previous one.
    ''' </summary>
    Private Sub Search_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        dtadjustmentrecords.Clear()
        dtcharttypes.Clear()
        dtcharttypes2.Clear()
        dtadjustmentrecords2.Clear()
        NoAddAmount = Nothing
        NoReduceAMount = Nothing
        mdsPrint = Nothing

        Dim msQuery As String = String.Empty
        ' CONVERT style 101 returns the date as MM/dd/yyyy text in TranDate, and the monthly LIKE
        ' filters below depend on that text. TranDate1 keeps the real date for the grid. Rows come
        ' back in Id order.
        msQuery = "Select CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, TranDate as TranDate1, AdjustType, AdjustReason, Qty, Amount, Remarks from StockAdjustments where Deleted = 0 and ProductId = @ItemId and "
        msQuery &= "TranDate >= @FromDate and TranDate <= @ToDate Order By Id ASC"

        Using MyConnection As New SqlServerCe.SqlCeConnection(msAppPath)
            Using mcmAppDB As New SqlServerCe.SqlCeCommand(msQuery, MyConnection)
                Dim mParam As SqlServerCe.SqlCeParameterCollection =
                mcmAppDB.Parameters
                mParam.AddWithValue("@ItemId", msProductId)
                mParam.AddWithValue("FromDate", mdtFromDate)
                mParam.AddWithValue("ToDate", mdtToDate)
                Using mdaAppDB As New SqlServerCe.SqlCeDataAdapter(mcmAppDB)
                    ' A fresh table on each search, so the query's columns are built anew rather
                    ' than merged into the previous result.
                    dtmainrecords = New DataTable
                    mdaAppDB.Fill(dtmainrecords)
                End Using
            End Using
        End Using

        ' Copies each row into the grid table, taking the date from TranDate1. Qty becomes a
        ' formatted string, and the Amount text is converted back to Decimal by the column type.
        For Each row As DataRow In dtmainrecords.Rows
            dtadjustmentrecords.Rows.Add(row("TranDate1"), row("AdjustType").ToString, row("AdjustReason").ToString, AppUtilities.FormatAmount(Val(row("Qty").ToString)), row("Amount").ToString, row("Remarks").ToString)
        Next

        Dim Value3 As Decimal = Nothing
        Dim Value4 As Decimal = Nothing

        ' Compute returns DBNull when no row matches the filter, so IIf falls back to "0", which
        ' becomes 0 on assignment. A type is charted only when its total is positive: credits of
        ' 10 and 6 with no debits add only "Credit Adjustment" with 16.
        Value4 = IIf(IsDBNull(dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'CREDIT'")) = True, "0", dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'CREDIT'"))
        If Value4 > 0 Then
            dtcharttypes.Rows.Add("Credit Adjustment", Value4)
        End If

        Value3 = IIf(IsDBNull(dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'DEBIT'")) = True, "0", dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'DEBIT'"))
        If Value3 > 0 Then
            dtcharttypes.Rows.Add("Debit Adjustment", Value3)
        End If

        ' The same two sums again, kept in fields for the summary labels; a product with no
        ' adjustments gets 0 for both.
        NoAddAmount = IIf(IsDBNull(dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'CREDIT'")) = True, "0", dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'CREDIT'"))
        NoReduceAMount = IIf(IsDBNull(dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'DEBIT'")) = True, "0", dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'DEBIT'"))
        Dim Final As Decimal = Nothing
        Dim Add As Decimal = Nothing
        Dim Reduce As Decimal = Nothing

        ' Builds exactly 12 rows, one per calendar month, whether or not the range covers that
        ' month.
        For i As Integer = 1 To 12

            Dim MonthNumber As String
            MonthNumber = "1"
            If i < 10 Then
                MonthNumber = "0" + (i).ToString
            Else
                MonthNumber = (i).ToString
            End If

            ' Months are matched by text prefix only, so when the range spans more than one year,
            ' the same month of different years is summed into one row. Example: March credits
            ' totalling 10 and debits totalling 4 give Add 10, Reduce 4 and Final 6.
            Add = IIf(IsDBNull(dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'CREDIT' and Convert(TranDate, 'System.String') LIKE '" & MonthNumber + "/*'")) = True, "0", dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'CREDIT' and Convert(TranDate, 'System.String') LIKE '" & MonthNumber + "/*'"))
            Reduce = IIf(IsDBNull(dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'DEBIT' and Convert(TranDate, 'System.String') LIKE '" & MonthNumber + "/*'")) = True, "0", dtmainrecords.Compute("SUM(Qty)", "AdjustType = 'DEBIT' and Convert(TranDate, 'System.String') LIKE '" & MonthNumber + "/*'"))

            Final = Add
            Final = Final - Reduce
            Dim month As String = String.Empty
            Select Case i
                Case 1
                    month = "Jan"
                Case 2
                    month = "Feb"
                Case 3
                    month = "Mar"
                Case 4
                    month = "Apr"
                Case 5
                    month = "May"
                Case 6
                    month = "Jun"
                Case 7
                    month = "Jul"
                Case 8
                    month = "Aug"
                Case 9
                    month = "Sep"
                Case 10
                    month = "Oct"
                Case 11
                    month = "Nov"
                Case 12
                    month = "Dec"
            End Select

            ' MonthCount keeps the number 1 to 12 so SetChartType can order the months
            ' independently of the label text.
            dtcharttypes2.Rows.Add(i, month, AppUtilities.FormatAmount(Math.Round(Final, 2)))

        Next


        Dim SerialNo As String = String.Empty
        Dim TranDate As String = String.Empty
        Dim AdjustType As String = String.Empty
        Dim AdjustReason As String = String.Empty
        Dim Qty As String = String.Empty
        Dim Amount As String = String.Empty
        Dim Remarks As String = String.Empty

        ' Builds the print table from the grid table in the same order, numbering rows from 1. The
        ' date is turned into text and parsed back into a Date so it can be written as dd-MM-yyyy,
        ' which relies on the current culture reading its own date text.
        dtadjustmentrecords2.Clear()
        Dim Count As Integer = 1
        For Each row As DataRow In dtadjustmentrecords.Rows
            SerialNo = Count
            TranDate = Date.Parse(row("TranDate")).ToString("dd-MM-yyyy")
            AdjustType = row("AdjustType").ToString
            AdjustReason = row("AdjustReason").ToString
            Qty = row("Qty").ToString
            Amount = row("Amount").ToString
            Remarks = row("Remarks").ToString
            dtadjustmentrecords2.Rows.Add(SerialNo, TranDate, AdjustType, AdjustReason, Qty, Amount, Remarks)
            Count = Count + 1
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, with or without an exception. When a close was
    ''' requested during the search, it closes the form now that the worker is idle; FormClosing
    ''' then lets the close through because IsBusy is False.
    ''' </summary>
    Private Sub Search_Complete(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        If mbquitform = True Then
            Me.Close()
            mbquitform = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' On a worker exception the grid, labels and chart keep their previous contents; only the
        ' loading image is removed.
        If e.Error IsNot Nothing Then
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If dtmainrecords.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
            DataGrid.Visible = True
        Else
            NoRecordsImage.Visible = True
            DataGrid.Visible = False
        End If

        ' Applies Indian digit grouping to grid column 5, regardless of the machine's culture.
        DataGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        DataGrid.RowTemplate.Height = 35

        ' Binds a copy so the next DoWork can clear and refill the table on the worker thread
        ' without touching the bound grid.
        DataGrid.DataSource = dtadjustmentrecords.Copy
        DataGrid.ClearSelection()
        DataGrid.PerformLayout()

        ' Net flow is credits minus debits: 16 in and 5 out gives 11. A negative net turns the net
        ' label red.
        mdsPrint = NoAddAmount - NoReduceAMount

        TotalLabel.Text = "Net Flow : " & AppUtilities.FormatAmount(mdsPrint)
        QuickInfo1Label.Text = "Total Inflow : " & AppUtilities.FormatAmount(NoAddAmount)
        QuickInfo2Label.Text = "Total Outflow : " & AppUtilities.FormatAmount(NoReduceAMount)

        QuickInfo3Label.Text = "Net Flow : " & AppUtilities.FormatAmount(NoAddAmount - NoReduceAMount)
        If (NoAddAmount - NoReduceAMount) < 0 Then
            QuickInfo3Label.ForeColor = Color.Red
        Else
            QuickInfo3Label.ForeColor = Color.Green
        End If

        ' SetGraph strips the axes before SetChartType redraws the series from the newly filled
        ' tables.
        SetGraph()
        SetChartType()
    End Sub

    ''' <summary>
    ''' Writes the 1-based row number into the first cell as each row is painted, so numbering
    ''' follows the displayed order. The value is compared first, so it is written only when it
    ''' differs, not on every repaint.
    ''' </summary>
    Private Sub DataGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            If Not Equals(Me.DataGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.DataGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click

        ' Only this path rejects a product name that is not in the database; load and reset search
        ' without the check.
        If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) = False Then
            MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ItemTextBox.Focus()
            Exit Sub
        End If

        mdtFromDate = FromPicker.Value.Date
        mdtToDate = UptoPicker.Value.Date
        RunSearch()
    End Sub

    Private Sub frmreportstockadjustments_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmsellreportbydateinvoices_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        dtmainrecords = Nothing
    End Sub

    ''' <summary>
    ''' Restores the load-time state (empty item, last 30 days) and searches immediately.
    ''' </summary>
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ItemTextBox.Text = ""
        ItemTextBox.Focus()
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoPicker.Value = Now
        mdtFromDate = FromPicker.Value.Date
        mdtToDate = UptoPicker.Value.Date
        RunSearch()
    End Sub


    ''' <summary>
    ''' A close requested while the worker runs is deferred: the flag is set, the close is cancelled
    ''' and the form is disabled so no new search can start. Search_Complete performs the close
    ''' later. DoWork does not check for cancellation, so the form waits for the query to finish.
    ''' </summary>
    Private Sub frmsellreportbydateinvoices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If SearchWorker.IsBusy Then
            mbquitform = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Product names become dictionary keys, so each name must be unique; Dictionary.Add raises an
    ''' exception on a repeated name. mbIsItemsAvailable stays False when the lookup is empty, which
    ''' turns off filtering as the user types.
    ''' </summary>
    Private Sub ItemNamesInfo()
        dtitemnames = BillingData.LoadLookupTable("product")
        If dtitemnames.Rows.Count > 0 Then mbIsItemsAvailable = True
        For Each row As DataRow In dtitemnames.Rows
            msearchItems.Add(row("ProductName").ToString, row("ProductName").ToString.ToLower)
        Next
    End Sub

    Private Sub frmreportstockadjustments_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' In admin mode without the report.export role, the grid is limited to single-cell
        ' selection with clipboard copy disabled. mbExportAllowed is also cleared, so the export
        ' buttons do nothing.
        If AccessControl.IsAdminMode = True Then
            If Not AccessControl.IsRoleValid("report.export") Then
                DataGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGrid.MultiSelect = False
                DataGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                mbExportAllowed = False
                ToolTip.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                ToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows every product whose lower-cased name contains the trimmed, lower-cased input, so "ri"
    ''' matches "Rice". The list is 20 pixels tall per item below 20 matches and 245 otherwise, so 5
    ''' matches give 100. Setting mbitemSelectedfromList keeps the list open when focus moves into
    ''' it.
    ''' </summary>
    Private Sub txtitems_TextChanged(sender As Object, e As EventArgs) Handles ItemTextBox.TextChanged
        If Trim(ItemTextBox.Text).Count > 0 Then

            ItemList.Items.Clear()

            If mbIsItemsAvailable Then
                Dim minput = Trim(ItemTextBox.Text).ToLower
                ItemList.BeginUpdate()
                For Each pair As KeyValuePair(Of String, String) In msearchItems
                    If pair.Value.Contains(minput) Then
                        ItemList.Items.Add(pair.Key)
                    End If
                Next
                ItemList.EndUpdate()

                If ItemList.Items.Count > 0 Then
                    If ItemList.Items.Count < 20 Then
                        ItemList.Height = 20 * ItemList.Items.Count
                    Else
                        ItemList.Height = 245
                    End If
                    ItemList.Visible = True
                    mbitemSelectedfromList = True
                Else
                    ItemList.Visible = False
                    Exit Sub
                End If
            End If
        Else
            ClearItemsList()
        End If
    End Sub

    Private Sub ClearItemsList()
        ItemList.Visible = False
        ItemList.Items.Clear()
    End Sub

    ''' <summary>
    ''' Tab moves to the from-date picker and closes the list. Down or Page Down enters the list at
    ''' its first item, and Up or Page Up at its last. When the list is hidden, it is first filled
    ''' with every product, unfiltered.
    ''' </summary>
    Private Sub txtitems_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            FromPicker.Focus()
            ClearItemsList()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Next Or e.KeyCode = Keys.Down Then
            If ItemList.Visible Then
                ItemList.SelectedIndex = 0
                mbitemSelectedfromList = True
                ItemList.Focus()
                e.Handled = True
                Exit Sub
            End If

            If msearchItems.Count > 0 Then ItemList.Visible = True
            ItemList.BeginUpdate()
            For Each pair As KeyValuePair(Of String, String) In msearchItems
                ItemList.Items.Add(pair.Key)
            Next
            ItemList.EndUpdate()

            If ItemList.Items.Count > 0 Then

                If ItemList.Items.Count < 20 Then
                    ItemList.Height = 20 * ItemList.Items.Count
                Else
                    ItemList.Height = 245
                End If

                ItemList.SelectedIndex = 0
                mbitemSelectedfromList = True
                ItemList.Focus()


            End If
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.Prior Or e.KeyCode = Keys.Up Then

            If ItemList.Visible Then
                ItemList.SelectedIndex = ItemList.Items.Count - 1
                mbitemSelectedfromList = True
                ItemList.Focus()
                e.Handled = True
                Exit Sub
            End If

            If msearchItems.Count > 0 Then ItemList.Visible = True
            ItemList.BeginUpdate()
            For Each pair As KeyValuePair(Of String, String) In msearchItems
                ItemList.Items.Add(pair.Key)
            Next
            ItemList.EndUpdate()

            If ItemList.Items.Count > 0 Then

                If ItemList.Items.Count < 20 Then
                    ItemList.Height = 20 * ItemList.Items.Count
                Else
                    ItemList.Height = 245
                End If

                ItemList.SelectedIndex = ItemList.Items.Count - 1
                mbitemSelectedfromList = True
                ItemList.Focus()

            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter copies the chosen name into the item box before closing the list. That write raises
    ''' TextChanged, which reopens the list, so ClearItemsList must come after it.
    ''' </summary>
    Private Sub listitems_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemTextBox.Text = CStr(ItemList.SelectedItem)
            FromPicker.Focus()
            ClearItemsList()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            ClearItemsList()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the click actually selected an item, so a click on an empty list does
    ''' nothing.
    ''' </summary>
    Private Sub listitems_MouseClick(sender As Object, e As MouseEventArgs) Handles ItemList.MouseClick
        If ItemList.Items.Count > 0 And ItemList.SelectedIndex > -1 Then
            ItemTextBox.Text = CStr(ItemList.SelectedItem)
            FromPicker.Focus()
            ClearItemsList()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the list open when focus has moved into the list itself, resetting the flag for the
    ''' next time; any other exit closes the list.
    ''' </summary>
    Private Sub txtitems_Leave(sender As Object, e As EventArgs) Handles ItemTextBox.Leave
        If mbitemSelectedfromList Then
            mbitemSelectedfromList = False
            Exit Sub
        End If
        ClearItemsList()
    End Sub

    ''' <summary>
    ''' Tab is marked as an input key so the list takes the selected name, as Enter does, instead of
    ''' letting the default focus change run first.
    ''' </summary>
    Private Sub listitems_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = CStr(ItemList.SelectedItem)
            FromPicker.Focus()
            ClearItemsList()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub listitems_LostFocus(sender As Object, e As EventArgs) Handles ItemList.LostFocus
        ClearItemsList()
    End Sub

    Private Sub frmreportstockadjustments_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ClearItemsList()
    End Sub


    ''' <summary>
    ''' Hides the grids, axis lines, labels and tick marks of the single chart area, so only the
    ''' points and their labels show.
    ''' </summary>
    Private Sub SetGraph()

        Chart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        Chart.ChartAreas(0).AxisY.MajorGrid.Enabled = False

        Chart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        Chart.ChartAreas(0).AxisY.MinorGrid.Enabled = False


        Chart.ChartAreas(0).AxisX.LineWidth = 0
        Chart.ChartAreas(0).AxisY.LineWidth = 0
        Chart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        Chart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        Chart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        Chart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False

        Chart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        Chart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

    End Sub

    ''' <summary>
    ''' Redraws Series1 from dtcharttypes in mode "1" and from dtcharttypes2 otherwise, and does
    ''' nothing when the chosen table is empty.
    ''' </summary>
    Private Sub SetChartType()
        ' While a search runs, the chart tables belong to the worker; Search_Complete redraws.
        If SearchWorker.IsBusy Then Exit Sub
        Chart.Series("Series1").Points.Clear()

        If msGraphType = "1" Then

            Dim i As Integer = 0
            Dim chartrecords As Integer = Nothing
            chartrecords = dtcharttypes.Rows.Count

            If chartrecords > 0 Then

                Dim count As Integer = chartrecords

                ' Pads the type table to 12 rows with unlabelled zero points; with 2 types, 10
                ' padding rows are added. Sorting by Amount then puts the padding first and the
                ' largest total last.
                If count <> 12 Then
                    Dim FinalCount As Integer = 12 - count
                    For count = chartrecords To 11
                        dtcharttypes.Rows.Add("", 0)
                    Next
                End If

                ' ToTable replaces the field with a sorted copy, so the padding rows stay in it,
                ' and a later redraw finds 12 rows and adds none.
                dtcharttypes.DefaultView.Sort = "Amount ASC"
                dtcharttypes = dtcharttypes.DefaultView.ToTable
            Else
                Exit Sub
            End If

            ' Every point sits at X 0 and is labelled with its type, cut to 20 characters,
            ' followed by the amount; padding rows get a blank label.
            For Each row As DataRow In dtcharttypes.Rows
                Chart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                Chart.Series("Series1").YValueMembers = Val(row("Amount"))
                If row("Type").ToString = "" Then
                    Chart.Series("Series1").Points(i).Label = ""
                ElseIf row("Type").ToString.Length > 20 Then
                    Chart.Series("Series1").Points(i).Label = row("Type").ToString.Substring(0, 20) & " : " & Val(row("Amount"))
                Else
                    Chart.Series("Series1").Points(i).Label = row("Type").ToString & " : " & Val(row("Amount"))
                End If
                i = i + 1
            Next

        Else

            Dim j As Integer = 0
            Dim chartrecords2 As Integer = Nothing
            chartrecords2 = dtcharttypes2.Rows.Count

            If chartrecords2 > 0 Then
                Dim count As Integer = chartrecords2

                ' After a completed search this table already holds 12 month rows, so no padding
                ' is added.
                If count <> 12 Then
                    Dim FinalCount As Integer = 12 - count
                    For count = chartrecords2 To 11
                        dtcharttypes2.Rows.Add("", 0)
                    Next
                End If

                ' Sorting by descending month number puts December first and January last.
                dtcharttypes2.DefaultView.Sort = "MonthCount DESC"
                dtcharttypes2 = dtcharttypes2.DefaultView.ToTable
            Else
                Exit Sub
            End If

            For Each row As DataRow In dtcharttypes2.Rows
                ' A month with a zero or negative net is drawn at 0, but its label still shows the
                ' real value, for example "Mar : -3".
                If Val(row("Amount")) > 0 Then
                    Chart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                Else
                    Chart.Series("Series1").Points.AddXY(0, 0)
                End If
                Chart.Series("Series1").YValueMembers = Val(row("Amount"))

                If row("Type").ToString = "" Then
                    Chart.Series("Series1").Points(j).Label = ""
                ElseIf row("Type").ToString.Length > 20 Then
                    Chart.Series("Series1").Points(j).Label = row("Type").ToString.Substring(0, 20) & " : " & Val(row("Amount"))
                Else
                    Chart.Series("Series1").Points(j).Label = row("Type").ToString & " : " & Val(row("Amount"))
                End If
                j = j + 1
            Next

        End If

        ' Makes the chart recompute its axis ranges for the new points.
        Chart.ResetAutoValues()

    End Sub

    ''' <summary>
    ''' Selecting a mode swaps the highlight colours of the two mode labels and redraws the chart;
    ''' btnmonth_Click does the same for the monthly mode.
    ''' </summary>
    Private Sub btntop_Click(sender As Object, e As EventArgs) Handles CategoryLabel.Click
        msGraphType = "1"
        MonthLabel.BackColor = Color.FromArgb(224, 224, 224)
        MonthLabel.ForeColor = Color.Black


        CategoryLabel.BackColor = Color.FromArgb(25, 118, 210)
        CategoryLabel.ForeColor = Color.White

        SetChartType()
    End Sub

    Private Sub btnmonth_Click(sender As Object, e As EventArgs) Handles MonthLabel.Click
        msGraphType = "2"
        CategoryLabel.BackColor = Color.FromArgb(224, 224, 224)
        CategoryLabel.ForeColor = Color.Black


        MonthLabel.BackColor = Color.FromArgb(25, 118, 210)
        MonthLabel.ForeColor = Color.White

        SetChartType()
    End Sub
    ''' <summary>
    ''' Each of the three report buttons exits silently without export rights, asks for confirmation
    ''' with No as the default, and passes its operation name to PrintOrExportPdf.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        If mbExportAllowed = False Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        PrintOrExportPdf("EXPORT")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If mbExportAllowed = False Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        PrintOrExportPdf("PRINT")
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If mbExportAllowed = False Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        PrintOrExportPdf("EMAIL")
    End Sub

    ''' <summary>
    ''' Renders the print table through the embedded report and hands it to
    ''' InvoicePrinter2.HandleReportAction with the operation name. The data-source names DataSet1
    ''' and DataSet2 and the timePeriod parameter must match those defined in the report.
    ''' </summary>
    Private Sub PrintOrExportPdf(ByVal operation As String)

        If dtadjustmentrecords2.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim msg As String = String.Empty

        ' Report header data, bound as DataSet1.
        dtstore = BillingData.GetHeaderPrintData("")

        Me.Cursor = Cursors.WaitCursor

        Dim ReportT As New LocalReport

        Try
            ReportT.DataSources.Add(New ReportDataSource("DataSet1", dtstore))
            ReportT.DataSources.Add(New ReportDataSource("DataSet2", dtadjustmentrecords2))
            ReportT.ReportEmbeddedResource = "ZalvoVia.rptstocksstockadjustments.rdlc"

            Dim p0 As ReportParameter = New ReportParameter("timePeriod", "From " & Format(mdtFromDate, "dd-MM-yyyy") & " to " & Format(mdtToDate, "dd-MM-yyyy"))
            Dim parameterArray() As ReportParameter = {p0}
            ReportT.SetParameters(parameterArray)

            Dim strFolderPath As String = String.Empty
            strFolderPath = Path.Combine(Path.GetTempPath(), "ZalvoVia")

            ' The temp subfolder is emptied before each run by deleting and recreating it, so only
            ' the latest file remains there.
            If Not IO.Directory.Exists(strFolderPath) Then
                IO.Directory.CreateDirectory(strFolderPath)
            Else
                IO.Directory.Delete(strFolderPath, True)
                IO.Directory.CreateDirectory(strFolderPath)
            End If

            ' Dates appear as dd_MM_yyyy in the file name, which is built from the item name,
            ' "_Stock_Adjustments_", the start date, "_to_", the end date and ".pdf".
            Dim StartDate1 As String = Format(mdtFromDate, "dd-MM-yyyy").Replace("-", "_")
            Dim EndDate1 As String = Format(mdtToDate, "dd-MM-yyyy").Replace("-", "_")
            Dim filename As String = AppUtilities.SanitizeFileName(Trim(ItemTextBox.Text)) & "_Stock_Adjustments_" & StartDate1 & "_to_" & EndDate1 & ".pdf"

            msFileNames = strFolderPath & "\" & filename

            Dim result As String
            result = InvoicePrinter2.HandleReportAction(operation, strFolderPath, filename, msFileNames, ReportT, "", "")
            ReportT.Dispose()

            Me.Cursor = Cursors.Default

            ' Only an export gets a success message. INVALID shows the generic error, and any
            ' other result returns quietly.
            If result = "SUCCESS" Then
                If operation = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Exit Sub
            End If

        Catch ex As Exception
            ' Any failure while building or running the report resets the cursor and shows the
            ' same message as INVALID.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the print table to a one-sheet workbook, lets the user pick a path, and opens the
    ''' saved file with its default program.
    ''' </summary>
    Private Sub btnexcel_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If mbExportAllowed = False Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        Try
            Using eCel As New OfficeOpenXml.ExcelPackage
                Dim Ews As OfficeOpenXml.ExcelWorksheet
                Ews = eCel.Workbook.Worksheets.Add("Stock Adjustments")
                ' LoadFromDataTable writes the names Col1 to Col7 as the header row; the lines
                ' below overwrite them with readable titles.
                Ews.Cells("A1").LoadFromDataTable(dtadjustmentrecords2, True)
                Ews.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                Ews.Column(1).Width = 15
                Ews.Column(1).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                Ews.Column(2).Width = 20
                Ews.Column(2).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                Ews.Column(3).Width = 20
                Ews.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                Ews.Column(4).Width = 35
                Ews.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                Ews.Column(5).Width = 15
                Ews.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                Ews.Column(6).Width = 20
                Ews.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
                Ews.Column(7).Width = 70
                Ews.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left

                ' Format the Header of the Spreadsheet
                Ews.Cells("A1").Value = "SNo."
                Ews.Cells("B1").Value = "Date"
                Ews.Cells("C1").Value = "Adjustment Type"
                Ews.Cells("D1").Value = "Adjustment Reason"
                Ews.Cells("E1").Value = "Quantity"
                Ews.Cells("F1").Value = "Amount"
                Ews.Cells("G1").Value = "Remarks"

                Dim MyRange = Ews.Cells("A1:G1")
                MyRange.Style.Font.Bold = True
                MyRange.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                MyRange.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                MyRange.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                MyRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim f As New SaveFileDialog
                Dim StartDate1 As String = Format(mdtFromDate, "dd-MM-yyyy").Replace("-", "_")
                Dim EndDate1 As String = Format(mdtToDate, "dd-MM-yyyy").Replace("-", "_")

                ' Uses the same name pattern as the PDF export but without an extension; the
                ' dialog adds the one from the selected xlsx filter.
                f.FileName = AppUtilities.SanitizeFileName(Trim(ItemTextBox.Text)) & "_Stock_Adjustments_" & StartDate1 & "_to_" & EndDate1
                f.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                f.FilterIndex = 1

                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The package is serialized only here, after the headers and styles are set;
                    ' Process.Start then opens the file with the program registered for its type.
                    IO.File.Create(f.FileName).Close()
                    IO.File.WriteAllBytes(f.FileName, eCel.GetAsByteArray)
                    Me.Cursor = Cursors.Default
                    Process.Start(f.FileName)
                End If
                Me.Cursor = Cursors.Default
            End Using
        Catch ex As Exception
            ' A file that cannot be written, such as one open in another program, ends here with
            ' the generic error message.
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
