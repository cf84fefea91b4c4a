' Builds three balance tables from a SQL Server Compact database, each measured up to the cut-off
' date Dt2 inclusive: outstanding loan balances, partner capital balances and the net GST, Cess
' and TCS position. Each method opens the one shared connection CB, runs parameterized queries
' against it, closes it in a Finally block and returns a new DataTable with AcName and Amount
' columns. GetGstSummary also adds a Type column. Calls must not nest or run at the same time,
' because each one opens and closes the same connection object.
Imports System.Data.SqlServerCe

Public Class LedgerReports
#Region "Variables"
    ''' <summary>
    ''' The connection is created once, when the class is first used, and is reused by every method.
    ''' It stays closed between calls because each method closes it before returning.
    ''' </summary>
    Shared CB As New SqlCeConnection(BillingData.GetConnectionString())
    Shared CBstr As String = BillingData.GetConnectionString()
#End Region

    ''' <summary>
    ''' For each loan account, the balance is the sum of TotalAmt over 'Opening Balance' and 'Loan
    ''' Top Up' entries, minus the sum over 'EMI Paid' entries, counting only entries dated on or
    ''' before Dt2. For example, an opening balance of 50000, a top-up of 10000 and 12000 of EMI
    ''' paid give a row of 48000. Accounts whose balance comes to zero or less get no row.
    ''' </summary>
    Friend Shared Function GetLoanBalances(Dt1 As Date, Dt2 As Date) As DataTable
        Dim DT As New DataTable()
        DT.Columns.Add("AcName", GetType(String))
        DT.Columns.Add("Amount", GetType(Decimal))
        ' Open is called before Try, so if the open fails, the Finally block never runs.
        CB.Open()
        Try
        Dim DT3 As New DataTable()
        Dim CmdStr As String = "SELECT LoanAcId, LoanAcName from LoanAccountMaster"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Using Da As New SqlCeDataAdapter(Cmd)
                Da.Fill(DT3)
            End Using
        End Using
        ' With no loan accounts, the caller still gets the empty table with its two typed columns.
        If DT3.Rows.Count <= 0 Then
            CB.Close()
            Return DT
        End If
        ' The date test is inclusive of Dt2. The ORDER BY has no effect on the sums taken below.
        CmdStr = "SELECT TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, Id from LoanAcRegister WHERE LoanAcId = @Id and TranDate <= @UptoDate ORDER BY TranDate ASC"

        Dim LpAmt As Decimal = 0
        Dim Amt As Decimal = 0
        Dim DT5 As New DataTable()
        For Each DR3 As DataRow In DT3.Rows 'Loop Thru Each Loan
            LpAmt = 0
            Amt = 0
            ' A new command is built for each account because its parameters are bound to that
            ' loan's id, which is passed as a string.
            Using Cmd As New SqlCeCommand(CmdStr, CB)
                Cmd.Parameters.AddWithValue("Id", DR3.Item("LoanAcId").ToString)
                Cmd.Parameters.AddWithValue("UptoDate", Dt2)
                Using Da As New SqlCeDataAdapter(Cmd)
                    ' A fresh table is used for each account so that Compute never sees the
                    ' previous account's rows.
                    DT5 = New DataTable()
                    Da.Fill(DT5)
                End Using
            End Using
            ' Accounts with no register entries up to Dt2 are skipped and get no output row.
            If DT5.Rows.Count <= 0 Then Continue For
            ' Compute returns DBNull when no row matches the filter, and IIf then yields "0",
            ' which converts to Decimal zero. IIf evaluates both branches, so each Compute runs
            ' twice. TranType must match these strings exactly; other types are ignored.
            Dim OBAmt As Decimal = IIf(IsDBNull(DT5.Compute("SUM(TotalAmt)", "TranType = 'Opening Balance' or TranType = 'Loan Top Up'")) = True, "0", DT5.Compute("SUM(TotalAmt)", "TranType = 'Opening Balance' or TranType = 'Loan Top Up'"))
            LpAmt = IIf(IsDBNull(DT5.Compute("SUM(TotalAmt)", "TranType = 'EMI Paid'")) = True, "0", DT5.Compute("SUM(TotalAmt)", "TranType = 'EMI Paid'"))
            ' Only TotalAmt feeds the balance. PrincipalAmt and InterestAmt are fetched but not
            ' summed.
            Amt = OBAmt - LpAmt
            ' A negative result, where payments exceed the amount lent, is dropped just like zero.
            If Amt > 0 Then DT.Rows.Add(DR3.Item("LoanAcName").ToString, Amt)
        Next
        Finally
            CB.Close()
        End Try
        Return DT
    End Function
    ''' <summary>
    ''' For each capital account, the balance is Capital Introduced + Capital Interest + Current
    ''' Year Profit − Drawings − Drawings Interest − Current Year Loss, over entries dated up to
    ''' Dt2. For example, 100000 + 5000 + 20000 − 30000 − 1000 − 0 gives 94000. Only positive
    ''' balances produce a row.
    ''' </summary>
    Friend Shared Function GetCapitalBalances(Dt1 As Date, Dt2 As Date) As DataTable
        Dim DT As New DataTable()
        DT.Columns.Add("AcName", GetType(String))
        DT.Columns.Add("Amount", GetType(Decimal))
        CB.Open()
        Try
        Dim DT3 As New DataTable()
        Dim CmdStr As String = "SELECT CapitalAcId, CapitalAcName from CapitalAcMaster"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Using Da As New SqlCeDataAdapter(Cmd)
                Da.Fill(DT3)
            End Using
        End Using
        ' No capital accounts means an empty table with the schema already in place.
        If DT3.Rows.Count <= 0 Then
            CB.Close()
            Return DT
        End If

        Dim DT5 As New DataTable()
        Dim Drw As Decimal = 0
        Dim Prft As Decimal = 0
        Dim Lss As Decimal = 0
        Dim IntR As Decimal = 0
        Dim DawT As Decimal = 0
        Dim Amt As Decimal = 0
        For Each DR3 As DataRow In DT3.Rows 'Loop Thru Each Capital AC
            ' The query text is the same on every pass; only the bound account id changes.
            CmdStr = "SELECT TranDate, TranType, PayMode, Amount, Remarks, Id from CapitalAcRegister WHERE CapitalAcId = @Id and TranDate <= @UptoDate ORDER BY TranDate ASC"
            Using Cmd As New SqlCeCommand(CmdStr, CB)
                Cmd.Parameters.AddWithValue("Id", DR3.Item("CapitalAcId").ToString)
                Cmd.Parameters.AddWithValue("UptoDate", Dt2)
                Using Da As New SqlCeDataAdapter(Cmd)
                    DT5 = New DataTable()
                    Da.Fill(DT5)
                End Using
            End Using
            ' Accounts with no entries up to the cut-off are skipped.
            If DT5.Rows.Count <= 0 Then Continue For
            ' Each of the six sums falls back to zero through the same DBNull test. Transaction
            ' types outside these six exact strings do not affect the balance.
            Dim OBAmt As Decimal = IIf(IsDBNull(DT5.Compute("SUM(Amount)", "TranType = 'Capital Introduced'")) = True, "0", DT5.Compute("SUM(Amount)", "TranType = 'Capital Introduced'"))
            Drw = IIf(IsDBNull(DT5.Compute("SUM(Amount)", "TranType = 'Drawings'")) = True, "0", DT5.Compute("SUM(Amount)", "TranType = 'Drawings'"))
            Prft = IIf(IsDBNull(DT5.Compute("SUM(Amount)", "TranType = 'Current Year Profit'")) = True, "0", DT5.Compute("SUM(Amount)", "TranType = 'Current Year Profit'"))
            Lss = IIf(IsDBNull(DT5.Compute("SUM(Amount)", "TranType = 'Current Year Loss'")) = True, "0", DT5.Compute("SUM(Amount)", "TranType = 'Current Year Loss'"))
            IntR = IIf(IsDBNull(DT5.Compute("SUM(Amount)", "TranType = 'Capital Interest'")) = True, "0", DT5.Compute("SUM(Amount)", "TranType = 'Capital Interest'"))
            DawT = IIf(IsDBNull(DT5.Compute("SUM(Amount)", "TranType = 'Drawings Interest'")) = True, "0", DT5.Compute("SUM(Amount)", "TranType = 'Drawings Interest'"))
            Amt = OBAmt + IntR + Prft
            Amt -= Drw
            Amt = Amt - DawT - Lss
            ' Zero and negative capital balances are left out of the result.
            If Amt > 0 Then DT.Rows.Add(DR3.Item("CapitalAcName").ToString, Amt)
        Next
        Finally
            CB.Close()
        End Try
        Return DT
    End Function
    ''' <summary>
    ''' Keeps one running net figure for each tax head. Output tax on sales and on debit notes
    ''' issued raises it. Sales returns, credit notes issued, purchase inputs, supplier credit
    ''' notes, indirect-expense tax and recorded payments lower it. Purchase returns and supplier
    ''' debit notes add it back. Only non-deleted rows of type 'GST' dated up to Dt2 count, except
    ''' in TaxPayRegister, which is filtered by TaxAcId and has no Deleted test. The result always
    ''' has exactly five rows, in the order CGST, SGST, IGST, Cess, TCS.
    ''' </summary>
    Friend Shared Function GetGstSummary(Dt1 As Date, Dt2 As Date) As DataTable
        Dim DT As New DataTable()
        DT.Columns.Add("AcName", GetType(String))
        DT.Columns.Add("Amount", GetType(Decimal))
        DT.Columns.Add("Type", GetType(String))

        Dim CmdStr As String = String.Empty
        Dim OBSGST As Decimal = 0
        Dim OBCGST As Decimal = 0
        Dim OBIGST As Decimal = 0
        Dim OBTCS As Decimal = 0
        Dim OBCess As Decimal = 0

        ' Each total starts at zero, so a head that no query touches is reported as zero.
        CB.Open()
        Try

        'Get OB Salable Outputs
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess, SUM(TCSAmt) as TCS from SaleInvoices where Deleted = 0 and TranDate <= @ToDate and InvoiceType = @Type"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    ' This first step assigns rather than adds, so it must stay ahead of every
                    ' adjustment below.
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST = rdr("CGST")
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST = rdr("SGST")
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST = rdr("IGST")
                    If rdr("Cess") IsNot DBNull.Value Then OBCess = rdr("Cess")
                    If rdr("TCS") IsNot DBNull.Value Then OBTCS = rdr("TCS")
                Else
                    rdr.Close()
                End If
            End Using
        End Using
        'Less:Get OB Salable Output Returned
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess from SaleReturns where Deleted = 0 and TranDate <= @ToDate and ReturnType = @Type"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST -= CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST -= CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST -= CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess -= CDec(rdr("Cess"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using
        'Less:Get OB Credit Notes Issued
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess from CreditNotes where Deleted = 0 and TranDate <= @ToDate and NoteType = @Type"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST -= CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST -= CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST -= CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess -= CDec(rdr("Cess"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using

        'Add:Get OB Debit Notes Issued
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess from DebitNotes where Deleted = 0 and TranDate <= @ToDate and NoteType = @Type"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST += CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST += CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST += CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess += CDec(rdr("Cess"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using

        'Less:Get OB Purchase Inputs
        CmdStr = "Select SUM(CGST) as CGST, SUM(SGST) as SGST, SUM(IGST) as IGST, SUM(CessAmt) as Cess, SUM(TCSAmt) as TCS from ProductPurchases where Deleted = 0 and PurchaseDate <= @ToDate and PurchaseType = @Type"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST -= CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST -= CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST -= CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess -= CDec(rdr("Cess"))
                    If rdr("TCS") IsNot DBNull.Value Then OBTCS -= CDec(rdr("TCS"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using
        'Add:Get OB Purchase Inputs Returned
        CmdStr = "Select SUM(CGST) as CGST, SUM(SGST) as SGST, SUM(IGST) as IGST, SUM(CessAmt) as Cess from ProductPurchaseReturns where Deleted = 0 and ReturnDate <= @ToDate and ReturnType = @Type"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST += CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST += CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST += CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess += CDec(rdr("Cess"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using

        'Less:Get OB Credit Notes Received
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess from SuppCrDrNotes where Deleted = 0 and TranDate <= @ToDate and NoteType = @Type and TranType = @TranType"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Cmd.Parameters.AddWithValue("TranType", "CREDIT NOTE")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST -= CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST -= CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST -= CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess -= CDec(rdr("Cess"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using
        'Add:Get OB Debit Notes Received
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess from SuppCrDrNotes where Deleted = 0 and TranDate <= @ToDate and NoteType = @Type and TranType = @TranType"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Cmd.Parameters.AddWithValue("TranType", "DEBIT NOTE")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST += CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST += CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST += CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess += CDec(rdr("Cess"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using
        'Less: OB Indirect Expenses Recd
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST, SUM(CessAmt) as Cess from IndirectExpenses where Deleted = 0 and TranDate <= @ToDate and ExpenseType = @Type"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Type", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST -= CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST -= CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST -= CDec(rdr("IGST"))
                    If rdr("Cess") IsNot DBNull.Value Then OBCess -= CDec(rdr("Cess"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using

        'Less: GST Liabilities Paid
        CmdStr = "Select SUM(CGSTAmt) as CGST, SUM(SGSTAmt) as SGST, SUM(IGSTAmt) as IGST from TaxPayRegister where TranDate <= @ToDate and TaxAcId = @Id"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Id", "GST")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("CGST") IsNot DBNull.Value Then OBCGST -= CDec(rdr("CGST"))
                    If rdr("SGST") IsNot DBNull.Value Then OBSGST -= CDec(rdr("SGST"))
                    If rdr("IGST") IsNot DBNull.Value Then OBIGST -= CDec(rdr("IGST"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using

        'Less: TCS OB Liabilities Paid
        CmdStr = "Select SUM(Amount) as TotalAmount from TaxPayRegister where TranDate <= @ToDate and TaxAcId = @Id"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Id", "TCS")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("TotalAmount") IsNot DBNull.Value Then OBTCS -= CDec(rdr("TotalAmount"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using
        'LEss: Cess OB Liabilities Paid
        CmdStr = "Select SUM(Amount) as TotalAmount from TaxPayRegister where TranDate <= @ToDate and TaxAcId = @Id"
        Using Cmd As New SqlCeCommand(CmdStr, CB)
            Cmd.Parameters.AddWithValue("ToDate", Dt2)
            Cmd.Parameters.AddWithValue("Id", "Cess")
            Using rdr As SqlCeDataReader = Cmd.ExecuteReader()
                If rdr.Read() Then
                    If rdr("TotalAmount") IsNot DBNull.Value Then OBCess -= CDec(rdr("TotalAmount"))
                Else
                    rdr.Close()
                End If
            End Using
        End Using

        Finally
            ' The connection is closed before the rows are built, since classifying the totals
            ' needs no database access.
            CB.Close()
        End Try

        'CGST
        If OBCGST > 0 Then
            DT.Rows.Add("CGST", OBCGST, "L")
        Else
            DT.Rows.Add("CGST", OBCGST, "A")
        End If
        'SGST
        If OBSGST > 0 Then
            DT.Rows.Add("SGST", OBSGST, "L")
        Else
            DT.Rows.Add("SGST", OBSGST, "A")
        End If
        'IGST
        If OBIGST > 0 Then
            DT.Rows.Add("IGST", OBIGST, "L")
        Else
            DT.Rows.Add("IGST", OBIGST, "A")
        End If
        'cess
        If OBCess > 0 Then
            DT.Rows.Add("Cess", OBCess, "L")
        Else
            DT.Rows.Add("Cess", OBCess, "A")
        End If
        ' TCS follows the same rule: a positive balance is marked "L", while zero or a negative
        ' balance is marked "A".
        If OBTCS > 0 Then
            DT.Rows.Add("TCS", OBTCS, "L")
        Else
            DT.Rows.Add("TCS", OBTCS, "A")
        End If

        ' The five rows are added unconditionally, so callers can rely on every head being
        ' present.
        Return DT
    End Function
End Class
