' Builds a client's account statement in LedgerTable for the FromDate to EndDate range: an opening
' balance row, one row per register transaction, then a closing balance row. Transactions and
' payment details are each read once into local tables through short-lived connections. The four
' opening-balance sums run on the shared SQLConnect. Payment transactions get their description
' extended from the matching PaymentRegister row, a second pass over LedgerTable writes a running
' Balance, and the final signed balance is left in TotalAmount.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class LedgerReportForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadAccountStatement()
        ' Clearing first makes a repeated call rebuild the statement instead of appending to the
        ' previous one.
        LedgerTable.Clear()
        Dim DA As DataTable
        DA = New DataTable
        Dim SQL As String
        ' Rows described as 'Opening Balance' are left out here because they are folded into the
        ' opening row computed below. Sorting by Id after TranDate keeps same-day entries in the
        ' order they were entered, so the running balance follows that order.
        SQL = "SELECT TranDate, Description, CrAmt, DrAmt, TranType, TranId from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Not Description = 'Opening Balance' Order BY TranDate ASC, Id ASC"
        Using con As SqlCeConnection = New SqlCeConnection(ConnectionString)
            Using cmd = New SqlCeCommand(SQL, con)
                With cmd.Parameters
                    .AddWithValue("@AccountType", "CLIENT")
                    .AddWithValue("@AccountId", ClientCode)
                    .AddWithValue("@From", FromDate)
                    .AddWithValue("@To", EndDate)
                End With
                Using db = New SqlCeDataAdapter(cmd)
                    db.Fill(DA)
                End Using
            End Using
        End Using
        Dim DB2 As DataTable
        DB2 = New DataTable
        ' Only payments dated inside the same range are loaded, so a transaction whose payment
        ' falls outside it keeps its plain description.
        SQL = "SELECT Id, PaymentMode, PaymentRef, Remarks from PaymentRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To"
        Using con As SqlCeConnection = New SqlCeConnection(ConnectionString)
            Using cmd = New SqlCeCommand(SQL, con)
                With cmd.Parameters
                    .AddWithValue("@AccountType", "CLIENT")
                    .AddWithValue("@AccountId", ClientCode)
                    .AddWithValue("@From", FromDate)
                    .AddWithValue("@To", EndDate)
                End With
                Using db1 = New SqlCeDataAdapter(cmd)
                    db1.Fill(DB2)
                End Using
            End Using
        End Using

        Dim IRow, Row2, Row3 As DataRow
        Dim OBC, OBD, OB, CB, OBC1 As Decimal
        ' This loop runs exactly once, because Exit While at its end makes it a plain block. The
        ' inner loop works the same way.
        While 1 = 1
            OBC = Decimal.Zero
            OBD = Decimal.Zero
            While 1 = 1
                ' SQLConnect must be closed on entry. It is closed again on the normal path.
                SQLConnect.Open()
                ' SUM over no matching rows returns NULL, and the DBNull check leaves the total at
                ' zero in that case.
                SQL = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate"
                Dim rDr As SqlCeDataReader
                Dim rCmd = New SqlCeCommand(SQL, SQLConnect)
                rCmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                rCmd.Parameters.AddWithValue("@AccountId", ClientCode)
                rCmd.Parameters.AddWithValue("@TranDate", FromDate)
                rDr = rCmd.ExecuteReader()
                If rDr.Read() Then
                    If Not rDr("Expr1") Is DBNull.Value Then
                        OBC = CType(rDr("Expr1"), Decimal)
                    End If
                End If
                rDr.Close()
                SQL = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate < @TranDate"
                rCmd = New SqlCeCommand(SQL, SQLConnect)
                rCmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                rCmd.Parameters.AddWithValue("@AccountId", ClientCode)
                rCmd.Parameters.AddWithValue("@TranDate", FromDate)
                rDr = rCmd.ExecuteReader()
                If rDr.Read() Then
                    If Not rDr("Expr1") Is DBNull.Value Then
                        OBD = CType(rDr("Expr1"), Decimal)
                    End If
                End If
                rDr.Close()
                OB = Decimal.Zero
                ' 'Opening Balance' entries dated inside the range count toward the opening figure
                ' instead of being listed as transactions.
                SQL = "SELECT Sum(DrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"
                rCmd = New SqlCeCommand(SQL, SQLConnect)
                rCmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                rCmd.Parameters.AddWithValue("@AccountId", ClientCode)
                rCmd.Parameters.AddWithValue("@From", FromDate)
                rCmd.Parameters.AddWithValue("@To", EndDate)
                rDr = rCmd.ExecuteReader()
                If rDr.Read() Then
                    If Not rDr("Expr1") Is DBNull.Value Then
                        OB = CType(rDr("Expr1"), Decimal)
                    End If
                End If
                rDr.Close()
                OBC1 = Decimal.Zero
                SQL = "SELECT Sum(CrAmt) as Expr1 from AccountRegister WHERE Deleted = 0 and AccountType = @AccountType and AccountId = @AccountId and TranDate >= @From and TranDate <= @To and Description = 'Opening Balance'"
                rCmd = New SqlCeCommand(SQL, SQLConnect)
                rCmd.Parameters.AddWithValue("@AccountType", "CLIENT")
                rCmd.Parameters.AddWithValue("@AccountId", ClientCode)
                rCmd.Parameters.AddWithValue("@From", FromDate)
                rCmd.Parameters.AddWithValue("@To", EndDate)
                rDr = rCmd.ExecuteReader()
                If rDr.Read() Then
                    If Not rDr("Expr1") Is DBNull.Value Then
                        OBC1 = CType(rDr("Expr1"), Decimal)
                    End If
                End If
                rDr.Close()
                SQLConnect.Close()
                Exit While
            End While
            ' Credits before the range plus in-range opening credits, minus the matching debits.
            ' For example, 1000 + 200 - (100 + 300) = 800, written to index 3 as "800.00". A
            ' result of -250 goes to index 2 as "250.00".
            CB = OBC + OBC1
            OB = OB + OBD
            CB = CB - OB
            IRow = LedgerTable.NewRow()
            IRow(0) = ""
            IRow(1) = "Opening Balance"
            If CB < 0 Then
                IRow(3) = DBNull.Value
                IRow(2) = (CB * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                IRow(3) = CB.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                IRow(2) = DBNull.Value
            End If
            Exit While
        End While
        IRow(0) = ""
        LedgerTable.Rows.Add(IRow)
        Dim Desc, Name, Details As String
        Desc = String.Empty
        Name = String.Empty
        Details = String.Empty
        Dim Row As DataRow
        For Each Row In DA.Rows
            Desc = Row("Description").ToString
            If Not Row("TranType") Is DBNull.Value Then
                ' Only transactions of type "Payments" that carry a TranId are extended with
                ' payment details.
                If Row("TranType") = "Payments" Then
                    If Not Row("TranId") Is DBNull.Value Then
                        Dim rw() As DataRow
                        With DB2
                            ' If several rows share the Id, the descending sort makes the first
                            ' element the one with the highest Id.
                            rw = .Select("Id=" & Row("TranId"), "ID DESC")
                        End With
                        If rw.Length > 0 Then
                            If Not rw(0)("Remarks") Is DBNull.Value Then
                                Name = rw(0)("Remarks").ToString
                                ' For example, Remarks "Sale Invoice (INV-7)" becomes " INV-7",
                                ' with its leading space kept.
                                Name = Name.Replace("Sale Invoice", "")
                                Name = Name.Replace("(", "")
                                Name = Name.Replace(")", "")
                                Details = String.Empty
                                If Not rw(0)("PaymentRef") Is DBNull.Value Then
                                    Details = rw(0)("PaymentRef").ToString
                                End If
                                ' The payment reference is added in parentheses only when it is
                                ' non-empty, giving "desc - name - mode (ref)" or "desc - name -
                                ' mode".
                                If Details <> "" Then
                                    Desc = String.Concat({Desc, " - ", Name, " - ", rw(0)("PaymentMode").ToString, " (", Details, ")"})
                                Else
                                    Desc = String.Concat({Desc, " - ", Name, " - ", rw(0)("PaymentMode").ToString})
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Values are stored in the order date, description, DrAmt at index 2, CrAmt at index
            ' 3. The amounts stay unformatted here, unlike the string figures in the opening row.
            Row3 = LedgerTable.Rows.Add({Format(Row("TranDate"), "dd-MM-yyyy"), Desc, Row("DrAmt"), Row("CrAmt")})
        Next
        ' The running balance restarts at zero and takes in the opening figure from the opening
        ' row, which is the first row of LedgerTable.
        CB = Decimal.Zero
        Dim Asi As Integer = 0
        For Each Row3 In LedgerTable.Rows
            ' An empty CreditAmt marks a debit, which is subtracted. An empty DebitAmt marks a
            ' credit, which is added. A row with both sides filled changes nothing and gets no
            ' Balance.
            If Row3("CreditAmt").ToString = "" Then
                CB = CB - CType(Row3("DebitAmt"), Decimal)
                ' Asi tracks the position of Row3, so each Balance is written on the row just
                ' read.
                LedgerTable.Rows(Asi)("Balance") = CB.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
            If Row3("DebitAmt").ToString = "" Then
                CB = CB + CType(Row3("CreditAmt").ToString, Decimal)
                LedgerTable.Rows(Asi)("Balance") = CB.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
            Asi += 1
        Next
        ' This block also runs once. CB now holds the net of every row, and its sign picks the
        ' column the same way it did for the opening row.
        While 1 = 1
            Asi = 0
            Row2 = LedgerTable.NewRow()
            Row2(0) = ""
            Row2(1) = "Closing Balance"
            If CB < 0 Then
                Row2(3) = DBNull.Value
                Row2(2) = (CB * -1).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                Row2(3) = CB.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Row2(2) = DBNull.Value
            End If
            IRow(0) = ""
            LedgerTable.Rows.Add(Row2)
            Exit While
        End While
        ' TotalAmount keeps the signed balance, which is positive when credits exceed debits.
        TotalAmount = CB
    End Sub

End Class
