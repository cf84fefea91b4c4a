' Builds a supplier payables aging report. A background worker loads suppliers that have unpaid,
' visible purchases matching the search text, subtracts recorded supplier payments from each
' purchase, and sums the remaining balances per supplier into current, 1-30, 31-60, 61-90 and
' over-90 day buckets counted back from the chosen start date. The buckets use purchase date or
' due date depending on the type combo box. The worker also picks up to ten of the largest
' supplier totals for a bar chart and compares the grand total with sales over the last 30 days.
' When the worker finishes, the UI thread fills the grid, the total and advice labels, and the
' chart. Clicking a nonzero bucket opens a detail form for that supplier and range, and the print,
' PDF, email and Excel actions all read a text copy of the grid data that is rebuilt only after a
' load or a grid sort.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe

Public Class PurchaseAgingReportForm
    ''' <summary>
    ''' Read once when the form is constructed. Each query below opens its own short-lived
    ''' connection with this string, so the worker thread never shares a connection with the UI
    ''' thread.
    ''' </summary>
    Private connectionString As String = BillingData.GetConnectionString()
    Dim connection As New SqlCeConnection(connectionString)
    Dim currencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' The worker replaces this table on each load and the completion handler binds it to the grid.
    ''' It holds Id and CompanyName from the supplier query, plus six decimal columns added
    ''' afterwards.
    ''' </summary>
    Dim agingTable As New DataTable
    ''' <summary>
    ''' Holds Client and Amount rows for up to ten suppliers with the largest positive totals. The
    ''' worker clears it on each load, and DrawTopDueChart pads it with blank rows before charting.
    ''' </summary>
    Dim chartTable As New DataTable
    ''' <summary>
    ''' Holds eight text columns in grid order: serial number, supplier name, the five buckets and
    ''' the total. Print, PDF, email and Excel output read this table rather than the grid.
    ''' </summary>
    Dim printTable As New DataTable
    ''' <summary>
    ''' Set when the user closes the form while a load is running. The completion handler sees the
    ''' flag and finishes the close.
    ''' </summary>
    Dim closeRequested As Boolean = False
    ''' <summary>
    ''' Grand total of every bucket for every supplier. It is summed before suppliers with a total
    ''' of zero or less are dropped, so a negative total from a dropped supplier still lowers it.
    ''' </summary>
    Dim totalDue As Decimal = 0.0
    ''' <summary>
    ''' totalDue as a percentage of sales in the last 30 days, rounded to two places. It is 0 when
    ''' there were no sales in that window.
    ''' </summary>
    Dim duePercent As Decimal = 0.0
    ''' <summary>
    ''' searchKeyword and startDate are copied from the controls on the UI thread just before the
    ''' worker starts, so the worker does not read controls.
    ''' </summary>
    Dim searchKeyword As String = String.Empty
    Dim startDate As Date
    ''' <summary>
    ''' True when printTable no longer matches agingTable or its sort order. BuildPrintTable returns
    ''' at once while this is False.
    ''' </summary>
    Dim printTableDirty As Boolean = False
    ''' <summary>
    ''' Text of the selected type combo item. "Unpaid" ages purchases by PurchaseDate; any other
    ''' value ages them by DueDate.
    ''' </summary>
    Dim agingType As String = String.Empty
    ''' <summary>
    ''' The worker sets these six boundary dates on each load, and the cell click handler passes
    ''' them to the detail form. They always describe the last completed load, even if the date
    ''' picker has changed since.
    ''' </summary>
    Dim day1Date As Date
    Dim day30Date As Date
    Dim day31Date As Date
    Dim day60Date As Date
    Dim day61Date As Date
    Dim day90Date As Date
    ''' <summary>
    ''' Set in Shown when export is not permitted. The print, PDF, email and Excel handlers then
    ''' exit without doing anything.
    ''' </summary>
    Dim exportDisabled As Boolean = False
    ''' <summary>
    ''' Header rows from BillingData.GetHeaderPrintData. GenerateReport fetches them on each run and
    ''' feeds them to the report as DataSet1.
    ''' </summary>
    Dim headerTable As DataTable = New DataTable
    Dim pdfFilePath As String = String.Empty

    ''' <summary>
    ''' Checks access before anything loads. In admin mode the form closes and a notice is shown.
    ''' Without the View right for this report, the user is warned and the form closes.
    ''' </summary>
    Private Sub PurchaseAgingReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If UserRights.IsAllowed("purchase_ageing_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        Me.SearchBox.Focus()
        ' Setting the index raises SelectedIndexChanged, which fills agingType. Load runs before
        ' Shown, so the first load already has an aging type.
        Me.TypeComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shown is raised only the first time a form is displayed. That makes it the one place where
    ''' the table columns are added and the first load starts, so the columns are never added twice.
    ''' </summary>
    Private Sub PurchaseAgingReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If AccessControl.IsAdminMode = True Then
            ' In admin mode without the report.export role, grid copying and multi-selection are
            ' turned off, the export flag is set, and the four output buttons get tooltips
            ' explaining the restriction.
            If AccessControl.IsRoleValid("report.export") = False Then
                Me.ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                Me.ResultsGrid.MultiSelect = False
                Me.ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                Me.exportDisabled = True
                Me.ToolTipHelper.SetToolTip(Me.ExcelButton, "This feature is not available in the Lite Edition.")
                Me.ToolTipHelper.SetToolTip(Me.ExportPdfButton, "This feature is not available in the Lite Edition.")
                Me.ToolTipHelper.SetToolTip(Me.EmailButton, "This feature is not available in the Lite Edition.")
                Me.ToolTipHelper.SetToolTip(Me.PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If

        ' Both tables must have their columns before the first load, because the worker adds rows
        ' to chartTable and BuildPrintTable adds rows to printTable.
        Me.SetupChartTable()
        Me.SetupPrintTable()
        Me.StartLoadingReport()
    End Sub

    Private Sub SetupPrintTable()
        ' Every column is String because BuildPrintTable stores amounts already formatted for
        ' output.
        Me.printTable.Columns.Add("Col1", GetType(String))
        Me.printTable.Columns.Add("Col2", GetType(String))
        Me.printTable.Columns.Add("Col3", GetType(String))
        Me.printTable.Columns.Add("Col4", GetType(String))
        Me.printTable.Columns.Add("Col5", GetType(String))
        Me.printTable.Columns.Add("Col6", GetType(String))
        Me.printTable.Columns.Add("Col7", GetType(String))
        Me.printTable.Columns.Add("Col8", GetType(String))
    End Sub

    Private Sub SetupChartTable()
        Me.chartTable.Columns.Add("Client", GetType(String))
        Me.chartTable.Columns.Add("Amount", GetType(Decimal))
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        Me.StartLoadingReport()
    End Sub

    ''' <summary>
    ''' Friend, so other forms can trigger a refresh. RunWorkerAsync throws if the worker is already
    ''' busy, so a second request only shows a wait message. The keyword is trimmed and the date is
    ''' captured here for the worker.
    ''' </summary>
    Friend Sub StartLoadingReport()
        If Me.LoadWorker.IsBusy = False Then
            Me.LoadingImage.Visible = True
            Me.ImageNoRecords.Visible = False
            Me.ResultsGrid.Visible = False
            Me.searchKeyword = Trim(Me.SearchBox.Text)
            Me.startDate = Me.StartDatePicker.Value
            Me.LoadWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, and any exception it throws reaches RunWorkerCompleted in
    ''' e.Error. It runs three queries, turns each purchase into its remaining balance, buckets
    ''' those balances per supplier, picks the chart rows, computes the sales ratio, and finally
    ''' rebuilds the print table.
    ''' </summary>
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork

        ' Lists distinct suppliers with at least one unpaid, visible, non-deleted purchase whose
        ' name, contact number or address contains the keyword. There is no date filter here, so
        ' some suppliers end up with zero in every bucket and are removed further down.
        Dim query As String = "SELECT distinct S.Id, S.CompanyName from SupplierRegister S, ProductPurchases P WHERE P.SupplierId = S.Id and P.Deleted = 0 and S.Deleted = 0 and (S.CompanyName like @SearchKeyword OR S.ContactNo like @SearchKeyword OR S.Address like @SearchKeyword) and NOT P.Status = 'PAID' and P.ShowStatus = 1 Order By S.CompanyName ASC"
        Using queryConnection As New SqlCeConnection(connectionString)
            Using queryCommand As New SqlCeCommand(query, queryConnection)
                ' The keyword is wrapped in % for a contains match. An empty search box gives
                ' "%%", which matches any non-null value.
                queryCommand.Parameters.AddWithValue("SearchKeyword", "%" & searchKeyword & "%")
                Using adapter As New SqlCeDataAdapter(queryCommand)
                    ' A fresh table on each load means rows from the previous search do not carry
                    ' over.
                    Me.agingTable = New DataTable
                    adapter.Fill(Me.agingTable)
                End Using
            End Using
        End Using

        ' These columns are added after the fill and stay null until the bucket loop sets them for
        ' each supplier.
        Me.agingTable.Columns.Add("StartBalance", GetType(Decimal))
        Me.agingTable.Columns.Add("30Balance", GetType(Decimal))
        Me.agingTable.Columns.Add("60Balance", GetType(Decimal))
        Me.agingTable.Columns.Add("90Balance", GetType(Decimal))
        Me.agingTable.Columns.Add("90+Balance", GetType(Decimal))
        Me.agingTable.Columns.Add("Total", GetType(Decimal))

        Dim purchaseTable As DataTable = New DataTable
        ' Loads unpaid purchases dated on or before the start date. The result's date column is
        ' named PurchaseDate or DueDate depending on the type, which is why every Compute filter
        ' below also branches on agingType.
        If agingType = "Unpaid" Then
            query = "Select Id, TotalAmount, SupplierId, PurchaseDate from ProductPurchases where PurchaseDate <= @FromDate and NOT Status = 'PAID' and ShowStatus = 1 and Deleted = 0"
        Else
            query = "Select Id, TotalAmount, SupplierId, DueDate from ProductPurchases where DueDate <= @FromDate and NOT Status = 'PAID' and ShowStatus = 1 and Deleted = 0"
        End If

        Using queryConnection As New SqlCeConnection(connectionString)
            Using queryCommand As New SqlCeCommand(query, queryConnection)
                queryCommand.Parameters.AddWithValue("FromDate", startDate)
                Using adapter As New SqlCeDataAdapter(queryCommand)
                    adapter.Fill(purchaseTable)
                End Using
            End Using
        End Using

        Dim paymentTable As DataTable = New DataTable
        ' Loads every non-deleted supplier payment linked to a purchase bill, with no date limit.
        ' Payments made after the start date therefore also reduce a purchase's balance.
        query = "Select Amount, PBillId, AccountId from PaymentRegister where AccountType = 'SUPPLIER' and Deleted = 0 and PBillId IS NOT NULL"

        Using queryConnection As New SqlCeConnection(connectionString)
            Using queryCommand As New SqlCeCommand(query, queryConnection)
                Using adapter As New SqlCeDataAdapter(queryCommand)
                    adapter.Fill(paymentTable)
                End Using
            End Using
        End Using

        Dim rowIndex As Integer = 0
        Dim paidAmount As Decimal = 0
        ' Overwrites each purchase's TotalAmount with what is still owed. Compute returns DBNull
        ' when no payment matches the bill, which becomes 0. For example, a purchase of 10000 with
        ' payments of 3000 and 2000 is left at 5000.
        For Each purchaseRow As DataRow In purchaseTable.Rows
            paidAmount = 0
            paidAmount = IIf(IsDBNull(paymentTable.Compute("Sum(Amount)", "PBillId = '" & purchaseRow("Id").ToString & "'")), "0", paymentTable.Compute("Sum(Amount)", "PBillId = '" & purchaseRow("Id").ToString & "'"))
            ' rowIndex moves in step with the For Each, so this writes to the same row as
            ' purchaseRow.
            purchaseTable.Rows(rowIndex)("TotalAmount") = Val(Val(purchaseRow("TotalAmount")) - paidAmount)
            rowIndex += 1
        Next

        ' For start date D, current is exactly D, 1-30 is D-30 to D-1, 31-60 is D-60 to D-31,
        ' 61-90 is D-90 to D-61, and over-90 is anything before D-90. The strings go into the
        ' #...# date literals of the Compute filters, and the Date values are kept in fields for
        ' the detail form.
        Dim dateCurrent As String = AppUtilities.FormatDateMdy(startDate)
        Dim date1 As String = AppUtilities.FormatDateMdy(startDate.AddDays(-1))
        Me.day1Date = startDate.AddDays(-1)
        Dim date30 As String = AppUtilities.FormatDateMdy(startDate.AddDays(-30))
        Me.day30Date = startDate.AddDays(-30)
        Dim date31 As String = AppUtilities.FormatDateMdy(startDate.AddDays(-31))
        Me.day31Date = startDate.AddDays(-31)
        Dim date60 As String = AppUtilities.FormatDateMdy(startDate.AddDays(-60))
        Me.day60Date = startDate.AddDays(-60)
        Dim date61 As String = AppUtilities.FormatDateMdy(startDate.AddDays(-61))
        Me.day61Date = startDate.AddDays(-61)
        Dim date90 As String = AppUtilities.FormatDateMdy(startDate.AddDays(-90))
        Me.day90Date = startDate.AddDays(-90)

        Dim currentAmount As Decimal = 0
        Dim days30Amount As Decimal = 0
        Dim days60Amount As Decimal = 0
        Dim days90Amount As Decimal = 0
        Dim over90Amount As Decimal = 0
        rowIndex = 0
        Me.totalDue = 0
        Dim rowTotal As Decimal = 0

        ' For each supplier, five Compute sums over the remaining balances fill the buckets. An
        ' empty match gives DBNull, which becomes 0. For example, balances of 2000 at D-5 and 1500
        ' at D-75 give 30Balance 2000, 90Balance 1500 and Total 3500.
        For Each row As DataRow In Me.agingTable.Rows
            rowTotal = 0
            If agingType = "Unpaid" Then
                currentAmount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate = #" & dateCurrent & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate = #" & dateCurrent & "#"))
            Else
                currentAmount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate = #" & dateCurrent & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate = #" & dateCurrent & "#"))
            End If
            ' StartBalance is the "Current" bucket: only purchases whose date equals the start
            ' date.
            Me.agingTable.Rows(rowIndex)("StartBalance") = currentAmount
            Me.totalDue += currentAmount
            rowTotal += currentAmount

            If agingType = "Unpaid" Then
                ' Both ends of each range are inclusive, and the ranges sit next to each other
                ' without overlap, so each purchase counts in exactly one bucket.
                days30Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate <= #" & date1 & "# and PurchaseDate >= #" & date30 & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate <= #" & date1 & "# and PurchaseDate >= #" & date30 & "#"))
            Else
                days30Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate <= #" & date1 & "# and DueDate >= #" & date30 & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate <= #" & date1 & "# and DueDate >= #" & date30 & "#"))
            End If
            Me.agingTable.Rows(rowIndex)("30Balance") = days30Amount
            Me.totalDue += days30Amount
            rowTotal += days30Amount

            If agingType = "Unpaid" Then
                days60Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate <= #" & date31 & "# and PurchaseDate >= #" & date60 & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate <= #" & date31 & "# and PurchaseDate >= #" & date60 & "#"))
            Else
                days60Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate <= #" & date31 & "# and DueDate >= #" & date60 & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate <= #" & date31 & "# and DueDate >= #" & date60 & "#"))
            End If
            Me.agingTable.Rows(rowIndex)("60Balance") = days60Amount
            Me.totalDue += days60Amount
            rowTotal += days60Amount

            If agingType = "Unpaid" Then
                days90Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate <= #" & date61 & "# and PurchaseDate >= #" & date90 & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and PurchaseDate <= #" & date61 & "# and PurchaseDate >= #" & date90 & "#"))
            Else
                days90Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate <= #" & date61 & "# and DueDate >= #" & date90 & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate <= #" & date61 & "# and DueDate >= #" & date90 & "#"))
            End If
            Me.agingTable.Rows(rowIndex)("90Balance") = days90Amount
            Me.totalDue += days90Amount
            rowTotal += days90Amount

            Dim ageingQuery As String

            If agingType = "Unpaid" Then
                ' A strict less-than picks up everything older than D-90, which the 61-90 range
                ' has not already counted.
                ageingQuery = "SupplierId = '" & row("Id").ToString & "' and PurchaseDate < #" & date90 & "#"
                over90Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", ageingQuery)), "0", purchaseTable.Compute("Sum(TotalAmount)", ageingQuery))
            Else
                over90Amount = IIf(IsDBNull(purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate < #" & date90 & "#")), "0", purchaseTable.Compute("Sum(TotalAmount)", "SupplierId = '" & row("Id").ToString & "' and DueDate < #" & date90 & "#"))
            End If
            Me.agingTable.Rows(rowIndex)("90+Balance") = over90Amount
            Me.totalDue += over90Amount
            rowTotal += over90Amount
            ' rowTotal is the sum of this supplier's five buckets. totalDue gathers the same
            ' amounts across all suppliers.
            Me.agingTable.Rows(rowIndex)("Total") = rowTotal
            rowIndex += 1
        Next

        rowIndex = 0

        ' Drops suppliers who owe nothing or are in credit. AcceptChanges commits any deletions,
        ' so rows marked Deleted leave the Rows collection before the copy and the loops below.
        AppUtilities.DeleteFilteredRows(Me.agingTable, "Total <= 0")
        Me.agingTable.AcceptChanges()

        ' Cleared on the worker thread. chartTable is only read by DrawTopDueChart after the
        ' worker finishes.
        Me.chartTable.Clear()

        Dim sortedTable As DataTable = New DataTable
        sortedTable = agingTable.Copy
        ' Sorting a copy by Total descending puts the largest dues first. Rows are taken until ten
        ' positive totals have been added.
        sortedTable.DefaultView.Sort = "Total DESC"
        sortedTable = sortedTable.DefaultView.ToTable
        Dim topCount As Integer = 1
        For Each row As DataRow In sortedTable.Rows
            If topCount > 10 Then
                Exit For
            End If
            If CDec(row("Total")) > 0 Then
                Me.chartTable.Rows.Add(row("CompanyName").ToString, CDec(row("Total")))
                topCount += 1
            End If
        Next

        Dim saleAmount As Decimal = 0
        Me.duePercent = 0

        ' The sales window is the 30 days ending today, not the report's start date. Example:
        ' totalDue 45000 against sales of 150000 gives a duePercent of 30.00.
        Dim saleQuery As String = "SELECT SUM(TotalAmount) AS Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"

        Using queryConnection As New SqlCeConnection(connectionString)
            Using queryCommand As New SqlCeCommand(saleQuery, queryConnection)
                queryCommand.Parameters.AddWithValue("FromDate", AppUtilities.AddDaysTo(Now, -30).Date)
                queryCommand.Parameters.AddWithValue("ToDate", Now.Date)

                queryConnection.Open()

                Using reader As SqlCeDataReader = queryCommand.ExecuteReader

                    If reader.Read = True Then
                        ' SUM over no rows still returns one row holding NULL, so this check
                        ' leaves saleAmount at 0 in that case.
                        If reader("Expr1") IsNot DBNull.Value Then
                            saleAmount = Val(reader("Expr1"))
                        End If
                    Else
                        saleAmount = 0
                        reader.Close()
                    End If
                End Using
            End Using
        End Using

        If saleAmount > 0 Then
            ' Rounded to two places so the percentage reads cleanly in the summary label.
            Me.duePercent = Math.Round(((Me.totalDue / saleAmount) * 100), 2)
        Else
            Me.duePercent = 0
        End If
        ' Marking the table dirty and rebuilding here means exports taken right after a load match
        ' the new data.
        Me.printTableDirty = True

        Me.BuildPrintTable()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the worker ends. When a close was requested during the load, the
    ''' form is closed now and nothing else is updated.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        If closeRequested = True Then
            Me.Close()
            closeRequested = False
            Exit Sub
        End If

        Me.LoadingImage.Visible = False

        ' An exception from DoWork lands here. The no-records image is shown and the message is
        ' displayed.
        If e.Error IsNot Nothing Then
            Me.ImageNoRecords.Visible = True
            Me.ResultsGrid.Visible = False
            MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Counts only current, non-deleted rows to choose between showing the grid and showing the
        ' no-records image.
        If Me.agingTable.Select("", "", DataViewRowState.CurrentRows).Count > 0 Then
            Me.ImageNoRecords.Visible = False
            Me.ResultsGrid.Visible = True
        Else
            Me.ImageNoRecords.Visible = True
            Me.ResultsGrid.Visible = False
        End If

        ' Columns 3 to 8 hold the five buckets and the total. With the en-IN culture, any numeric
        ' format on these columns uses Indian digit grouping, so 1234567.5 under N2 shows as
        ' 12,34,567.50.
        Me.ResultsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ResultsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ResultsGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ResultsGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.ResultsGrid.Columns(8).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        Me.ResultsGrid.RowTemplate.Height = 35
        ' Binding to the table's DefaultView is what lets a grid sort reach BuildPrintTable
        ' through ResultsGrid_Sorted.
        Me.ResultsGrid.DataSource = Me.agingTable
        Me.ResultsGrid.ClearSelection()

        Me.TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & Me.totalDue.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ' Above 20 percent the advice is a red warning; from just above 0 up to 20 it is green, so
        ' 20.00 is green and 20.01 is red. Exactly 0 is green with no detail text. A negative
        ' value, possible when totalDue is negative, shows the red urgent text.
        If Me.duePercent > 0 Then
            If Me.duePercent > 20 Then
                Me.QuickInfoSummaryLabel.Text = "Total amount due is " & Me.duePercent & "% of total sale in the last 30 days period"
                Me.QuickInfoSummaryLabel.ForeColor = Color.Red
                Me.QuickInfoDetailLabel.Text = "Attention!! Try to reduce amount due otherwise it may leads to cash flow issue."
                Me.QuickInfoDetailLabel.ForeColor = Color.Red
            Else
                Me.QuickInfoSummaryLabel.Text = "Total amount due is " & Me.duePercent & "% of total sale in the last 30 days period"
                Me.QuickInfoSummaryLabel.ForeColor = Color.Green
                Me.QuickInfoDetailLabel.Text = "Good!! Your amount due is in safe limit and try to maintain this ratio."
                Me.QuickInfoDetailLabel.ForeColor = Color.Green
            End If

        ElseIf Me.duePercent = 0 Then
            Me.QuickInfoSummaryLabel.Text = "Total amount due is  " & Me.duePercent & "% of total sale in the last 30 days period"
            Me.QuickInfoSummaryLabel.ForeColor = Color.Green
            Me.QuickInfoDetailLabel.Text = ""
            Me.QuickInfoDetailLabel.ForeColor = Color.Red
        Else
            Me.QuickInfoSummaryLabel.Text = "Total amount due is " & Me.duePercent & "% of total sale in the last 30 days period"
            Me.QuickInfoSummaryLabel.ForeColor = Color.Red
            Me.QuickInfoDetailLabel.Text = "Urgent!! Try to reduce amount due otherwise it may leads to cash flow issue."
            Me.QuickInfoDetailLabel.ForeColor = Color.Red
        End If
        Me.DrawTopDueChart()
    End Sub

    ''' <summary>
    ''' Column 0 shows a serial number. It is recomputed from the row's display position on each
    ''' paint, so the numbering follows the current sort.
    ''' </summary>
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        If e.RowIndex >= 0 Then
            ' Writing only when the value differs avoids updating the cell on every paint.
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    ''' <summary>
    ''' Shows a hand cursor over nonzero amounts in columns 3 to 8. The header row and the Id and
    ''' name columns (1 and 2) are skipped. Cell values are Object, so the &gt; 0 tests are
    ''' late-bound comparisons.
    ''' </summary>
    Private Sub ResultsGrid_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellMouseEnter
        If e.RowIndex = -1 Then
            Exit Sub
        ElseIf e.ColumnIndex = 1 Or e.ColumnIndex = 2 Then
            Exit Sub
        Else
            If Me.ResultsGrid.Rows(e.RowIndex).Cells(8).Value > 0 And e.ColumnIndex = 8 Then
                Me.ResultsGrid.Cursor = Cursors.Hand
            ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(7).Value > 0 And e.ColumnIndex = 7 Then
                Me.ResultsGrid.Cursor = Cursors.Hand
            ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(6).Value > 0 And e.ColumnIndex = 6 Then
                Me.ResultsGrid.Cursor = Cursors.Hand
            ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(5).Value > 0 And e.ColumnIndex = 5 Then
                Me.ResultsGrid.Cursor = Cursors.Hand
            ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(4).Value > 0 And e.ColumnIndex = 4 Then
                Me.ResultsGrid.Cursor = Cursors.Hand
            ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(3).Value > 0 And e.ColumnIndex = 3 Then
                Me.ResultsGrid.Cursor = Cursors.Hand
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ResultsGrid_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellMouseLeave
        Me.ResultsGrid.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens a modal detail form for a nonzero amount. Column 1 supplies the supplier id, column 2
    ''' the name, and agingType is passed so the details use the same date basis. Column 4 maps to
    ''' the 1-30 range, 5 to 31-60 and 6 to 61-90, each with both bounds. Column 7 ("90+") and
    ''' column 8 ("All") pass only day61Date as the from date.
    ''' </summary>
    Private Sub ResultsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellClick
        If e.RowIndex <> -1 Then
            If e.ColumnIndex <> 1 AndAlso e.ColumnIndex <> 2 AndAlso e.ColumnIndex <> 3 Then
                If Me.ResultsGrid.Rows(e.RowIndex).Cells(8).Value > 0 And e.ColumnIndex = 8 Then
                    Dim frm As New PurchaseAgingDetailsForm
                    frm._supplierId = Me.ResultsGrid.Rows(e.RowIndex).Cells(1).Value
                    frm._companyName = Me.ResultsGrid.Rows(e.RowIndex).Cells(2).Value
                    frm._fromDate = Me.day61Date
                    frm._agingBucket = "All"
                    frm._paymentStatus = Me.agingType
                    frm.ShowDialog()
                ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(7).Value > 0 And e.ColumnIndex = 7 Then
                    Dim frm As New PurchaseAgingDetailsForm
                    frm._supplierId = Me.ResultsGrid.Rows(e.RowIndex).Cells(1).Value
                    frm._companyName = Me.ResultsGrid.Rows(e.RowIndex).Cells(2).Value
                    frm._fromDate = Me.day61Date
                    frm._agingBucket = "90+"
                    frm._paymentStatus = Me.agingType
                    frm.ShowDialog()
                ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(6).Value > 0 And e.ColumnIndex = 6 Then
                    Dim frm As New PurchaseAgingDetailsForm
                    frm._supplierId = Me.ResultsGrid.Rows(e.RowIndex).Cells(1).Value
                    frm._companyName = Me.ResultsGrid.Rows(e.RowIndex).Cells(2).Value
                    frm._fromDate = Me.day61Date
                    frm._toDate = Me.day90Date
                    frm._agingBucket = "61-90"
                    frm._paymentStatus = Me.agingType
                    frm.ShowDialog()
                ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(5).Value > 0 And e.ColumnIndex = 5 Then
                    Dim frm As New PurchaseAgingDetailsForm
                    frm._supplierId = Me.ResultsGrid.Rows(e.RowIndex).Cells(1).Value
                    frm._companyName = Me.ResultsGrid.Rows(e.RowIndex).Cells(2).Value
                    frm._fromDate = Me.day31Date
                    frm._toDate = Me.day60Date
                    frm._agingBucket = "31-60"
                    frm._paymentStatus = Me.agingType
                    frm.ShowDialog()
                ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(4).Value > 0 And e.ColumnIndex = 4 Then
                    Dim frm As New PurchaseAgingDetailsForm
                    frm._supplierId = Me.ResultsGrid.Rows(e.RowIndex).Cells(1).Value
                    frm._companyName = Me.ResultsGrid.Rows(e.RowIndex).Cells(2).Value
                    frm._fromDate = Me.day1Date
                    frm._toDate = Me.day30Date
                    frm._agingBucket = "1-30"
                    frm._paymentStatus = Me.agingType
                    frm.ShowDialog()
                ElseIf Me.ResultsGrid.Rows(e.RowIndex).Cells(3).Value > 0 And e.ColumnIndex = 3 Then
                    Dim frm As New PurchaseAgingDetailsForm
                    frm._supplierId = Me.ResultsGrid.Rows(e.RowIndex).Cells(1).Value
                    frm._companyName = Me.ResultsGrid.Rows(e.RowIndex).Cells(2).Value
                    frm._fromDate = Me.StartDatePicker.Value.Date
                    frm._agingBucket = "0"
                    frm._paymentStatus = Me.agingType
                    frm.ShowDialog()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The selected item is stored as a string and compared with "Unpaid" in DoWork. Changing it
    ''' does not reload; it takes effect on the next search.
    ''' </summary>
    Private Sub TypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        Me.agingType = Me.TypeComboBox.SelectedItem
    End Sub

    ''' <summary>
    ''' Hides grid lines, axis lines, labels and tick marks so only the bars and their labels show.
    ''' </summary>
    Private Sub DrawTopDueChart()
        Me.ClientsChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisX.LineWidth = 0
        Me.ClientsChart.ChartAreas(0).AxisY.LineWidth = 0

        Me.ClientsChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        Me.ClientsChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        Me.ClientsChart.Series("Series1").Points.Clear()

        ' topTable is set to the same object as chartTable, not a copy, so the padding rows below
        ' are added to chartTable itself. The worker clears chartTable on each load, so padding
        ' does not pile up.
        Dim topTable As DataTable = New DataTable
        topTable = Me.chartTable
        Dim pointIndex As Integer = 0
        Dim rowCount As Integer = topTable.Rows.Count
        ' With no positive totals there is nothing to draw and the chart is hidden.
        If rowCount <= 0 Then
            Me.ClientsChart.Visible = False
            Exit Sub
        Else
            Me.ClientsChart.Visible = True
            ' Pads to ten rows so the chart always gets ten points. With three suppliers, seven
            ' blank rows with Amount 0 are added; after the ascending sort the zeros come first
            ' and the largest due is the last bar.
            If rowCount < 10 Then
                Do Until rowCount = 10
                    topTable.Rows.Add("", 0)
                    rowCount += 1
                Loop
            End If
            topTable = topTable.AsEnumerable.Take(10).CopyToDataTable
            topTable.DefaultView.Sort = "Amount ASC"
            topTable = topTable.DefaultView.ToTable
            Dim pointCount As Integer = 0
            For Each row As DataRow In topTable.Rows
                If pointCount > 10 Then
                    Exit For
                End If
                Me.ClientsChart.Series("Series1").Points.AddXY(0, Val(row("Amount")))
                Me.ClientsChart.Series("Series1").YValueMembers = Val(row("Amount"))
                ' Blank padding rows get no label. Names longer than 25 characters are cut to 25
                ' and followed by "..." before the amount in N2 en-IN format.
                If row("Client").ToString <> "" Then

                    If row("Client").ToString.Length > 25 Then
                        Me.ClientsChart.Series("Series1").Points(pointIndex).Label = row("Client").ToString.Substring(0, 25) & "... : " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        Me.ClientsChart.Series("Series1").Points(pointIndex).Label = row("Client").ToString & " : " & Val(row("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If

                End If
                pointIndex += 1
                pointCount += 1
            Next
            ' Recalculates the axis ranges for the new set of points.
            Me.ClientsChart.ResetAutoValues()
        End If

    End Sub

    ''' <summary>
    ''' A running load cannot be abandoned, so this close is cancelled, the form is disabled and
    ''' cancellation is requested. DoWork does not check CancellationPending, so the load runs to
    ''' its end and the completion handler then closes the form.
    ''' </summary>
    Private Sub PurchaseAgingReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.LoadWorker.IsBusy = True Then
            closeRequested = True

            If LoadWorker.IsBusy Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False

            End If
        End If

    End Sub

    Private Sub SearchBox_KeyDown(sender As Object, e As KeyEventArgs) Handles SearchBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs the search through the button, so both paths go through
            ' StartLoadingReport's busy check.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub PurchaseAgingReportForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds printTable only when it is dirty. Rows come from agingTable.DefaultView, which
    ''' carries the grid's sort, so printed order and serial numbers match the screen. Bucket
    ''' amounts are formatted as N2 with en-IN grouping; Total keeps Decimal.ToString's default
    ''' text.
    ''' </summary>
    Private Sub BuildPrintTable()
        If Me.printTableDirty = False Then
            Exit Sub
        Else
            Dim serialNo As Integer = 1
            Dim companyName As String = String.Empty
            Dim currentText As String = String.Empty
            Dim days30Text As String = String.Empty
            Dim days60Text As String = String.Empty
            Dim days90Text As String = String.Empty
            Dim over90Text As String = String.Empty
            Dim totalText As String = String.Empty
            Me.printTable.Clear()

            For Each rows As DataRow In Me.agingTable.DefaultView.ToTable.Rows
                companyName = rows("CompanyName").ToString
                currentText = CDec(Val(rows("StartBalance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                days30Text = CDec(Val(rows("30Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                days60Text = CDec(Val(rows("60Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                days90Text = CDec(Val(rows("90Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                over90Text = CDec(Val(rows("90+Balance").ToString)).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                totalText = rows("Total").ToString
                Me.printTable.Rows.Add(serialNo, companyName, currentText, days30Text, days60Text, days90Text, over90Text, totalText)
                serialNo += 1
            Next
            Me.printTableDirty = False
            Exit Sub
        End If
    End Sub

    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        ' A grid sort changes the row order in the bound view, so the next print or export has to
        ' rebuild.
        Me.printTableDirty = True
    End Sub

    Private Sub ExportPdfButton_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click
        ' Each output button exits silently when export is disabled and asks for confirmation with
        ' No as the default button. The action string then picks what GenerateReport's helper
        ' does.
        If exportDisabled = True Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.GenerateReport("EXPORT")
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If exportDisabled = True Then Exit Sub

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.GenerateReport("PRINT")

    End Sub

    Private Sub EmailButton_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If exportDisabled = True Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Me.GenerateReport("EMAIL")
    End Sub

    ''' <summary>
    ''' Renders the embedded local report from two datasets: the header rows (DataSet1) and
    ''' printTable (DataSet2). The title and period text are set as report parameters, a PDF file
    ''' name is prepared in a temp folder, and the work is handed to
    ''' InvoicePrinter2.HandleReportAction.
    ''' </summary>
    Private Sub GenerateReport(action As String)
        Me.BuildPrintTable()

        ' Checked after the rebuild, so an empty result stops before any report or temp folder
        ' work.
        If Me.printTable.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        headerTable = BillingData.GetHeaderPrintData("")
        Dim rv As New LocalReport

        Try
            rv.DataSources.Add(New ReportDataSource("DataSet1", headerTable))
            rv.DataSources.Add(New ReportDataSource("DataSet2", Me.printTable))
            rv.ReportEmbeddedResource = "ZalvoVia.rptsaleagingreport.rdlc"
            Dim p1 As New ReportParameter("documentTitle", "PURCHASE AGING REPORT")
            ' The period text shows the aging type and the start date in dd-MM-yyyy form.
            Dim p2 As New ReportParameter("timePeriod", Me.agingType & " purchases for the period starting from " & Format(startDate, "dd-MM-yyyy"))
            rv.SetParameters(New ReportParameter() {p2, p1})

            Dim pdfpath As String = String.Empty
            ' Uses a fixed subfolder under the user's temp path for the generated PDF.
            pdfpath = Path.Combine(Path.GetTempPath, "ZalvoVia")
            If Not Directory.Exists(pdfpath) Then
                Directory.CreateDirectory(pdfpath)
            Else
                ' The temp folder is emptied before each run. If a file in it is still open, the
                ' folder is kept.
                Try
                    Directory.Delete(pdfpath, True)
                Catch ioEx As IOException
                End Try
                ' Directory.CreateDirectory does nothing if the folder still exists after a failed
                ' delete, so this line is safe to run either way.
                Directory.CreateDirectory(pdfpath)
            End If

            ' The file name follows the pattern Purchase_Aging_dd_MM_yyyy.pdf, built from the
            ' start date with hyphens replaced by underscores.
            Dim fileDate As String = Format(startDate, "dd-MM-yyyy").Replace("-", "_")

            Dim sreport As String = "Purchase_Aging_" & fileDate & ".pdf"

            Me.pdfFilePath = pdfpath & "\" & sreport

            ' The helper returns a status string. Only SUCCESS, INVALID and FILE IN USE are
            ' handled; any other string shows nothing. A success message appears only for EXPORT.
            ' The report is disposed on both the normal path and the exception path.
            Dim exportResponse As String = InvoicePrinter2.HandleReportAction(action, pdfpath, sreport, Me.pdfFilePath, rv, "", "")
            rv.Dispose()
            Me.Cursor = Cursors.Default
            Select Case exportResponse
                Case "SUCCESS"
                    If action = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FILE IN USE"
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            rv.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes printTable to a single worksheet in a new workbook, sets widths and alignments,
    ''' replaces the header row with readable titles, and saves the bytes to a file the user picks,
    ''' then opens it.
    ''' </summary>
    Private Sub ExcelButton_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click
        If exportDisabled = True Then
            Exit Sub
        Else
            Me.BuildPrintTable()
            If Me.printTable.Rows.Count <= 0 Then
                MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Try
                Dim package As New ExcelPackage()

                Dim worksheet As ExcelWorksheet = package.Workbook.Worksheets.Add("Purchase Aging")

                ' With the header flag set, row 1 receives the Col1 to Col8 names, which are
                ' overwritten below. The amounts are strings, so the cells hold text rather than
                ' numbers.
                worksheet.Cells("A1").LoadFromDataTable(Me.printTable, True)

                worksheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))

                worksheet.Column(1).Width = 10
                worksheet.Column(2).Width = 40
                worksheet.Column(2).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left

                worksheet.Column(3).Width = 15
                worksheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                worksheet.Column(4).Width = 15
                worksheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                worksheet.Column(5).Width = 15
                worksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                worksheet.Column(6).Width = 15
                worksheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                worksheet.Column(7).Width = 15
                worksheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                worksheet.Column(8).Width = 15
                worksheet.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                worksheet.Cells("A1").Value = "S.No."
                worksheet.Cells("B1").Value = "Supplier Name"
                worksheet.Cells("C1").Value = "Current"
                worksheet.Cells("D1").Value = "1-30 days"
                worksheet.Cells("E1").Value = "31-60 days"
                worksheet.Cells("F1").Value = "61-90 days"
                worksheet.Cells("G1").Value = "90+ days"
                worksheet.Cells("H1").Value = "Total"

                ' A1:XFD1 spans the whole first row up to the last worksheet column, so the header
                ' styling covers every column.
                Dim HeaderCells As ExcelRange = worksheet.Cells("A1:XFD1")

                HeaderCells.Style.Font.Bold = True
                HeaderCells.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                HeaderCells.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                HeaderCells.Style.Fill.PatternType = ExcelFillStyle.Solid
                HeaderCells.Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)

                Dim saveDialog As New SaveFileDialog
                Dim fileDate As String = Format(startDate, "dd-MM-yyyy").Replace("-", "_")
                saveDialog.FileName = "Purchase_Aging_" & fileDate

                saveDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveDialog.FilterIndex = 1

                If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' File.Create creates the file, or truncates it if it already exists, before
                    ' WriteAllBytes writes the package. Process.Start then opens the saved file
                    ' with its associated program. Cancelling the dialog saves nothing.
                    Dim fileStream As FileStream = File.Create(saveDialog.FileName)

                    fileStream.Close()

                    File.WriteAllBytes(saveDialog.FileName, package.GetAsByteArray())

                    fileStream.Dispose()

                    Me.Cursor = Cursors.Default

                    Process.Start(saveDialog.FileName)

                End If

                Me.Cursor = Cursors.Default

                HeaderCells.Dispose()
                worksheet.Dispose()
                package.Dispose()

            Catch ex As Exception
                ' Any failure while building or saving shows the shared generic error message and
                ' resets the cursor.
                Me.Cursor = Cursors.Default
                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
