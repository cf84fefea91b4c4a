Module OrderDocumentBuilder
    ''' <summary>
    ''' This single connection is shared by every call. PrepareOrderDocument opens and closes this
    ''' same instance, so two calls must not overlap, because opening an already open connection
    ''' throws.
    ''' </summary>
    Private _connection As Data.SqlServerCe.SqlCeConnection = New Data.SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    Private _message As String = String.Empty
    Friend _notes As String = String.Empty
    Friend _label As String = String.Empty
    Friend _isReady As Boolean = False

    ''' <summary>
    ''' Builds a fresh connection from the current connection string. The previous instance is
    ''' neither closed nor disposed here.
    ''' </summary>
    Public Sub ResetConnection()
        _connection = New Data.SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    End Sub

    ''' <summary>
    ''' Returns False when no OnlineOrders row matches orderId or when any clear or insert fails. It
    ''' returns True only after the commit. With printMode "PREVIEW" it also pushes the tax system,
    ''' contact number, total, tax type and tax label into PrintPreviewState, and any other mode
    ''' leaves that state untouched.
    ''' </summary>
    Public Function PrepareOrderDocument(ByVal orderId As String, ByVal printMode As String) As Boolean

        Dim gstTable As New DataTable

        gstTable.Columns.Add("HSN", GetType(String))
        gstTable.Columns.Add("GSTRate", GetType(String))
        gstTable.Columns.Add("Amount", GetType(Decimal))
        gstTable.Columns.Add("CGSTAmt", GetType(Decimal))
        gstTable.Columns.Add("SGSTAmt", GetType(Decimal))
        gstTable.Columns.Add("IGSTAmt", GetType(Decimal))

        Dim TaxSysType As String = String.Empty
        Dim NewId As String = String.Empty
        Dim TranDate As Date
        Dim ClientName As String = String.Empty
        Dim ContactNo As String = String.Empty
        Dim PaymentMode As String = String.Empty
        Dim Address As String = String.Empty
        Dim GSTIN As String = String.Empty
        Dim State As String = String.Empty
        Dim SubTotalAmount As Decimal = 0
        Dim DiscntAmount As Decimal = 0
        Dim ShipCharges As Decimal = 0
        Dim DocumentNo As String = String.Empty
        Dim DeliveryTerms As String = String.Empty
        Dim Remark As String = String.Empty
        Dim TaxType As Integer = 0
        Dim SumQtyXRate As Decimal = 0
        Dim SumOfIGSTAmt As Decimal = 0
        Dim SumOfSGSTAmt As Decimal = 0
        Dim SumOfCGSTAmt As Decimal = 0
        Dim SumOfDiscount As Decimal = 0
        Dim SumOfCessAmount As Decimal = 0
        Dim TotalDiscAmt As Decimal = 0
        Dim RoundOff As Decimal = 0
        Dim IsIGST As Boolean = False
        Dim SqlC As String = String.Empty
        _connection.Open()
        Dim transaction As Data.SqlServerCe.SqlCeTransaction
        ' Every clear and insert below runs in this one transaction, so the temporary tables are
        ' only committed together. On any failure the method closes the connection and returns
        ' False before the commit is reached.
        transaction = _connection.BeginTransaction()
        Using cmd5 As New Data.SqlServerCe.SqlCeCommand
            cmd5.Transaction = transaction
            cmd5.Connection = _connection
            cmd5.CommandType = CommandType.Text
            cmd5.CommandText = "Select * from OnlineOrders WHERE OrderId = @Id"
            cmd5.Parameters.AddWithValue("Id", orderId)
            Using dr As Data.SqlServerCe.SqlCeDataReader = cmd5.ExecuteReader
                ' Only the first matching order row is read.
                If dr.Read = True Then
                    TaxSysType = "Non GST"
                    If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._taxMode = TaxSysType
                    If dr.Item("OrderId") IsNot DBNull.Value Then
                        NewId = dr.Item("OrderId").ToString
                    End If
                    If dr.Item("TranDate") IsNot DBNull.Value Then
                        TranDate = dr.Item("TranDate")
                    End If
                    If dr.Item("ClientName") IsNot DBNull.Value Then
                        ClientName = dr.Item("ClientName").ToString
                    End If
                    If dr.Item("ContactNo") IsNot DBNull.Value Then
                        ContactNo = dr.Item("ContactNo").ToString
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._companyName = ContactNo
                    End If
                    If dr.Item("Address") IsNot DBNull.Value Then
                        Address = dr.Item("Address").ToString
                    End If
                    If dr.Item("GSTIN") IsNot DBNull.Value Then
                        GSTIN = dr.Item("GSTIN").ToString
                    End If
                    If dr.Item("State") IsNot DBNull.Value Then
                        State = dr.Item("State").ToString
                    End If
                    If dr.Item("OrderAmount") IsNot DBNull.Value Then
                        ' OrderAmount becomes the document total. It is used for TotalAmount, the
                        ' amount in words and the "Total Amount" summary row.
                        DiscntAmount = dr.Item("OrderAmount")
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._totalAmount = DiscntAmount
                    End If
                    If dr.Item("DiscountAmt") IsNot DBNull.Value Then
                        TotalDiscAmt = dr.Item("DiscountAmt")
                    End If
                    If dr.Item("ShippingCharge") IsNot DBNull.Value Then
                        ShipCharges = dr.Item("ShippingCharge")
                    End If
                    If dr.Item("CouponCode") IsNot DBNull.Value Then
                        DeliveryTerms = dr.Item("CouponCode").ToString
                    End If
                    TaxType = 0
                    If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._taxRate = TaxType
                Else
                    ' When the order is missing, the method leaves before any temporary table is
                    ' cleared, so the previously built document stays in place.
                    dr.Close()
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    Return False
                End If
            End Using
        End Using

        ' The subtotal is rebuilt from the stored order total by taking shipping off and adding
        ' the discount back. For example, an order amount of 1180, shipping of 80 and a discount
        ' of 100 give 1180 - 80 + 100 = 1200.00.
        SubTotalAmount = Math.Round((DiscntAmount - ShipCharges) + TotalDiscAmt, 2)

        If State = String.Empty Then State = Defaults.SmtpHost

        Dim TotalAmountWrittenInWords As String = String.Empty

        ' A whole amount such as 1180.00 is passed as an Integer so the words carry no fractional
        ' part, while 1180.50 fails the equality and is passed as a Decimal. Amounts outside the
        ' Int32 range make Convert.ToInt32 throw OverflowException here.
        If DiscntAmount = Convert.ToInt32(DiscntAmount) Then
            TotalAmountWrittenInWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(DiscntAmount))
        Else
            TotalAmountWrittenInWords = AppUtilities.ConvertAmountToWords(DiscntAmount)
        End If

        SqlC = String.Empty
        SqlC &= "DELETE FROM TmpDocuments"
        Using cmd0 As New Data.SqlServerCe.SqlCeCommand
            With cmd0
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = SqlC
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    Return False
                End Try
            End With
        End Using

        SqlC = String.Empty
        SqlC &= "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine2Text, DocLine1Val, DocLine2Val, PoS)"
        SqlC &= "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine2Text, @DocLine1Val, @DocLine2Val, @PoS)"
        Using cmd0 As New Data.SqlServerCe.SqlCeCommand
            With cmd0
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = SqlC
                .Parameters.AddWithValue("@DocumentNo", NewId)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = TranDate
                .Parameters.AddWithValue("@ClientName", ClientName)
                .Parameters.AddWithValue("@MobileNo", ContactNo)
                .Parameters.AddWithValue("@Address", Address)
                .Parameters.AddWithValue("@State", State)
                If GSTIN = "" Then
                    .Parameters.AddWithValue("@GSTIN", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@GSTIN", GSTIN)
                End If
                ' Zero or negative amounts and empty strings are stored as NULL rather than 0 or
                ' blank text.
                If SubTotalAmount <= 0 Then
                    .Parameters.AddWithValue("@SubTotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@SubTotalAmount", SubTotalAmount)
                End If
                If DiscntAmount <= 0 Then
                    .Parameters.AddWithValue("@TotalAmount", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@TotalAmount", DiscntAmount)
                End If
                If DocumentNo = String.Empty Then
                    .Parameters.AddWithValue("@DocLine2Text", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine2Text", DocumentNo)
                End If
                If Remark = String.Empty Then
                    .Parameters.AddWithValue("@DocLine2Val", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DocLine2Val", Remark)
                End If
                .Parameters.AddWithValue("@UserId", Defaults.CompanyName)
                .Parameters.AddWithValue("@AmtWords", TotalAmountWrittenInWords)
                .Parameters.AddWithValue("@DeliveryTerms", DeliveryTerms)
                .Parameters.AddWithValue("@DocumentName", "SALE ORDER")
                .Parameters.AddWithValue("@DocLine1Text", DBNull.Value)
                .Parameters.AddWithValue("@DocLine1Val", DBNull.Value)
                .Parameters.AddWithValue("@PoS", State)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    Return False
                End Try
            End With
        End Using

        SqlC = String.Empty
        SqlC &= "DELETE FROM TmpDocumentParticulars"
        Using cmd0 As New Data.SqlServerCe.SqlCeCommand
            With cmd0
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = SqlC
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    Return False
                End Try
            End With
        End Using

        Dim DtblParticulars As New DataTable
        Using cmd5 As New Data.SqlServerCe.SqlCeCommand
            cmd5.Transaction = transaction
            cmd5.Connection = _connection
            cmd5.CommandType = System.Data.CommandType.Text
            cmd5.CommandText = "Select * from OnlineOrderParticulars WHERE OrderId = @Id ORDER BY ID ASC"
            cmd5.Parameters.AddWithValue("@Id", orderId)
            Using da As New Data.SqlServerCe.SqlCeDataAdapter(cmd5)
                da.Fill(DtblParticulars)
            End Using
        End Using

        If Val(SumOfIGSTAmt) > 0 Then IsIGST = True

        Dim ItemCount As Integer = 1
        Dim ItemId As String = String.Empty
        Dim ItemCode As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim Unit As String = String.Empty
        Dim Qty As String = String.Empty
        Dim BaseRate As String = String.Empty
        Dim Discount As String = String.Empty
        Dim Amount As String = String.Empty
        Dim SalesRate As String = String.Empty
        Dim CGSTRate As String = String.Empty
        Dim SGSTRate As String = String.Empty
        Dim IGSTRate As String = String.Empty
        Dim Description As String = String.Empty
        Dim MRP As String = String.Empty
        Dim NetRate As String = String.Empty
        Dim NetAmount As String = String.Empty
        ' One TmpDocumentParticulars row is written per order line, in ID order. ItemSerialNo
        ' counts from 1 in that order.
        For Each row As DataRow In DtblParticulars.Rows
            ItemId = row("ItemId").ToString
            ItemCode = row("ItemName").ToString
            ItemName = AppUtilities.GetProductPrintName(row("ItemId").ToString)
            Unit = row("Unit").ToString
            Qty = row("Qty").ToString
            BaseRate = row("SalePrice").ToString
            Amount = row("Amount").ToString
            MRP = row("MRP").ToString
            If TaxSysType = "GST" Then
                If TaxType = 1 Or TaxType = 0 Then
                    CGSTRate = row("CgstRate").ToString
                    SGSTRate = row("SgstRate").ToString
                    IGSTRate = row("IgstRate").ToString
                Else
                    CGSTRate = DBNull.Value.ToString
                    SGSTRate = DBNull.Value.ToString
                    IGSTRate = DBNull.Value.ToString
                End If
            Else
                CGSTRate = DBNull.Value.ToString
                SGSTRate = DBNull.Value.ToString
                IGSTRate = DBNull.Value.ToString
            End If
            ' The undiscounted line value feeds the "Sub Total" summary row. For example, 3 x 12.5
            ' adds 37.5000.
            Dim TmpAmt As Decimal = Val(BaseRate) * Val(Qty)
            SumQtyXRate += Math.Round(TmpAmt, 4)
            If Discount = String.Empty OrElse Val(Discount) = 0 Then
                SalesRate = Math.Round(Val(BaseRate), 4)
            Else
                ' Discount is a percentage of the base rate. For example, a base rate of 200 at 10
                ' gives 20 off, a sales rate of 180.0000, and 20 x Qty added to SumOfDiscount
                ' (rounded to 2 places).
                Dim TmpDisc As Decimal = Val(BaseRate) * Val(Discount) / 100
                SumOfDiscount += Math.Round(TmpDisc * Val(Qty), 2)
                TmpDisc = Val(BaseRate) - TmpDisc
                SalesRate = Decimal.Round(TmpDisc, 4)
            End If
            If SGSTRate <> String.Empty Then
                If Val(SGSTRate) > 0 Then
                    ' The SGST rate is applied to the discounted rate and the share is added
                    ' twice, once for CGST and once for SGST. For example, a sales rate of 100 at
                    ' 9 gives 9.0000, so NetRate is 100 + 9 + 9 = 118.0000.
                    Dim TmpCGSTAmt As Decimal = Val(SalesRate) * Val(SGSTRate)
                    TmpCGSTAmt = TmpCGSTAmt / 100
                    TmpCGSTAmt = Math.Round(TmpCGSTAmt, 4)
                    If IsIGST Then
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._gstSummary = "IGST"
                        Dim TmpIGSTAmt As Decimal = TmpCGSTAmt + TmpCGSTAmt
                    Else
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._gstSummary = "CGST"
                    End If
                    TmpCGSTAmt = Val(SalesRate) + TmpCGSTAmt + TmpCGSTAmt
                    NetRate = Decimal.Round(TmpCGSTAmt, 4)
                Else
                    If IsIGST Then
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._gstSummary = "IGST"
                    Else
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._gstSummary = "CGST"
                    End If
                    NetRate = SalesRate
                End If
            Else
                NetRate = SalesRate
            End If
            ' NetAmount is the net rate times the quantity. For example, 118 x 2 = 236.0000.
            NetAmount = Math.Round(Val(NetRate) * Val(Qty), 4)
            ' The description is cleared only when barcodes are off and the item does not allow
            ' its description to be printed.
            If Not Defaults.ShowBarcode Then
                If Not AppUtilities.IsPrintDescEnabled(ItemId) Then
                    Description = String.Empty
                End If
            End If

            Using cmd0 As New Data.SqlServerCe.SqlCeCommand
                With cmd0
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP, NetRate, NetAmount) VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP, @NetRate, @NetAmount)"
                    .Parameters.AddWithValue("@ItemSerialNo", ItemCount)
                    .Parameters.AddWithValue("@ItemName", ItemName)
                    .Parameters.AddWithValue("@Qty", Qty)
                    .Parameters.AddWithValue("@Unit", Unit)
                    .Parameters.AddWithValue("@SalePrice", BaseRate)
                    .Parameters.AddWithValue("@Discount", Discount)
                    .Parameters.AddWithValue("@Amount", Amount)
                    .Parameters.AddWithValue("@CGSTRate", CGSTRate)
                    .Parameters.AddWithValue("@SGSTRate", CGSTRate)
                    .Parameters.AddWithValue("@IGSTRate", IGSTRate)
                    .Parameters.AddWithValue("@Description", Description)
                    .Parameters.AddWithValue("@HSN", "")
                    ' An MRP that is blank or zero is stored as NULL.
                    If Val(MRP) = 0 OrElse MRP = "" Then
                        .Parameters.AddWithValue("@MRP", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@MRP", MRP)
                    End If
                    .Parameters.AddWithValue("@NetRate", NetRate)
                    .Parameters.AddWithValue("@NetAmount", NetAmount)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        Return False
                    End Try
                End With
            End Using
            ItemCount += 1
        Next

        SqlC = String.Empty
        SqlC &= "DELETE FROM TmpDocumentSubTotals"
        Using cmd0 As New Data.SqlServerCe.SqlCeCommand
            With cmd0
                .Transaction = transaction
                .Connection = _connection
                .CommandType = CommandType.Text
                .CommandText = SqlC
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    Return False
                End Try
            End With
        End Using

        ' Subtotal rows are written only for positive discount and shipping, in that order.
        If TotalDiscAmt > 0 Then
            Using cmd0 As New Data.SqlServerCe.SqlCeCommand
                With cmd0
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                    With .Parameters
                        .AddWithValue("@TotalName", "Discount (-)")
                        .AddWithValue("@TotalAmount", TotalDiscAmt)
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        Return False
                    End Try
                End With
            End Using
        End If

        If ShipCharges > 0 Then
            Using cmd0 As New Data.SqlServerCe.SqlCeCommand
                With cmd0
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)"
                    With .Parameters
                        .AddWithValue("@TotalName", "Shipping (+)")
                        .AddWithValue("@TotalAmount", ShipCharges)
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        Return False
                    End Try
                End With
            End Using
        End If

        ' The summary table is cleared and rebuilt on every call. Rows are added in this order:
        ' sub total, discount, tax, cess, shipping, round off, total. Each row except "Sub Total"
        ' appears only when its value is nonzero.
        InvoicePrinter2._totalSummaryTable.Clear()

        InvoicePrinter2._totalSummaryTable.Rows.Add("Sub Total", SumQtyXRate)

        If SumOfDiscount > 0 Then
            InvoicePrinter2._totalSummaryTable.Rows.Add("Discount (-)", SumOfDiscount)
        End If

        Dim Totaltax As Decimal = SumOfSGSTAmt + SumOfCGSTAmt + SumOfIGSTAmt

        If Totaltax > 0 Then
            InvoicePrinter2._totalSummaryTable.Rows.Add("Tax Amount (+)", Totaltax)
        End If

        If SumOfCessAmount > 0 Then
            InvoicePrinter2._totalSummaryTable.Rows.Add("Cess Amount (+)", SumOfCessAmount)
        End If

        If ShipCharges > 0 Then
            InvoicePrinter2._totalSummaryTable.Rows.Add("Shipping Amount (+)", ShipCharges)
        End If

        ' A negative round off is shown as a positive figure under the "(-)" label. For example,
        ' -0.40 is shown as "Round Off (-)" 0.40.
        If RoundOff <> 0 Then
            If RoundOff > 0 Then
                InvoicePrinter2._totalSummaryTable.Rows.Add("Round Off (+)", RoundOff)
            Else
                InvoicePrinter2._totalSummaryTable.Rows.Add("Round Off (-)", RoundOff * -1)
            End If
        End If

        If DiscntAmount > 0 Then
            InvoicePrinter2._totalSummaryTable.Rows.Add("Total Amount", DiscntAmount)
        End If

        ' CommitMode.Immediate writes the committed changes to the database file at commit time
        ' instead of deferring the flush.
        transaction.Commit(Data.SqlServerCe.CommitMode.Immediate)

        ' GSTRate is a String column, so this sort is textual. For example, "12" sorts before "5".
        gstTable.DefaultView.Sort = "GSTRate ASC"
        InvoicePrinter2._gstSummaryTable = gstTable.DefaultView.ToTable
        If _connection.State = ConnectionState.Open Then _connection.Close()

        DtblParticulars = Nothing
        gstTable = Nothing

        Return True

    End Function
End Module
