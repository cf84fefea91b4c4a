' Shows one cash-transfer entry from PaymentRegister, either blank for a new entry or filled from
' a stored record, and shows the cash balance worked out from payment and expense records. On load
' the form reads and clears values shared by CashTransferSearchForm and DashboardForm, fills the
' fields through Load_data when an Id was passed, then records a snapshot of the fields with
' Complete_data and computes the balance with Add_balance. On closing, Completemid_data builds a
' second snapshot in the same order and AppUtilities.AreStringBuildersDifferent compares the two
' to decide whether to ask before discarding edits. Key handlers limit amount input to two
' decimals and provide Escape and Ctrl+S shortcuts.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Text

Public Class CashTransferForm
    ''' <summary>
    ''' Read once per form instance; Add_balance builds a new connection from it for every query,
    ''' while the shared _sqlConnection below is used only by Load_data.
    ''' </summary>
    Private ReadOnly _connstr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Opened and closed within Load_data; no other shown method uses it.
    ''' </summary>
    Private ReadOnly _sqlConnection As SqlCeConnection = New SqlCeConnection(_connstr)
    ''' <summary>
    ''' Id of the record shown in edit mode; it stays empty in add mode.
    ''' </summary>
    Private _recid As String = String.Empty
    ''' <summary>
    ''' Copied from DashboardForm.CallerForm during load, before that shared value is cleared.
    ''' </summary>
    Private _trid As String = String.Empty
    ''' <summary>
    ''' Snapshot of the field values taken right after loading; it is compared with _sbo when the
    ''' form closes to detect unsaved edits.
    ''' </summary>
    Private _sb As StringBuilder = New StringBuilder
    ''' <summary>
    ''' Second snapshot, built at closing time in exactly the same field order as _sb so that
    ''' unchanged fields give identical text.
    ''' </summary>
    Private _sbo As StringBuilder = New StringBuilder
    Private _personName As String = String.Empty
    ''' <summary>
    ''' Set by Add_balance to the computed balance; the same value decides whether AmountBox is
    ''' editable.
    ''' </summary>
    Private _availableBalance As Decimal = 0D

    ''' <summary>
    ''' The order matters here: Load_data must fill the fields before Complete_data records them.
    ''' Otherwise opening an existing entry and closing it at once would be seen as an edit and
    ''' would prompt about discarding changes.
    ''' </summary>
    Private Sub frmcashtransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        lbls1_load()
        Me.Text = "Add Cash Transfer"
        ' TId and DashboardForm.CallerForm are cleared right after being read. The next opening of this
        ' form then starts in add mode unless they are set again.
        If CashTransferSearchForm._selectedId <> String.Empty Then
            _recid = CashTransferSearchForm._selectedId
            CashTransferSearchForm._selectedId = String.Empty
            _trid = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
            ' The caption change is the only visible sign of edit mode apart from the window title
            ' set in Load_data.
            SaveButton.Text = "Update"
            Load_data(_recid)
        ElseIf DashboardForm.CallerForm <> String.Empty Then
            _trid = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
        End If
        ' Taken after any loading so the baseline is the stored record, or the blank defaults in
        ' add mode.
        Complete_data()
        Add_balance()
    End Sub
    ''' <summary>
    ''' Joins date, amount, payee and remarks with no separators; Completemid_data must append the
    ''' same fields in the same order, or the closing comparison would always report a change.
    ''' </summary>
    Private Sub Complete_data()
        _sb.Clear()
        ' The full DateTime text includes the time of day, so a change of time alone also counts
        ' as an edit.
        _sb.Append(DatePicker.Value.ToString)
        ' Text is trimmed, so added leading or trailing spaces alone do not count as a change.
        _sb.Append(Trim(AmountBox.Text))
        _sb.Append(Trim(PaidToBox.Text))
        _sb.Append(Trim(RemarksBox.Text))
    End Sub
    Private Sub Completemid_data()
        _sbo.Clear()
        _sbo.Append(DatePicker.Value.ToString)
        _sbo.Append(Trim(AmountBox.Text))
        _sbo.Append(Trim(PaidToBox.Text))
        _sbo.Append(Trim(RemarksBox.Text))
    End Sub
    Private Sub lbls1_load()
        CurrencyLabel.Text = Defaults.CurrencySymbol
    End Sub

    ''' <summary>
    ''' Matches only rows with AccountType "CASH TRANSFER" and Deleted = 0. If no row matches, the
    ''' fields and the "Add Cash Transfer" title stay as they were.
    ''' </summary>
    Private Sub Load_data(ByVal code As String)
        _sqlConnection.Open()
        Dim fetchStr As String = "Select TranDate, FullName, Amount, Remarks from PaymentRegister WHERE Id = @Id and AccountType = @AccountType and Deleted = 0"
        Dim Myadapter As New SqlCeCommand(fetchStr, _sqlConnection)
        Myadapter.Parameters.AddWithValue("Id", code)
        Myadapter.Parameters.AddWithValue("AccountType", "CASH TRANSFER")
        Dim Reader As SqlCeDataReader
        Reader = Myadapter.ExecuteReader
        If Reader.Read Then
            ' Each column is checked for DBNull separately, so a row with some empty columns still
            ' loads the others.
            If Reader("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = Reader("TranDate")
            End If
            If Reader("FullName") IsNot DBNull.Value Then
                ' The name goes to _personName, to the payee box and into the window title,
                ' replacing "Add Cash Transfer".
                _personName = Reader("FullName").ToString
                PaidToBox.Text = Reader("FullName").ToString
                Me.Text = Reader("FullName").ToString & " - Cash Transfer Details"
            End If
            If Reader("Amount") IsNot DBNull.Value Then
                ' The stored amount is passed through AppUtilities.FormatAmount before it is
                ' shown, so the displayed text may differ from the raw column value.
                AmountBox.Text = AppUtilities.FormatAmount(Reader("Amount"))
            End If
            If Reader("Remarks") IsNot DBNull.Value Then
                RemarksBox.Text = Reader("Remarks").ToString
            End If
        End If
        Reader.Close()
        _sqlConnection.Close()
        ' Focus starts on the date field after loading.
        DatePicker.Focus()
    End Sub
    ''' <summary>
    ''' Filters typed characters so AmountBox accepts digits, control keys such as Backspace, and at
    ''' most one decimal point with at most two digits after it.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        ' A second '.' is rejected when the text already has one.
        If AmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Example: the text "12.34" has its dot at index 2, and its length 5 minus 2 is 3, so two
        ' decimals already exist. A digit typed with the caret after the dot is rejected, while a
        ' digit typed before the dot is still accepted.
        If AmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountBox.SelectionStart > AmountBox.Text.IndexOf(".") AndAlso AmountBox.Text.Length - AmountBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Trims the payee and passes it through AppUtilities.ToTitleCase. The closing snapshot
    ''' therefore holds the converted text, so a case-only change to the name can itself count as an
    ''' edit.
    ''' </summary>
    Private Sub Trimtext()
        PaidToBox.Text = AppUtilities.ToTitleCase(Trim(PaidToBox.Text))
    End Sub

    Private Sub txtpaidto_LostFocus(sender As Object, e As EventArgs) Handles PaidToBox.LostFocus
        Trimtext()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
    End Sub

    ''' <summary>
    ''' Resets the date to the current time and blanks the amount, payee and remarks.
    ''' </summary>
    Private Sub clearbtn_Click()
        DatePicker.Value = Now
        AmountBox.Text = ""
        PaidToBox.Text = ""
        RemarksBox.Text = ""
    End Sub

    ''' <summary>
    ''' Escape closes the form and Ctrl+S acts as the Save button. Both mark the key as handled so
    ''' that it goes no further.
    ''' </summary>
    Private Sub frmamdd_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Close the form
            If (Not Owner Is Nothing) AndAlso Owner.Name = "frmsearchcashtransfers" Then CashTransferSearchForm.Focus()
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Save the data
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the current snapshot and compares it with the one taken at load. If they differ the
    ''' user is asked to confirm; answering No cancels the close and keeps the form open. The search
    ''' form gets focus back only when nothing changed.
    ''' </summary>
    Private Sub frmamdd_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Completemid_data()
        If AppUtilities.AreStringBuildersDifferent(_sb, _sbo) Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?",
            "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Return
            End If
        Else
            If (Not Owner Is Nothing) AndAlso Owner.Name = "frmsearchcashtransfers" Then CashTransferSearchForm.Focus()
        End If
        ' Release form level open resources
        _sbo = Nothing
        _sb = Nothing
    End Sub
    ''' <summary>
    ''' Works out the cash balance in two stages: an opening balance from all cash rows dated before
    ''' today, then today's cash rows. Each query opens its own connection inside Using blocks. Any
    ''' exception shows a generic message and leaves the label, _availableBalance and
    ''' AmountBox.ReadOnly as they were.
    ''' </summary>
    Private Sub Add_balance()
        Dim SaleCash As Decimal = 0D
        Dim ClientReturnCash As Decimal = 0D
        Dim ClientCash As Decimal = 0D
        Dim EmployeeCash As Decimal = 0D
        Dim SupplierCash As Decimal = 0D
        Dim CashTransfer As Decimal = 0D
        Dim ExpenseCash As Decimal = 0D
        Dim fetchStr As String = String.Empty
        Try
            ' Sum returns NULL when no rows match, so the DBNull check keeps that total at zero.
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "SALE")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then SaleCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            ' Cash sale returns before today are counted as money going out.
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "SALE RETURN")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then ClientReturnCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            ' CLIENT rows are split by ReturnTranId. Rows where it is NULL are client receipts
            ' counted as cash in; the next query adds the others to the returns total.
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NULL"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "CLIENT")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then ClientCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "CLIENT")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            ' Uses += so these CLIENT rows are added to the sale-return total from
                            ' above rather than replacing it.
                            If myReader("Expr1") IsNot DBNull.Value Then ClientReturnCash += CDec(myReader("Expr1"))
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "SUPPLIER")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then SupplierCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "EMPLOYEE")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then EmployeeCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "CASH TRANSFER")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then CashTransfer = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            ' Expenses come from ExpenseRegister, which names the mode column PayMode rather than
            ' PaymentMode.
            fetchStr = "SELECT Sum(Amount) as Expr1 from ExpenseRegister WHERE PayMode = @Mode and TranDate < @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then ExpenseCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            ' Opening balance example: sales 1000 + client receipts 500 - supplier 200 - expenses
            ' 100 - employee 50 - transfers 100 - returns 30 = 1020.
            Dim SumTotal As Decimal = SaleCash + ClientCash
            SumTotal -= SupplierCash
            SumTotal -= ExpenseCash
            SumTotal -= EmployeeCash
            SumTotal -= CashTransfer
            SumTotal -= ClientReturnCash

            Dim Sum_IN_TodaySale As Decimal = 0D
            Dim Sum_IN_TodayReturns As Decimal = 0D
            Dim Sum_IN_TodayClientCash As Decimal = 0D
            Dim Sum_IN_TodayEmployeeCash As Decimal = 0D
            Dim Sum_IN_TodayCashTransfer As Decimal = 0D
            ' Today's queries compare TranDate for equality with Now.Date, which is midnight of
            ' the current day, while the queries above use '<' against the same value.
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate = @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "SALE")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then Sum_IN_TodaySale = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate = @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "SALE RETURN")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then Sum_IN_TodayReturns = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate = @TodayDate and Deleted = 0 and ReturnTranId IS NULL"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "CLIENT")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then Sum_IN_TodayClientCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            ' Today's client return rows are fetched one by one and summed in code into fullamt;
            ' FullName is fetched but only Amount is used.
            fetchStr = "SELECT FullName, Amount from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate = @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
            Dim myTable As DataTable = New DataTable
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "CLIENT")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    ' The connection is never opened here because Fill opens a closed connection
                    ' itself and closes it again afterwards.
                    Using myDA As New SqlCeDataAdapter(myCmd)
                        myTable = New DataTable
                        myDA.Fill(myTable)
                    End Using
                End Using
            End Using
            Dim fullamt As Decimal = 0D
            For Each myRow As DataRow In myTable.Rows
                ' Val turns the cell into a Double before CDec converts it to Decimal.
                fullamt += CDec(Val(myRow("Amount")))
            Next
            ' Today's supplier payments are joined to SupplierRegister on AccountId, so only
            ' payments with a matching supplier row are counted. The before-today supplier sum has
            ' no such join.
            fetchStr = "SELECT S.CompanyName, P.Amount from PaymentRegister P, SupplierRegister S WHERE S.Id = P.AccountId and P.AccountType = @Type and P.PaymentMode = @Mode and P.TranDate = @TodayDate and P.Deleted = 0"
            Dim mytable1 As DataTable = New DataTable
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "SUPPLIER")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    Using myDA As New SqlCeDataAdapter(myCmd)
                        mytable1 = New DataTable
                        myDA.Fill(mytable1)
                    End Using
                End Using
            End Using
            Dim fullamt1 As Decimal = 0D
            For Each myRow As DataRow In mytable1.Rows
                fullamt1 += CDec(Val(myRow("Amount")))
            Next
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate = @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "EMPLOYEE")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then Sum_IN_TodayEmployeeCash = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            ' Today's expenses are joined to ExpenseMaster on Type, so only expense rows whose
            ' Type matches an ExpenseMaster Id are counted.
            fetchStr = "SELECT E.ExpenseName, ER.Amount from ExpenseRegister ER, ExpenseMaster E WHERE E.Id = ER.Type and ER.PayMode = @Mode and ER.TranDate = @TodayDate and ER.Deleted = 0"
            Dim myTable2 As DataTable = New DataTable
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    Using myDA As New SqlCeDataAdapter(myCmd)
                        myTable2 = New DataTable
                        myDA.Fill(myTable2)
                    End Using
                End Using
            End Using
            Dim fullamt2 As Decimal = 0D
            For Each myRow As DataRow In myTable2.Rows
                fullamt2 += CDec(Val(myRow("Amount")))
            Next
            fetchStr = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate = @TodayDate and Deleted = 0"
            Using myDB As New SqlCeConnection(_connstr)
                Using myCmd As New SqlCeCommand(fetchStr, myDB)
                    myCmd.Parameters.AddWithValue("Type", "CASH TRANSFER")
                    myCmd.Parameters.AddWithValue("Mode", "Cash")
                    myCmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    myDB.Open()
                    Using myReader = myCmd.ExecuteReader
                        If myReader.Read Then
                            If myReader("Expr1") IsNot DBNull.Value Then Sum_IN_TodayCashTransfer = myReader("Expr1")
                        Else
                            myReader.Close()
                        End If
                    End Using
                End Using
            End Using
            ' Example: opening 1020 + today's sales 300 + client receipts 100 - supplier 50 -
            ' employee 20 - expenses 40 - transfers 60 - client returns 10 - sale returns 20 =
            ' 1220.
            Dim SumIN As Decimal = SumTotal + Sum_IN_TodaySale + Sum_IN_TodayClientCash
            SumIN -= fullamt1
            SumIN -= Sum_IN_TodayEmployeeCash
            SumIN -= fullamt2
            SumIN -= Sum_IN_TodayCashTransfer
            SumIN -= fullamt
            SumIN -= Sum_IN_TodayReturns
            _availableBalance = SumIN
            ' N2 with the en-IN culture uses Indian digit grouping, so 1234567.5 is shown as
            ' "12,34,567.50" after the currency symbol.
            BalanceLabel.Text = "Available Balance : " & Defaults.CurrencySymbol & " " & SumIN.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            ' A balance of zero or less makes AmountBox read-only, which blocks typing a new
            ' amount; an amount already loaded stays visible.
            If SumIN > 0 Then
                AmountBox.ReadOnly = False
            Else
                AmountBox.ReadOnly = True
            End If
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are marked handled, so these keys cannot change the date from the
    ''' keyboard.
    ''' </summary>
    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
