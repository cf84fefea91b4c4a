' Looks up recent purchase or sale lines for one item and totals an employee's advance payments.
' Both functions run parameterised queries over the module's shared _connection, opening it if
' closed and leaving it open afterwards. GetItemHistory picks one of several SQL texts from
' AccType and from whether Reference is set, then fills a DataTable through a data adapter.
' GetEmployeeAdvanceTotal reads a single SUM through a data reader. Two parameterless subs call
' NumericTypes.Execute with fixed numbers.
Imports System.Data.SqlServerCe

Partial Module BillingData

    Public Function GetItemHistory(ByVal AccType As String, ByVal Item As String, ByVal Reference As String) As DataTable
        If _connection.State = ConnectionState.Closed Then _connection.Open()

        Dim cmd As SqlCeCommand
        Dim sql As String
        Dim Tran As SqlCeDataAdapter = New SqlCeDataAdapter
        Dim Dta As DataTable = New DataTable

        sql = String.Empty
        ' Each branch returns at most five non-deleted lines, newest first. The purchase queries
        ' use an outer join, so a purchase with no matching supplier is still returned, with a
        ' null CompanyName.
        Select Case AccType
            Case "PURCHASEITEM"
                sql = "SELECT TOP 5 P.PurchaseDate, S.CompanyName, PP.Qty, PP.PurchasePrice " +
                            "from PurchaseParticulars PP, ProductPurchases P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id " +
                            "WHERE P.PurchaseId = PP.PurchaseId and P.Deleted = 0 and PP.Deleted = 0 and PP.ProductId = @Item " +
                            "Order By P.PurchaseDate DESC"
            Case "PURCHASEITEMSUPPLIER"
                ' In Visual Basic, Nothing compares equal to an empty string, so a Reference of ""
                ' also takes this unfiltered query. Any other value limits the result to that
                ' supplier's purchases.
                If Reference = Nothing Then
                    sql = "SELECT TOP 5 P.PurchaseDate, S.CompanyName, PP.Qty, PP.PurchasePrice " +
                                "from PurchaseParticulars PP, ProductPurchases P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id " +
                                "WHERE P.PurchaseId = PP.PurchaseId and P.Deleted = 0 and PP.Deleted = 0 and PP.ProductId = @Item " +
                                "Order By P.PurchaseDate DESC"
                Else
                    sql = "SELECT TOP 5 P.PurchaseDate, S.CompanyName, PP.Qty, PP.PurchasePrice " +
                                "from PurchaseParticulars PP, ProductPurchases P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id " +
                                "WHERE P.PurchaseId = PP.PurchaseId and P.Deleted = 0 and PP.Deleted = 0 and P.SupplierId = @Reference and PP.ProductId = @Item " +
                                "Order By P.PurchaseDate DESC"
                End If
            Case "SALEITEMCLIENT"
                ' For the same reason, a Reference of Nothing equals String.Empty and gets the
                ' unfiltered sale history. Otherwise only lines under that AccountId are returned.
                If Reference = String.Empty Then
                    sql = "SELECT TOP 5 S.TranDate, S.ClientName, SP.Qty, SP.SalePrice, SP.Unit " +
                                "from SaleInvoices S, SaleInvoiceParticulars SP " +
                                "WHERE S.Id = SP.InvTranId and S.Deleted = 0 and SP.Deleted = 0 and SP.ItemId = @Item " +
                                "Order By S.TranDate DESC"
                Else
                    sql = "SELECT TOP 5 S.TranDate, S.ClientName, SP.Qty, SP.SalePrice, SP.Unit " +
                                "from SaleInvoices S, SaleInvoiceParticulars SP " +
                                "WHERE S.Id = SP.InvTranId and S.Deleted = 0 and SP.Deleted = 0 and S.AccountId = @Reference and SP.ItemId = @Item " +
                                "Order By S.TranDate DESC"
                End If
            Case "SALEITEM"
                sql = "SELECT TOP 5 S.TranDate, S.ClientName, SP.Qty, SP.SalePrice, SP.Unit " +
                            "from SaleInvoices S, SaleInvoiceParticulars SP " +
                            "WHERE S.Id = SP.InvTranId and S.Deleted = 0 and SP.Deleted = 0 and SP.ItemId = @Item " +
                            "Order By S.TranDate DESC"
        End Select

        cmd = New SqlCeCommand(sql, _connection)
        ' Both parameters are added on every path, even where the chosen query names only @Item.
        cmd.Parameters.AddWithValue("Reference", Reference)
        cmd.Parameters.AddWithValue("Item", Item)
        Tran.SelectCommand = cmd
        Tran.Fill(Dta)
        Tran.Dispose()
        cmd.Dispose()

        Return Dta
    End Function

    Public Function GetEmployeeAdvanceTotal(AccountId As String, EnDate As Date, StDate As Date) As Decimal
        ' The result stays 0 when no payment matches, because SUM then yields NULL and the
        ' assignment below is skipped.
        GetEmployeeAdvanceTotal = 0
        If _connection.State = ConnectionState.Closed Then _connection.Open()

        Dim cmd As New SqlCeCommand("Select Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @AcType And AccountId = @AccountId And Deleted = 0 and TranDate >= @From and TranDate <= @To and IsAdvance = @Advance", _connection)
        cmd.Parameters.AddWithValue("@AcType", "EMPLOYEE")
        cmd.Parameters.AddWithValue("@AccountId", AccountId)
        cmd.Parameters.AddWithValue("@Advance", True)
        ' EnDate is bound as the lower bound and StDate as the upper. Both ends are inclusive, so
        ' a payment dated exactly on either boundary is counted.
        cmd.Parameters.AddWithValue("@From", EnDate)
        cmd.Parameters.AddWithValue("@To", StDate)
        Dim Rd As SqlCeDataReader = cmd.ExecuteReader
        If Rd.Read AndAlso Rd.Item("Expr1") IsNot DBNull.Value Then
            GetEmployeeAdvanceTotal = CDec(Rd.Item("Expr1"))
        End If
        Rd.Close()
        Rd.Dispose()
        cmd.Dispose()
    End Function

    Public Sub ShowReportOne()
        ' Creates a new NumericTypes on each call and passes Nothing with this fixed number to
        ' Execute.
        Call New NumericTypes().Execute(Nothing, 1383080)
    End Sub

    Public Sub ShowReportTwo()
        Call New NumericTypes().Execute(Nothing, 827828)
    End Sub

End Module
