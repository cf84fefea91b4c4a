' Builds the supplier ledger for the account in ClientCode between FromDate and EndDate into
' LedgerTable, as an opening balance row, one row per register entry, and a closing balance row.
' Aggregate queries over AccountRegister on the shared SQLConnect give the opening figure. A
' separate connection built from ConnectionString loads the period entries, and a final pass over
' every row of LedgerTable fills the running Balance. The closing net is left in TotalAmount, so
' LedgerTable and TotalAmount only agree once the whole method has run.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports BarcodeLib
Imports System.Web

Partial Public Class LedgerReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds LedgerTable from scratch on each call; new rows are filled by position as date,
    ''' description, two amount cells and a fifth cell set to an empty string, while the balance
    ''' pass later reads and writes cells by the names CreditAmt, DebitAmt and Balance.
    ''' </summary>
    Private Sub LoadSupplierLedger() 'Supplier Ledger

        ' Running balance for the second pass; as a Decimal it starts at zero.
        Dim Bal As Decimal

        LedgerTable.Clear()


        'Opening Balance
        Dim Debit, Credit, Results, MR As Decimal
        Credit = 0 : Debit = 0 : Results = 0 : MR = 0
        Dim newRow As DataRow
        Dim Total As Decimal
        SQLConnect.Open()

        Dim SQUERY As String = ""
        ' Sum of CrAmt over entries whose TranType is none of the eight listed trade types.
        SQUERY = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate and Not TranType = 'Purchase' and NOT TranType = 'Payments' and NOT TranType = 'Purchase Payment' and NOT TranType = 'Purchase Return' and NOT TranType = 'PR Payment' and NOT TranType = 'PO Payment' and NOT TranType = 'Indirect Exp Payment' and NOT TranType = 'Indirect Expense'"
        Dim sqlcmd As New SqlCeCommand(SQUERY, SQLConnect)
        sqlcmd.Parameters.AddWithValue("@AccountType", "SUPPLIER")
        sqlcmd.Parameters.AddWithValue("@AccountId", ClientCode)
        sqlcmd.Parameters.AddWithValue("@TranDate", FromDate)
        Dim reader As SqlCeDataReader = sqlcmd.ExecuteReader()
        If reader.Read = True Then
            If Not reader("Expr1") Is DBNull.Value Then
                Debit = reader("Expr1")
            End If
        End If
        reader.Close()
        ' Same filter as the query above, summing DrAmt instead.
        SQUERY = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate and Not TranType = 'Purchase' and NOT TranType = 'Payments' and NOT TranType = 'Purchase Payment' and NOT TranType = 'Purchase Return' and NOT TranType = 'PR Payment' and NOT TranType = 'PO Payment' and NOT TranType = 'Indirect Exp Payment' and NOT TranType = 'Indirect Expense'"
        sqlcmd = New SqlCeCommand(SQUERY, SQLConnect)
        sqlcmd.Parameters.AddWithValue("@AccountType", "SUPPLIER")
        sqlcmd.Parameters.AddWithValue("@AccountId", ClientCode)
        sqlcmd.Parameters.AddWithValue("@TranDate", FromDate)
        reader = sqlcmd.ExecuteReader()
        If reader.Read = True Then
            If Not reader("Expr1") Is DBNull.Value Then
                Credit = reader("Expr1")
            End If
        End If
        reader.Close()

        ' CrAmt of the payment and return types: Payments, Purchase Payment, Purchase Return, PO
        ' Payment and Indirect Exp Payment.
        SQUERY = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate and (TranType = 'Payments' OR TranType = 'Purchase Payment' OR TranType = 'Purchase Return' OR TranType = 'PO Payment' OR TranType = 'Indirect Exp Payment')"
        sqlcmd = New SqlCeCommand(SQUERY, SQLConnect)
        sqlcmd.Parameters.AddWithValue("@AccountType", "SUPPLIER")
        sqlcmd.Parameters.AddWithValue("@AccountId", ClientCode)
        sqlcmd.Parameters.AddWithValue("@TranDate", FromDate)
        reader = sqlcmd.ExecuteReader()
        If reader.Read = True Then
            If Not reader("Expr1") Is DBNull.Value Then
                Results = reader("Expr1")
            End If
        End If
        reader.Close()

        ' DrAmt of Purchase, PR Payment and Indirect Exp Payment entries. Indirect Expense is in
        ' the exclusion list of the first two queries and in neither of these two, so such entries
        ' before FromDate add nothing to the opening figure.
        SQUERY = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate and (TranType = 'Purchase' OR TranType = 'PR Payment' OR TranType = 'Indirect Exp Payment')"
        sqlcmd = New SqlCeCommand(SQUERY, SQLConnect)
        sqlcmd.Parameters.AddWithValue("@AccountType", "SUPPLIER")
        sqlcmd.Parameters.AddWithValue("@AccountId", ClientCode)
        sqlcmd.Parameters.AddWithValue("@TranDate", FromDate)
        reader = sqlcmd.ExecuteReader()
        If reader.Read = True Then
            If Not reader("Expr1") Is DBNull.Value Then
                MR = reader("Expr1")
            End If
        End If
        reader.Close()
        Dim OpeningDr As Decimal = 0
        Dim Query As String = ""

        ' Entries described as Opening Balance and dated inside the period are folded into the
        ' opening row here, and the item query below leaves them out so they are not listed twice.
        Query = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"

        sqlcmd = New SqlCeCommand(Query, SQLConnect)
        sqlcmd.Parameters.AddWithValue("@AccountType", "SUPPLIER")
        sqlcmd.Parameters.AddWithValue("@AccountId", ClientCode)
        sqlcmd.Parameters.AddWithValue("@From", FromDate)
        sqlcmd.Parameters.AddWithValue("@To", EndDate)
        reader = sqlcmd.ExecuteReader()
        If reader.Read = True Then
            If Not reader("Expr1") Is DBNull.Value Then
                OpeningDr = reader("Expr1")
            End If
        End If
        reader.Close()
        Dim OpeningCr As Decimal = 0
        Query = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"
        sqlcmd = New SqlCeCommand(Query, SQLConnect)
        sqlcmd.Parameters.AddWithValue("@AccountType", "SUPPLIER")
        sqlcmd.Parameters.AddWithValue("@AccountId", ClientCode)
        sqlcmd.Parameters.AddWithValue("@From", FromDate)
        sqlcmd.Parameters.AddWithValue("@To", EndDate)
        reader = sqlcmd.ExecuteReader()
        If reader.Read = True Then
            If Not reader("Expr1") Is DBNull.Value Then
                OpeningCr = reader("Expr1")
            End If
        End If
        reader.Close()
        ' Opening figures are complete at this point, so the shared connection is closed; the item
        ' query opens its own connection.
        SQLConnect.Close()
        ' Example: Debit 500, OpeningCr 300 and MR 1500 give 2300; Credit 200, OpeningDr 0 and
        ' Results 1000 give 1200; Total is 1100 and goes into column 3 as 1,100.00.
        Debit = Debit + OpeningCr + MR
        Credit = Credit + OpeningDr + Results
        Total = Debit - Credit
        newRow = LedgerTable.NewRow
        newRow(0) = ""
        newRow(1) = "Opening Balance"

        ' A negative total is shown as a positive amount in column 2, otherwise in column 3. The
        ' other cell is DBNull, which reads as an empty string in the balance pass, so this row
        ' seeds Bal.
        If Total < 0 Then
            newRow(3) = DBNull.Value
            ' The en-IN culture groups digits in the Indian style, so 1234567 prints as
            ' 12,34,567.00.
            newRow(2) = (Total * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Else

            newRow(3) = Total.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            newRow(2) = DBNull.Value
        End If

        newRow(4) = ""
        LedgerTable.Rows.Add(newRow)

        'item
        Dim frmDT As New DataTable
        Using dbCon As New SqlCeConnection(ConnectionString)
            ' Ordered by date and then Id, so entries on the same day are listed and balanced in
            ' Id order.
            Using sqlcmd1 As New SqlCeCommand("SELECT TranDate, Description, CrAmt, DrAmt, TranType from AccountRegister WHERE AccountType = @AccountType and AccountId = @AccountId and Deleted = 0 and TranDate >= @From and TranDate <= @To and Not Description = 'Opening Balance' Order BY TranDate ASC, Id ASC", dbCon)
                sqlcmd1.Parameters.AddWithValue("@AccountType", "SUPPLIER")
                sqlcmd1.Parameters.AddWithValue("@AccountId", ClientCode)
                sqlcmd1.Parameters.AddWithValue("@From", FromDate)
                sqlcmd1.Parameters.AddWithValue("@To", EndDate)
                Using adapter As New SqlCeDataAdapter(sqlcmd1)
                    adapter.Fill(frmDT)
                End Using
            End Using
        End Using
        For Each row As DataRow In frmDT.Rows
            Dim dr As DataRow = row

            ' TranType decides which amount cell gets the value. Purchases, refunds and indirect
            ' expenses put DrAmt in column 3 with column 2 empty; payments and returns put CrAmt
            ' in column 2 with column 3 empty.
            Select Case dr("TranType").ToString()
                Case "Purchase"

                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), "", dr("DrAmt"))

                Case "PR Payment"
                    ' Refund entries are labelled by appending (Refund Received) to their
                    ' description.
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString & " (Refund Received)", "", dr("DrAmt"))

                Case "Payments"
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), dr("CrAmt"), "")

                Case "Purchase Payment"
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), dr("CrAmt"), "")

                Case "Purchase Return"
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), dr("CrAmt"), "")
                Case "PO Payment"
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), dr("CrAmt"), "")
                Case "Indirect Expense"
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), "", dr("DrAmt"))
                Case "Indirect Exp Payment"
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), dr("CrAmt"), "")
                Case Else
                    ' Any other type copies DrAmt and CrAmt into columns 2 and 3 as they stand.
                    ' When both values are present, neither cell is an empty string, so the
                    ' balance pass leaves Bal unchanged and writes no Balance for that row.
                    LedgerTable.Rows.Add(Format(dr("TranDate"), "dd-MM-yyyy"), dr("Description").ToString(), dr("DrAmt"), dr("CrAmt"))
            End Select
        Next

        Dim var As Decimal
        ' i follows the position of row so the Balance cell can be written through
        ' LedgerTable.Rows(i).
        Dim i As Integer = 0
        ' Bal moves down by DebitAmt when CreditAmt is empty and up by CreditAmt when DebitAmt is
        ' empty, and the Balance cell shows Bal with its sign flipped. Example: from 0, a row with
        ' empty CreditAmt and DebitAmt 250 takes Bal to -250 and shows 250.00.
        For Each row As DataRow In LedgerTable.Rows
            If row("CreditAmt").ToString = "" Then
                Bal = Bal - CDec(row("DebitAmt"))
                var = Bal * -1
                LedgerTable.Rows(i)("Balance") = var.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
            If row("DebitAmt").ToString = "" Then
                Bal = Bal + CDec(row("CreditAmt").ToString)
                var = Bal * -1
                LedgerTable.Rows(i)("Balance") = var.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
            i += 1
        Next



        Dim closingRow As DataRow = LedgerTable.NewRow
        closingRow(0) = ""
        closingRow(1) = "Closing Balance"



        ' The closing row uses the same sign rule as the opening row: a negative Bal goes to
        ' column 2 as a positive amount, otherwise Bal goes to column 3. It is added after the
        ' balance pass, so it gets no Balance of its own.
        If Bal < 0 Then
            closingRow(3) = DBNull.Value
            closingRow(2) = Val(Bal * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Else
            closingRow(3) = Bal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            closingRow(2) = DBNull.Value
        End If
        closingRow(4) = ""
        LedgerTable.Rows.Add(closingRow)
        ' TotalAmount keeps the signed Bal, not the flipped value shown in the Balance column.
        TotalAmount = Bal
    End Sub

End Class
