' Builds an employee ledger statement in LedgerTable for one account (ClientCode) and the
' FromDate–EndDate range. The transactions in the range are read first, leaving out 'Opening
' Balance' entries. An opening figure is then worked out from credit and debit sums dated before
' FromDate, plus any 'Opening Balance' entries inside the range, using the shared SQLConnect
' connection. That connection is opened here, so it must be closed on entry. Rows go in as an
' opening line, then the transactions, then a closing line, with a running balance and the final
' signed balance stored in TotalAmount.
Imports System.Data.SqlServerCe

Partial Public Class LedgerReportForm
    Inherits Form

    Private Sub LoadLedgerRows()

        ' Clears earlier rows so that reloading does not append a second copy of the statement.
        LedgerTable.Clear()
        Dim dataTabl As New DataTable
        dataTabl.Clear()
        Using db As New SqlCeConnection(ConnectionString)
            ' Sorting by TranDate and then Id keeps entries on the same day in a fixed order, and
            ' the running balance below depends on that order. 'Opening Balance' entries are left
            ' out here because they are added into the opening line instead.
            Dim sql = "SELECT TranDate, Description, CrAmt, DrAmt from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Not Description = 'Opening Balance' Order BY TranDate ASC, Id ASC"
            Using cmd As New SqlCeCommand(sql, db)
                With cmd.Parameters
                    .AddWithValue("@AccountType", "EMPLOYEE")
                    .AddWithValue("@AccountId", ClientCode)
                    .AddWithValue("@From", FromDate)
                    .AddWithValue("@To", EndDate)
                End With

                Using da As New SqlCeDataAdapter(cmd)
                    da.Fill(dataTabl)
                End Using
            End Using
        End Using

        '------ FILTER DATA ------
        Dim OpeningBalance As Decimal = 0
        Dim OpeningCredit As Decimal = 0
        Dim credit As Decimal = 0

        OpeningBalance = 0
        OpeningCredit = 0
        credit = 0
        Dim dr As SqlCeDataReader
        SQLConnect.Open()

        ' SUM returns one row holding NULL when no earlier entries match, so the DBNull check
        ' leaves OpeningCredit at zero.
        Dim sql1 = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate"
        Dim cmd1 As New SqlCeCommand(sql1, SQLConnect)

        'Search Parameters
        With cmd1.Parameters
            .AddWithValue("@AccountType", "EMPLOYEE")
            .AddWithValue("@AccountId", ClientCode)
            .AddWithValue("@TranDate", FromDate)
        End With

        dr = cmd1.ExecuteReader
        If dr.Read Then
            If Not dr("Expr1") Is DBNull.Value Then
                OpeningCredit = CType(dr("Expr1"), Decimal)
            End If
        End If

        dr.Close()

        Dim sql2 = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate"
        Dim cmd2 As New SqlCeCommand(sql2, SQLConnect)

        'Search Parameters
        With cmd2.Parameters
            .AddWithValue("@AccountType", "EMPLOYEE")
            .AddWithValue("@AccountId", ClientCode)
            .AddWithValue("@TranDate", FromDate)
        End With

        dr = cmd2.ExecuteReader
        If dr.Read Then
            If Not dr("Expr1") Is DBNull.Value Then
                OpeningBalance = CType(dr("Expr1"), Decimal)
            End If
        End If

        dr.Close()

        Dim debitval As Decimal = 0

        ' 'Opening Balance' entries dated inside the range are summed separately (debits here,
        ' credits in sql4) so they add to the opening figure rather than showing as transactions.
        Dim sql3 = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"
        Dim cmd3 As New SqlCeCommand(sql3, SQLConnect)

        'Search Parameters
        With cmd3.Parameters
            .AddWithValue("@AccountType", "EMPLOYEE")
            .AddWithValue("@AccountId", ClientCode)
            .AddWithValue("@From", FromDate)
            .AddWithValue("@To", EndDate)
        End With

        dr = cmd3.ExecuteReader
        If dr.Read Then
            If Not dr("Expr1") Is DBNull.Value Then
                debitval = CDec(dr("Expr1"))
            End If
        End If
        dr.Close()

        Dim creditval As Decimal = 0

        Dim sql4 = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"
        Dim cmd4 As New SqlCeCommand(sql4, SQLConnect)

        'Search Parameters
        With cmd4.Parameters
            .AddWithValue("@AccountType", "EMPLOYEE")
            .AddWithValue("@AccountId", ClientCode)
            .AddWithValue("@From", FromDate)
            .AddWithValue("@To", EndDate)
        End With

        dr = cmd4.ExecuteReader
        If dr.Read Then
            If Not dr("Expr1") Is DBNull.Value Then
                creditval = CDec(dr("Expr1"))
            End If
        End If
        dr.Close()

        SQLConnect.Close()

        OpeningCredit = OpeningCredit + creditval
        OpeningBalance = OpeningBalance + debitval
        ' A positive result means credits exceed debits. Example: earlier credits 500, earlier
        ' debits 200, in-range opening debit 100 gives 500 - 300 = 200.
        credit = OpeningCredit - OpeningBalance

        Dim dataRo As DataRow = LedgerTable.NewRow()
        dataRo(0) = ""
        dataRo(1) = "Opening Balance"
        ' A negative opening amount is shown as a positive number in index 2, the position that
        ' gets DrAmt in the loop below, and index 3 is left null. A positive amount goes in index
        ' 3, the CrAmt position.
        If credit < 0 Then
            dataRo(3) = DBNull.Value
            dataRo(2) = (credit * -1).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        Else
            dataRo(3) = credit.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            dataRo(2) = DBNull.Value

        End If
        dataRo(4) = ""
        LedgerTable.Rows.Add(dataRo)

        For Each row As DataRow In dataTabl.Rows
            LedgerTable.Rows.Add(New Object() {Format(row("TranDate"), "dd-MM-yyyy"), row("Description").ToString, row("DrAmt"), row("CrAmt")})
        Next

        Dim balance As Decimal = 0
        Dim i As Integer = 0

        ' i counts rows alongside the loop so that Balance is written back to the row being read.
        ' The opening line is included, so its formatted amount is where the running balance
        ' starts.
        For Each dr2 As DataRow In LedgerTable.Rows
            ' An empty credit cell (DBNull.ToString gives "") marks the row as a debit, which
            ' lowers the balance. Example: opening credit 200, then a debit of 50, gives a balance
            ' of 150.
            If dr2("CreditAmt").ToString = "" Then

                balance = balance - CDec(dr2("DebitAmt"))
                LedgerTable.Rows(i).Item("Balance") = balance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            End If

            ' An empty debit cell marks the row as a credit, which raises the balance.
            If dr2("DebitAmt").ToString = "" Then

                balance = balance + CDec(dr2("CreditAmt"))
                LedgerTable.Rows(i).Item("Balance") = balance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            End If
            i = i + 1
        Next


        ' The closing line follows the opening line's layout. A negative balance is shown as its
        ' absolute value in the debit position.
        Dim dataRows1 As DataRow = LedgerTable.NewRow()
        dataRows1(0) = ""
        dataRows1(1) = "Closing Balance"
        If balance < 0 Then
            dataRows1(3) = DBNull.Value
            dataRows1(2) = (balance * -1).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        Else
            dataRows1(3) = balance.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            dataRows1(2) = DBNull.Value
        End If
        dataRows1(4) = ""
        LedgerTable.Rows.Add(dataRows1)

        ' TotalAmount keeps the signed balance, where the closing line shows only the amount.
        TotalAmount = balance

    End Sub

End Class
