' Builds a balance sheet as two tree views, one for assets and one for liabilities, covering the
' dates between the two pickers. On each search, a fixed template of category rows (dt) is copied
' into a working table (dtall). A background worker then appends account rows and totals from the
' report data classes, derives profit and loss and retained earnings, and rolls each row's own
' balance up into all of its ancestors. It then splits the rows by type into the asset and
' liability tables. The completed handler binds those tables to the trees through Id and ParentId
' and shows both grand totals, while date helpers move the end date along April-to-March financial
' years.
Imports DevExpress.XtraTreeList

Public Class BalanceSheetForm
    ''' <summary>
    ''' dt holds the fixed category template built once at load. dtall is the working copy rebuilt
    ''' on every search, with account rows appended beneath the template categories.
    ''' </summary>
    Dim dt, dtall, dtnegativestock As New DataTable
    ''' <summary>
    ''' Snapshot of the picker dates, taken on the UI thread in SearchWorker_Search, so the
    ''' background worker reads these fields instead of touching the controls.
    ''' </summary>
    Dim fromdate, todate As Date
    ''' <summary>
    ''' Set by FormClosing when the form is closed while a search is running. RunWorkerCompleted
    ''' then closes the form instead of binding results.
    ''' </summary>
    Dim breakbackgroundworker As Boolean = False
    ''' <summary>
    ''' Output tables with the template's columns. DoWork fills them with the Type A rows (dtasset)
    ''' and the Type L rows (dtliability), and they are bound to the trees once the worker
    ''' completes.
    ''' </summary>
    Private dtasset As New DataTable
    Private dtliability As New DataTable
    ''' <summary>
    ''' Grand totals read from the Assets and Liabilities root rows after the roll-up. Nothing on a
    ''' Decimal is zero.
    ''' </summary>
    Private totalassetbalance As Decimal = Nothing
    Private totalliabilitybalance As Decimal = Nothing
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub BalanceSheetForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In admin mode the form closes itself before any table is built or search started, and
        ' only shows the notice.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Aligns the start date with the financial year of the end date. For example, an end date
        ' in February of year Y gives 1 April of Y-1.
        FromPicker.Value = GetFinancialYearStartFor(UpToPicker.Value)
        ' Order matters here. Columns must exist before fillparent adds rows, and
        ' fillcreditcardall numbers its row from the count fillparent leaves (37 rows, so Id 38).
        filltable()
        fillparent()
        fillcreditcardall()
        SearchWorker_Search()
    End Sub
    Private Sub filltable()
        ' Id and ParentId form the tree. A row with a null ParentId is a root, and every other row
        ' hangs under the row whose Id matches its ParentId.
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("Category", GetType(String))
        dt.Columns.Add("ParentId", GetType(Integer))
        dt.Columns.Add("Balance", GetType(Decimal))
        dt.Columns.Add("Type", GetType(String))
    End Sub

    '1-assets
    '2-Current assets
    '3-Bank account
    '4-Cash in hand
    '5-Stock in hand
    '6-Accounts receivables
    '7-Supplier receivables
    '8-Customer receivables
    '9-staff receivables
    '10-Fixed assets
    '11-Liabilities
    '12-Current liability
    '13-taxes
    '14-Supplier payables
    '15-customer payables
    '16-staff payables
    '17-Loan 

    Private Sub fillparent()
        ' Ids run from 1 in order. DoWork finds categories by their Category text, not by Id, so
        ' renaming a category here means renaming it in every lookup in DoWork too.
        dt.Rows.Add(1, "Assets", DBNull.Value, 0, "A")
        dt.Rows.Add(2, "Current assets", 1, 0, "A")
        dt.Rows.Add(3, "Bank account", 2, 0, "A")
        dt.Rows.Add(4, "Cash in hand", 2, 0, "A")
        dt.Rows.Add(5, "Stock in hand", 2, 0, "A")
        dt.Rows.Add(6, "Accounts receivables", 2, 0, "A")
        dt.Rows.Add(7, "Supplier receivables", 6, 0, "A")
        dt.Rows.Add(8, "Customer receivables", 6, 0, "A")
        dt.Rows.Add(9, "Staff receivables", 6, 0, "A")
        dt.Rows.Add(10, "Fixed assets", 1, 0, "A")
        dt.Rows.Add(11, "Liabilities", DBNull.Value, 0, "L")
        dt.Rows.Add(12, "Current liabilities", 11, 0, "L")
        dt.Rows.Add(13, "Taxes", 12, 0, "L")
        dt.Rows.Add(14, "Supplier payables", 12, 0, "L")
        dt.Rows.Add(15, "Customer payables", 12, 0, "L")
        dt.Rows.Add(16, "Staff payables", 12, 0, "L")
        dt.Rows.Add(17, "Loan", 11, 0, "L")
        dt.Rows.Add(18, "Capital account", 11, 0, "L")

        ' Income and expense categories never appear on the balance sheet themselves. DoWork nets
        ' their balances into the Profit and Loss A/c row under Capital account.
        dt.Rows.Add(19, "Revenue/Income", DBNull.Value, 0, "I")
        dt.Rows.Add(20, "Indirect incomes", 19, 0, "I")
        dt.Rows.Add(21, "Interest on drawings", 20, 0, "I")
        dt.Rows.Add(22, "Procesing fee on customer loan", 20, 0, "I")
        dt.Rows.Add(23, "Appreciation on assets", 20, 0, "I")
        dt.Rows.Add(24, "Profit on asset sale", 20, 0, "I")
        dt.Rows.Add(25, "Income from other sources", 20, 0, "I")
        dt.Rows.Add(26, "Sales", 19, 0, "I")
        dt.Rows.Add(27, "Cost and Expenses", DBNull.Value, 0, "E")
        dt.Rows.Add(28, "Cost of goods sold", 27, 0, "E")
        dt.Rows.Add(29, "Indirect expenses", 27, 0, "E")
        dt.Rows.Add(30, "Other expenses", 27, 0, "E")
        dt.Rows.Add(31, "Trade discount", 27, 0, "E")
        dt.Rows.Add(32, "Depreciation on assets", 27, 0, "E")
        dt.Rows.Add(33, "Loss on asset sale", 27, 0, "E")
        dt.Rows.Add(34, "Interest paid on capital", 27, 0, "E")
        dt.Rows.Add(35, "Loan expenses", 27, 0, "E")
        dt.Rows.Add(36, "Payroll expenses", 27, 0, "E")
        dt.Rows.Add(37, "Miscellaneous expenses", 27, 0, "E")

    End Sub

    Private Sub fillcreditcardall()
        ' The Id comes from the current row count, so this must run after fillparent. It yields 38
        ' and places the row under Liabilities (Id 11), where DoWork later writes the summed Type
        ' O amounts from the fixed asset source.
        dt.Rows.Add(dt.Rows.Count + 1, "Provision for Asset Opening A/c", 11, 0, "L")
    End Sub


    Private Sub SearchWorker_Search()
        ' The busy check keeps a second click from calling RunWorkerAsync while a run is active,
        ' which BackgroundWorker would reject with an exception.
        If Not SearchWorker.IsBusy = True Then
            ' Dates are copied here on the UI thread because DoWork runs on a worker thread and
            ' reads only these fields.
            fromdate = FromPicker.Value.Date
            todate = UpToPicker.Value.Date
            WaitMessageLabel.Visible = True
            LoadingImage.Visible = True
            SearchWorker.RunWorkerAsync()
        End If
    End Sub

    Private Sub SearchWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        dtall.Clear()
        ' Each run starts from a fresh copy of the template, so account rows and balances from the
        ' previous search are discarded. The two output tables get only the template's columns
        ' through Clone.
        dtall = dt.Copy
        dtliability = New DataTable
        dtliability = dt.Clone
        dtasset = New DataTable
        dtasset = dt.Clone

        Try
            Dim dtinfo As New DataTable
            Dim parentid As String = String.Empty
            Dim parenttype As String = String.Empty
            Dim openstockamount As Decimal
            Dim parentid1 As String


            ''#Indirect expenses
            dtinfo = ReportData.GetIndirectExpenses(fromdate, todate)
            ' This pattern repeats for most sources below. The parent category's Id and Type are
            ' found in the template dt by exact Category text, and one child row is appended per
            ' returned account. New Ids are the current row count plus one, which stays unique
            ' because no row is removed until after the roll-up. Val parses the amount text and
            ' gives 0 for text that does not start with a number.
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Indirect expenses" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    ' The child takes the parent's Type, so an account under Indirect expenses
                    ' counts as E in the profit and loss sum.
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If
            ''#Other expenses

            dtinfo = ReportData.GetDirectExpenses(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Other expenses" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            ''#Miscellaneous expenses
            dtinfo = ReportData.GetShippingExpenses(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString() = "Miscellaneous expenses" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next

            End If

            ''#trade discount total
            Dim totalAmount As Decimal = ReportData.GetDiscountAllowed(fromdate, todate)
            Dim i As Integer = 0
            ' Some sources return a single total rather than accounts, and that total is written
            ' straight onto the fixed category row. The counter i follows the loop's position so
            ' that dtall.Rows(i) is the matched row.
            For Each dr As DataRow In dtall.Rows
                If dr("Category").ToString = "Trade discount" Then
                    dtall.Rows(i)("Balance") = totalAmount
                    Exit For
                End If
                i = i + 1
            Next

            '' COGS TOTAL 
            totalAmount = ReportData.GetCostOfGoodsSold(fromdate, todate)
            i = 0
            For Each dr As DataRow In dtall.Rows
                If dr("Category").ToString = "Cost of goods sold" Then
                    dtall.Rows(i)("Balance") = totalAmount
                    Exit For
                End If
                i = i + 1
            Next

            ''#Expenses from Depreciation on assets
            dtinfo = ReportData.GetAssetDepreciation(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Depreciation on assets" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            ''#Expenses from Interest paid on capital
            totalAmount = ReportData.GetCapitalInterest(fromdate, todate)
            i = 0
            For Each dr As DataRow In dtall.Rows
                If dr("Category").ToString = "Interest paid on capital" Then
                    dtall.Rows(i)("Balance") = totalAmount
                    Exit For
                End If
                i = i + 1
            Next

            ''#Expenses from Loan expenses
            dtinfo = ReportData.GetLoanCharges(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Loan expenses" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            '#Loss on asset sale
            dtinfo = ReportData.GetAssetGainOrLoss(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Loss on asset sale" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                ' Rows typed L are losses and go under Loss on asset sale (an expense). Rows typed
                ' P, handled below, go under Profit on asset sale (an income). Rows of any other
                ' Type are skipped by both loops.
                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "L" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Profit on asset sale" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "P" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next
            End If

            ''#Expenses from Payroll expenses
            dtinfo = ReportData.GetEmployeePayments(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Payroll expenses" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If

                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            ''#Bank account
            dtinfo = AccountBalanceReports.BuildBankBalances(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Bank account" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            ' Running sum of the Type O rows from the fixed asset source. Nothing starts it at
            ' zero.
            Dim assetopeningbalance As Decimal = Nothing

            ''#Fixed Asset
            dtinfo = AccountBalanceReports.GetAssetBalances(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Fixed assets" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                'add categorywise total and subtotal(asset block)
                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "A" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                    ' Type O rows are not listed as assets. Their amounts are summed and booked on
                    ' the liability side under Provision for Asset Opening A/c, the row
                    ' fillcreditcardall added.
                    If dr("Type").ToString = "O" Then
                        assetopeningbalance = assetopeningbalance + Val(dr("Amount").ToString)
                    End If
                Next
                ''add asset opening provision(asset block)
                If assetopeningbalance > 0 Then
                    i = 0
                    For Each dr As DataRow In dtall.Rows
                        If dr("Category").ToString = "Provision for Asset Opening A/c" Then
                            dtall.Rows(i)("Balance") = assetopeningbalance
                            Exit For
                        End If
                        i = i + 1
                    Next
                End If


            End If

            ''add cash in hand amount(asset block)
            totalAmount = AccountBalanceReports.ComputeCashBalance(fromdate, todate)
            i = 0
            For Each dr As DataRow In dtall.Rows
                If dr("Category").ToString = "Cash in hand" Then
                    dtall.Rows(i)("Balance") = totalAmount
                    Exit For
                End If
                i = i + 1
            Next

            ''#Customer receivables
            dtinfo = AccountBalanceReports.GetClientBalances(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString() = "Customer receivables" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                ' The client source carries both sides. Type A rows become customer receivables
                ' (assets), and Type L rows, further down, become customer payables (liabilities).
                ' Employee and supplier balances are split the same way.
                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "A" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next
                ''#Customer payables

                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Customer payables" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "L" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next
            End If

            ''#Staff receivables
            dtinfo = AccountBalanceReports.GetEmployeeBalances(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Staff receivables" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "A" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next
                ''#Staff payables
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Staff payables" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "L" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next

            End If


            ''#Supplier receivables
            dtinfo = AccountBalanceReports.GetSupplierBalances(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Supplier receivables" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "A" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next
                ''#Supplier payables

                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Supplier payables" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type").ToString = "L" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next
            End If

            ''add closing stock value(asset block)
            dtinfo = StockValuationReport.BuildStockValuation(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                For Each dr As DataRow In dtinfo.Rows
                    ' A Type P row sets Stock in hand directly. With several P rows the last one
                    ' wins, since each overwrites the balance.
                    If dr("Type").ToString = "P" Then
                        i = 0
                        For Each dr1 As DataRow In dtall.Rows
                            If dr1("Category").ToString = "Stock in hand" Then
                                dtall.Rows(i)("Balance") = Val(dr("Amount").ToString)
                                Exit For
                            End If
                            i = i + 1
                        Next
                    End If

                    ''add negative stock (liability block)
                    If dr("Type").ToString = "N" Then
                        parentid = String.Empty
                        parenttype = String.Empty
                        For Each dr2 As DataRow In dt.Rows
                            If dr2("Category").ToString = "Liabilities" Then
                                parentid = dr2("Id").ToString
                                parenttype = dr2("Type").ToString
                                Exit For
                            End If
                        Next
                        ' CHECK EARLIER IF ADJUSTMENT ROW EXISTS OR NOT IN DTALL
                        Dim existsrow As Boolean = False
                        ' Get-or-create: this scan finds whether a provision row already hangs
                        ' under this parent, one is added only if not, and the next scan switches
                        ' parentid to that provision row's Id. The same three steps recur for
                        ' every adjustment below, so they all share one provision row per side.
                        For Each dr1 As DataRow In dtall.Rows
                            If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                                existsrow = True
                            End If
                        Next
                        ' IF NOT EXISTS THEN ADD ADJUSTMENT ROW
                        If Not existsrow Then dtall.Rows.Add(dtall.Rows.Count + 1, "Provision for account adjustments", parentid, 0, parenttype)

                        ' SELECT ADJUSTMENT ROW TO REFER ID AND TYPE
                        For Each dr1 As DataRow In dtall.Rows
                            If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                                parentid = String.Empty
                                parenttype = String.Empty
                                parentid = dr1("Id").ToString
                                parenttype = dr1("Type").ToString
                                Exit For
                            End If
                        Next
                        ' The amount is stored as its magnitude. For example, -1500 and 1500 both
                        ' give a Negative stock A/c balance of 1500.
                        If Val(dr("Amount").ToString) < 0 Then
                            dtall.Rows.Add(dtall.Rows.Count + 1, "Negative stock A/c", parentid, Val(dr("Amount").ToString) * (-1), parenttype)
                        Else
                            dtall.Rows.Add(dtall.Rows.Count + 1, "Negative stock A/c", parentid, Val(dr("Amount").ToString), parenttype)
                        End If

                    End If

                Next
            End If

            ''sales and processing fee income
            dtinfo = IncomeReportData.GetSalesIncome(fromdate, todate)

            ' Sales and the loan processing fee are matched by AcName and written onto their fixed
            ' income rows. The inner loop does not stop at a match, so a repeated AcName leaves
            ' its last amount.
            If dtinfo.Rows.Count > 0 Then
                i = 0
                For Each dr As DataRow In dtall.Rows
                    If dr("Category").ToString() = "Procesing fee on customer loan" Then
                        For Each dr3 As DataRow In dtinfo.Rows
                            If dr3("AcName").ToString = "Procesing fee on customer loan" Then
                                dtall.Rows(i)("Balance") = Val(dr3("Amount").ToString)
                            End If
                        Next
                    End If
                    i = i + 1
                Next
                i = 0
                For Each dr As DataRow In dtall.Rows
                    If dr("Category").ToString() = "Sales" Then
                        For Each dr3 As DataRow In dtinfo.Rows
                            If dr3("AcName").ToString = "Sales" Then
                                dtall.Rows(i)("Balance") = Val(dr3("Amount").ToString)
                            End If

                        Next
                    End If
                    i = i + 1
                Next
            End If

            '#Income from Interest on drawings
            dtinfo = IncomeReportData.GetDrawingsInterest(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Interest on drawings" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            '#Income from Appreciation on assets
            dtinfo = IncomeReportData.GetAssetAppreciation(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Appreciation on assets" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            '#Income from other sources
            dtinfo = IncomeReportData.GetOtherIncome(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Income from other sources" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            '#Loan 
            dtinfo = LedgerReports.GetLoanBalances(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Loan" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            '#Capital account
            dtinfo = LedgerReports.GetCapitalBalances(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Capital account" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                Next
            End If

            ' '#Duties and taxes
            dtinfo = LedgerReports.GetGstSummary(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Taxes" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                For Each dr As DataRow In dtinfo.Rows
                    ' Type L tax rows are listed under Taxes as they come. Type A rows are not
                    ' listed here; they are netted per tax kind below.
                    If dr("Type") = "L" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, Val(dr("Amount").ToString), parenttype)
                    End If
                Next

                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = "Accounts receivables" Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next

                Dim gstbalance, tcsbalance, cessbalance As Decimal
                gstbalance = Nothing
                tcsbalance = Nothing
                cessbalance = Nothing
                ' CGST, SGST and IGST pool into one GST figure, while TCS and Cess stay separate.
                ' Any other AcName is ignored.
                For Each dr As DataRow In dtinfo.Rows
                    If dr("Type") = "A" Then
                        Dim checkstring As String = dr("AcName").ToString
                        Select Case checkstring
                            Case "CGST"
                                gstbalance = gstbalance + Val(dr("Amount").ToString)
                            Case "SGST"
                                gstbalance = gstbalance + Val(dr("Amount").ToString)
                            Case "IGST"
                                gstbalance = gstbalance + Val(dr("Amount").ToString)
                            Case "TCS"
                                tcsbalance = tcsbalance + Val(dr("Amount").ToString)
                            Case "Cess"
                                cessbalance = cessbalance + Val(dr("Amount").ToString)
                        End Select
                    End If
                Next

                ' Only a negative net becomes an asset, with its sign flipped, under Accounts
                ' receivables. For example, CGST -200, SGST -200 and IGST 50 net to -350 and add
                ' GST receivable 350. A net of zero or more adds nothing.
                If gstbalance < 0 Then
                    dtall.Rows.Add(dtall.Rows.Count + 1, "GST receivable", parentid, gstbalance * (-1), parenttype)
                End If
                If tcsbalance < 0 Then
                    dtall.Rows.Add(dtall.Rows.Count + 1, "TCS receivable", parentid, tcsbalance * (-1), parenttype)
                End If
                If cessbalance < 0 Then
                    dtall.Rows.Add(dtall.Rows.Count + 1, "Cess receivable", parentid, cessbalance * (-1), parenttype)
                End If

            End If


            ' Profit is income minus expenses over the rows' own balances. This must run before
            ' the roll-up at the end, because afterwards each parent would also carry its
            ' children's total and amounts would be counted twice. For example, Sales 10000, Cost
            ' of goods sold 6000 and Payroll expenses 1500 give 2500, and a loss gives a negative
            ' figure.
            Dim profitloss As Decimal = Nothing
            For Each dr1 As DataRow In dtall.Rows
                If dr1("Type").ToString = "I" Then
                    profitloss = profitloss + Val(dr1("Balance").ToString) ' profit
                End If
                If dr1("Type").ToString = "E" Then
                    profitloss = profitloss - Val(dr1("Balance").ToString)
                End If
            Next


            parentid = String.Empty
            parenttype = String.Empty
            For Each dr As DataRow In dt.Rows
                If dr("Category").ToString = "Capital account" Then
                    parentid = dr("Id").ToString
                    parenttype = dr("Type").ToString
                    Exit For
                End If
            Next
            ' The result is booked as a liability under Capital account, whether it is a profit or
            ' a loss.
            dtall.Rows.Add(dtall.Rows.Count + 1, "Profit and Loss A/c", parentid, profitloss, parenttype)


            dtinfo = OpeningBalanceReport.GetAccountAdjustments(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                Dim parentcategory As String
                Dim parenttrue As Boolean
                Dim amount As Decimal
                For Each dr As DataRow In dtinfo.Rows
                    parentcategory = String.Empty
                    ' The side depends on both the sign and whether the account is CASH or BANK.
                    ' Cash and bank go to Assets when negative and to Liabilities otherwise; every
                    ' other type does the reverse.
                    If Val(dr("Amount").ToString) < 0 Then
                        If dr("Type").ToString = "CASH" Or dr("Type").ToString = "BANK" Then
                            parentcategory = "Assets"
                        Else
                            parentcategory = "Liabilities"
                        End If
                    Else
                        If dr("Type").ToString = "CASH" Or dr("Type").ToString = "BANK" Then
                            parentcategory = "Liabilities"
                        Else
                            parentcategory = "Assets"
                        End If
                    End If
                    parentid = String.Empty
                    parenttype = String.Empty
                    For Each dr1 As DataRow In dt.Rows
                        If dr1("Category").ToString = parentcategory Then
                            parentid = dr1("Id").ToString
                            parenttype = dr1("Type").ToString
                            Exit For
                        End If
                    Next
                    parenttrue = False
                    For Each dr1 As DataRow In dtall.Rows
                        If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                            parenttrue = True
                        End If
                    Next
                    If Not parenttrue Then dtall.Rows.Add(dtall.Rows.Count + 1, "Provision for account adjustments", parentid, 0, parenttype)
                    For Each dr1 As DataRow In dtall.Rows
                        If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                            parentid = String.Empty
                            parenttype = String.Empty
                            parentid = dr1("Id").ToString
                            parenttype = dr1("Type").ToString
                            Exit For
                        End If
                    Next

                    amount = Val(dr("Amount").ToString)

                    ' Together with the side chosen above, this makes every stored amount
                    ' non-negative. CASH -500 lands under Assets as 500 and CASH 500 under
                    ' Liabilities as 500. Another type at -300 lands under Liabilities as 300, and
                    ' at 300 under Assets as 300.
                    If dr("Type").ToString = "CASH" Or dr("Type").ToString = "BANK" Then
                        If parentcategory = "Assets" Then
                            amount = amount * (-1)
                        End If
                    Else
                        If parentcategory = "Liabilities" Then amount = amount * (-1)
                    End If
                    dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, amount, parenttype)
                Next

            End If

            dtinfo = OpeningBalanceReport.GetPaymentModeTotals(fromdate, todate)
            If dtinfo.Rows.Count > 0 Then
                Dim parentcategory As String
                Dim parenttrue As Boolean
                Dim amount As Decimal
                For Each dr As DataRow In dtinfo.Rows
                    parentcategory = String.Empty

                    ' Payment mode totals split on sign alone. Zero or positive stays as is under
                    ' Assets, while a negative total goes under Liabilities with its sign flipped,
                    ' so -250 becomes 250.
                    If Val(dr("Amount").ToString) >= 0 Then
                        parentcategory = "Assets"
                    Else
                        parentcategory = "Liabilities"
                    End If

                    parentid = String.Empty
                    parenttype = String.Empty
                    For Each dr1 As DataRow In dt.Rows
                        If dr1("Category").ToString = parentcategory Then
                            parentid = dr1("Id").ToString
                            parenttype = dr1("Type").ToString
                            Exit For
                        End If
                    Next
                    parenttrue = False
                    For Each dr1 As DataRow In dtall.Rows
                        If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                            parenttrue = True
                        End If
                    Next
                    If Not parenttrue Then dtall.Rows.Add(dtall.Rows.Count + 1, "Provision for account adjustments", parentid, 0, parenttype)
                    For Each dr1 As DataRow In dtall.Rows
                        If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                            parentid = String.Empty
                            parenttype = String.Empty
                            parentid = dr1("Id").ToString
                            parenttype = dr1("Type").ToString
                            Exit For
                        End If
                    Next

                    amount = Val(dr("Amount").ToString)


                    If parentcategory = "Assets" Then
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, amount, parenttype)
                    Else
                        dtall.Rows.Add(dtall.Rows.Count + 1, dr("AcName").ToString, parentid, amount * (-1), parenttype)
                    End If

                Next
            End If

            ''add opening stock if exists (liability block)
            openstockamount = OpeningBalanceReport.GetStockOpeningValue(fromdate, todate)
            ' Only a positive opening stock value is booked, always on the liability side under
            ' the provision row. Zero or a negative value adds nothing.
            If openstockamount > 0 Then
                parentid1 = String.Empty
                ' parentid1 holds the category name to look up in the template, not an Id.
                parentid1 = "Liabilities"
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr2 As DataRow In dt.Rows
                    If dr2("Category").ToString = parentid1 Then
                        parentid = dr2("Id").ToString
                        parenttype = dr2("Type").ToString
                        Exit For
                    End If
                Next

                Dim existsrow As Boolean = False
                For Each dr1 As DataRow In dtall.Rows
                    If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                        existsrow = True
                    End If
                Next
                ' IF NOT EXISTS THEN ADD ADJUSTMENT ROW
                If Not existsrow Then dtall.Rows.Add(dtall.Rows.Count + 1, "Provision for account adjustments", parentid, 0, parenttype)

                ' SELECT ADJUSTMENT ROW TO REFER ID AND TYPE
                For Each dr1 As DataRow In dtall.Rows
                    If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                        parentid = String.Empty
                        parenttype = String.Empty
                        parentid = dr1("Id").ToString
                        parenttype = dr1("Type").ToString
                        Exit For
                    End If
                Next

                dtall.Rows.Add(dtall.Rows.Count + 1, "Stock Opening A/c", parentid, openstockamount, parenttype)
            End If

            ''add stock adjustment if exists
            openstockamount = OpeningBalanceReport.GetStockAdjustmentTotal(fromdate, todate)
            ' The empty branch skips a zero total. A positive total goes to Liabilities as is, and
            ' a negative one goes to Assets with its sign flipped, so -800 becomes Stock
            ' adjustment A/c 800.
            If openstockamount = 0 Then
            Else
                parentid1 = String.Empty
                If openstockamount > 0 Then
                    parentid1 = "Liabilities"
                Else
                    parentid1 = "Assets"
                End If
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr2 As DataRow In dt.Rows
                    If dr2("Category").ToString = parentid1 Then
                        parentid = dr2("Id").ToString
                        parenttype = dr2("Type").ToString
                        Exit For
                    End If
                Next

                Dim existsrow As Boolean = False
                For Each dr1 As DataRow In dtall.Rows
                    If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                        existsrow = True
                    End If
                Next
                ' IF NOT EXISTS THEN ADD ADJUSTMENT ROW
                If Not existsrow Then dtall.Rows.Add(dtall.Rows.Count + 1, "Provision for account adjustments", parentid, 0, parenttype)

                ' SELECT ADJUSTMENT ROW TO REFER ID AND TYPE
                For Each dr1 As DataRow In dtall.Rows
                    If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                        parentid = String.Empty
                        parenttype = String.Empty
                        parentid = dr1("Id").ToString
                        parenttype = dr1("Type").ToString
                        Exit For
                    End If
                Next

                If parentid1 = "Assets" Then
                    dtall.Rows.Add(dtall.Rows.Count + 1, "Stock adjustment A/c", parentid, openstockamount * (-1), parenttype)
                Else
                    dtall.Rows.Add(dtall.Rows.Count + 1, "Stock adjustment A/c", parentid, openstockamount, parenttype)

                End If
            End If
            ''add bank opening balance if exists
            openstockamount = OpeningBalanceReport.GetBankOpeningBalance(fromdate, todate)
            ' Same rule as the stock adjustment: zero is skipped, a positive balance goes to
            ' Liabilities, and a negative one goes to Assets as its magnitude.
            If openstockamount = 0 Then
            Else
                parentid1 = String.Empty
                If openstockamount > 0 Then
                    parentid1 = "Liabilities"
                Else
                    parentid1 = "Assets"
                End If
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr2 As DataRow In dt.Rows
                    If dr2("Category").ToString = parentid1 Then
                        parentid = dr2("Id").ToString
                        parenttype = dr2("Type").ToString
                        Exit For
                    End If
                Next

                Dim existsrow As Boolean = False
                For Each dr1 As DataRow In dtall.Rows
                    If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                        existsrow = True
                    End If
                Next
                ' IF NOT EXISTS THEN ADD ADJUSTMENT ROW
                If Not existsrow Then dtall.Rows.Add(dtall.Rows.Count + 1, "Provision for account adjustments", parentid, 0, parenttype)

                ' SELECT ADJUSTMENT ROW TO REFER ID AND TYPE
                For Each dr1 As DataRow In dtall.Rows
                    If dr1("Category").ToString = "Provision for account adjustments" And dr1("ParentId").ToString = parentid Then
                        parentid = String.Empty
                        parenttype = String.Empty
                        parentid = dr1("Id").ToString
                        parenttype = dr1("Type").ToString
                        Exit For
                    End If
                Next

                If parentid1 = "Assets" Then
                    dtall.Rows.Add(dtall.Rows.Count + 1, "Bank Opening A/c", parentid, openstockamount * (-1), parenttype)
                Else
                    dtall.Rows.Add(dtall.Rows.Count + 1, "Bank Opening A/c", parentid, openstockamount, parenttype)

                End If
            End If
            Dim balanceasset, balanceliability, balance As Decimal
            balanceasset = Nothing
            balanceliability = Nothing
            balance = Nothing

            parentid1 = "Assets"
            ' Sums the rows' own balances by side before any roll-up, so each amount is counted
            ' once. Parent rows still hold only what was written on them directly.
            For Each dr As DataRow In dtall.Rows
                If dr("Type").ToString = "A" Then
                    balanceasset = balanceasset + Val(dr("Balance").ToString)
                End If
                If dr("Type").ToString = "L" Then
                    balanceliability = balanceliability + Val(dr("Balance").ToString)
                End If
            Next

            parentid1 = "Liabilities"
            ' Any gap between the sides is booked as Retained earnings A/c under Liabilities,
            ' which makes the two grand totals equal. For example, assets of 50000 and liabilities
            ' of 42000 add 8000. If liabilities exceed assets, the row is negative.
            balance = balanceasset - balanceliability
            If balance <> 0 Then
                parentid = String.Empty
                parenttype = String.Empty
                For Each dr As DataRow In dt.Rows
                    If dr("Category").ToString = parentid1 Then
                        parentid = dr("Id").ToString
                        parenttype = dr("Type").ToString
                        Exit For
                    End If
                Next
                dtall.Rows.Add(dtall.Rows.Count + 1, "Retained earnings A/c", parentid, balance, parenttype)
            End If

            Dim dtupdate As DataTable
            ' The roll-up reads each row's own balance from this snapshot and adds it to every
            ' ancestor in dtall. Reading from dtall instead would pass on amounts already added to
            ' a parent and inflate every level above it. For example, Negative stock A/c 1500
            ' under a provision row under Liabilities adds 1500 to both of them.
            dtupdate = dtall.Copy
            Dim i1 As Integer = 0
            Dim toatalbalance As Decimal = 0
            For Each dr As DataRow In dtupdate.Rows
                Dim str As IEnumerable(Of Integer) = GetAncestorIds(dtupdate, dr("Id"))
                ' Ancestor Ids become strings so they can be compared with Id.ToString. A root has
                ' no ancestors; joining the empty list and splitting gives one empty string, which
                ' matches no Id, so roots add nothing.
                Dim str43 As String() = String.Join(",", str).Split(",")
                toatalbalance = Val(dr("Balance"))
                For Each p In str43
                    i1 = 0
                    For Each dr3 As DataRow In dtall.Rows
                        If dr3("Id").ToString = p Then
                            dtall.Rows(i1)("Balance") = Val(dtall.Rows(i1)("Balance")) + toatalbalance
                        End If
                        i1 = i1 + 1
                    Next
                Next
            Next
            dtall.AcceptChanges()

            ' After the roll-up, the Assets and Liabilities roots hold the grand totals of their
            ' sides, which the labels show.
            For Each dr As DataRow In dtall.Rows
                If dr("Category").ToString = "Assets" Then totalassetbalance = Val(dr("Balance").ToString)
                If dr("Category").ToString = "Liabilities" Then totalliabilitybalance = Val(dr("Balance").ToString)
            Next
            Dim category, subcategory As String

            category = String.Empty
            subcategory = String.Empty

            For Each dr As DataRow In dtall.Rows
                If dr("Category").ToString = "Assets" Then category = dr("Id").ToString
                If dr("Category").ToString = "Liabilities" Then subcategory = dr("Id").ToString
            Next


            ' The two root rows are dropped so the trees start at the next level. Their direct
            ' children get a null ParentId, which makes them top-level nodes drawn bold by the
            ' NodeCellStyle handlers. The income and cost roots stay in dtall but are filtered out
            ' by type below.
            If Not category = String.Empty Then
                AppUtilities.DeleteFilteredRows(dtall, "Id = " + category)
                ' AcceptChanges commits any rows marked deleted, so they have left Rows before the
                ' loop reads ParentId from each row.
                dtall.AcceptChanges()
                i = 0
                For Each dr As DataRow In dtall.Rows
                    If dr("ParentId").ToString = category Then
                        dtall.Rows(i)("ParentId") = DBNull.Value
                    End If
                    i = i + 1
                Next
            End If
            If Not subcategory = String.Empty Then
                AppUtilities.DeleteFilteredRows(dtall, "Id = " + subcategory)
                dtall.AcceptChanges()
                i = 0
                For Each dr As DataRow In dtall.Rows
                    If dr("ParentId").ToString = subcategory Then
                        dtall.Rows(i)("ParentId") = DBNull.Value
                    End If
                    i = i + 1
                Next
            End If
            For Each dr As DataRow In dtall.Rows
                If dr("Type") = "A" Then
                    ' Balances are rounded to two places and written as en-IN N2 text, which
                    ' groups digits in the Indian style, and the tree column formats them again as
                    ' n2. Only four values are given, so Type stays empty; the column is dropped
                    ' afterwards since the split is already done.
                    dtasset.Rows.Add(dr("Id"), dr("Category").ToString, dr("ParentId"), Math.Round(Val(dr("Balance")), 2).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                End If
            Next
            dtasset.Columns.Remove("Type")

            For Each dr As DataRow In dtall.Rows
                If dr("Type") = "L" Then
                    dtliability.Rows.Add(dr("Id"), dr("Category").ToString, dr("ParentId"), Math.Round(Val(dr("Balance")), 2).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                End If
            Next
            dtliability.Columns.Remove("Type")

        Catch ex As Exception
            ' Rethrowing keeps the original exception. BackgroundWorker hands it to
            ' RunWorkerCompleted as e.Error, where its message is shown.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Returns the Ids of every ancestor of the row with the given Id, nearest parent first and
    ''' root last. An Id that matches no row, or a root row, gives an empty list.
    ''' </summary>
    Public Function GetAncestorIds(t As DataTable, parentId As Integer) As IEnumerable(Of Integer)
        Dim result As New List(Of Integer)()
        CollectAncestorIds(t, parentId, result)
        Return result
    End Function

    ''' <summary>
    ''' Recursive step: it finds the row by Id and, if its ParentId is set, records that Id and
    ''' continues from the parent. The walk ends at a row whose ParentId is null or when no row has
    ''' the Id.
    ''' </summary>
    Public Sub CollectAncestorIds(t As DataTable, parentId As Integer, ByRef result As List(Of Integer))
        ' Id is read as a nullable Integer, so a row with a null Id yields Nothing rather than
        ' throwing during the search.
        Dim r As DataRow = t.AsEnumerable().FirstOrDefault(Function(row) row.Field(Of Integer?)("Id") = parentId)
        If r IsNot Nothing Then
            Dim value1 = r("ParentId")
            If value1 IsNot DBNull.Value AndAlso value1 IsNot Nothing Then
                result.Add(CInt(value1))
                CollectAncestorIds(t, CInt(value1), result)
            End If
        End If
    End Sub
    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' A close was requested while the search ran, and FormClosing cancelled it and disabled
        ' the form. Now that the work is done, the form is re-enabled and closed for real, and the
        ' flag is reset.
        If breakbackgroundworker = True Then
            Me.Enabled = True
            Me.Close()
            breakbackgroundworker = False
            Return
        End If
        ' On failure the trees keep whatever they were bound to before. Only the wait indicators
        ' are hidden and the message is shown.
        If e.Error IsNot Nothing Then
            WaitMessageLabel.Visible = False
            LoadingImage.Visible = False
            MessageBox.Show(e.Error.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' The heading uses only the end date, since a balance sheet is stated as at a single day.
        DataGroupBox.Text = "Balance sheet as on " + Format(UpToPicker.Value, "dd-MMM-yyyy")
        WaitMessageLabel.Visible = False
        LoadingImage.Visible = False

        ' ParentFieldName and KeyFieldName let the tree build its hierarchy from the flat table:
        ' each row appears under the row whose Id equals its ParentId.
        LiabilityTree.ParentFieldName = "ParentId"
        LiabilityTree.KeyFieldName = "Id"
        LiabilityTree.DataSource = dtliability
        LiabilityTree.Columns("Balance").Format.FormatType = DevExpress.Utils.FormatType.Numeric
        LiabilityTree.Columns("Balance").Format.FormatString = "n2"
        LiabilityTree.RowHeight = 30
        AssetTree.ParentFieldName = "ParentId"
        AssetTree.KeyFieldName = "Id"
        AssetTree.DataSource = dtasset
        AssetTree.Columns("Balance").Format.FormatType = DevExpress.Utils.FormatType.Numeric
        AssetTree.Columns("Balance").Format.FormatString = "n2"

        AssetTree.RowHeight = 30
        ' The totals come from the root rows captured before the roots were removed. They are
        ' formatted in the same en-IN style as the rows.
        AssetTotalLabel.Text = Defaults.CurrencySymbol & " " & totalassetbalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        LiabilityTotalLabel.Text = Defaults.CurrencySymbol & " " & totalliabilitybalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))

    End Sub

    Private Sub LiabilityTree_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles LiabilityTree.NodeCellStyle
        ' Rows whose ParentId is null are the top-level categories left after the roots were
        ' removed. They are drawn bold and all others regular, and the asset tree uses the same
        ' rule.
        If e.Node.Item("ParentId") Is DBNull.Value Then
            e.Appearance.FontStyleDelta = FontStyle.Bold
        Else
            e.Appearance.FontStyleDelta = FontStyle.Regular

        End If
    End Sub

    Private Sub AssetTree_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles AssetTree.NodeCellStyle
        If e.Node.Item("ParentId") Is DBNull.Value Then
            e.Appearance.FontStyleDelta = FontStyle.Bold
        Else
            e.Appearance.FontStyleDelta = FontStyle.Regular

        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ' Reads both pickers as they stand. A changed end date has already reset the start date
        ' through UpToPicker_ValueChanged.
        SearchWorker_Search()
    End Sub
    Public Function GetPreviousMonthStart(ByVal SDATE As Date) As Date
        ' Goes to the first of the month and then back one month, so any day in June gives 1 May.
        ' January wraps to 1 December of the previous year.
        Return New Date(SDATE.Year, SDATE.Month, 1).AddMonths(-1)
    End Function
    Public Function GetPreviousMonthEnd(ByVal SDATE As Date) As Date
        ' Subtracting the day number lands on the last day of the previous month. For example, 15
        ' March gives the last day of February, the 28th or 29th depending on the year.
        Return SDATE.AddDays(-SDATE.Day)
    End Function
    Public Function GetPreviousFinancialYearStart(ByVal SDATE As Date) As Date
        ' Uses only the calendar year: any date in year Y gives 1 April of Y-1, whatever its
        ' month.
        Dim year As Integer = SDATE.Year - 1
        Return New Date(year, 4, 1)
    End Function
    ''' <summary>
    ''' Returns 31 March that ended the financial year before the one containing SDATE.
    ''' </summary>
    Public Function GetPreviousFinancialYearEnd(ByVal SDATE As Date) As Date
        ' For example, a date in February of year Y belongs to the year starting 1 April Y-1, so
        ' the result is 31 March Y-1. A date in July of Y gives 31 March Y.
        Dim year As Integer = GetFinancialYearStartFor(SDATE).Year
        Return New Date(year, 3, 31)
    End Function
    Public Function GetFinancialYearStart(ByVal dt As Date) As Date
        ' Uses only the calendar year, so a date from January to March of Y gives 1 April Y, which
        ' falls after the date itself. GetFinancialYearStartFor treats those months differently.
        Dim year As Integer = dt.Year
        Return New Date(year, 4, 1)
    End Function
    Public Function GetFinancialYearStartFor(ByVal dt As Date) As Date
        Dim year As Integer = dt.Year
        ' January to March belong to the financial year that began the previous April. So February
        ' of Y gives 1 April Y-1, while April of Y gives 1 April Y.
        If (dt.Month = 1 OrElse dt.Month = 2 OrElse dt.Month = 3) Then
            year = dt.Year - 1
        Else
            year = dt.Year
        End If

        Return New Date(year, 4, 1)
    End Function

    ''' <summary>
    ''' Returns 31 March that ends the financial year containing dt.
    ''' </summary>
    Public Function GetFinancialYearEnd(ByVal dt As Date) As Date
        ' For example, a date in May of Y starts its year on 1 April Y, so the end is 31 March
        ' Y+1. A date in March of Y gives 31 March Y.
        Dim year As Integer = GetFinancialYearStartFor(dt).Year + 1
        Return New Date(year, 3, 31)
    End Function
    Private Sub PreviousMonthLabel_Click(sender As Object, e As EventArgs) Handles PreviousMonthLabel.Click
        ' When the value changes, setting UpToPicker raises ValueChanged, which resets FromPicker
        ' before the search reads both dates.
        UpToPicker.Value = GetPreviousMonthEnd(Date.Now)
        SearchWorker_Search()
    End Sub

    Private Sub CurrentYearLabel_Click(sender As Object, e As EventArgs) Handles CurrentYearLabel.Click
        ' Moves the end date to 31 March closing the current financial year, which can lie ahead
        ' of today.
        UpToPicker.Value = GetFinancialYearEnd(Date.Now)
        SearchWorker_Search()
    End Sub

    Private Sub PreviousYearLabel_Click(sender As Object, e As EventArgs) Handles PreviousYearLabel.Click
        ' Moves the end date to 31 March closing the financial year before the one containing
        ' today.
        UpToPicker.Value = GetPreviousFinancialYearEnd(Date.Now)
        SearchWorker_Search()
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Resets to today. The time part is dropped when SearchWorker_Search takes .Date.
        UpToPicker.Value = Date.Now
        SearchWorker_Search()
    End Sub

    Private Sub BalanceSheetForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' DoWork never checks for cancellation, so a running search always runs to the end. The
        ' close is therefore cancelled and the form disabled to block further input, and the flag
        ' lets RunWorkerCompleted finish the close afterwards.
        If SearchWorker.IsBusy Then
            breakbackgroundworker = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub BalanceSheetForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Disposal happens only when no search is running, so the worker's completed handler still
        ' finds live controls.
        If Not SearchWorker.IsBusy Then MyBase.Dispose()
    End Sub
    Private Sub BalanceSheetForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same FormClosing path as any other close, so a
        ' running search defers it.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub UpToPicker_ValueChanged(sender As Object, e As EventArgs) Handles UpToPicker.ValueChanged
        ' Keeps the start date at the beginning of the end date's financial year, so each change
        ' of the end date overrides any start date picked by hand.
        FromPicker.Value = GetFinancialYearStartFor(UpToPicker.Value)
    End Sub
End Class
