' Looks up single values from a SQL Server Compact database, such as product tax rates, types,
' units, discounts, names and ids for brands, groups, members, clients, suppliers and expense
' items, serial status and account balances. Every function first opens the module's shared
' _connection if it is closed and leaves it open afterwards, so later calls reuse it. Each then
' runs parameterized SELECTs, reads at most the first row of each result, and closes the reader
' before returning. Missing rows and NULL columns become Nothing in some functions and
' String.Empty in others, so callers must check for the right one. Several functions reuse their
' ByVal argument as the result variable, which leaves the caller's variable unchanged.
Imports System.Data.SqlServerCe

Partial Module BillingData

    ''' <summary>
    ''' Returns a three-element array in the fixed order CGST, SGST, IGST for the newest non-deleted
    ''' product with this exact name. A slot stays String.Empty when no product matches or when that
    ''' column is NULL, so an empty slot does not prove the product is missing.
    ''' </summary>
    Public Function GetProductTaxRatesByName(ByVal productName As String) As String()
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        ' Ordering by Id descending makes the highest Id win when several non-deleted rows share a
        ' name, because the loop below reads only one row.
        Dim query As String = "Select CGSTRate, SGSTRate, IGSTRate from ProductMaster where ProductName = @Product and Deleted = 0 order by Id desc"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Product", productName)
        Dim reader As SqlCeDataReader = command.ExecuteReader
        ' Exit Do at the end of the body means this loop runs at most once and acts like a single
        ' If reader.Read().
        Do While reader.Read()
            If Not reader.Item("CGSTRate") Is DBNull.Value Then
                cgstRate = reader.Item("CGSTRate").ToString
            End If
            If Not reader.Item("SGSTRate") Is DBNull.Value Then
                sgstRate = reader.Item("SGSTRate").ToString
            End If
            If Not reader.Item("IGSTRate") Is DBNull.Value Then
                igstRate = reader.Item("IGSTRate").ToString
            End If
            Exit Do
        Loop
        reader.Close()
        ' An upper bound of 2 gives three slots. Callers index the result by position, so the
        ' order CGST, SGST, IGST must not change.
        Dim rates() As String = New String(2) {}
        rates(0) = cgstRate
        rates(1) = sgstRate
        rates(2) = igstRate
        Return rates
    End Function

    ''' <summary>
    ''' Has the same result shape as the lookup by name, but the query has no Deleted filter, so a
    ''' soft-deleted product id still returns its stored rates.
    ''' </summary>
    Public Function GetProductTaxRatesById(ByVal productId As String) As String()
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query As String = "Select CGSTRate, SGSTRate, IGSTRate from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        reader = command.ExecuteReader
        Do While reader.Read()
            If Not reader.Item("CGSTRate") Is DBNull.Value Then
                cgstRate = reader.Item("CGSTRate").ToString
            End If
            If Not reader.Item("SGSTRate") Is DBNull.Value Then
                sgstRate = reader.Item("SGSTRate").ToString
            End If
            If Not reader.Item("IGSTRate") Is DBNull.Value Then
                igstRate = reader.Item("IGSTRate").ToString
            End If
            Exit Do
        Loop
        reader.Close()
        Dim rates() As String = New String(2) {}
        rates(0) = cgstRate
        rates(1) = sgstRate
        rates(2) = igstRate
        Return rates
    End Function

    ''' <summary>
    ''' Returns the FullName of a non-deleted member, or Nothing both when no member matches and
    ''' when FullName is NULL. The two cases cannot be told apart. Because the parameter is ByVal,
    ''' overwriting memberId with the result does not change the caller's variable.
    ''' </summary>
    Public Function GetMemberFullName(ByVal memberId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select FullName from MemberRegister where MemId = @MemId and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("MemId", memberId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("FullName") Is DBNull.Value Then
                memberId = reader.Item("FullName").ToString
            Else
                memberId = Nothing
            End If
        Else
            memberId = Nothing
        End If
        reader.Close()
        Return memberId
    End Function

    ''' <summary>
    ''' The argument's incoming value is never read; every path overwrites it before it is returned.
    ''' Only the first row of AppSettings is read, and the query does not order rows, so with
    ''' several rows the one returned is not fixed by the query. Returns String.Empty rather than
    ''' Nothing when nothing is stored.
    ''' </summary>
    Public Function GetAutoSavedDelTerms(ByVal value As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select AutoSavedDelTerms from AppSettings"
        Dim command As New SqlCeCommand(query, _connection)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("AutoSavedDelTerms") Is DBNull.Value Then
                value = reader.Item("AutoSavedDelTerms").ToString
            Else
                value = String.Empty
            End If
        Else
            value = String.Empty
        End If
        reader.Close()
        Return value
    End Function

    ''' <summary>
    ''' Differs from GetProductTypeById only by the Deleted = 0 filter: a soft-deleted product gives
    ''' Nothing here but its stored Type there.
    ''' </summary>
    Public Function GetActiveProductTypeById(ByVal productId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select Type from ProductMaster where Id = @Id and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Type") Is DBNull.Value Then
                productId = reader.Item("Type").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    ''' <summary>
    ''' Returns the Id as text, or Nothing. Unlike the tax-rate lookup by name there is no ORDER BY,
    ''' so if two non-deleted products share a name, the row chosen is not fixed by the query.
    ''' </summary>
    Public Function GetProductIdByName(ByVal productName As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select Id from ProductMaster where ProductName = @ProductName and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("ProductName", productName)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Id") Is DBNull.Value Then
                productName = reader.Item("Id").ToString
            Else
                productName = Nothing
            End If
        Else
            productName = Nothing
        End If
        reader.Close()
        Return productName
    End Function

    ''' <summary>
    ''' Returns the discount as text, or String.Empty rather than Nothing for a missing or deleted
    ''' product or a NULL value. Callers converting it to a number must handle the empty string.
    ''' </summary>
    Public Function GetSaleDiscount(ByVal productId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select SaleDiscount from ProductMaster where Id = @Id and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("SaleDiscount") Is DBNull.Value Then
                productId = reader.Item("SaleDiscount").ToString
            Else
                productId = String.Empty
            End If
        Else
            productId = String.Empty
        End If
        reader.Close()
        Return productId
    End Function

    ''' <summary>
    ''' Reads IndirectExpenseItems rather than ProductMaster, and the query has no Deleted filter,
    ''' so every stored row with this name can match.
    ''' </summary>
    Public Function GetIndirectExpenseItemId(ByVal productName As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select Id from IndirectExpenseItems where ProductName = @ProductName"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("ProductName", productName)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Id") Is DBNull.Value Then
                productName = reader.Item("Id").ToString
            Else
                productName = Nothing
            End If
        Else
            productName = Nothing
        End If
        reader.Close()
        Return productName
    End Function

    ''' <summary>
    ''' Filters on Deleted = 0, so a name that belongs only to soft-deleted products returns
    ''' Nothing.
    ''' </summary>
    Public Function GetProductTypeByName(ByVal productName As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select Type from ProductMaster where ProductName = @ProductName and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("ProductName", productName)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Type") Is DBNull.Value Then
                productName = reader.Item("Type").ToString
            Else
                productName = Nothing
            End If
        Else
            productName = Nothing
        End If
        reader.Close()
        Return productName
    End Function

    ''' <summary>
    ''' Returns ConvFactor as text without numeric conversion, or Nothing. There is no Deleted
    ''' filter, so deleted products still report their factor.
    ''' </summary>
    Public Function GetConversionFactor(ByVal productId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select ConvFactor from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("ConvFactor") Is DBNull.Value Then
                productId = reader.Item("ConvFactor").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    ''' <summary>
    ''' Returns the SecondUnit column as text, or Nothing when the id is unknown or the column is
    ''' NULL. There is no Deleted filter.
    ''' </summary>
    Public Function GetSecondUnit(ByVal productId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select SecondUnit from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("SecondUnit") Is DBNull.Value Then
                productId = reader.Item("SecondUnit").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    ''' <summary>
    ''' There is no Deleted filter, so this answers for soft-deleted products too. Use
    ''' GetActiveProductTypeById when deleted products must give Nothing.
    ''' </summary>
    Public Function GetProductTypeById(ByVal productId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select Type from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Type") Is DBNull.Value Then
                productId = reader.Item("Type").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    ''' <summary>
    ''' Resolves a name to an Id among non-deleted brands only. GetBrandNameById has no such filter,
    ''' so the id-to-name direction still resolves a deleted brand while the name-to-id direction
    ''' does not.
    ''' </summary>
    Public Function GetBrandIdByName(ByVal brandName As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select Id from BrandMaster where BrandName = @BrandName and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("BrandName", brandName)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Id") Is DBNull.Value Then
                brandName = reader.Item("Id").ToString
            Else
                brandName = Nothing
            End If
        Else
            brandName = Nothing
        End If
        reader.Close()
        Return brandName
    End Function

    ''' <summary>
    ''' Resolves a name to an Id among non-deleted groups only. The reverse lookup below has no
    ''' Deleted filter, so the two directions disagree for soft-deleted groups.
    ''' </summary>
    Public Function GetGroupIdByName(ByVal groupName As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select Id from GroupMaster where GroupName = @GroupName and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("GroupName", groupName)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Id") Is DBNull.Value Then
                groupName = reader.Item("Id").ToString
            Else
                groupName = Nothing
            End If
        Else
            groupName = Nothing
        End If
        reader.Close()
        Return groupName
    End Function

    ''' <summary>
    ''' Returns GroupName for any stored Id, deleted or not, or Nothing when there is no row or the
    ''' name is NULL.
    ''' </summary>
    Public Function GetGroupNameById(ByVal groupId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select GroupName from GroupMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", groupId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("GroupName") Is DBNull.Value Then
                groupId = reader.Item("GroupName").ToString
            Else
                groupId = Nothing
            End If
        Else
            groupId = Nothing
        End If
        reader.Close()
        Return groupId
    End Function

    ''' <summary>
    ''' Returns BrandName for any stored Id, including soft-deleted brands, or Nothing.
    ''' </summary>
    Public Function GetBrandNameById(ByVal brandId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select BrandName from BrandMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", brandId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("BrandName") Is DBNull.Value Then
                brandId = reader.Item("BrandName").ToString
            Else
                brandId = Nothing
            End If
        Else
            brandId = Nothing
        End If
        reader.Close()
        Return brandId
    End Function

    ''' <summary>
    ''' Returns the ClientId of a non-deleted client with this mobile number, or String.Empty. If
    ''' several active clients share the number, the query does not fix which one is returned.
    ''' </summary>
    Public Function GetClientIdByMobileNo(ByVal mobileNo As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select ClientId from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("MobileNo", mobileNo)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("ClientId") Is DBNull.Value Then
                mobileNo = reader.Item("ClientId").ToString
            Else
                mobileNo = String.Empty
            End If
        Else
            mobileNo = String.Empty
        End If
        reader.Close()
        Return mobileNo
    End Function

    ''' <summary>
    ''' Returns True only when a row exists and its SerialTracking value is non-NULL and converts to
    ''' True with CBool. An unknown id, a NULL value or a false value all give False. The reader is
    ''' closed separately on each of the four paths because each one returns straight away.
    ''' </summary>
    Public Function IsSerialTracked(ByVal productId As String) As Boolean
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select SerialTracking from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("SerialTracking") Is DBNull.Value Then
                If CBool(reader.Item("SerialTracking")) Then
                    reader.Close()
                    Return True
                Else
                    reader.Close()
                    Return False
                End If
            Else
                reader.Close()
                Return False
            End If
        Else
            reader.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Decides whether a serial number is currently out with a customer by comparing its
    ''' non-deleted sale lines with its non-deleted sale-return lines. For example, 2 sales and 1
    ''' return give 2 &gt; 1, so True; 1 sale and 1 return give False; and a never-sold serial gives
    ''' 0 &gt; 0, so False.
    ''' </summary>
    Public Function IsSerialSold(ByVal serialNo As String) As Boolean
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim soldCount As Integer = 0
        Dim returnedCount As Integer = 0
        Dim reader As SqlCeDataReader
        Dim query As String
        query = "Select Count(Id) as Expr1 from SaleInvoiceParticulars where SerialNo = @Serial and Deleted = 0"
        Dim saleCommand As New SqlCeCommand(query, _connection)
        saleCommand.Parameters.AddWithValue("Serial", serialNo)
        ' The first reader is closed before the second command runs. Both commands share
        ' _connection and reuse the same reader variable.
        reader = saleCommand.ExecuteReader()
        If reader.Read Then
            If Not reader.Item("Expr1") Is DBNull.Value Then
                ' Val turns the count object into a Double, which is then stored in the Integer
                ' variable.
                soldCount = Val(reader.Item("Expr1"))
            End If
        End If
        reader.Close()
        query = "Select Count(Id) as Expr1 from SaleReturnParticulars where SerialNo = @Serial and Deleted = 0"
        Dim returnCommand As New SqlCeCommand(query, _connection)
        returnCommand.Parameters.AddWithValue("Serial", serialNo)
        reader = returnCommand.ExecuteReader()
        If reader.Read Then
            If Not reader.Item("Expr1") Is DBNull.Value Then
                returnedCount = Val(reader.Item("Expr1"))
            End If
        End If
        reader.Close()
        ' A strict greater-than is used, so returns equal to sales mean the serial is back in
        ' stock. More returns than sales also give False.
        If soldCount > returnedCount Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' TOP 1 with ORDER BY ID DESC picks the newest supplier whose Status is 'ACTIVE' for this
    ''' company. This table is filtered on Status, not on a Deleted flag. Returns the Id as text, or
    ''' Nothing.
    ''' </summary>
    Public Function GetActiveSupplierIdByCompany(ByVal companyName As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select TOP 1 Id from SupplierRegister where CompanyName = @CompanyName and Status = 'ACTIVE' ORDER BY ID DESC"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("CompanyName", companyName)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("Id") Is DBNull.Value Then
                companyName = reader.Item("Id").ToString
            Else
                companyName = Nothing
            End If
        Else
            companyName = Nothing
        End If
        reader.Close()
        Return companyName
    End Function

    ''' <summary>
    ''' Filters on Deleted = 0, so a soft-deleted id returns Nothing.
    ''' </summary>
    Public Function GetProductNameById(ByVal productId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select ProductName from ProductMaster where Id = @Id and Deleted = 0"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("@Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("ProductName") Is DBNull.Value Then
                productId = reader.Item("ProductName").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    ''' <summary>
    ''' Returns the LocationRack text for any stored product id, including soft-deleted ones, or
    ''' Nothing.
    ''' </summary>
    Public Function GetProductLocationRack(ByVal productId As String) As String
        Dim reader As SqlCeDataReader
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query = "Select LocationRack from ProductMaster where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("@Id", productId)
        reader = command.ExecuteReader
        If reader.Read() Then
            If Not reader.Item("LocationRack") Is DBNull.Value Then
                productId = reader.Item("LocationRack").ToString
            Else
                productId = Nothing
            End If
        Else
            productId = Nothing
        End If
        reader.Close()
        Return productId
    End Function

    ''' <summary>
    ''' Returns credit minus debit for one account from non-deleted AccountRegister rows. SQL SUM
    ''' over no rows yields NULL, and the DBNull checks keep both totals at 0, so an account with no
    ''' rows gives 0.
    ''' </summary>
    Public Function GetAccountBalance(ByVal accountId As String, ByVal accountType As String) As Decimal
        Dim credit, debit As Decimal
        Dim reader As SqlCeDataReader
        credit = 0.0
        debit = 0.0
        If _connection.State = ConnectionState.Closed Then
            _connection.Open()
        End If
        Dim query As String
        ' For suppliers, the purchase-related transaction types are counted on the opposite side.
        ' The first query sums both sides over all other types. The second adds the CrAmt of the
        ' payment and return types to debit. The third adds the DrAmt of Purchase, Indirect
        ' Expense and PR Payment to credit. Each type excluded in the first query appears in
        ' exactly one of the later two. Only its CrAmt or only its DrAmt counts, and the other
        ' column of that row is ignored.
        If accountType = "SUPPLIER" Then
            ' The NOT list must stay equal to the union of the type lists in the two queries
            ' below, or a type would be counted twice or dropped.
            query = "Select Sum(CrAmt) As Credit, Sum(DrAmt) As Debit from AccountRegister WHERE AccountType = @AcType And AccountId = @AccountId And Deleted = 0 and NOT TranType = 'Indirect Expense' and NOT TranType = 'Indirect Exp Payment' and Not TranType = 'Purchase' AND Not TranType = 'Payments' AND Not TranType = 'Purchase Payment' and NOT TranType = 'Purchase Return' and NOT TranType = 'PR Payment' and NOT TranType = 'PO Payment'"
            Dim totalsCommand As New SqlCeCommand(query, _connection)
            totalsCommand.Parameters.AddWithValue("@AcType", accountType)
            totalsCommand.Parameters.AddWithValue("@AccountId", accountId)
            reader = totalsCommand.ExecuteReader
            If reader.Read() Then
                If Not reader.Item("Credit") Is DBNull.Value Then
                    credit = reader.Item("Credit")
                End If
                If Not reader.Item("Debit") Is DBNull.Value Then
                    debit = reader.Item("Debit")
                End If
            End If
            reader.Close()
            ' These CrAmt totals go into debit, not credit. Example: a Purchase Payment row with
            ' CrAmt 400 lowers the supplier balance by 400.
            query = "Select Sum(CrAmt) As Credit from AccountRegister WHERE AccountType = @AcType And AccountId = @AccountId And Deleted = 0 and (TranType = 'Payments' OR TranType = 'Purchase Payment' OR TranType = 'Purchase Return' OR TranType = 'PO Payment' OR TranType = 'Indirect Exp Payment')"
            Dim paymentsCommand As New SqlCeCommand(query, _connection)
            paymentsCommand.Parameters.AddWithValue("@AcType", accountType)
            paymentsCommand.Parameters.AddWithValue("@AccountId", accountId)
            reader = paymentsCommand.ExecuteReader
            If reader.Read() Then
                If Not reader.Item("Credit") Is DBNull.Value Then
                    debit = debit + CDec(reader.Item("Credit"))
                End If
            End If
            reader.Close()
            ' These DrAmt totals go into credit. Example: Purchase DrAmt 1000, Purchase Payment
            ' CrAmt 400 and one other row with CrAmt 50 give credit 50 + 1000 = 1050, debit 400,
            ' and a balance of 650.
            query = "Select Sum(DrAmt) As Debit from AccountRegister WHERE AccountType = @AcType And AccountId = @AccountId And Deleted = 0 and (TranType = 'Indirect Expense' OR TranType = 'Purchase' OR TranType = 'PR Payment')"
            Dim purchasesCommand As New SqlCeCommand(query, _connection)
            purchasesCommand.Parameters.AddWithValue("@AcType", accountType)
            purchasesCommand.Parameters.AddWithValue("@AccountId", accountId)
            reader = purchasesCommand.ExecuteReader
            If reader.Read() Then
                If Not reader.Item("Debit") Is DBNull.Value Then
                    credit = credit + CDec(reader.Item("Debit"))
                End If
            End If
            reader.Close()
            reader.Dispose()
            purchasesCommand.Dispose()
            Return credit - debit
        Else
            ' Other account types use a plain sum over every non-deleted row. For example, credits
            ' of 500 and debits of 200 give 300; a negative result means debits exceed credits.
            query = "Select Sum(CrAmt) As Credit, Sum(DrAmt) As Debit from AccountRegister WHERE AccountType = @AcType And AccountId = @AccountId And Deleted = 0"
            Dim command As New SqlCeCommand(query, _connection)
            command.Parameters.AddWithValue("@AcType", accountType)
            command.Parameters.AddWithValue("@AccountId", accountId)
            reader = command.ExecuteReader
            If reader.Read() Then
                If Not reader.Item("Credit") Is DBNull.Value Then
                    ' The column value is converted to Decimal on assignment. Only non-NULL sums
                    ' replace the starting 0.
                    credit = reader.Item("Credit")
                End If
                If Not reader.Item("Debit") Is DBNull.Value Then
                    debit = reader.Item("Debit")
                End If
            End If
            reader.Close()
            reader.Dispose()
            command.Dispose()
            Return credit - debit
        End If
    End Function

End Module
