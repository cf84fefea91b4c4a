' Shows a bank account book: a list of non-deleted bank accounts and, for the selected account, a
' dated ledger of money in and out between an opening and a closing balance. Picking an account
' reads its name and bank details, sets a thirty-day range and starts SearchWorker. The Search
' button and RefreshLedger restart the worker with the dates from the pickers. The worker's DoWork
' fills the shared dtAccBankBook table and Acbalance from many register tables, all keyed by the
' account name in AcName, and RunWorkerCompleted binds a copy of that table to LedgerGrid and
' shows the balance. The fields acfrom and acto carry the range into the worker, which advances
' acfrom day by day, so a fresh range must be set before each run.
Imports System.Data.SqlServerCe

Public Class BankAccountForm

    ''' <summary>
    ''' Connection string read once when the form is created; every connection in this form, shared
    ''' or local, is built from it.
    ''' </summary>
    Dim CS As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-level connection used only by loadBankBasedonBankId, which opens it and closes it
    ''' around a single reader. DoWork declares its own local CN connections from CS, which shadow
    ''' this field inside those Using blocks.
    ''' </summary>
    Dim CN As SqlCeConnection = New SqlCeConnection(CS)
    ''' <summary>
    ''' True until the user first clicks an account row. While it is true, each load of the account
    ''' list shades row 0 and loads that account automatically. After a click, later reloads leave
    ''' the choice to the user, and CellMouseLeave starts recolouring rows.
    ''' </summary>
    Dim cntddlcategory As Boolean = True
    ''' <summary>
    ''' When this is true as the worker finishes, RunWorkerCompleted closes the form instead of
    ''' showing results and then resets the flag.
    ''' </summary>
    Dim ISblwait As Boolean = False
    ''' <summary>
    ''' Set at the start of DoWork and cleared in RunWorkerCompleted. CategoryGrid_CellClick reads
    ''' it, so a click during a run only records the chosen Id and does not try to start a second
    ''' load.
    ''' </summary>
    Dim IsRefreshingData As Boolean = False
    ''' <summary>
    ''' Ledger rows built by the worker. All five columns are strings, so dates and amounts are
    ''' stored already formatted. The grid is bound to a copy, which lets the next run clear this
    ''' table without emptying the display.
    ''' </summary>
    Dim dtAccBankBook As New DataTable
    ''' <summary>
    ''' Signed closing balance from the last run. Zero or more is shown as Cr and a negative value
    ''' as Dr, in the balance label.
    ''' </summary>
    Dim Acbalance As Decimal = 0
    ''' <summary>
    ''' Inclusive date range for the worker. DoWork steps acfrom forward one day at a time until it
    ''' passes acto, so after a run acfrom no longer holds the start date and must be set again
    ''' before the next run.
    ''' </summary>
    Dim acfrom, acto As Date
    ''' <summary>
    ''' Account name of the selected bank account. The register queries match it against
    ''' PaymentMode, PayMode or AccountId, and the opening balance is read from BankMaster by
    ''' AccountName, so the ledger is keyed by name and not by Id.
    ''' </summary>
    Dim AcName As String = String.Empty
    Dim BankName As String = String.Empty
    ''' <summary>
    ''' Holds the value of the hidden Id column of the clicked row, or of row 0 on the first load;
    ''' loadBankBasedonBankId looks the account up by this value.
    ''' </summary>
    Dim SelectedACName As String = String.Empty
    ''' <summary>
    ''' Result of the account-list query, with AccountName in column 0 and Id in column 1. It is
    ''' replaced by a new table on every reload and bound to CategoryGrid.
    ''' </summary>
    Dim bankid As New DataTable


#Region "FORM LOAD"

    ''' <summary>
    ''' Checks the view right on bank_book before anything else. If it is denied, the form closes
    ''' and the ledger columns are never created. Otherwise the columns are added and the account
    ''' list loads, which in turn loads the first account's ledger.
    ''' </summary>
    Private Sub BankAccountForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses the icon associated with the running executable as the window icon.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("bank_book", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If
        ' Must run only once per form instance, because adding a column name that already exists
        ' to a DataTable throws; that is why it sits in Load and not in the reload paths.
        SetColoumnToAccBankBook()
        loadfrmbankaccount()
    End Sub

#End Region

#Region "LOAD : BANK ACCOUNTS"

    ''' <summary>
    ''' Opens the add-account dialog modally and reloads the account list only when the dialog
    ''' returns OK; a cancelled dialog leaves the list as it was.
    ''' </summary>
    Private Sub AddBankAccountLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBankAccountLabel.Click
        Dim frm As New AddBankAccountForm
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            loadfrmbankaccount()
        End If
    End Sub

    ''' <summary>
    ''' Reads all non-deleted accounts ordered by Id and switches the form between two layouts. With
    ''' no accounts, only NoBankLabel shows. Otherwise the ledger controls show and the list is
    ''' bound to CategoryGrid. The Rows(0) access is reached only in the non-empty branch, so an
    ''' empty list never indexes a missing row.
    ''' </summary>
    Private Sub loadfrmbankaccount()
        Dim dt_bankid As DataTable = New DataTable
        Dim SqlString1 As String = "SELECT AccountName, Id from BankMaster where Deleted = 0 Order By Id ASC"
        ' Uses its own short-lived connection, so this read does not depend on whether the shared
        ' CN field is open.
        Using CN1 As New SqlCeConnection(CS)
            Using CMD As New SqlCeCommand(SqlString1, CN1)
                Using DA As New SqlCeDataAdapter(CMD)
                    bankid = New DataTable
                    DA.Fill(bankid)
                End Using
            End Using
        End Using
        ' Zero rows hides every ledger control, including both transfer links and the Search and
        ' Adjustments buttons, so none of those actions can start without an account.
        If bankid.Rows.Count <= 0 Then
            TransferLink.Visible = False
            BankToBankLink.Visible = False
            BankAccountLabel.Visible = False
            BalanceLabel.Visible = False
            BankIdLabel.Visible = False
            BankNameLabel.Visible = False
            FromLabel.Visible = False
            ToLabel.Visible = False
            FromDatePicker.Visible = False
            ToDatePicker.Visible = False
            LedgerGroup.Visible = False
            AdjustmentsButton.Visible = False
            SearchButton.Visible = False
            NoBankLabel.Visible = True
        Else
            TransferLink.Visible = True
            BankToBankLink.Visible = True
            BankAccountLabel.Visible = True
            BalanceLabel.Visible = True
            BankIdLabel.Visible = True
            BankNameLabel.Visible = True
            FromLabel.Visible = True
            ToLabel.Visible = True
            FromDatePicker.Visible = True
            ToDatePicker.Visible = True
            LedgerGroup.Visible = True
            AdjustmentsButton.Visible = True
            SearchButton.Visible = True
            NoBankLabel.Visible = False

            ' Tall rows give each account entry a large click target in the list.
            CategoryGrid.RowTemplate.Height = 100
            CategoryGrid.DataSource = bankid
            ' Column 1 is Id. It stays bound but hidden, so click handlers can still read it from
            ' Cells(1).
            CategoryGrid.Columns(1).Visible = False
            ' Example: on the first load of accounts with Ids 1, 4 and 7, row 0 is shaded grey,
            ' SelectedACName becomes "1", and account 1's details and ledger load. Once the user
            ' has clicked a row, this block is skipped on later reloads.
            If cntddlcategory = True Then
                CategoryGrid.Rows(0).DefaultCellStyle.ForeColor = Color.Black
                CategoryGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
                SelectedACName = CategoryGrid.Rows(0).Cells(1).Value.ToString
                loadBankBasedonBankId(SelectedACName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Header clicks give RowIndex -1 and are ignored. For a data row, the Id from hidden column 1
    ''' is stored. The account reload is skipped while the worker runs, because its LoadLedger call
    ''' would only report that the worker is busy.
    ''' </summary>
    Private Sub CategoryGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CategoryGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim _x As Integer = System.Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
            Dim _y As Integer = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
            Dim _point As New Point(_x, _y)
            SelectedACName = CategoryGrid.Rows(e.RowIndex).Cells(1).Value.ToString
            If IsRefreshingData = False Then
                loadBankBasedonBankId(SelectedACName)
            End If
            ' From here on, the automatic selection of row 0 stops and CellMouseLeave recolours
            ' rows.
            cntddlcategory = False
        End If
    End Sub

    ''' <summary>
    ''' Binding leaves a cell selected by default; clearing the selection after every bind removes
    ''' the grid's standard highlight from the account list.
    ''' </summary>
    Private Sub CategoryGrid_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles CategoryGrid.DataBindingComplete
        CategoryGrid.ClearSelection()
    End Sub

    Private Sub CategoryGrid_CellMouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseEnter
        CategoryGrid.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Acts only once cntddlcategory is False, that is after the first click. It paints the row
    ''' being left with white text on a blue background and restores the default cursor.
    ''' </summary>
    Private Sub CategoryGrid_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CategoryGrid.CellMouseLeave
        If cntddlcategory = False Then
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            CategoryGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(0, 100, 200)
            CategoryGrid.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Receives the Id held in SelectedACName, whatever the parameter name suggests. Reads the
    ''' account's name, bank and number into the labels and fields, resets the balance label, sets
    ''' the range to the last thirty days and starts the worker. Null columns leave the previous
    ''' label text and field values in place.
    ''' </summary>
    Private Sub loadBankBasedonBankId(ByVal ShowAcName As String)
        ' Opens the shared CN and closes it after the reader, before the worker is started further
        ' down.
        CN.Open()
        Dim sqlstring As String = "Select * from BankMaster where Id = @Id and Deleted = 0"
        Dim cmd As New SqlCeCommand(sqlstring, CN)
        cmd.Parameters.AddWithValue("Id", ShowAcName)
        Dim dtrd As SqlCeDataReader
        ' Only the first matching row is read. If no row matches, the labels, AcName and BankName
        ' keep the previous account's values.
        dtrd = cmd.ExecuteReader()
        If dtrd.Read Then
            If dtrd("AccountName") IsNot DBNull.Value Then
                BankIdLabel.Text = dtrd("AccountName").ToString()
                ' AcName feeds every query in DoWork and the dialogs opened from this form, so it
                ' has to be set before LoadLedger runs.
                AcName = dtrd("AccountName").ToString
            End If
            If dtrd("BankName") IsNot DBNull.Value Then
                BankNameLabel.Text = "Bank : " & dtrd("BankName").ToString()
                BankName = dtrd("BankName").ToString
            End If
            If dtrd("AccountNo") IsNot DBNull.Value Then
                BankAccountLabel.Text = "A/c No. : " & dtrd("AccountNo").ToString()
            End If
        End If
        dtrd.Close()
        CN.Close()
        ' Shown until RunWorkerCompleted writes the real balance.
        BalanceLabel.Text = Defaults.CurrencySymbol & " 0.00"

        ' Example: opened on the 31st of a 31-day month, the range runs from the 1st to the 31st
        ' of that month. Taking .Date drops the time of day, so the day loop compares whole days.
        FromDatePicker.Value = Now.AddDays(-30)
        ToDatePicker.Value = Now
        acfrom = FromDatePicker.Value.Date
        acto = ToDatePicker.Value.Date
        ' The window title and group caption show the account name and the range as dd-MM-yyyy.
        Me.Text = "Bank Account - " & AcName
        LedgerGroup.Text = "Account Ledger (" & Format(acfrom, "dd-MM-yyyy") & " - " & Format(acto, "dd-MM-yyyy") & ")"

        ' The range fields are already set above, which matters because LoadLedger does not read
        ' the date pickers.
        LoadLedger()
    End Sub

    ''' <summary>
    ''' Defines the five ledger columns in display order: date, description, type, Debit for money
    ''' out and Credit for money in.
    ''' </summary>
    Private Sub SetColoumnToAccBankBook()
        dtAccBankBook.Columns.Add("TranDate", GetType(String))
        dtAccBankBook.Columns.Add("Description", GetType(String))
        dtAccBankBook.Columns.Add("Type", GetType(String))
        dtAccBankBook.Columns.Add("Debit", GetType(String))
        dtAccBankBook.Columns.Add("Credit", GetType(String))
    End Sub

    ''' <summary>
    ''' Starts the worker with whatever acfrom and acto currently hold, hiding the grid and showing
    ''' the loading image. If a run is already in progress, it only shows a busy message, so
    ''' requests are never queued.
    ''' </summary>
    Public Sub LoadLedger()
        If Me.SearchWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            LedgerGrid.Visible = False
            Me.SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Runs on a background thread and builds the whole ledger. It first loads the in-range rows
    ''' from the payment, adjustment, supplier, expense, capital, other income, asset, tax and loan
    ''' registers. It then sums each kind of movement dated before acfrom to reach the opening
    ''' balance. Next it walks the range one day at a time, adding a row and a running total for
    ''' each movement, and finally writes the closing row and stores it in Acbalance.
    ''' </summary>
    Private Sub SearchWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        ' Clearing keeps rows from the previous run out of this one; the grid is bound to a copy,
        ' so this does not empty the display.
        dtAccBankBook.Clear()
        IsRefreshingData = True
        ' Pre-period sums. Each starts at zero and keeps that value when its SUM query finds no
        ' rows and returns NULL.
        Dim OpeningBalance As Decimal = 0
        Dim CashInBank As Decimal = 0
        Dim ClientReceiptAmt As Decimal = 0
        Dim PaymentRegisterCash As Decimal = 0
        Dim TotalLoanAmt As Decimal = 0
        Dim GetTranType As Decimal = 0
        Dim GetTransTypeEX As Decimal = 0
        Dim SaleReturnAmt As Decimal = 0
        Dim CreditBalAmt As Decimal = 0
        Dim DebitBalAmt As Decimal = 0
        Dim GetTransTypeAll As Decimal = 0
        Dim OtherIncomeAmt As Decimal = 0
        Dim AssetSaleAmt As Decimal = 0
        Dim TaxPaidAmt As Decimal = 0
        Dim TotalLoanBalance As Decimal = 0
        Dim SQL_STRING As String = String.Empty
        Try
            ' Range queries include both end dates. This one loads the payment register rows paid
            ' through this account for all account types; the day loop filters them by
            ' AccountType.
            SQL_STRING = "SELECT * from PaymentRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PaymentMode = @Mode and Deleted = 0"
            Dim dtsearchpymntreg As New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtsearchpymntreg)
                    End Using
                End Using
            End Using

            ' Adjustments are tied to the account by name through AccountId, with AccountType
            ' BANK. Only the two adjustment types the loop prints are loaded.
            SQL_STRING = "SELECT AdjAmt, Remarks, AdjDate, AdjType from AccountAdjustments WHERE (AdjType = @AdjType1 OR AdjType = @AdjType2) and AccountType = @Type and AccountId = @AccountId and AdjDate >= @FromDate and AdjDate <= @ToDate and Deleted = 0"
            Dim dtAdjustMents As New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "BANK")
                    CMD.Parameters.AddWithValue("AccountId", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    CMD.Parameters.AddWithValue("AdjType1", "Credit Amount")
                    CMD.Parameters.AddWithValue("AdjType2", "Debit Amount")
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtAdjustMents)
                    End Using
                End Using
            End Using

            ' Supplier payments joined to SupplierRegister for the company name. PReturnId
            ' separates payments, where it is null, from refunds, where it is set.
            SQL_STRING = "Select S.CompanyName, P.Amount, P.AccountType, P.TranDate, P.PReturnId from PaymentRegister P, SupplierRegister S WHERE S.Id = P.AccountId And P.AccountType = @Type And P.PaymentMode = @Mode And P.TranDate >= @FromDate and P.TranDate <= @ToDate And P.Deleted = 0"
            Dim dtSupplierPayment As DataTable
            dtSupplierPayment = New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "SUPPLIER")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtSupplierPayment)
                    End Using
                End Using
            End Using

            ' Expenses paid through this account, with the expense name taken from ExpenseMaster.
            ' Because the mode is filtered here, the loop selects these rows by date alone.
            SQL_STRING = "SELECT E.ExpenseName, ER.Amount, ER.TranDate from ExpenseRegister ER, ExpenseMaster E WHERE E.Id = ER.Type and ER.PayMode = @Mode and ER.TranDate >= @FromDate and ER.TranDate <= @ToDate and ER.Deleted = 0"
            Dim dtExpense As DataTable
            dtExpense = New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtExpense)
                    End Using
                End Using
            End Using

            ' Date style 101 turns TranDate into mm/dd/yyyy text, the same shape the day loop
            ' builds in transtype, so the in-memory Select can match dates by string equality. The
            ' next four registers use the same conversion.
            SQL_STRING = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, CapitalAcName, TranType, Amount, PayMode, Remarks from CapitalAcRegister WHERE (TranType = 'Capital Introduced' OR TranType = 'Drawings') and TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
            Dim dtCapitalInOut As DataTable
            dtCapitalInOut = New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtCapitalInOut)
                    End Using
                End Using
            End Using

            SQL_STRING = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, IncomeAcName, CustomerName, PayMode, Amount, Remarks from OtherIncomeAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
            Dim dtOtherIncome As DataTable
            dtOtherIncome = New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtOtherIncome)
                    End Using
                End Using
            End Using

            SQL_STRING = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, AssetAcName, TranType, FullName, PayMode, Amount from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
            Dim dtasset As DataTable
            dtasset = New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtasset)
                    End Using
                End Using
            End Using

            SQL_STRING = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, TaxAcName, PayMode, Amount, CGSTAmt, IGSTAmt, SGSTAmt from TaxPayRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
            Dim dtTaxPayAc As DataTable
            dtTaxPayAc = New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtTaxPayAc)
                    End Using
                End Using
            End Using

            ' Loan rows of every TranType are loaded. The loop splits them into money in (Opening
            ' Balance and Loan Top Up) and money out (every other type).
            SQL_STRING = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, LoanAcName, PayMode, TotalAmt, TranType, Description from LoanAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
            Dim dtLoan As DataTable
            dtLoan = New DataTable
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CMD.Parameters.AddWithValue("ToDate", acto)
                    Using DA As New SqlCeDataAdapter(CMD)
                        DA.Fill(dtLoan)
                    End Using
                End Using
            End Using

            ' The opening balance comes from the account master. BalanceType Dr makes it negative,
            ' any other non-null type keeps it positive, and a null BalanceType leaves it at zero.
            ' Example: an OpeningBalance of 1,000 with Dr gives -1000.
            SQL_STRING = "SELECT OpeningBalance, BalanceType from BankMaster WHERE AccountName = @AccountName and Deleted = 0"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("AccountName", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("BalanceType") IsNot DBNull.Value Then
                                If drsearch2("BalanceType").ToString = "Dr" Then
                                    ' Val parses the value's text, so a non-numeric value yields 0
                                    ' instead of throwing.
                                    If drsearch2("OpeningBalance") IsNot DBNull.Value Then
                                        OpeningBalance = Val(drsearch2("OpeningBalance")) * -1
                                    Else
                                        OpeningBalance = 0
                                    End If
                                Else
                                    If drsearch2("OpeningBalance") IsNot DBNull.Value Then
                                        OpeningBalance = Val(drsearch2("OpeningBalance"))
                                    Else
                                        OpeningBalance = 0
                                    End If
                                End If
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Sales received into this account before the range; added to the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "SALE")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                CashInBank = drsearch2("Expr1")
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Sale-return payments before the range; subtracted from the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "SALE RETURN")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                SaleReturnAmt = drsearch2("Expr1")
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Client receipts before the range, leaving out rows that carry a ReturnTranId; added
            ' to the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and ReturnTranId IS NULL"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "CLIENT")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                ClientReceiptAmt = drsearch2("Expr1")
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Client rows with a ReturnTranId before the range are refunds. They are added into
            ' SaleReturnAmt and subtracted together with sale returns.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "CLIENT")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                SaleReturnAmt += CDec(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Supplier payments before the range, leaving out rows that carry a PReturnId;
            ' subtracted from the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and PReturnId IS NULL"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "SUPPLIER")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                PaymentRegisterCash = drsearch2("Expr1")
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Supplier rows with a PReturnId before the range are refunds received. This sum goes
            ' into TotalLoanAmt and is added to the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and NOT PReturnId IS NULL"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "SUPPLIER")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                TotalLoanAmt = drsearch2("Expr1")
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Employee payments before the range; subtracted from the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "EMPLOYEE")
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                GetTranType = drsearch2("Expr1")
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Expenses paid from this account before the range; subtracted from the opening
            ' balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from ExpenseRegister WHERE PayMode = @Mode and TranDate < @FromDate and Deleted = 0"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CMD.Parameters.AddWithValue("FromDate", acfrom)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                GetTransTypeEX = drsearch2("Expr1")
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Debit adjustments before the range; subtracted from the opening balance.
            SQL_STRING = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "BANK")
                    CMD.Parameters.AddWithValue("AccountId", AcName)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("AdjType", "Debit Amount")
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                DebitBalAmt += Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Credit adjustments before the range; added to the opening balance.
            SQL_STRING = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("Type", "BANK")
                    CMD.Parameters.AddWithValue("AccountId", AcName)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("AdjType", "Credit Amount")
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                CreditBalAmt += Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Capital introduced minus drawings before the range gives a net capital figure in
            ' GetTransTypeAll, which can be negative. That net figure is added to the opening
            ' balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = @Mode and TranType = 'Capital Introduced' and TranDate < @TodayDate"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                GetTransTypeAll = Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            SQL_STRING = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = @Mode and TranType = 'Drawings' and TranDate < @TodayDate"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                GetTransTypeAll -= Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Other income received before the range; added to the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from OtherIncomeAcRegister WHERE PayMode = @Mode and TranDate < @TodayDate"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                OtherIncomeAmt = Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Only asset sales bring money in, so other asset transaction types are left out of
            ' the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE TranType = 'Sale' and PayMode = @Mode and TranDate < @TodayDate"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                AssetSaleAmt = Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Tax paid before the range; subtracted from the opening balance.
            SQL_STRING = "SELECT Sum(Amount) as Expr1 from TaxPayRegister WHERE PayMode = @Mode and TranDate < @TodayDate"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                TaxPaidAmt = Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Loan money received before the range (Opening Balance and Loan Top Up), less the EMI
            ' and charge types in the next query, gives a net loan figure in TotalLoanBalance.
            SQL_STRING = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = @Mode and TranDate < @TodayDate"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                TotalLoanBalance = Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Only the TranTypes named here are subtracted. In the day loop, every type other than
            ' Opening Balance and Loan Top Up counts as an outflow.
            SQL_STRING = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'EMI Paid' OR TranType = 'Processing Fee' OR TranType = 'EMI Default Charge' OR TranType = 'Late Payment Charge' OR TranType = 'Processing Charge' OR TranType = 'Verification Charge' OR TranType = 'Prepayment Charge' OR TranType = 'Foreclosure Charge' OR TranType = 'Duplicate Statement Fee') and PayMode = @Mode and TranDate < @TodayDate"
            Using CN As New SqlCeConnection(CS)
                Using CMD As New SqlCeCommand(SQL_STRING, CN)
                    CMD.Parameters.AddWithValue("TodayDate", acfrom)
                    CMD.Parameters.AddWithValue("Mode", AcName)
                    CN.Open()
                    Using drsearch2 As SqlCeDataReader = CMD.ExecuteReader
                        If drsearch2.Read Then
                            If drsearch2("Expr1") IsNot DBNull.Value Then
                                TotalLoanBalance -= Val(drsearch2("Expr1"))
                            End If
                        Else
                            drsearch2.Close()
                        End If
                    End Using
                End Using
            End Using

            ' Inflows are added and outflows subtracted. Example: an opening of 1,000 Dr (-1000),
            ' prior sales 5,000, client receipts 2,000, supplier payments 3,000 and expenses 500
            ' give -1000 + 5000 + 2000 - 3000 - 500 = 2,500.
            Dim AccOpeningBal As Decimal = OpeningBalance
            AccOpeningBal += CashInBank + ClientReceiptAmt
            AccOpeningBal += CreditBalAmt
            AccOpeningBal += TotalLoanAmt
            AccOpeningBal += GetTransTypeAll
            AccOpeningBal += OtherIncomeAmt
            AccOpeningBal += AssetSaleAmt
            AccOpeningBal += TotalLoanBalance
            AccOpeningBal -= TaxPaidAmt
            AccOpeningBal -= PaymentRegisterCash
            AccOpeningBal -= GetTransTypeEX
            AccOpeningBal -= GetTranType
            AccOpeningBal -= SaleReturnAmt
            AccOpeningBal -= DebitBalAmt

            ' A balance of zero or more goes in the Credit column, and a negative one goes in the
            ' Debit column as a positive number. The en-IN culture groups digits the Indian way,
            ' so 123456.5 prints as 1,23,456.50.
            If AccOpeningBal >= 0 Then
                dtAccBankBook.Rows.Add("", "Opening Balance", "", "", AccOpeningBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
            Else
                dtAccBankBook.Rows.Add("", "Opening Balance", "", (AccOpeningBal * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
            End If


            'Looping One Day To One Day From To .. For Particular Account Only
            Dim AccSaleBal As Decimal = 0
            ' The per-day values are reset at the top of each loop pass. AccDepositBank,
            ' AccCashExpenseBal and the names ending in Total or NetBal keep growing over the
            ' whole range and feed the closing balance.
            Dim SaleAmt As Decimal = 0
            Dim SupplierPaymentTransTypeFilterTotal As Decimal = 0
            Dim AccSalaryBal As Decimal = 0
            Dim DayExpenseBal As Decimal = 0
            Dim AccSaleReturnBal As Decimal = 0
            Dim DayDebitAdjBal As Decimal = 0
            Dim DayCreditAdjBal As Decimal = 0
            Dim AccTodayOpeningBal As Decimal = 0
            Dim AccOtherIncomeBal As Decimal = 0
            Dim AssetSaleBal As Decimal = 0
            Dim TaxPaidBal As Decimal = 0
            Dim TotalLoanAmtBal As Decimal = 0
            Dim AccDepositBank As Decimal = 0
            Dim ClientReceiptTotal As Decimal = 0
            Dim SupplierPaymentTotal As Decimal = 0
            Dim SupplierRefundTotal As Decimal = 0
            Dim SalaryTotal As Decimal = 0
            Dim AccCashExpenseBal As Decimal = 0
            Dim SaleReturnTotal As Decimal = 0
            Dim AdjustmentAmtCredit As Decimal = 0
            Dim AdjustmentAmtDebit As Decimal = 0
            Dim Adjustmentdesc As String = String.Empty
            Dim CapitalNetBal As Decimal = 0
            Dim OtherIncomeTotal As Decimal = 0
            Dim AssetSaleTotal As Decimal = 0
            Dim TaxPaidTotal As Decimal = 0
            Dim LoanNetBal As Decimal = 0
            Dim transtype As String = String.Empty
            Dim fundtransfer As String = String.Empty
            ' One pass per calendar day, including acto. Within a day, rows are appended in a
            ' fixed order: capital, other income, asset sales, tax, loan in and out, sales, sale
            ' returns, client receipts and refunds, supplier payments and refunds, payroll,
            ' expenses, then credit and debit adjustments. Money in goes to Credit and money out
            ' to Debit.
            While acfrom <= acto
                ' Builds the day as MM/dd/yyyy with zero padding. Example: day 5 of month 3
                ' becomes 03/05/ followed by the four-digit year. This matches the style-101 text
                ' in the converted tables and the #...# date literals that DataTable filters read.
                If acfrom.Month < 10 Then
                    transtype = "0" & acfrom.Month
                Else
                    transtype = acfrom.Month
                End If
                If acfrom.Day < 10 Then
                    transtype = transtype & "/0" & acfrom.Day & "/" & acfrom.Year
                Else
                    transtype = transtype & "/" & acfrom.Day & "/" & acfrom.Year
                End If
                AccSaleBal = 0
                SaleAmt = 0
                SupplierPaymentTransTypeFilterTotal = 0
                AccSalaryBal = 0
                DayExpenseBal = 0
                AccSaleReturnBal = 0
                DayDebitAdjBal = 0
                DayCreditAdjBal = 0
                AccTodayOpeningBal = 0
                AccOtherIncomeBal = 0
                AssetSaleBal = 0
                TaxPaidBal = 0
                TotalLoanAmtBal = 0

                ' Doubles any single quote in the account name, so the name can sit inside a
                ' quoted literal in the filter strings below. Without this, a name containing an
                ' apostrophe would end the literal early and break the filter syntax.
                Dim fmode As String = String.Empty
                If AcName.Contains("'") Then
                    fmode = AcName
                    fmode = fmode.Replace("'", "''")
                Else
                    fmode = AcName
                End If

                'Capital Introduced
                Dim dataRows() As DataRow = dtCapitalInOut.Select("TranType = 'Capital Introduced' and PayMode = '" & fmode & "' and TranDate = '" & transtype & "'")
                ' Each capital introduction is listed separately as a Journal row. It goes to
                ' Credit and raises CapitalNetBal.
                For Each dr As DataRow In dataRows
                    AccTodayOpeningBal = Val(dr("Amount"))
                    CapitalNetBal += AccTodayOpeningBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By Capital Introduced (" & dr("CapitalAcName").ToString & ")", "Journal", "", AccTodayOpeningBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Next
                'Capital Drawed
                Dim dataRows1() As DataRow = dtCapitalInOut.Select("TranType = 'Drawings' and PayMode = '" & fmode & "' and TranDate = '" & transtype & "'")
                ' Each drawing is listed as a Journal row. It goes to Debit and lowers
                ' CapitalNetBal.
                For Each dr1 As DataRow In dataRows1
                    AccTodayOpeningBal = Val(dr1("Amount"))
                    CapitalNetBal -= AccTodayOpeningBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  To Capital Drawing (" & dr1("CapitalAcName").ToString & ")", "Journal", AccTodayOpeningBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                Next

                'Other Income
                Dim datarow8() As DataRow = dtOtherIncome.Select("PayMode = '" & fmode & "' and TranDate = '" & transtype & "'")
                ' Other income rows are money in; each is listed under its income account name in
                ' Credit.
                For Each Drow8 As DataRow In datarow8
                    AccOtherIncomeBal = Val(Drow8("Amount"))
                    OtherIncomeTotal += AccOtherIncomeBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By Other Income (" & Drow8("IncomeAcName").ToString() & ")", "Journal", "", AccOtherIncomeBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Next

                'Asset Sale
                Dim datarow8A() As DataRow = dtasset.Select("TranType = 'Sale' and PayMode = '" & fmode & "' and TranDate = '" & transtype & "'")
                ' Only asset rows with TranType Sale are listed, each as money in.
                For Each Drow8A As DataRow In datarow8A
                    AssetSaleBal = Val(Drow8A("Amount"))
                    AssetSaleTotal += AssetSaleBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By Asset Sale (" & Drow8A("AssetAcName").ToString() & ")", "Journal", "", AssetSaleBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Next

                'Tax Pay
                Dim datarow9() As DataRow = dtTaxPayAc.Select("PayMode = '" & fmode & "' and TranDate = '" & transtype & "'")
                ' Tax payments are money out and go to Debit under the tax account name.
                For Each Drow9 As DataRow In datarow9
                    TaxPaidBal = Val(Drow9("Amount"))
                    TaxPaidTotal += TaxPaidBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By Tax Payment (" & Drow9("TaxAcName").ToString() & ")", "Journal", TaxPaidBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                Next

                'Amt By Loan Top-Up
                Dim datarow1() As DataRow = dtLoan.Select("(TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = '" & fmode & "' and TranDate = '" & transtype & "'")
                ' Loan Opening Balance and Top Up rows are money in and raise LoanNetBal.
                For Each Drow1 As DataRow In datarow1
                    TotalLoanAmtBal = Val(Drow1("TotalAmt"))
                    LoanNetBal += TotalLoanAmtBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By Loan Account (" & Drow1("LoanAcName").ToString() & ")", "Journal", "", TotalLoanAmtBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Next
                'Amt To EMI/Fees
                Dim datarow2() As DataRow = dtLoan.Select("TranType <> 'Opening Balance' and TranType <> 'Loan Top Up' and PayMode = '" & fmode & "' and TranDate = '" & transtype & "'")
                ' Every other loan type is money out and lowers LoanNetBal. A non-null Description
                ' is appended after a dash.
                For Each Drow2 As DataRow In datarow2
                    TotalLoanAmtBal = Val(Drow2("TotalAmt"))
                    LoanNetBal -= TotalLoanAmtBal
                    fundtransfer = "  To Loan Account (" & Drow2("LoanAcName").ToString() & ")"
                    If Drow2("Description") IsNot DBNull.Value Then
                        fundtransfer += " - " & Drow2("Description").ToString()
                    End If
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), fundtransfer, "Journal", TotalLoanAmtBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                Next

                'Get Sale Amount
                AccSaleBal = IIf(IsDBNull(dtsearchpymntreg.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "#")) = True, "0", dtsearchpymntreg.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "#"))
                ' SUM returns DBNull when no sale rows match the day, and then IIf supplies "0".
                ' IIf evaluates both branches, so Compute runs twice. Sales show as one total row
                ' per day, and only when the total is positive.
                If AccSaleBal > 0 Then
                    AccDepositBank += AccSaleBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By Sales", "Sales", "", AccSaleBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                End If

                ' Same daily-sum pattern for sale-return payments, which go to Debit as a refund
                ' row.
                AccSaleReturnBal = IIf(IsDBNull(dtsearchpymntreg.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "#")) = True, "0", dtsearchpymntreg.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "#"))
                If AccSaleReturnBal > 0 Then
                    SaleReturnTotal += AccSaleReturnBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  To Refund (Sale Return)", "Payments", AccSaleReturnBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                End If

                'Received From Client
                Dim dtloanwithoutretid As DataRow() = dtsearchpymntreg.Select("AccountType = 'CLIENT' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "# and ReturnTranId IS NULL")
                ' Client receipts without a ReturnTranId are listed one row each under the payer's
                ' FullName and go to Credit.
                Dim AccDueBal As Decimal = 0
                For Each dr As DataRow In dtloanwithoutretid
                    AccDueBal = Val(dr("Amount"))
                    ClientReceiptTotal += AccDueBal
                    SaleAmt += AccDueBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By " & dr("FullName").ToString(), "Receipts", "", AccDueBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Next
                'Refunded To Client
                Dim dtloanwithretid As DataRow() = dtsearchpymntreg.Select("AccountType = 'CLIENT' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "# and ReturnTranId IS NOT NULL")
                ' Client rows with a ReturnTranId are refunds paid out; they go to Debit and add
                ' to SaleReturnTotal.
                Dim AccDueRetBal As Decimal = 0
                For Each dr As DataRow In dtloanwithretid
                    AccDueRetBal = Val(dr("Amount"))
                    SaleReturnTotal += AccDueRetBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  To " & dr("FullName").ToString() & " (Sale Return)", "Payments", AccDueRetBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                Next

                'Credit/ Debit Purchase Amt
                Dim dtSupplierPurchase As DataRow() = dtSupplierPayment.Select("AccountType = 'SUPPLIER' and TranDate = #" & transtype & "# and PReturnId Is NULL")
                ' No mode filter is needed here because the SQL query already limited these rows
                ' to this account. Rows without a PReturnId are payments to the supplier and go to
                ' Debit.
                Dim AccPurchaseBal As Decimal = 0
                For Each dr As DataRow In dtSupplierPurchase
                    AccPurchaseBal = Val(dr("Amount"))
                    SupplierPaymentTransTypeFilterTotal += AccPurchaseBal
                    SupplierPaymentTotal += AccPurchaseBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  To " & dr("CompanyName").ToString(), "Payments", AccPurchaseBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                Next
                'Credit/ Debit Purchase Return Amt
                Dim dtSupplierPurchaseRet As DataRow() = dtSupplierPayment.Select("AccountType = 'SUPPLIER' and TranDate = #" & transtype & "# and PReturnId IS NOT NULL")
                ' Supplier rows with a PReturnId are refunds received and go to Credit.
                Dim AccPurchaseRetBal As Decimal = 0
                Dim AccPurchaseRet As Decimal = 0
                For Each dr As DataRow In dtSupplierPurchaseRet
                    AccPurchaseRet = Val(dr("Amount"))
                    AccPurchaseRetBal += AccPurchaseRet
                    SupplierRefundTotal += AccPurchaseRet
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  By " & dr("CompanyName").ToString() & " (Refund)", "Payments", "", AccPurchaseRet.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Next

                'Employee Advance Payment 
                AccSalaryBal = IIf(IsDBNull(dtsearchpymntreg.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "#")) = True, "0", dtsearchpymntreg.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = '" & fmode & "' and TranDate = #" & transtype & "#"))
                ' Employee payments are summed for the day and shown as a single Payroll row when
                ' the total is positive.
                If AccSalaryBal > 0 Then
                    SalaryTotal += AccSalaryBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  To Payroll Expenses", "Payments", AccSalaryBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                End If

                'Expense
                Dim datarow3() As DataRow = dtExpense.Select("TranDate = #" & transtype & "#")
                ' Expenses are selected by date only, since the query already filtered them by
                ' this account.
                Dim AccExpenseBal As Decimal = 0
                For Each Drow3 As DataRow In datarow3
                    AccExpenseBal = Val(Drow3("Amount"))
                    DayExpenseBal += AccExpenseBal
                    AccCashExpenseBal += AccExpenseBal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), "  To " & Drow3("ExpenseName").ToString(), "Payments", AccExpenseBal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                Next

                'Adjustmentes
                'Credit
                Dim datarow6() As DataRow = dtAdjustMents.Select("AdjType = 'Credit Amount' and AdjDate = #" & transtype & "#")
                ' Credit adjustments show their Remarks cut to the first 50 characters in
                ' parentheses. Null or empty remarks give the bare label.
                Dim AccBalAmt As Decimal = 0
                For Each Drow6 As DataRow In datarow6
                    Adjustmentdesc = String.Empty
                    If Drow6("Remarks") IsNot DBNull.Value Then
                        Adjustmentdesc = Drow6("Remarks").ToString
                        If Adjustmentdesc.Length > 0 Then
                            If Adjustmentdesc.Length <= 50 Then
                                Adjustmentdesc = "  Credit Adjustment (" & Adjustmentdesc & ")"
                            Else
                                Adjustmentdesc = "  Credit Adjustment (" & Adjustmentdesc.Substring(0, 50) & ")"
                            End If
                        Else
                            Adjustmentdesc = "  Credit Adjustment"
                        End If
                    Else
                        Adjustmentdesc = "  Credit Adjustment"
                    End If
                    AccBalAmt = Val(Drow6("AdjAmt"))
                    DayCreditAdjBal += AccBalAmt
                    AdjustmentAmtCredit += AccBalAmt
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), Adjustmentdesc, "Adjustments", "", AccBalAmt.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Next
                'Debit
                Dim dt_todayAdjust2 As DataRow() = dtAdjustMents.Select("AdjType = 'Debit Amount' and AdjDate = #" & transtype & "#")
                ' Debit adjustments follow the same description rule and go to Debit.
                Dim Accroudebal As Decimal = 0
                Dim Accdrouadjustdesc As String = String.Empty
                For Each drdebitAdjust As DataRow In dt_todayAdjust2
                    Accdrouadjustdesc = String.Empty
                    If drdebitAdjust("Remarks") IsNot DBNull.Value Then
                        Accdrouadjustdesc = drdebitAdjust("Remarks").ToString
                        If Accdrouadjustdesc.Length > 0 Then
                            If Accdrouadjustdesc.Length <= 50 Then
                                Accdrouadjustdesc = "  Debit Adjustment (" & Accdrouadjustdesc & ")"
                            Else
                                Accdrouadjustdesc = "  Debit Adjustment (" & Accdrouadjustdesc.Substring(0, 50) & ")"
                            End If
                        Else
                            Accdrouadjustdesc = "  Debit Adjustment"
                        End If
                    Else
                        Accdrouadjustdesc = "  Debit Adjustment"
                    End If
                    Accroudebal = Val(drdebitAdjust("AdjAmt"))
                    DayDebitAdjBal += Accroudebal
                    AdjustmentAmtDebit += Accroudebal
                    dtAccBankBook.Rows.Add(Format(acfrom, "dd-MM-yyyy"), Accdrouadjustdesc, "Adjustments", Accroudebal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                Next

                ' Advancing the shared field is what ends the loop, and it leaves acfrom one day
                ' past acto.
                acfrom = acfrom.AddDays(1)
            End While


            ' The closing balance is the opening balance plus the range's inflows minus its
            ' outflows. Example: an opening of 2,500, sales 4,000, client receipts 1,000, expenses
            ' 700 and supplier payments 1,800 give 2500 + 4000 + 1000 - 700 - 1800 = 5,000.
            Dim retclosbal As Decimal = AccOpeningBal + AccDepositBank + ClientReceiptTotal
            retclosbal += AdjustmentAmtCredit
            retclosbal += SupplierRefundTotal
            retclosbal += CapitalNetBal
            retclosbal += OtherIncomeTotal
            retclosbal += AssetSaleTotal
            retclosbal += LoanNetBal
            retclosbal -= TaxPaidTotal
            retclosbal -= SupplierPaymentTotal
            retclosbal -= SalaryTotal
            retclosbal -= AccCashExpenseBal
            retclosbal -= SaleReturnTotal
            retclosbal -= AdjustmentAmtDebit
            ' Placed in the Credit or Debit column by its sign, like the opening row. Acbalance
            ' keeps the signed value for the balance label.
            If retclosbal >= 0 Then
                dtAccBankBook.Rows.Add("", "Closing Balance", "", "", retclosbal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
            Else
                dtAccBankBook.Rows.Add("", "Closing Balance", "", (retclosbal * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
            End If
            Acbalance = retclosbal
        Catch ex As Exception
            ' Rethrowing lets BackgroundWorker pass the exception to RunWorkerCompleted through
            ' e.Error, which then shows the error message.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It clears IsRefreshingData first so account clicks load again. It
    ''' then either closes the form when ISblwait is set, or shows the error state, or shows the
    ''' ledger and the balance.
    ''' </summary>
    Private Sub SearchWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        IsRefreshingData = False
        If ISblwait = True Then
            Me.Close()
            ISblwait = False
            Exit Sub
        Else
            LoadingImage.Visible = False
            ' On failure the grid stays hidden, so rows from an unfinished run are never shown.
            If e.Error IsNot Nothing Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                NoRecordsImage.Visible = True
                LedgerGrid.Visible = False
                Exit Sub
            End If
            If dtAccBankBook.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                LedgerGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                LedgerGrid.Visible = True
            End If
            LedgerGrid.RowTemplate.Height = 30
            ' Binding a copy keeps the grid independent of dtAccBankBook, which the next DoWork
            ' clears and refills on the worker thread.
            LedgerGrid.DataSource = dtAccBankBook.Copy
            LedgerGrid.ClearSelection()
            LedgerGrid.PerformLayout()
            ' Zero or more shows as Cr in green; a negative balance shows its absolute value with
            ' Dr in red.
            If Acbalance >= 0 Then
                BalanceLabel.Text = Defaults.CurrencySymbol & " " & Acbalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Cr"
                BalanceLabel.ForeColor = Color.Green
            Else
                BalanceLabel.Text = Defaults.CurrencySymbol & " " & (Acbalance * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Dr"
                BalanceLabel.ForeColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blanks the date cell when it repeats the row above, so each day's date shows once at the top
    ''' of its group. It also makes the Opening and Closing Balance rows bold in the description,
    ''' Debit and Credit columns. The description is read from dtAccBankBook's default view by row
    ''' index, so grid row order has to match that table's order.
    ''' </summary>
    Private Sub LedgerGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles LedgerGrid.CellFormatting
        ' Row 0 has no row above it, so the comparison starts at row 1. The opening and closing
        ' rows have an empty date and so never blank a dated cell.
        If e.RowIndex > 0 And e.ColumnIndex = 0 Then
            If LedgerGrid(0, e.RowIndex - 1).Value = e.Value Then
                e.Value = ""
            End If
        End If

        If e.RowIndex >= 0 Then
            ' Indexes past the end of dtAccBankBook are skipped, so formatting never reads a row
            ' the table does not have.
            If e.RowIndex <= dtAccBankBook.Rows.Count - 1 Then
                Dim descs As String = dtAccBankBook.DefaultView(e.RowIndex)("Description").ToString
                If descs.Contains("Opening Balance") OrElse descs.Contains("Closing Balance") Then
                    LedgerGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    LedgerGrid.Rows(e.RowIndex).Cells(3).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    LedgerGrid.Rows(e.RowIndex).Cells(4).Style.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                Else
                    LedgerGrid.Rows(e.RowIndex).Cells(1).Style.Font = New Font("Segoe UI", 9, FontStyle.Regular)
                    LedgerGrid.Rows(e.RowIndex).Cells(3).Style.Font = New Font("Segoe UI", 9, FontStyle.Regular)
                    LedgerGrid.Rows(e.RowIndex).Cells(4).Style.Font = New Font("Segoe UI", 9, FontStyle.Regular)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the range from the pickers, updates the group caption and starts the worker. The
    ''' pickers have to be read here because the previous run moved acfrom. If the worker is busy,
    ''' only the busy message appears.
    ''' </summary>
    Private Sub search_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        If Me.SearchWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            LedgerGrid.Visible = False
            acfrom = FromDatePicker.Value.Date
            acto = ToDatePicker.Value.Date
            LedgerGroup.Text = "Account Ledger (" & Format(acfrom, "dd-MM-yyyy") & " - " & Format(acto, "dd-MM-yyyy") & ")"
            Me.SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the Search button, reading the pickers before starting the worker. Because
    ''' it is Friend, it can also be called from elsewhere in the assembly.
    ''' </summary>
    Friend Sub RefreshLedger()
        If Me.SearchWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            LedgerGrid.Visible = False
            acfrom = FromDatePicker.Value.Date
            acto = ToDatePicker.Value.Date

            LedgerGroup.Text = "Account Ledger (" & Format(acfrom, "dd-MM-yyyy") & " - " & Format(acto, "dd-MM-yyyy") & ")"
            Me.SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The dialog is shown modally, so this handler waits until it closes.
    ''' </summary>
    Private Sub AdjustmentsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AdjustmentsButton.Click
        Dim frm As New AccountAdjustmentForm2
        ' The dialog receives the account name as its id, which matches the AccountId = AcName
        ' filter used in the adjustment queries. The dialog reloads the ledger when it closes
        ' after a save, edit or delete.
        frm._accountId = AcName
        frm._accountName = BankName
        frm._accountType = "BANK"
        My.Forms.DashboardForm.DocumentType = "BANK BOOK"
        frm.ShowDialog()
    End Sub

#End Region

#Region "TRANSFERS"

    ''' <summary>
    ''' Opens the cash/bank transfer dialog modally. It passes the account name, the bank name and
    ''' BANK into the dialog's fields and sets the dashboard's DocumentType first. This handler
    ''' itself does not reload the ledger afterwards.
    ''' </summary>
    Private Sub TransferLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TransferLink.LinkClicked
        Dim frmfundtransfercash As New CashBankTransferForm
        frmfundtransfercash._sourceAccount = AcName
        frmfundtransfercash._targetAccount = BankName
        frmfundtransfercash._transferNote = "BANK"
        My.Forms.DashboardForm.DocumentType = "BANK BOOK"
        frmfundtransfercash.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the bank-to-bank transfer dialog the same way, with the account name, the bank name
    ''' and BANK in its fields. The ledger is not reloaded here when the dialog closes.
    ''' </summary>
    Private Sub BankToBankLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BankToBankLink.LinkClicked
        Dim frmfundtransferbankbank As New BankTransferForm
        frmfundtransferbankbank._fromAccount = AcName
        frmfundtransferbankbank._pendingRemark = BankName
        frmfundtransferbankbank._placeholder = "BANK"
        My.Forms.DashboardForm.DocumentType = "BANK BOOK"
        frmfundtransferbankbank.ShowDialog()
    End Sub

#End Region

End Class
