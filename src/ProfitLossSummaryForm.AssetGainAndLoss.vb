' Computes asset gains and losses from the AssetRegister table of a SQL Server Compact database,
' accumulating them into four form-level totals. LoadAssetReport first lists the assets with
' register entries between FromDate and ToDate2. For each asset it then runs separate queries,
' each on its own connection built from _connectionString. An asset with a positive sale total is
' priced by replaying its history into a book value and comparing that with its first sale. Any
' other asset contributes its in-range appreciation and depreciation sums.
Imports System.Data.SqlServerCe

Partial Public Class ProfitLossSummaryForm
    Inherits Form

    ''' <summary>
    ''' Fills _totalSold, _totalCost, _totalProfit and _netAmount from scratch, so the results
    ''' reflect only the current FromDate and ToDate2 range.
    ''' </summary>
    Private Sub LoadAssetReport()
        ' Zeroing first stops a repeated call from adding onto the totals of an earlier run.
        _totalSold = 0
        _totalCost = 0
        _netAmount = 0
        _totalProfit = 0
        Dim assetAccounts As New DataTable
        ' DISTINCT yields one row per asset name however many transactions fall in range, and an
        ' asset with no entry in range is never visited.
        Dim sqry As String = "SELECT DISTINCT AssetAcName from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate"
        Using getassets As New SqlCeConnection(_connectionString)
            Using cmdd As New SqlCeCommand(sqry, getassets)
                cmdd.Parameters.AddWithValue("FromDate", FromDate)
                cmdd.Parameters.AddWithValue("ToDate", ToDate2)

                Using adpk As New SqlCeDataAdapter(cmdd)
                    adpk.Fill(assetAccounts)
                End Using
            End Using
        End Using
        If assetAccounts.Rows.Count > 0 Then
            Dim saleTotal As Decimal = 0
            For Each krow As DataRow In assetAccounts.Rows
                ' Resetting per asset stops a prior asset's sale total from carrying over when
                ' this asset's SUM comes back null, which would send it down the wrong branch.
                saleTotal = 0
                sqry = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE AssetAcId = @AssetAccount and TranType = 'Sale' and TranDate >= @FromDate and TranDate <= @ToDate"
                Using cnx As New SqlCeConnection(_connectionString)
                    Using cmdx As New SqlCeCommand(sqry, cnx)
                        cmdx.Parameters.AddWithValue("FromDate", FromDate)
                        cmdx.Parameters.AddWithValue("ToDate", ToDate2)
                        cmdx.Parameters.AddWithValue("AssetAccount", krow("AssetAcName").ToString)
                        cnx.Open()
                        Using drx As SqlCeDataReader = cmdx.ExecuteReader
                            ' SUM returns a single row, and its value is DBNull when no Sale rows
                            ' match, so saleTotal stays 0.
                            While drx.Read
                                If drx("Expr1") IsNot DBNull.Value Then saleTotal = CDec(drx("Expr1"))
                            End While
                            drx.Close()
                        End Using
                    End Using
                End Using
                ' Any positive in-range sale total treats the asset as disposed; zero or negative
                ' totals fall to the appreciation and depreciation sums instead.
                If saleTotal > 0 Then
                    Dim tbx As New DataTable
                    ' This reads the asset's whole history without a date limit, ordered by id, so
                    ' the running value follows insertion order.
                    sqry = "SELECT TranType, Amount from AssetRegister WHERE AssetAcName = @AssetAccount order by id asc"
                    Using bxs As New SqlCeConnection(_connectionString)
                        Using cmdg As New SqlCeCommand(sqry, bxs)
                            cmdg.Parameters.AddWithValue("FromDate", FromDate)
                            cmdg.Parameters.AddWithValue("ToDate", ToDate2)
                            cmdg.Parameters.AddWithValue("AssetAccount", krow("AssetAcName").ToString)
                            Using adls As New SqlCeDataAdapter(cmdg)
                                adls.Fill(tbx)
                            End Using
                        End Using
                    End Using
                    ' amt holds the running book value. Val parses the Amount's text and returns 0
                    ' for non-numeric content, and its Double result is converted back into the
                    ' Decimal.
                    Dim amt As Decimal = 0
                    For Each srow As DataRow In tbx.Rows
                        ' Transaction types other than the four listed leave amt unchanged.
                        Select Case srow("TranType").ToString
                            Case "Opening Balance"
                                amt = amt + Val(srow("Amount"))
                            Case "Appreciate"
                                amt = amt + Val(srow("Amount"))
                            Case "Depreciate"
                                amt = amt - Val(srow("Amount"))
                            Case "Sale"
                                ' With book value 1000, a sale of 800 adds 200 to _totalCost
                                ' and a sale of 1200 adds 200 to _totalSold. An equal sale adds 0
                                ' through the Else branch.
                                If amt > Val(srow("Amount")) Then
                                    ' Both branches leave the loop, so only the first Sale in id
                                    ' order is priced and any later rows are ignored.
                                    amt = amt - Val(srow("Amount"))
                                    _totalCost = _totalCost + amt
                                    Exit For
                                Else
                                    amt = Val(srow("Amount")) - amt
                                    _totalSold = _totalSold + amt
                                    Exit For
                                End If
                        End Select
                    Next
                Else
                    ' For an asset with no positive sale, in-range appreciation is added to
                    ' _totalProfit, summed across all such assets.
                    sqry = "Select Sum(Amount) As Expr1 from AssetRegister WHERE AssetAcId = @AssetAccount And TranType = 'Appreciate' and TranDate >= @FromDate and TranDate <= @ToDate"
                    Using apps As New SqlCeConnection(_connectionString)
                        Using cmdh As New SqlCeCommand(sqry, apps)
                            cmdh.Parameters.AddWithValue("FromDate", FromDate)
                            cmdh.Parameters.AddWithValue("ToDate", ToDate2)
                            cmdh.Parameters.AddWithValue("AssetAccount", krow("AssetAcName").ToString)
                            apps.Open()
                            Using rd As SqlCeDataReader = cmdh.ExecuteReader
                                While rd.Read
                                    If rd("Expr1") IsNot DBNull.Value Then
                                        ' A null SUM, meaning no Appreciate rows, adds nothing.
                                        _totalProfit = _totalProfit + CDec(rd("Expr1"))
                                    End If
                                End While
                                rd.Close()
                            End Using
                        End Using
                    End Using
                    ' The same pattern sums in-range depreciation for the unsold asset into
                    ' _netAmount.
                    sqry = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE AssetAcId = @AssetAccount and TranType = 'Depreciate' and TranDate >= @FromDate and TranDate <= @ToDate"
                    Using cnsf As New SqlCeConnection(_connectionString)
                        Using cmdr As New SqlCeCommand(sqry, cnsf)
                            cmdr.Parameters.AddWithValue("FromDate", FromDate)
                            cmdr.Parameters.AddWithValue("ToDate", ToDate2)
                            cmdr.Parameters.AddWithValue("AssetAccount", krow("AssetAcName").ToString)
                            cnsf.Open()
                            Using crd As SqlCeDataReader = cmdr.ExecuteReader
                                While crd.Read
                                    If crd("Expr1") IsNot DBNull.Value Then
                                        ' Like _totalProfit, this total keeps growing across every
                                        ' unsold asset in the loop.
                                        _netAmount = _netAmount + CDec(crd("Expr1"))
                                    End If
                                End While
                                crd.Close()
                            End Using
                        End Using
                    End Using
                End If
            Next
        End If
    End Sub

End Class
