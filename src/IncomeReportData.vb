''' <summary>
''' Builds the income side of a report for an inclusive date range (both ends included). Each of the
''' four functions returns a new two-column DataTable (AcName, Amount) filled from SQL Server CE
''' queries. All four use the one shared connection: each opens it at the start and closes it before
''' returning. That means calls must run one at a time, since opening a connection that is already
''' open raises an error. Only positive totals become rows, so an empty table means no income of
''' that kind in the range.
''' </summary>
Public Class IncomeReportData
    ''' <summary>
    ''' Shared by every function in the class, so its open or closed state carries from one call to
    ''' the next.
    ''' </summary>
    Private Shared Connection As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    Private Shared ConnectionString As String = BillingData.GetConnectionString()

    Sub New()


    End Sub
    ''' <summary>
    ''' Returns at most two rows: processing fees collected on loans, then net sales (invoices minus
    ''' returns). Three separate aggregate queries run on the shared connection to build them.
    ''' </summary>
    Friend Shared Function GetSalesIncome(ByVal CD1 As Date, ByVal CD2 As Date) As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("AcName", GetType(String))
        dt.Columns.Add("Amount", GetType(Decimal))

        Connection.Open()

        ' The date filter applies to the loan's register date, not the schedule entry, and only
        ' counts PAID or PARTIAL entries. So a fee paid this month on a loan registered last month
        ' is left out.
        Dim qur As String = "SELECT Sum(L.PaidAmt) as Expr1 from LoanSchedule AS L, LoanRegister LR WHERE L.LoanTranId = LR.Id and L.EMIType = 'Processing Fee' and (L.Status = 'PAID' or L.Status = 'PARTIAL') and LR.TranDate >= @FromDate and LR.TranDate <= @ToDate and LR.Deleted = 0"
        Using cmd1 As New SqlServerCe.SqlCeCommand(qur, Connection)
            cmd1.Parameters.AddWithValue("FromDate", CD1)
            cmd1.Parameters.AddWithValue("ToDate", CD2)
            Using dr As SqlServerCe.SqlCeDataReader = cmd1.ExecuteReader
                ' An aggregate SUM returns one row holding NULL when nothing matches, so the
                ' DBNull check must come before CDec.
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            dt.Rows.Add("Procesing fee on customer loan", CDec(dr("Expr1")))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        ' Starts at zero so that a range with no invoices still gives a defined value before
        ' returns are subtracted.
        Dim Sales As Decimal = 0
        qur = "SELECT Sum(SubTotalAmount) as Expr1 from SaleInvoices where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Using cmd As New SqlServerCe.SqlCeCommand(qur, Connection)
            cmd.Parameters.AddWithValue("FromDate", CD1)
            cmd.Parameters.AddWithValue("ToDate", CD2)
            Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                If dr1.Read Then
                    If Not dr1("Expr1") Is DBNull.Value Then
                        If CDec(dr1("Expr1")) > 0 Then
                            Sales = CDec(dr1("Expr1"))
                        End If
                    End If
                Else
                    dr1.Close()
                End If
            End Using
        End Using

        qur = "SELECT Sum(SubTotalAmount) as Expr1 from SaleReturns where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate"
        Using cmd As New SqlServerCe.SqlCeCommand(qur, Connection)
            cmd.Parameters.AddWithValue("FromDate", CD1)
            cmd.Parameters.AddWithValue("ToDate", CD2)
            Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                If dr1.Read Then
                    If Not dr1("Expr1") Is DBNull.Value Then
                        If CDec(dr1("Expr1")) > 0 Then
                            ' For example, invoices of 1000 and returns of 250 leave Sales at 750.
                            ' Returns of 1200 would leave -200.
                            Sales = Sales - CDec(dr1("Expr1"))
                        End If
                    End If
                Else
                    dr1.Close()
                End If
            End Using
        End Using

        ' A zero or negative net, such as the -200 above, adds no Sales row at all rather than a
        ' negative line.
        If Sales > 0 Then
            dt.Rows.Add("Sales", Sales)
        End If

        Connection.Close()

        Return dt
    End Function


    ''' <summary>
    ''' Returns one row per capital account whose 'Drawings Interest' entries in the range add up to
    ''' more than zero. Each row is labelled with the account's CapitalAcName.
    ''' </summary>
    Friend Shared Function GetDrawingsInterest(ByVal CD1 As Date, ByVal CD2 As Date) As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("AcName", GetType(String))
        dt.Columns.Add("Amount", GetType(Decimal))

        Connection.Open()

        Dim dt1 As New DataTable
        ' Loads every capital account, whatever its dates; the range is applied only in the
        ' per-account query below.
        Dim qur As String = "SELECT * from CapitalAcMaster"
        Using cmd As New SqlServerCe.SqlCeCommand(qur, Connection)
            cmd.Parameters.AddWithValue("FromDate", CD1)
            cmd.Parameters.AddWithValue("ToDate", CD2)
            Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                da.Fill(dt1)
            End Using
        End Using

        ' The same SQL text is used for each account, with a fresh command and parameters built on
        ' every pass of the loop.
        qur = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE CapitalAcId = @CapitalAcId and TranType = 'Drawings Interest' and TranDate >= @FromDate and TranDate <= @ToDate"
        For Each row As DataRow In dt1.Rows
            Using cmd As New SqlServerCe.SqlCeCommand(qur, Connection)
                cmd.Parameters.AddWithValue("FromDate", CD1)
                cmd.Parameters.AddWithValue("ToDate", CD2)
                cmd.Parameters.AddWithValue("CapitalAcId", row("CapitalAcId").ToString)
                Using dr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If Not dr("Expr1") Is DBNull.Value Then
                            If CDec(dr("Expr1")) > 0 Then
                                dt.Rows.Add(row("CapitalAcName").ToString, CDec(dr("Expr1")))
                            End If
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
        Next
        Connection.Close()
        Return dt
    End Function


    ''' <summary>
    ''' Returns one row per asset account name with a positive total of 'Appreciate' entries in the
    ''' range.
    ''' </summary>
    Friend Shared Function GetAssetAppreciation(ByVal CD1 As Date, ByVal CD2 As Date) As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("AcName", GetType(String))
        dt.Columns.Add("Amount", GetType(Decimal))

        Connection.Open()

        Dim dt1 As New DataTable
        ' Narrows the loop to asset names that have at least one transaction of any type in the
        ' range. DISTINCT keeps each name to one query.
        Dim qur As String = "SELECT DISTINCT AssetAcName from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate"
        Using cmd As New SqlServerCe.SqlCeCommand(qur, Connection)
            cmd.Parameters.AddWithValue("FromDate", CD1)
            cmd.Parameters.AddWithValue("ToDate", CD2)
            Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                da.Fill(dt1)
            End Using
        End Using

        ' With no assets in the range, the connection is closed before the early return so the
        ' next call can open it again.
        If dt1.Rows.Count <= 0 Then
            Connection.Close()
            Return dt
        End If

        qur = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE AssetAcId = @AssetAccount and TranType = 'Appreciate' and TranDate >= @FromDate and TranDate <= @ToDate"
        For Each row As DataRow In dt1.Rows
            Using Cmd1 As New SqlServerCe.SqlCeCommand(qur, Connection)
                Cmd1.Parameters.AddWithValue("FromDate", CD1)
                Cmd1.Parameters.AddWithValue("ToDate", CD2)
                ' Each name from the first query fills the @AssetAccount parameter, and that value
                ' also becomes the row's label.
                Cmd1.Parameters.AddWithValue("AssetAccount", row("AssetAcName").ToString)
                Using dr As SqlServerCe.SqlCeDataReader = Cmd1.ExecuteReader
                    If dr.Read Then
                        If Not dr("Expr1") Is DBNull.Value Then
                            If CDec(dr("Expr1")) > 0 Then
                                dt.Rows.Add(row("AssetAcName").ToString, CDec(dr("Expr1")))
                            End If
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
        Next
        Connection.Close()
        Return dt
    End Function


    ''' <summary>
    ''' Unlike the other functions, this one totals every income account in one grouped query. It
    ''' then filters the result in memory.
    ''' </summary>
    Friend Shared Function GetOtherIncome(ByVal CD1 As Date, ByVal CD2 As Date) As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("AcName", GetType(String))
        dt.Columns.Add("Amount", GetType(Decimal))

        Connection.Open()

        Dim dt1 As New DataTable
        Dim qur As String = "SELECT IncomeAcId, IncomeAcName, SUM(Amount) AS TotalAmount FROM OtherIncomeAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate GROUP BY IncomeAcId, IncomeAcName"
        Using cmd As New SqlServerCe.SqlCeCommand(qur, Connection)
            cmd.Parameters.AddWithValue("FromDate", CD1)
            cmd.Parameters.AddWithValue("ToDate", CD2)
            Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                da.Fill(dt1)
            End Using
        End Using

        ' Closed straight after the fill, because the rest of the work only reads dt1.
        Connection.Close()

        For Each row As DataRow In dt1.Rows
            ' Accounts whose entries net to zero or below, for example +100 and -100, are dropped
            ' from the report.
            If CDec(row("TotalAmount")) > 0 Then
                dt.Rows.Add(row("IncomeAcName").ToString, CDec(row("TotalAmount")))
            End If
        Next

        Return dt

    End Function
End Class
