' Builds a chart-of-accounts report for a chosen date range and shows it as a DevExpress tree. A
' fixed category hierarchy is loaded into dtmaster once, when the form loads. Each run copies that
' hierarchy into dtsummary on a BackgroundWorker. It then attaches account rows and balances
' fetched from ReportData, AccountBalanceReports, StockValuationReport, IncomeReportData and
' LedgerReports, and adds every row's balance into each of its ancestors. RunWorkerCompleted binds
' the result to AccountTree through the Id and ParentId columns. The date shortcuts set the
' pickers and start a new run, and a close requested during a run is deferred until the run ends.
Imports DevExpress.XtraTreeList

Public Class ChartOfAccountsReport
    ''' <summary>
    ''' dtmaster holds the fixed category tree and is not written after load. dtsummary is rebuilt
    ''' from it on every run and is the table the tree displays.
    ''' </summary>
    Dim dtmaster As New DataTable, dt As New DataTable, dtsummary As New DataTable
    ''' <summary>
    ''' Copied from the pickers on the UI thread by initialise_report and read by the worker, so
    ''' DoWork never touches the controls.
    ''' </summary>
    Dim fromdate, uptodate As Date
    ''' <summary>
    ''' Set when the user closes the form while a run is active; RunWorkerCompleted then completes
    ''' the close instead of binding results.
    ''' </summary>
    Dim isformclose As Boolean = False

    Private Sub ChartOfAccountsReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Exit Sub after Close ensures no structure is built and no run is started for a form that
        ' is closing.
        If AccessControl.IsAdminMode = True Then
            Me.Close() : MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        End If
        ' Order matters: the columns must exist before rows are added, and the categories must
        ' exist before the first run copies them.
        create_structure()
        insert_structure()
        initialise_report()
    End Sub

    Sub create_structure()
        dtmaster.Columns.Add("Id", GetType(Integer))
        dtmaster.Columns.Add("Category", GetType(String))
        dtmaster.Columns.Add("ParentId", GetType(Integer))
        dtmaster.Columns.Add("Balance", GetType(Decimal))
        dtmaster.Columns.Add("Type", GetType(String))
    End Sub

    ''' <summary>
    ''' Ids run consecutively from 1 to 37, so dtsummary.Rows.Count + 1 in DoWork yields the next
    ''' free Id. DoWork finds categories by their exact text, so a renamed category here must be
    ''' renamed there too. Balances start at zero and are filled on each run.
    ''' </summary>
    Sub insert_structure()
        dtmaster.Rows.Add(1, "Assets", DBNull.Value, 0, "A")
        dtmaster.Rows.Add(2, "Current assets", 1, 0, "A")
        dtmaster.Rows.Add(3, "Bank account", 2, 0, "A")
        dtmaster.Rows.Add(4, "Cash in hand", 2, 0, "A")
        dtmaster.Rows.Add(5, "Stock in hand", 2, 0, "A")
        dtmaster.Rows.Add(6, "Accounts receivables", 2, 0, "A")
        dtmaster.Rows.Add(7, "Supplier receivables", 6, 0, "A")
        dtmaster.Rows.Add(8, "Customer receivables", 6, 0, "A")
        dtmaster.Rows.Add(9, "Staff receivables", 6, 0, "A")
        dtmaster.Rows.Add(10, "Fixed assets", 1, 0, "A")
        dtmaster.Rows.Add(11, "Liabilities", DBNull.Value, 0, "L")
        dtmaster.Rows.Add(12, "Current liabilities", 11, 0, "L")
        dtmaster.Rows.Add(13, "Taxes", 12, 0, "L")
        dtmaster.Rows.Add(14, "Supplier payables", 12, 0, "L")
        dtmaster.Rows.Add(15, "Customer payables", 12, 0, "L")
        dtmaster.Rows.Add(16, "Staff payables", 12, 0, "L")
        dtmaster.Rows.Add(17, "Loan", 11, 0, "L")
        dtmaster.Rows.Add(18, "Capital account", 11, 0, "L")
        dtmaster.Rows.Add(19, "Revenue/Income", DBNull.Value, 0, "I")
        dtmaster.Rows.Add(20, "Indirect incomes", 19, 0, "I")
        dtmaster.Rows.Add(21, "Interest on drawings", 20, 0, "I")
        dtmaster.Rows.Add(22, "Procesing fee on customer loan", 20, 0, "I")
        dtmaster.Rows.Add(23, "Appreciation on assets", 20, 0, "I")
        dtmaster.Rows.Add(24, "Profit on asset sale", 20, 0, "I")
        dtmaster.Rows.Add(25, "Income from other sources", 20, 0, "I")
        dtmaster.Rows.Add(26, "Sales", 19, 0, "I")
        dtmaster.Rows.Add(27, "Cost and Expenses", DBNull.Value, 0, "E")
        dtmaster.Rows.Add(28, "Cost of goods sold", 27, 0, "E")
        dtmaster.Rows.Add(29, "Indirect expenses", 27, 0, "E")
        dtmaster.Rows.Add(30, "Other expenses", 27, 0, "E")
        dtmaster.Rows.Add(31, "Trade discount", 27, 0, "E")
        dtmaster.Rows.Add(32, "Depreciation on assets", 27, 0, "E")
        dtmaster.Rows.Add(33, "Loss on asset sale", 27, 0, "E")
        dtmaster.Rows.Add(34, "Interest paid on capital", 27, 0, "E")
        dtmaster.Rows.Add(35, "Loan expenses", 27, 0, "E")
        dtmaster.Rows.Add(36, "Payroll expenses", 27, 0, "E")
        dtmaster.Rows.Add(37, "Miscellaneous expenses", 27, 0, "E")
    End Sub

    Sub initialise_report()
        ' Value.Date drops the time of day, so the range covers whole days even when a picker was
        ' set from Date.Now.
        fromdate = FromPicker.Value.Date : uptodate = UpToPicker.Value.Date
        ' While a run is active the request starts nothing new, and the loading indicators stay as
        ' they are.
        If SearchWorker.IsBusy <> True Then
            PleaseWaitLabel.Visible = True : LoadingImage.Visible = True
            SearchWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Every source is handled in one of two ways. It either appends child rows under a named
    ''' category or overwrites the Balance of an existing category row. After all sources are in,
    ''' balances are rolled up to their ancestors.
    ''' </summary>
    Private Sub SearchWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        ' A fresh copy on each run keeps rows and balances from the previous run from
        ' accumulating. It also leaves dtmaster's Type column intact when dtsummary's is removed
        ' at the end.
        dtsummary = dtmaster.Copy()
        Try
            Dim dt As New DataTable
            dt = ReportData.GetIndirectExpenses(fromdate, uptodate)

            Dim id As String = String.Empty, type As String = String.Empty
            Dim balance As Decimal
            Dim i As Integer

            ' Shared append pattern: look up the target category's Id and Type in dtmaster by
            ' exact name, then append each source row as its child with the next free Id. The Id
            ' text is converted by the Integer ParentId column. Val reads the leading number of
            ' Amount and gives 0 for text with none. With 37 categories, the first appended row
            ' gets Id 38, the next 39.
            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Indirect expenses" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            dt = ReportData.GetDirectExpenses(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Other expenses" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            dt = ReportData.GetShippingExpenses(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Miscellaneous expenses" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            ' Scalar sources replace, not add to, the Balance of the existing category row. i
            ' counts alongside the For Each so the write can go through the row index. If the name
            ' is not found, nothing changes.
            balance = ReportData.GetDiscountAllowed(fromdate, uptodate)
            i = 0
            For Each dr As DataRow In dtsummary.Rows
                If dr("Category").ToString() = "Trade discount" Then
                    dtsummary.Rows(i).Item("Balance") = balance : Exit For
                End If
                i = i + 1
            Next

            balance = ReportData.GetCostOfGoodsSold(fromdate, uptodate)
            i = 0
            For Each dr As DataRow In dtsummary.Rows
                If dr("Category").ToString() = "Cost of goods sold" Then
                    dtsummary.Rows(i).Item("Balance") = balance : Exit For
                End If
                i = i + 1
            Next

            dt = ReportData.GetAssetDepreciation(fromdate, uptodate)
            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Depreciation on assets" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            balance = ReportData.GetCapitalInterest(fromdate, uptodate)
            i = 0
            For Each dr As DataRow In dtsummary.Rows
                If dr("Category").ToString() = "Interest paid on capital" Then
                    dtsummary.Rows(i).Item("Balance") = balance : Exit For
                End If
                i = i + 1
            Next

            dt = ReportData.GetLoanCharges(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Loan expenses" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            ' The gain-or-loss table is split by Type. L rows go under Loss on asset sale in the
            ' expense branch, and P rows go under Profit on asset sale in the income branch. Rows
            ' of any other Type are left out.
            dt = ReportData.GetAssetGainOrLoss(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Loss on asset sale" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "L" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Profit on asset sale" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "P" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next
            End If

            dt = ReportData.GetEmployeePayments(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Payroll expenses" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            ' Every bank row is added under Bank account; no Type filter applies here.
            dt = AccountBalanceReports.BuildBankBalances(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Bank account" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            ' Only rows with Type A are placed under Fixed assets; all other rows from this table
            ' are skipped.
            dt = AccountBalanceReports.GetAssetBalances(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Fixed assets" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "A" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next
            End If

            balance = AccountBalanceReports.ComputeCashBalance(fromdate, uptodate)
            i = 0
            For Each dr As DataRow In dtsummary.Rows
                If dr("Category").ToString() = "Cash in hand" Then
                    dtsummary.Rows(i).Item("Balance") = balance : Exit For
                End If
                i = i + 1
            Next

            ' Client rows are split by Type. A rows become customer receivables and L rows
            ' customer payables, and any other Type is dropped. Employee and supplier balances
            ' below use the same split.
            dt = AccountBalanceReports.GetClientBalances(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Customer receivables" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "A" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next

                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Customer payables" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "L" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next
            End If

            dt = AccountBalanceReports.GetEmployeeBalances(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Staff receivables" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "A" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next

                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Staff payables" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "L" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next
            End If

            dt = AccountBalanceReports.GetSupplierBalances(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Supplier receivables" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "A" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next

                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Supplier payables" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "L" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next
            End If

            ' Each P row overwrites the Stock in hand balance, so when several rows have Type P
            ' the last one's amount is the one kept. No rows are appended from this table.
            dt = StockValuationReport.BuildStockValuation(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    If dr("Type").ToString() = "P" Then
                        i = 0
                        For Each dr1 As DataRow In dtsummary.Rows
                            If dr1("Category").ToString() = "Stock in hand" Then
                                dtsummary.Rows(i).Item("Balance") = Val(dr("Amount").ToString()) : Exit For
                            End If
                            i = i + 1
                        Next
                    End If
                Next
            End If

            ' Two fixed categories are matched by AcName against the sales income table. The inner
            ' loops have no Exit For, so the last matching source row wins. i counts every
            ' dtsummary row, so it stays the index of dr1.
            dt = IncomeReportData.GetSalesIncome(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                i = 0
                For Each dr1 As DataRow In dtsummary.Rows
                    If dr1("Category").ToString() = "Procesing fee on customer loan" Then
                        For Each dr As DataRow In dt.Rows
                            If dr("AcName").ToString() = "Procesing fee on customer loan" Then
                                dtsummary.Rows(i).Item("Balance") = Val(dr("Amount").ToString())
                            End If
                        Next
                    End If
                    i = i + 1
                Next
                i = 0
                For Each dr1 As DataRow In dtsummary.Rows
                    If dr1("Category").ToString() = "Sales" Then
                        For Each dr As DataRow In dt.Rows
                            If dr("AcName").ToString() = "Sales" Then
                                dtsummary.Rows(i).Item("Balance") = Val(dr("Amount").ToString())
                            End If
                        Next
                    End If
                    i = i + 1
                Next
            End If

            dt = IncomeReportData.GetDrawingsInterest(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Interest on drawings" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            dt = IncomeReportData.GetAssetAppreciation(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Appreciation on assets" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            dt = IncomeReportData.GetOtherIncome(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Income from other sources" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            dt = LedgerReports.GetLoanBalances(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Loan" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            dt = LedgerReports.GetCapitalBalances(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Capital account" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                Next
            End If

            ' Only L rows of the tax summary are placed under Taxes.
            dt = LedgerReports.GetGstSummary(fromdate, uptodate)

            If dt.Rows.Count > 0 Then
                id = String.Empty : type = String.Empty
                For Each dr As DataRow In dtmaster.Rows
                    If dr("Category").ToString() = "Taxes" Then
                        id = dr("Id").ToString()
                        type = dr("Type").ToString()
                        Exit For
                    End If
                Next
                For Each dr As DataRow In dt.Rows
                    If dr("Type") = "L" Then
                        dtsummary.Rows.Add(dtsummary.Rows.Count + 1, dr("AcName").ToString(), id, Val(dr("Amount").ToString()), type)
                    End If
                Next
            End If

            ' Balances are read from the snapshot dtcopy while sums are written to dtsummary. Each
            ' row therefore passes up only its own pre-rollup balance, and a parent's accumulated
            ' total is never carried up a second time. For example, a row with Id 40 and balance
            ' 500 under Supplier receivables (7) has ancestors 7, 6, 2 and 1, and each of them
            ' gets +500.
            Dim dtcopy As DataTable = dtsummary.Copy()
            i = 0
            Dim balnce As Decimal = 0, id1 As String

            For Each dr As DataRow In dtcopy.Rows
                ' The list is the ancestor chain, nearest first. For a root it is empty: Join
                ' gives an empty string and Split returns one empty element, which equals no Id,
                ' so roots add nothing.
                Dim ids As IEnumerable(Of Integer) = GetDescendantIds(dtcopy, dr("Id"))
                Dim out = String.Join(",", ids) : Dim arrout() = out.Split(",")
                balnce = CDec(Val(dr("Balance")))
                ' Ids are unique, so each ancestor matches at most one row, though every row is
                ' still scanned.
                For Each id1 In arrout
                    i = 0
                    For Each dr2 As DataRow In dtsummary.Rows
                        If dr2("Id").ToString() = id1 Then
                            dtsummary.Rows(i).Item("Balance") = Val(dtsummary.Rows(i).Item("Balance")) + balnce
                        End If
                        i = i + 1
                    Next
                Next
            Next

            ' Type is removed only after the rollup, since it is not shown. Because dtsummary is a
            ' copy, dtmaster keeps the column for the next run.
            dtsummary.Columns.Remove("Type")
        Catch ex As Exception
            ' Rethrowing leaves the exception with the BackgroundWorker, which passes it to
            ' RunWorkerCompleted as e.Error.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Walks upward, not downward: the result is the parent, then the grandparent, up to the root.
    ''' For example, Id 3 (Bank account) gives 2 and then 1.
    ''' </summary>
    Public Function GetDescendantIds(dt As DataTable, currentId As Integer) As IEnumerable(Of Integer)
        Dim parentIds As New List(Of Integer)
        CollectDescendantIds(dt, currentId, parentIds)
        Return parentIds
    End Function

    ''' <summary>
    ''' Looks up the row with currentId, appends its ParentId to the shared ByRef list and recurses
    ''' from that parent. It stops when the ParentId is null or the Id is not in the table. It
    ''' relies on every ParentId chain ending at a root.
    ''' </summary>
    Public Sub CollectDescendantIds(dt As DataTable, currentId As Integer, ByRef parentIds As List(Of Integer))
        ' A row whose Id is null makes this comparison Nothing, which FirstOrDefault treats as no
        ' match.
        Dim rowCurr As DataRow = dt.AsEnumerable().FirstOrDefault(Function(row) row.Field(Of Int32?)("Id") = currentId)

        If rowCurr IsNot Nothing Then
            Dim parentId = rowCurr("ParentId")
            If parentId IsNot DBNull.Value AndAlso parentId IsNot Nothing Then
                parentIds.Add(CInt(parentId))
                CollectDescendantIds(dt, CInt(parentId), parentIds)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. If a close was requested meanwhile, the form is
    ''' re-enabled and closed now that the worker is idle. The flag is reset and nothing is bound.
    ''' </summary>
    Private Sub SearchWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        If isformclose = True Then Me.Enabled = True : Me.Close() : isformclose = False : Exit Sub
        PleaseWaitLabel.Visible = False : LoadingImage.Visible = False
        ' On failure the tree is not rebound, so it keeps whatever it showed before.
        If e.Error IsNot Nothing Then
            MessageBox.Show("The report could not be built: " & e.Error.Message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End If

        ' The tree builds its hierarchy from Id and ParentId, with null-parent rows as top-level
        ' nodes. The n2 format shows balances with two decimals and group separators.
        AccountTree.ParentFieldName = "ParentId" : AccountTree.KeyFieldName = "Id"
        AccountTree.DataSource = dtsummary
        AccountTree.Columns("Balance").Format.FormatType = DevExpress.Utils.FormatType.Numeric
        AccountTree.Columns("Balance").Format.FormatString = "n2"
        AccountTree.RowHeight = 30
    End Sub

    ''' <summary>
    ''' Bolds the four root categories, the only rows with a null ParentId, so the branch totals
    ''' stand out.
    ''' </summary>
    Private Sub AccountTree_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles AccountTree.NodeCellStyle
        If e.Node("ParentId") Is DBNull.Value Then
            e.Appearance.FontStyleDelta = FontStyle.Bold
        Else
            e.Appearance.FontStyleDelta = FontStyle.Regular
        End If
    End Sub

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        initialise_report()
    End Sub

    Public Function StartOfPreviousMonth(ByVal fdm As DateTime) As DateTime
        ' Steps back to the first of the month, then back one month. On the 15th of a month, for
        ' example, it moves 14 days back to the 1st and then to the 1st of the previous month.
        Return fdm.AddDays(-fdm.Day + 1).AddMonths(-1)
    End Function

    ''' <summary>
    ''' Subtracting the day number lands on the last day of the previous month, whatever its length.
    ''' On the 10th, for example, stepping back 10 days reaches the previous month's final day. The
    ''' time of day is kept.
    ''' </summary>
    Public Function EndOfPreviousMonth(ByVal fdm As DateTime) As DateTime
        Return fdm.AddDays(-fdm.Day)
    End Function

    ''' <summary>
    ''' Fiscal years run April to March and are keyed only to the calendar year of the date. Any
    ''' date in year Y gives 1 April of Y−1; with PreviousFiscalYearEnd the range is 1 April Y−1 to
    ''' 31 March Y, whatever the month.
    ''' </summary>
    Public Function PreviousFiscalYearStart(ByVal pdm As DateTime) As DateTime
        Dim varyear As Integer = pdm.Year - 1
        Return New DateTime(varyear, 4, 1)
    End Function

    Public Function PreviousFiscalYearEnd(ByVal pdm As DateTime) As DateTime
        Dim varyear As Integer = pdm.Year
        Return New DateTime(varyear, 3, 31)
    End Function

    ''' <summary>
    ''' Any date in year Y gives 1 April Y; with CurrentFiscalYearEnd the range is 1 April Y to 31
    ''' March Y+1. For a date from January to March, that range begins after the date.
    ''' </summary>
    Public Function CurrentFiscalYearStart(ByVal cdm As DateTime) As DateTime
        Dim varyear As Integer = cdm.Year
        Return New DateTime(varyear, 4, 1)
    End Function

    Public Function CurrentFiscalYearEnd(ByVal pdm As DateTime) As DateTime
        Dim varyear As Integer = pdm.Year + 1
        Return New DateTime(varyear, 3, 31)
    End Function

    Private Sub PreviousMonthLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousMonthLabel.Click
        ' The pickers must be set before initialise_report, because it reads the dates from them.
        FromPicker.Value = StartOfPreviousMonth(Date.Now)
        UpToPicker.Value = EndOfPreviousMonth(Date.Now)
        initialise_report()
    End Sub

    Private Sub CurrentYearLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentYearLabel.Click
        FromPicker.Value = CurrentFiscalYearStart(Date.Now)
        UpToPicker.Value = CurrentFiscalYearEnd(Date.Now)
        initialise_report()
    End Sub

    Private Sub PreviousYearLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousYearLabel.Click
        FromPicker.Value = PreviousFiscalYearStart(Date.Now)
        UpToPicker.Value = PreviousFiscalYearEnd(Date.Now)
        initialise_report()
    End Sub

    Private Sub ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        ' Setting both pickers to now limits the run to the current day alone.
        FromPicker.Value = Date.Now
        UpToPicker.Value = Date.Now
        initialise_report()
    End Sub

    Private Sub ChartOfAccountsReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' DoWork never reads CancellationPending, so CancelAsync does not shorten the run. The
        ' close is cancelled and the form disabled until RunWorkerCompleted sees isformclose and
        ' closes again with the worker idle.
        If SearchWorker.IsBusy = True Then
            isformclose = True
            If SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub ChartOfAccountsReport_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Disposes only when the close goes ahead and no run is active, so a deferred close does
        ' not dispose the form while the worker still writes its fields.
        If Not e.Cancel AndAlso SearchWorker.IsBusy = False Then MyBase.Dispose()
    End Sub

    Private Sub ChartOfAccountsReport_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape goes through the normal Close path, so a close during a running report is
        ' deferred as in FormClosing.
        If e.KeyCode = Keys.Escape Then
            Me.Close() : e.Handled = True
            Exit Sub
        End If
    End Sub
End Class
