' Turns a short lowercase key into a fixed SQL query against the local SQL Server Compact database
' and returns the results as a DataTable for lists and lookups. LoadLookupTable first makes sure
' the module's shared connection is open. It then picks the query text for the key, runs it
' through a data adapter and disposes of the adapter and command. The connection is left open for
' later calls. Most keys return an Id plus a display column and skip rows flagged Deleted, but
' column sets and ordering differ between keys.
Partial Module BillingData
    Public Function LoadLookupTable(ByVal Query As String) As DataTable
        ' The connection is opened only when fully Closed and is never closed here, so later calls
        ' reuse it.
        If _connection.State = ConnectionState.Closed Then _connection.Open()

        Dim adapter As New SqlServerCe.SqlCeDataAdapter
        Dim cmd As SqlServerCe.SqlCeCommand
        Dim dt As New DataTable

        Dim sql As String = Nothing

        Dim Q As String = Query

        ' Each key maps to exactly one query; a caller must pass one of these literal strings to
        ' get rows back.
        Select Case Q
            Case "group" : sql = "Select Id, GroupName FROM GroupMaster where Deleted = 0 order by GroupName ASC"
            Case "supplier" : sql = "Select Id, CompanyName FROM SupplierRegister where Deleted = 0 order by CompanyName ASC"
            Case "brand" : sql = "Select Id, BrandName FROM BrandMaster where Deleted = 0 order by BrandName ASC"
            ' Returns a single LocationRack column with no Id. DISTINCT collapses products that
            ' share a rack, and blank racks are dropped.
            Case "rack" : sql = "Select DISTINCT LocationRack FROM ProductMaster where Deleted = 0 and Not LocationRack = '' order by LocationRack ASC"
            Case "location" : sql = "Select Id, LocationName FROM LocationMaster where Deleted = 0 order by LocationName ASC"
            ' "products" and "product" both filter on Type = 'Product', but only this key also
            ' excludes rows where InternalProduct is nonzero.
            Case "products" : sql = "Select Id, ProductName FROM ProductMaster where Type = 'Product' and Deleted = 0 and InternalProduct = 0 Order By ProductName ASC"
            Case "item" : sql = "Select Id, ProductName FROM ProductMaster where Deleted = 0 and InternalProduct = 0 Order By ProductName ASC"
            Case "activeitem" : sql = "Select Id, ProductName FROM ProductMaster where Deleted = 0 and Status = 1 and InternalProduct = 0 Order By ProductName ASC"
            Case "allitems" : sql = "Select Id, ProductName FROM ProductMaster where Deleted = 0 order by ProductName ASC"
            Case "allindirectexpenseitems" : sql = "Select Id, ProductName FROM IndirectExpenseItems order by ProductName ASC"
            ' Same rows as "allitems" but adds ProductType as a third column.
            Case "allrestroitems" : sql = "Select Id, ProductName, ProductType FROM ProductMaster where Deleted = 0 order by ProductName ASC"
            Case "allactiveitems" : sql = "Select Id, ProductName FROM ProductMaster where Deleted = 0 and Status = 1 order by ProductName ASC"
            Case "product" : sql = "Select Id, ProductName FROM ProductMaster where Deleted = 0 and Type = 'Product' order by ProductName ASC"
            ' Ordered by Id descending, so the highest Id comes first rather than alphabetical
            ' order; the plan, designation, department and bank keys behave the same way.
            Case "unit" : sql = "Select Id, UnitName FROM UnitMaster where Deleted = 0 order by Id desc"
            Case "plantype" : sql = "Select Id, PlanTypeName FROM PlanTypeMaster where Deleted = 0 order by Id desc"
            Case "plan" : sql = "Select Id, PlanName FROM PlanMaster where Deleted = 0 order by Id desc"
            Case "expense" : sql = "Select Id, ExpenseName FROM ExpenseMaster where Deleted = 0 order by ExpenseName ASC"
            Case "designation" : sql = "Select Id, DesignationName FROM DesignationMaster where Deleted = 0 order by Id desc"
            Case "department" : sql = "Select Id, DepartmentName FROM DepartmentMaster where Deleted = 0 order by Id desc"
            Case "kitchen" : sql = "Select Id, KitchenName FROM KitchenMaster where Deleted = 0 order by Id ASC"
            Case "statename" : sql = "Select StateName FROM StateCode Order By ID ASC"
            ' There is no ORDER BY here or for "taxrates", so row order is whatever the engine
            ' returns. Rows with a null or empty rate are excluded before DISTINCT.
            Case "cessrates" : sql = "Select DISTINCT CessRate FROM ProductMaster where Not CessRate IS NULL and Not CessRate = '' and Deleted = 0"
            Case "taxrates" : sql = "Select DISTINCT IGSTRate FROM ProductMaster where Not IGSTRate IS NULL and " & _
                    "Not IGSTRate = '' and Deleted = 0"
            Case "bank" : sql = "Select AccountName FROM BankMaster where Deleted = 0 order by Id desc"
            Case "expensepaidbyunique" : sql = "Select DISTINCT PaidBy FROM ExpenseRegister where Deleted = 0"
            Case "expensepaidtounique" : sql = "Select DISTINCT PaidTo FROM ExpenseRegister where Deleted = 0"
            ' Names come from payments, not clients, and any payment row with a ReturnTranId is
            ' left out.
            Case "paymentclients" : sql = "Select DISTINCT FullName FROM PaymentRegister where Deleted = 0 and Not FullName IS NULL and ReturnTranId IS NULL Order By FullName ASC"
            Case "paymentsupplier" : sql = "Select Id, CompanyName FROM SupplierRegister where Deleted = 0 order by CompanyName ASC"
            ' The key column is EmpId, not Id, so callers binding by column name must use EmpId.
            Case "paymentstaff" : sql = "Select EmpId, EmpName FROM EmployeeRegister where Deleted = 0 order by EmpName ASC"
            Case "enabledstaff" : sql = "Select EmpId, EmpName FROM EmployeeRegister where Deleted = 0 and Status = 'ACTIVE' order by EmpName ASC"
            Case "uniqueclientnames" : sql = "Select Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
            Case "restroproducts" : sql = "Select Id, ProductName, KoTPrint, KitchenId, ProductType  FROM ProductMaster where Type = 'Product' and Deleted = 0 and InternalProduct = 0 Order By ProductName ASC"
            Case "newrestroproducts" : sql = "Select Id, GroupName, ProductName, KoTPrint, KitchenId, ProductType, ItemImage, ItemImageAvail, MRP, SalePrice, SaleDiscount, ProductCode, CGSTRate, SGSTRate, IGSTRate, UoM FROM ProductMaster where Type = 'Product' and Deleted = 0 and InternalProduct = 0 Order By ProductName ASC"
            ' Returns every KitchenMaster column, so the table's shape follows the database
            ' schema.
            Case "restrokitchen" : sql = "Select * FROM KitchenMaster where Deleted = 0 Order By Id ASC"
            Case Else
        End Select

        cmd = New SqlServerCe.SqlCeCommand(sql, _connection)
        adapter.SelectCommand = cmd
        ' Fill creates the columns from the query result, so each key yields a differently shaped
        ' table.
        adapter.Fill(dt)

        ' Only the adapter and command are released; the returned DataTable stays usable because
        ' it holds its own rows.
        adapter.Dispose()
        cmd.Dispose()
        Return dt
    End Function

End Module
