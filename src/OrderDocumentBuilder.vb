''' <summary>
''' Copies one stored document into the print staging tables TmpDocuments, TmpDocumentParticulars
''' and TmpDocumentSubTotals, and rebuilds the in-memory total and GST summary tables of
''' InvoicePrinter2 that the print layout reads. PrepareOrderDocument does this inline for an online
''' order. Each other Prepare…Document method passes its register's header, line and sub-total
''' queries to PrepareDocument, which reads through ReadTable and writes through RunCommand. All of
''' these share the module-level _connection and one SqlCe transaction per call. Every call deletes
''' the previously staged rows before inserting, so only one document is staged at a time. In
''' PREVIEW mode the methods also set fields of PrintPreviewForm2.
''' </summary>
Module OrderDocumentBuilder
    ''' <summary>
    ''' Shared by every Prepare method. Each one opens it at the start and closes it before
    ''' returning. A second Prepare call made while it is still open would fail, because ADO.NET's
    ''' Open throws on a connection that is already open.
    ''' </summary>
    Private _connection As Data.SqlServerCe.SqlCeConnection = New Data.SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    Private _message As String = String.Empty
    ''' <summary>
    ''' Label text that PrepareDocument puts in front of a line's serial number in the printed
    ''' description. Callers set it before they call a Prepare method.
    ''' </summary>
    Friend _notes As String = String.Empty
    Friend _label As String = String.Empty
    Friend _isReady As Boolean = False

    ''' <summary>
    ''' Builds a fresh connection from the current connection string. The previous connection object
    ''' is not closed here, so call this only while no Prepare method has the connection open.
    ''' </summary>
    Public Sub ResetConnection()
        _connection = New Data.SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
    End Sub

    ''' <summary>
    ''' Stages one OnlineOrders record and its OnlineOrderParticulars lines as a "SALE ORDER". It
    ''' returns False when the order does not exist or a statement fails. It returns True only after
    ''' the commit. Because TaxSysType is always "Non GST" here, every line's rates come out empty
    ''' and each line's NetRate equals its SalesRate.
    ''' </summary>
    Public Function PrepareOrderDocument(ByVal orderId As String, ByVal printMode As String) As Boolean
        ' The print tables take their columns from PrepareReports, once.
        If InvoicePrinter2._tablesInitialized = False Then
            InvoicePrinter2.PrepareReports()
            InvoicePrinter2._tablesInitialized = True
        End If

        ' Same six columns that PrepareDocument fills. This method adds no rows, so
        ' InvoicePrinter2._gstSummaryTable gets these columns with no rows.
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
        ' The connection must be open before BeginTransaction. Every command below enlists in this
        ' transaction, and the Finally block closes the connection on every way out.
        _connection.Open()
        Dim transaction As Data.SqlServerCe.SqlCeTransaction
        transaction = _connection.BeginTransaction()
        Try
            Using cmd5 As New Data.SqlServerCe.SqlCeCommand
                cmd5.Transaction = transaction
                cmd5.Connection = _connection
                cmd5.CommandType = CommandType.Text
                ' @Id is bound by name. Only the first row read is used, so a duplicate OrderId
                ' would stage only the first match.
                cmd5.CommandText = "Select * from OnlineOrders WHERE OrderId = @Id"
                cmd5.Parameters.AddWithValue("Id", orderId)
                Using dr As Data.SqlServerCe.SqlCeDataReader = cmd5.ExecuteReader
                    ' A missing order returns False before any DELETE runs, so the previously
                    ' staged document stays in the temp tables.
                    If dr.Read = True Then
                        ' Fixed for online orders. It makes the tax-rate branch in the line loop
                        ' fall through to empty rates and sets the preview's tax mode.
                        TaxSysType = "Non GST"
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._taxMode = TaxSysType
                        If dr.Item("OrderId") IsNot DBNull.Value Then
                            NewId = dr.Item("OrderId").ToString
                        End If
                        If dr.Item("TranDate") IsNot DBNull.Value Then
                            ' A NULL TranDate leaves TranDate at the Date type's default value,
                            ' which is what then gets inserted.
                            TranDate = dr.Item("TranDate")
                        End If
                        If dr.Item("ClientName") IsNot DBNull.Value Then
                            ClientName = dr.Item("ClientName").ToString
                        End If
                        If dr.Item("ContactNo") IsNot DBNull.Value Then
                            ContactNo = dr.Item("ContactNo").ToString
                            ' In preview, the contact number is what fills the form's _companyName
                            ' field.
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
                            ' The order's stored OrderAmount is the grand total. It is inserted as
                            ' TotalAmount, converted to words, and shown as "Total Amount" in the
                            ' summary.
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
                            ' The coupon code is printed in the DeliveryTerms slot of the header.
                            DeliveryTerms = dr.Item("CouponCode").ToString
                        End If
                        TaxType = 0
                        If printMode = "PREVIEW" Then My.Forms.PrintPreviewForm2._taxRate = TaxType
                    Else
                        ' The reader is closed before the connection. The If guard lets the
                        ' Finally block check State again without closing twice.
                        dr.Close()
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        Return False
                    End If
                End Using
            End Using

            ' Reverses the order total to a pre-charges value: total less shipping plus discount,
            ' rounded to 2 places. Example: OrderAmount 1050, ShippingCharge 50, DiscountAmt 100
            ' gives 1100.
            SubTotalAmount = Math.Round((DiscntAmount - ShipCharges) + TotalDiscAmt, 2)

            ' An order with no state takes Defaults.SmtpHost. The same value is later written to
            ' both State and PoS.
            If State = String.Empty Then State = Defaults.SmtpHost

            Dim TotalAmountWrittenInWords As String = String.Empty

            ' Whole amounts go to ConvertAmountToWords as Integer, others as Decimal. Example:
            ' 1050.00 equals Convert.ToInt32 = 1050, so the Integer call is used. 1050.75 converts
            ' to 1051 and is unequal, so the Decimal call is used. An amount beyond Int32 range
            ' makes Convert.ToInt32 throw OverflowException. That exception is not caught here and
            ' leaves through the Finally block.
            If DiscntAmount = Convert.ToInt32(DiscntAmount) Then
                TotalAmountWrittenInWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(DiscntAmount))
            Else
                TotalAmountWrittenInWords = AppUtilities.ConvertAmountToWords(DiscntAmount)
            End If

            SqlC = String.Empty
            ' Staging keeps one document only, so all earlier header rows are removed inside the
            ' same transaction.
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
                        ' Returning False here happens before any Commit, so nothing staged by
                        ' this call becomes permanent.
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
                    ' Typed as DateTime explicitly instead of through AddWithValue.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = TranDate
                    .Parameters.AddWithValue("@ClientName", ClientName)
                    .Parameters.AddWithValue("@MobileNo", ContactNo)
                    .Parameters.AddWithValue("@Address", Address)
                    .Parameters.AddWithValue("@State", State)
                    ' Empty GSTIN and non-positive amounts are stored as NULL. DocumentNo and
                    ' Remark are never assigned in this method, so DocLine2Text and DocLine2Val
                    ' are always NULL here.
                    If GSTIN = "" Then
                        .Parameters.AddWithValue("@GSTIN", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@GSTIN", GSTIN)
                    End If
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
                    ' The company name is stored in the UserId column of the header.
                    .Parameters.AddWithValue("@UserId", Defaults.CompanyName)
                    .Parameters.AddWithValue("@AmtWords", TotalAmountWrittenInWords)
                    .Parameters.AddWithValue("@DeliveryTerms", DeliveryTerms)
                    .Parameters.AddWithValue("@DocumentName", "SALE ORDER")
                    .Parameters.AddWithValue("@DocLine1Text", DBNull.Value)
                    .Parameters.AddWithValue("@DocLine1Val", DBNull.Value)
                    ' The place of supply is the bare state text here, without the state-number
                    ' prefix that PrepareDocument adds.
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
            ' Cleared in the same transaction, so a failure later in this method does not leave
            ' half of the old lines and half of the new.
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
                ' Ordering by ID fixes the printed ItemSerialNo numbering, 1 to n in entry order.
                cmd5.CommandText = "Select * from OnlineOrderParticulars WHERE OrderId = @Id ORDER BY ID ASC"
                cmd5.Parameters.AddWithValue("@Id", orderId)
                Using da As New Data.SqlServerCe.SqlCeDataAdapter(cmd5)
                    da.Fill(DtblParticulars)
                End Using
            End Using

            ' SumOfIGSTAmt has not been added to at this point, so IsIGST stays False and the
            ' "CGST" preview label is the one set below.
            If Val(SumOfIGSTAmt) > 0 Then IsIGST = True

            ' Serial number of the next line to insert. It advances only after a successful
            ' insert.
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
            For Each row As DataRow In DtblParticulars.Rows
                ItemId = row("ItemId").ToString
                ' ItemCode holds the stored item name. The printed name comes from
                ' GetProductPrintName, looked up by ItemId.
                ItemCode = row("ItemName").ToString
                ItemName = AppUtilities.GetProductPrintName(row("ItemId").ToString)
                Unit = row("Unit").ToString
                Qty = row("Qty").ToString
                BaseRate = row("SalePrice").ToString
                Amount = row("Amount").ToString
                MRP = row("MRP").ToString
                ' Rates are read only for "GST" documents with TaxType 0 or 1.
                ' DBNull.Value.ToString gives an empty string, so the other branches leave the
                ' three rates empty.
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
                ' Val parses the leading number of each text with a period as the decimal
                ' separator. Example: SalePrice "120.5" and Qty "3" give 361.5, which is added to
                ' SumQtyXRate rounded to 4 places.
                Dim TmpAmt As Decimal = Val(BaseRate) * Val(Qty)
                SumQtyXRate += Math.Round(TmpAmt, 4)
                ' Discount is a percentage of the rate. Example: rate 200 at 10% gives TmpDisc 20;
                ' 20 × qty is added to SumOfDiscount, and SalesRate becomes 180. With no discount,
                ' SalesRate is the base rate rounded to 4 places, kept as text.
                If Discount = String.Empty OrElse Val(Discount) = 0 Then
                    SalesRate = Math.Round(Val(BaseRate), 4)
                Else
                    Dim TmpDisc As Decimal = Val(BaseRate) * Val(Discount) / 100
                    SumOfDiscount += Math.Round(TmpDisc * Val(Qty), 2)
                    TmpDisc = Val(BaseRate) - TmpDisc
                    SalesRate = Decimal.Round(TmpDisc, 4)
                End If
                ' With a positive SGST rate, NetRate adds the per-unit tax twice, once for CGST
                ' and once for SGST. Example: SalesRate 180 at 9% gives 16.2 each, so NetRate is
                ' 212.4. Otherwise NetRate is the sales rate.
                If SGSTRate <> String.Empty Then
                    If Val(SGSTRate) > 0 Then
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
                ' Example: NetRate 212.4 × Qty 3 gives NetAmount 637.2.
                NetAmount = Math.Round(Val(NetRate) * Val(Qty), 4)
                ' The description is cleared when the barcode setting is off and the product's own
                ' description printing is off.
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
                        ' Online order lines print with an empty HSN.
                        .Parameters.AddWithValue("@HSN", "")
                        ' Val("") is 0, so the first test already covers empty text. Example: MRP
                        ' "0.00" is stored as NULL.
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
            ' Old sub-total rows go first, so only this order's discount and shipping rows remain.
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

            ' Rows are added only when positive, with discount before shipping.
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

            ' The in-memory summary is rebuilt from scratch on each call. It is filled before the
            ' Commit, so it is already replaced if the commit itself throws.
            InvoicePrinter2._totalSummaryTable.Clear()

            ' "Sub Total" is always present. It is the undiscounted quantity × rate total from the
            ' line loop.
            InvoicePrinter2._totalSummaryTable.Rows.Add("Sub Total", SumQtyXRate)

            If SumOfDiscount > 0 Then
                InvoicePrinter2._totalSummaryTable.Rows.Add("Discount (-)", SumOfDiscount)
            End If

            ' None of the three tax sums is added to in this method, so the "Tax Amount (+)" row
            ' is not produced for online orders.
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

            ' A negative round-off is shown as a positive figure under a "(-)" label. Example:
            ' -0.40 prints as "Round Off (-)" 0.40.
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

            ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database file
            ' at once, instead of deferring it.
            transaction.Commit(Data.SqlServerCe.CommitMode.Immediate)

            ' GSTRate is a String column, so the sort is textual: "12" comes before "5".
            gstTable.DefaultView.Sort = "GSTRate ASC"
            ' ToTable copies the rows in view order into a new table, which becomes the layout's
            ' GST summary.
            InvoicePrinter2._gstSummaryTable = gstTable.DefaultView.ToTable
            If _connection.State = ConnectionState.Open Then _connection.Close()

            DtblParticulars = Nothing
            gstTable = Nothing
        Finally
            ' Whatever happens, the transaction ends here: closing the connection rolls back one
            ' not committed, so the data file is not left locked for later writes.
            If _connection.State = ConnectionState.Open Then _connection.Close()
        End Try

        ' Reached only after the commit, because every failure path above returns False first.
        ' Uncaught exceptions pass through the Finally block instead.
        Return True

    End Function

    ' The column lists that every sale-side document shares. Each query names its own columns with
    ' the aliases that PrepareDocument reads, so the registers differ only in table and column names.
    Private Const SaleTotals As String = "SubTotalAmount, TotalAmount, CgstAmt, SgstAmt, IgstAmt, CessAmt, ShippingAmt, RoundOff, DeliveryTerms, DocReference, DocReferenceNo, DocTaxMethod"
    ''' <summary>
    ''' Common start of the sale-side line queries. Callers append ", SerialNo" where the register
    ''' keeps serials, then the FROM clause. SalePrice is renamed Price because PrepareDocument
    ''' reads Price.
    ''' </summary>
    Private Const SaleLines As String = "Select ItemId, Qty, Unit, UIQty, UIUoM, SalePrice AS Price, Discount, Amount, CGSTRate, IGSTRate, CessRate, Description, MRP"

    ''' <summary>
    ''' invoiceId is the SaleInvoices Id. _label and _isReady, which the callers set just before,
    ''' are not read here, as PrepareOrderDocument reads them neither: each line carries both its
    ''' stored amount (Amount) and its amount with tax (NetAmount) for the layout to print. A serial
    ''' number is printed after the _notes label, and the paid amount is the invoice's payments.
    ''' </summary>
    Public Function PrepareInvoiceDocument(ByVal invoiceId As String, ByVal printMode As String) As Boolean
        ' The shipping join is filtered by @DocType, which ReadTable binds to documentName, here
        ' "INVOICE". LEFT JOINs keep an invoice that has no shipping or transport row; those
        ' columns then read as empty and are stored as NULL. AmtPaid sums only payments not marked
        ' deleted. With no payments it is NULL and becomes 0.
        Return PrepareDocument(invoiceId, printMode, "INVOICE", String.Empty,
            "Select S.InvoiceNo AS DocumentNo, S.TranDate, S.ClientName, S.MobileNo, S.Address, S.ClientGSTIN AS GSTIN, S.ClientState AS State, S.InvoiceType AS DocType, S.SubTotalAmount, S.TotalAmount, S.CgstAmt, S.SgstAmt, S.IgstAmt, S.CessAmt, S.ShippingAmt, S.RoundOff, S.TCS, S.TCSAmt, S.DeliveryTerms, S.DocReference, S.DocReferenceNo, S.DocTaxMethod, S.SoldBy, S.AccountId, S.POOrder AS POOrderNo, S.EWayBillNo, " &
            "H.ClientName AS ShippingName, H.Address AS ShippingAddress, H.City AS ShippingCity, H.PIN AS ShippingPIN, H.ContactNo AS ShippingContactNo, H.State AS ShippingState, X.VehicleNo, X.Shipping AS TransportMode, (Select SUM(Amount) from PaymentRegister where InvoiceTranId = @Id and Deleted = 0) AS AmtPaid " &
            "from SaleInvoices S LEFT JOIN ShippingRegister H ON H.DocID = S.Id and H.DocType = @DocType LEFT JOIN ProductPurchaseExtras X ON X.InvoiceId = S.Id where S.Id = @Id",
            SaleLines & ", SerialNo from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from SaleInvoiceSubTotals where InvoiceTranId = @Id")
    End Function

    Public Function PrepareQuotationDocument(ByVal quotationId As String, ByVal printMode As String) As Boolean
        Return PrepareDocument(quotationId, printMode, "QUOTATION", "Valid Until",
            "Select QuotationNo AS DocumentNo, TranDate, ClientName, MobileNo, Address, ClientGSTIN AS GSTIN, State, QuotationType AS DocType, ValidTill, " & SaleTotals & " from QuotationRegister where Id = @Id",
            SaleLines & " from QuotationParticulars where QuotTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from QuotationSubTotals where QuotationTranId = @Id")
    End Function

    Public Function PrepareProformaDocument(ByVal proformaId As String, ByVal printMode As String) As Boolean
        ' Same shape as the quotation, read from the proforma registers.
        Return PrepareDocument(proformaId, printMode, "PROFORMA INVOICE", "Valid Until",
            "Select PerformaInvNo AS DocumentNo, TranDate, ClientName, MobileNo, Address, ClientGSTIN AS GSTIN, State, InvoiceType AS DocType, ValidTill, " & SaleTotals & " from PerformaInvoiceRegister where Id = @Id",
            SaleLines & " from PerformaInvParticulars where PInvTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from PerformaInvoiceSubTotals where PerInvTranId = @Id")
    End Function

    Public Function PrepareSaleOrderDocument(ByVal orderId As String, ByVal printMode As String) As Boolean
        ' Stored sale orders use the same date line as quotations.
        Return PrepareDocument(orderId, printMode, "SALE ORDER", "Valid Until",
            "Select OrderNo AS DocumentNo, TranDate, ClientName, MobileNo, Address, ClientGSTIN AS GSTIN, State, OrderType AS DocType, ValidTill, " & SaleTotals & " from SaleOrderRegister where Id = @Id",
            SaleLines & " from SaleOrderParticulars where OrderTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from SaleOrderSubTotals where OrderTranId = @Id")
    End Function

    Public Function PrepareDeliveryNoteDocument(ByVal noteId As String, ByVal printMode As String) As Boolean
        ' ShippingDate is renamed ValidTill so that the date-line path in PrepareDocument prints
        ' it under "Shipping Date".
        Return PrepareDocument(noteId, printMode, "DELIVERY NOTE", "Shipping Date",
            "Select NoteNo AS DocumentNo, TranDate, ClientName, MobileNo, Address, ClientGSTIN AS GSTIN, State, NoteType AS DocType, ShippingDate AS ValidTill, " & SaleTotals & " from DeliveryNoteRegister where Id = @Id",
            SaleLines & " from DeliveryNoteParticulars where NoteTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from DeliveryNoteSubTotals where NoteTranId = @Id")
    End Function

    ''' <summary>
    ''' A sale return prints as a credit note, as the sale return form prints it when it saves.
    ''' </summary>
    Public Function PrepareSaleReturnDocument(ByVal returnId As String, ByVal printMode As String) As Boolean
        Return PrepareDocument(returnId, printMode, "CREDIT NOTE", String.Empty,
            "Select ReturnNo AS DocumentNo, TranDate, ClientName, MobileNo, Address, ClientGSTIN AS GSTIN, ClientState AS State, ReturnType AS DocType, " & SaleTotals & " from SaleReturns where Id = @Id",
            SaleLines & ", SerialNo from SaleReturnParticulars where ReturnTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from SaleReturnSubTotals where ReturnTranId = @Id")
    End Function

    Public Function PrepareCreditNoteDocument(ByVal noteId As String, ByVal printMode As String) As Boolean
        ' Credit notes select SerialNo, so serials print after the _notes label.
        Return PrepareDocument(noteId, printMode, "CREDIT NOTE", String.Empty,
            "Select NoteNo AS DocumentNo, TranDate, ClientName, MobileNo, Address, ClientGSTIN AS GSTIN, ClientState AS State, NoteType AS DocType, " & SaleTotals & " from CreditNotes where Id = @Id",
            SaleLines & ", SerialNo from CreditNoteParticulars where NoteTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from CreditNoteSubTotals where NoteTranId = @Id")
    End Function

    Public Function PrepareDebitNoteDocument(ByVal noteId As String, ByVal printMode As String) As Boolean
        ' Same shape as the credit note, read from the debit note registers.
        Return PrepareDocument(noteId, printMode, "DEBIT NOTE", String.Empty,
            "Select NoteNo AS DocumentNo, TranDate, ClientName, MobileNo, Address, ClientGSTIN AS GSTIN, ClientState AS State, NoteType AS DocType, " & SaleTotals & " from DebitNotes where Id = @Id",
            SaleLines & ", SerialNo from DebitNoteParticulars where NoteTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from DebitNoteSubTotals where NoteTranId = @Id")
    End Function

    Public Function PreparePurchaseOrderDocument(ByVal orderId As String, ByVal printMode As String) As Boolean
        ' The supplier is renamed ClientName so the shared header insert can take it. The line
        ' query has no UIQty, UIUoM or SerialNo, so Qty and Unit fall back to the stored columns.
        Return PrepareDocument(orderId, printMode, "PURCHASE ORDER", "Valid Till",
            "Select OrderNo AS DocumentNo, TranDate, SupplierName AS ClientName, MobileNo, Address, GSTIN, State, OrderType AS DocType, ValidTill, " & SaleTotals & " from PurchaseOrders where Id = @Id",
            "Select ItemId, Qty, Unit, PurchasePrice AS Price, Discount, Amount, CGSTRate, IGSTRate, CessRate, Description, MRP from PurchaseOrderParticulars where OrderTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from PurchaseOrderSubTotals where OrderTranId = @Id")
    End Function

    ''' <summary>
    ''' An expense line prints the name and HSN stored with it, since its item is not a product.
    ''' </summary>
    Public Function PrepareExpenseDocument(ByVal expenseId As String, ByVal printMode As String) As Boolean
        ' The only line query that gives PrintName, so FromProducts is False and stored
        ' descriptions are kept. It has no MRP column, so MRP reads as 0 and is stored as NULL.
        Return PrepareDocument(expenseId, printMode, "INDIRECT EXPENSE", String.Empty,
            "Select PurchaseBillNo AS DocumentNo, TranDate, SupplierName AS ClientName, MobileNo, Address, GSTIN, State, ExpenseType AS DocType, POOrderNo, " & SaleTotals & " from IndirectExpenses where Id = @Id",
            "Select ItemId, ItemName AS PrintName, HSN, Qty, Unit, PurchasePrice AS Price, Discount, Amount, CGSTRate, IGSTRate, CessRate, Description from IndirectExpParticulars where IndirectTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            "Select TotalName, TotalAmount from IndirectExpSubTotals where IndirectTranId = @Id")
    End Function

    ''' <summary>
    ''' A purchase keeps no summary rows, so they are worked out from its lines and amounts. The
    ''' supplier's details come from SupplierRegister.
    ''' </summary>
    Public Function PreparePurchaseDocument(ByVal purchaseId As String, ByVal printMode As String) As Boolean
        ' subTotalsQuery is empty, so the sub-total rows are built from the GST groups and header
        ' amounts. It is the only line query with PriceBeforeDiscount, which then becomes the
        ' printed base rate. Its header DiscountAmt adds a "Discount (-)" row.
        Return PrepareDocument(purchaseId, printMode, "PURCHASE BILL", String.Empty,
            "Select P.PBillNo AS DocumentNo, P.PurchaseDate AS TranDate, S.CompanyName AS ClientName, S.ContactNo AS MobileNo, S.Address, S.Gstin AS GSTIN, P.PlaceofSupply AS State, P.PurchaseType AS DocType, P.SubTotal AS SubTotalAmount, P.TotalAmount, P.CGST AS CgstAmt, P.SGST AS SgstAmt, P.IGST AS IgstAmt, P.CessAmt, P.ShippingAmt, P.DiscountAmt, P.RoundOff, P.TCS, P.TCSAmt, P.TaxMethod AS DocTaxMethod, P.PONumber AS POOrderNo, P.EWayBill AS EWayBillNo " &
            "from ProductPurchases P LEFT JOIN SupplierRegister S ON S.Id = P.SupplierId where P.Id = @Id",
            "Select ProductId AS ItemId, Qty, UoM AS Unit, PurchasePrice AS Price, PriceBeforeDiscount, Discount, TotalPrice AS Amount, CGSTRate, IGSTRate, CessRate, Description from PurchaseParticulars where PurchaseTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            String.Empty)
    End Function

    Public Function PreparePurchaseReturnDocument(ByVal returnId As String, ByVal printMode As String) As Boolean
        ' Like the purchase, but without PriceBeforeDiscount, so the rate printed is the stored
        ' purchase price.
        Return PrepareDocument(returnId, printMode, "PURCHASE RETURN", String.Empty,
            "Select R.ReturnId AS DocumentNo, R.ReturnDate AS TranDate, S.CompanyName AS ClientName, S.ContactNo AS MobileNo, S.Address, S.Gstin AS GSTIN, R.PlaceofSupply AS State, R.ReturnType AS DocType, R.SubTotal AS SubTotalAmount, R.TotalAmount, R.CGST AS CgstAmt, R.SGST AS SgstAmt, R.IGST AS IgstAmt, R.CessAmt, R.ShippingAmt, R.DiscountAmt, R.RoundOff, R.TCS, R.TCSAmt, R.TaxMethod AS DocTaxMethod " &
            "from ProductPurchaseReturns R LEFT JOIN SupplierRegister S ON S.Id = R.SupplierId where R.Id = @Id",
            "Select ProductId AS ItemId, Qty, UoM AS Unit, PurchasePrice AS Price, Discount, TotalPrice AS Amount, CGSTRate, IGSTRate, CessRate, Description from PurchaseReturnParticulars where ReturnTranId = @Id and Deleted = 0 ORDER BY Id ASC",
            String.Empty)
    End Function

    ''' <summary>
    ''' Fills TmpDocuments, TmpDocumentParticulars, TmpDocumentSubTotals and the summary tables of
    ''' InvoicePrinter2 from one stored document, as PrepareOrderDocument does for an online order,
    ''' in one transaction. The three queries take @Id (the document's record id) and may take
    ''' @DocType (documentName). Returns False, leaving the previous document in place, when the
    ''' document is missing or a step fails. dateLineText, where given, labels the header's ValidTill
    ''' date on the first document line and moves the reference to the second. subTotalsQuery empty:
    ''' the summary rows are worked out from the lines and the header's amounts.
    ''' </summary>
    Private Function PrepareDocument(ByVal docId As String, ByVal printMode As String, ByVal documentName As String, ByVal dateLineText As String, ByVal headerQuery As String, ByVal particularsQuery As String, ByVal subTotalsQuery As String) As Boolean
        Dim header As DataTable
        Dim particulars As DataTable
        ' Stays Nothing when no sub-total query is given. That choice selects the computed
        ' sub-total path later.
        Dim storedTotals As DataTable = Nothing
        ' The print tables take their columns from PrepareReports, once.
        If InvoicePrinter2._tablesInitialized = False Then
            InvoicePrinter2.PrepareReports()
            InvoicePrinter2._tablesInitialized = True
        End If
        ' Opened before BeginTransaction. Every read and write below uses this transaction.
        _connection.Open()
        Dim transaction As Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        Try
            ' All three reads happen before any DELETE. A failing query therefore returns False
            ' with the previously staged document still in place.
            header = ReadTable(transaction, headerQuery, docId, documentName)
            particulars = ReadTable(transaction, particularsQuery, docId, documentName)
            If subTotalsQuery <> String.Empty Then storedTotals = ReadTable(transaction, subTotalsQuery, docId, documentName)
        Catch ex As Exception
            If _connection.State = ConnectionState.Open Then _connection.Close()
            Return False
        End Try
        ' A missing document returns False, after closing the connection the reads left open.
        If header.Rows.Count = 0 Then
            If _connection.State = ConnectionState.Open Then _connection.Close()
            Return False
        End If
        ' Only the first header row is used.
        Dim doc As DataRow = header.Rows(0)

        ' Field returns empty text for a NULL or absent column, so registers without, for example,
        ' TCSAmt get 0 from Val.
        Dim DocType As String = Field(doc, "DocType")
        Dim TaxMethod As String = Field(doc, "DocTaxMethod")
        Dim ContactNo As String = Field(doc, "MobileNo")
        Dim State As String = Field(doc, "State")
        Dim CgstAmt As Decimal = Val(Field(doc, "CgstAmt"))
        Dim SgstAmt As Decimal = Val(Field(doc, "SgstAmt"))
        Dim IgstAmt As Decimal = Val(Field(doc, "IgstAmt"))
        Dim CessAmt As Decimal = Val(Field(doc, "CessAmt"))
        Dim ShipCharges As Decimal = Val(Field(doc, "ShippingAmt"))
        Dim TcsAmt As Decimal = Val(Field(doc, "TCSAmt"))
        Dim RoundOff As Decimal = Val(Field(doc, "RoundOff"))
        Dim TotalAmount As Decimal = Val(Field(doc, "TotalAmount"))
        ' Line rates are printed and summed only for GST documents whose tax method is 0 or 1, as
        ' the forms store them. IGST applies when it is the only tax on the document.
        Dim IsTaxed As Boolean = DocType = "GST" AndAlso (Val(TaxMethod) = 0 OrElse Val(TaxMethod) = 1)
        ' Example: IgstAmt 90 with CgstAmt 0 gives IGST; IgstAmt 90 with CgstAmt 45 does not.
        Dim IsIGST As Boolean = IgstAmt > 0 AndAlso CgstAmt = 0
        ' A header with no state takes Defaults.SmtpHost, which then also feeds PoS.
        If State = String.Empty Then State = Defaults.SmtpHost

        If printMode = "PREVIEW" Then
            My.Forms.PrintPreviewForm2._taxMode = DocType
            ' Val of an empty tax method is 0, so the preview shows "0" when the register keeps
            ' none.
            My.Forms.PrintPreviewForm2._taxRate = CStr(Val(TaxMethod))
            My.Forms.PrintPreviewForm2._companyName = ContactNo
            My.Forms.PrintPreviewForm2._totalAmount = TotalAmount
            If Not IsTaxed Then
                My.Forms.PrintPreviewForm2._gstSummary = "NONE"
            ElseIf IsIGST Then
                My.Forms.PrintPreviewForm2._gstSummary = "IGST"
            Else
                My.Forms.PrintPreviewForm2._gstSummary = "CGST"
            End If
        End If

        ' An invoice is titled by its type as the billing screen titles it when it saves.
        Dim PrintedName As String = documentName
        If documentName = "INVOICE" Then
            If DocType = "GST" Then PrintedName = "TAX INVOICE"
            ' Only "INVOICE" is retitled. Example: a "Bill of Supply" invoice with tax method 1
            ' keeps the title "INVOICE".
            If DocType = "Bill of Supply" AndAlso Val(TaxMethod) <> 1 Then PrintedName = "BILL OF SUPPLY"
        End If

        Dim Line1Text As String = Field(doc, "DocReference")
        Dim Line1Val As String = Field(doc, "DocReferenceNo")
        Dim Line2Text As String = String.Empty
        Dim Line2Val As String = String.Empty
        If dateLineText <> String.Empty Then
            Line2Text = Line1Text
            Line2Val = Line1Val
            Line1Text = dateLineText
            Line1Val = String.Empty
            ' Reads doc("ValidTill") directly, so every query given a dateLineText must select a
            ' ValidTill column; DataRow throws on an unknown column. A NULL or non-date value
            ' leaves Line1Val empty, which is stored as NULL.
            If doc("ValidTill") IsNot DBNull.Value AndAlso IsDate(doc("ValidTill")) Then Line1Val = Format(CDate(doc("ValidTill")), "dd-MM-yyyy")
        ElseIf Defaults.ExportPdf AndAlso Field(doc, "AccountId") <> String.Empty Then
            ' The customer's balance, as the billing screen prints it: a negative balance is owed.
            Dim Balance As Decimal = BillingData.GetAccountBalance(Field(doc, "AccountId"), "CLIENT")
            Line2Text = "Net Outstanding"
            If Balance < 0 Then
                ' Formatted with Indian digit grouping. Example: a balance of -250000 prints as
                ' the currency symbol, then "2,50,000.00 Dr".
                Line2Val = Defaults.CurrencySymbol & " " & (Balance * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Dr"
            Else
                Line2Val = Defaults.CurrencySymbol & " " & Balance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Cr"
            End If
        End If

        Dim SoldBy As String = String.Empty
        ' The employee name is looked up only when Defaults.ShowDiscountColumn is on and the
        ' header has a SoldBy value.
        If Defaults.ShowDiscountColumn AndAlso Field(doc, "SoldBy") <> String.Empty Then SoldBy = AppUtilities.GetEmployeeName(Field(doc, "SoldBy"))
        Dim AmtPaid As Decimal = 0
        ' The paid amount is printed only when Defaults.ShowHsnColumn is on and payments are
        ' positive; otherwise 0 is stored.
        If Defaults.ShowHsnColumn AndAlso Val(Field(doc, "AmtPaid")) > 0 Then AmtPaid = Val(Field(doc, "AmtPaid"))
        ' Joins only the non-empty parts. Example: parts "A", "" and "C" give "A, C". All-empty
        ' parts give an empty string, which is stored as NULL.
        Dim ShippingAddress As String = String.Join(", ", New String() {Field(doc, "ShippingAddress"), Field(doc, "ShippingCity"), Field(doc, "ShippingPIN")}.Where(Function(s) s <> String.Empty))
        Dim PoS As String = State
        ' Any type but "Non GST" prefixes the state number. A state numbered N prints as "N-"
        ' followed by the state.
        If DocType <> "Non GST" Then PoS = BillingData.GetStateNo(State) & "-" & State

        ' RunCommand has already closed the connection when it returns False, so the uncommitted
        ' DELETE does not take effect.
        If Not RunCommand(transaction, "DELETE FROM TmpDocuments") Then Return False
        ' Parameters follow as name and value pairs. TranDate is passed as the raw column value,
        ' so a NULL date stays NULL. The amount in words always comes from the Decimal
        ' TotalAmount.
        If Not RunCommand(transaction, "INSERT INTO TmpDocuments (DocumentNo, TranDate, ClientName, MobileNo, Address, State, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, DeliveryTerms, DocumentName, DocLine1Text, DocLine1Val, DocLine2Text, DocLine2Val, PoS, SoldBy, AmtPaid, ShippingName, ShippingAddress, ShippingContactNo, ShippingState, POOrderNo, VehicleNo, TransportMode, EWayBillNo) " &
                "VALUES (@DocumentNo, @TranDate, @ClientName, @MobileNo, @Address, @State, @GSTIN, @SubTotalAmount, @TotalAmount, @UserId, @AmtWords, @DeliveryTerms, @DocumentName, @DocLine1Text, @DocLine1Val, @DocLine2Text, @DocLine2Val, @PoS, @SoldBy, @AmtPaid, @ShippingName, @ShippingAddress, @ShippingContactNo, @ShippingState, @POOrderNo, @VehicleNo, @TransportMode, @EWayBillNo)",
                "@DocumentNo", Field(doc, "DocumentNo"), "@TranDate", doc("TranDate"), "@ClientName", Field(doc, "ClientName"), "@MobileNo", ContactNo,
                "@Address", Field(doc, "Address"), "@State", State, "@GSTIN", NullIfEmpty(Field(doc, "GSTIN")),
                "@SubTotalAmount", NullIfNotPositive(Val(Field(doc, "SubTotalAmount"))), "@TotalAmount", NullIfNotPositive(TotalAmount),
                "@UserId", Defaults.CompanyName, "@AmtWords", AppUtilities.ConvertAmountToWords(TotalAmount), "@DeliveryTerms", Field(doc, "DeliveryTerms"),
                "@DocumentName", PrintedName, "@DocLine1Text", NullIfEmpty(Line1Text), "@DocLine1Val", NullIfEmpty(Line1Val),
                "@DocLine2Text", NullIfEmpty(Line2Text), "@DocLine2Val", NullIfEmpty(Line2Val), "@PoS", PoS, "@SoldBy", SoldBy, "@AmtPaid", AmtPaid,
                "@ShippingName", NullIfEmpty(Field(doc, "ShippingName")), "@ShippingAddress", NullIfEmpty(ShippingAddress),
                "@ShippingContactNo", NullIfEmpty(Field(doc, "ShippingContactNo")), "@ShippingState", NullIfEmpty(Field(doc, "ShippingState")),
                "@POOrderNo", NullIfEmpty(Field(doc, "POOrderNo")), "@VehicleNo", NullIfEmpty(Field(doc, "VehicleNo")),
                "@TransportMode", NullIfEmpty(Field(doc, "TransportMode")), "@EWayBillNo", NullIfEmpty(Field(doc, "EWayBillNo"))) Then Return False

        ' Lines are cleared inside the transaction, after the header insert has succeeded.
        If Not RunCommand(transaction, "DELETE FROM TmpDocumentParticulars") Then Return False

        ' One summary row for each HSN and rate, sorted by rate as PrepareOrderDocument sorts it.
        Dim gstTable As New DataTable
        gstTable.Columns.Add("HSN", GetType(String))
        gstTable.Columns.Add("GSTRate", GetType(String))
        gstTable.Columns.Add("Amount", GetType(Decimal))
        gstTable.Columns.Add("CGSTAmt", GetType(Decimal))
        gstTable.Columns.Add("SGSTAmt", GetType(Decimal))
        gstTable.Columns.Add("IGSTAmt", GetType(Decimal))

        ' Lines read their print name and HSN from the product unless the query gives them.
        Dim FromProducts As Boolean = Not particulars.Columns.Contains("PrintName")
        Dim SumQtyXRate As Decimal = 0
        Dim ItemCount As Integer = 1
        For Each row As DataRow In particulars.Rows
            Dim ItemId As String = Field(row, "ItemId")
            Dim ItemName As String = Field(row, "PrintName")
            Dim HSN As String = Field(row, "HSN")
            Dim Description As String = Field(row, "Description")
            If FromProducts Then
                ItemName = AppUtilities.GetProductPrintName(ItemId)
                HSN = AppUtilities.GetProductHsn(ItemId)
                ' Product-backed lines drop their description unless the product enables
                ' description printing.
                If Not AppUtilities.IsPrintDescEnabled(ItemId) Then Description = String.Empty
            End If
            ' Only the invoice, sale return, credit note and debit note queries select SerialNo.
            ' Example: description "Blue" and serial "X1" print as "Blue", then a new line with
            ' the _notes label followed by "X1".
            If Field(row, "SerialNo") <> String.Empty AndAlso AppUtilities.IsPrintSerialEnabled(ItemId) Then
                If Description = String.Empty Then
                    Description = _notes & Field(row, "SerialNo")
                Else
                    Description = Description & Environment.NewLine & _notes & Field(row, "SerialNo")
                End If
            End If
            ' The quantity and unit the line was entered in are printed where the line keeps them.
            Dim Qty As String = Field(row, "UIQty")
            ' Falls back to the stored quantity and unit when the entry quantity and unit are
            ' absent.
            If Qty = String.Empty Then Qty = Field(row, "Qty")
            Dim Unit As String = Field(row, "UIUoM")
            If Unit = String.Empty Then Unit = Field(row, "Unit")
            Dim BaseRate As Decimal = Val(Field(row, "PriceBeforeDiscount"))
            ' A zero or absent PriceBeforeDiscount falls back to Price.
            If BaseRate = 0 Then BaseRate = Val(Field(row, "Price"))
            Dim Discount As String = Field(row, "Discount")
            Dim Amount As Decimal = Val(Field(row, "Amount"))
            Dim CGSTRate As String = String.Empty
            Dim IGSTRate As String = String.Empty
            ' Untaxed documents keep both rates empty, so TaxRate is 0 and NetRate equals
            ' SalesRate.
            If IsTaxed Then
                CGSTRate = Field(row, "CGSTRate")
                IGSTRate = Field(row, "IGSTRate")
            End If
            Dim TaxRate As Decimal = Val(IGSTRate)
            ' The combined rate is the IGST rate, or twice the CGST rate. Example: CGST 9 gives
            ' 18.
            If TaxRate = 0 Then TaxRate = Val(CGSTRate) * 2

            Dim QtyValue As Decimal = CDec(Val(Qty))
            ' The sub total uses the undiscounted rate, so discounts show up only through
            ' TotalDiscAmt below.
            SumQtyXRate += Math.Round(BaseRate * QtyValue, 4)
            ' The net rate is the discounted rate with its tax, as PrepareOrderDocument works it out.
            Dim SalesRate As Decimal = Decimal.Round(BaseRate - BaseRate * CDec(Val(Discount)) / 100, 4)
            ' Example: base rate 200, discount 10, rate 18 gives SalesRate 180 and NetRate 212.4.
            ' Quantity 3 then gives NetAmount 637.2.
            Dim NetRate As Decimal = Decimal.Round(SalesRate + SalesRate * TaxRate / 100, 4)
            Dim NetAmount As Decimal = Math.Round(NetRate * QtyValue, 4)

            If IsTaxed Then
                Dim RateText As String = AppUtilities.FormatAmount(TaxRate)
                ' Single quotes in the HSN are doubled, because DataTable.Select expressions quote
                ' strings with them. The group key is the HSN plus the formatted rate.
                Dim found() As DataRow = gstTable.Select("HSN = '" & HSN.Replace("'", "''") & "' AND GSTRate = '" & RateText & "'")
                Dim gstRow As DataRow
                If found.Length = 0 Then
                    ' The first line of a group starts the row at zero amounts.
                    gstRow = gstTable.Rows.Add(HSN, RateText, 0D, 0D, 0D, 0D)
                Else
                    gstRow = found(0)
                End If
                ' Each line's tax is rounded to 2 places before it is summed. Example: Amount 1000
                ' at 18 adds IGST 180, or CGST 90 and SGST 90.
                gstRow("Amount") += Amount
                If IsIGST Then
                    gstRow("IGSTAmt") += Math.Round(Amount * TaxRate / 100, 2)
                Else
                    gstRow("CGSTAmt") += Math.Round(Amount * TaxRate / 200, 2)
                    gstRow("SGSTAmt") += Math.Round(Amount * TaxRate / 200, 2)
                End If
            End If

            ' The SGST column takes the CGST rate, as every document form writes it.
            If Not RunCommand(transaction, "INSERT INTO TmpDocumentParticulars (ItemSerialNo, ItemName, Qty, Unit, SalePrice, Discount, Amount, CGSTRate, SGSTRate, IGSTRate, Description, HSN, MRP, NetRate, NetAmount) VALUES (@ItemSerialNo, @ItemName, @Qty, @Unit, @SalePrice, @Discount, @Amount, @CGSTRate, @SGSTRate, @IGSTRate, @Description, @HSN, @MRP, @NetRate, @NetAmount)",
                    "@ItemSerialNo", ItemCount, "@ItemName", ItemName, "@Qty", Qty, "@Unit", Unit, "@SalePrice", BaseRate, "@Discount", Discount,
                    "@Amount", Amount, "@CGSTRate", CGSTRate, "@SGSTRate", CGSTRate, "@IGSTRate", IGSTRate, "@Description", Description, "@HSN", HSN,
                    "@MRP", NullIfNotPositive(Val(Field(row, "MRP"))), "@NetRate", NetRate, "@NetAmount", NetAmount) Then Return False
            ' Advances only after a successful insert, so serials stay consecutive.
            ItemCount += 1
        Next

        gstTable.DefaultView.Sort = "GSTRate ASC"
        ' The sort is textual, as in PrepareOrderDocument. The copy is published only after the
        ' commit.
        gstTable = gstTable.DefaultView.ToTable

        ' Cleared in the transaction before the new rows are inserted.
        If Not RunCommand(transaction, "DELETE FROM TmpDocumentSubTotals") Then Return False
        Dim SubTotalRows As New List(Of KeyValuePair(Of String, Decimal))
        If storedTotals IsNot Nothing Then
            ' The stored rows, less the sub total and total that TmpDocuments already carries.
            For Each row As DataRow In storedTotals.Rows
                Dim TotalName As String = Field(row, "TotalName")
                ' The comparison is exact after trimming, so a row named, say, "Total Amount"
                ' would be kept.
                If TotalName.Trim <> "Sub Total" AndAlso TotalName.Trim <> "TOTAL AMOUNT" Then SubTotalRows.Add(New KeyValuePair(Of String, Decimal)(TotalName, Val(Field(row, "TotalAmount"))))
            Next
        Else
            ' The rows in the order the purchase screens show them.
            For Each gstRow As DataRow In gstTable.Rows
                Dim RateText As String = gstRow("GSTRate")
                If IsIGST Then
                    ' One row per GST group. Two groups with the same rate but different HSN give
                    ' two rows.
                    SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Add IGST (" & RateText & "%)", gstRow("IGSTAmt")))
                Else
                    ' The rate is halved for the label. Example: "18" gives a CGST row and an SGST
                    ' row at 9 each.
                    Dim HalfRate As String = AppUtilities.FormatAmount(Val(RateText) / 2)
                    SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Add CGST (" & HalfRate & "%)", gstRow("CGSTAmt")))
                    SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Add SGST (" & HalfRate & "%)", gstRow("SGSTAmt")))
                End If
            Next
            If CessAmt > 0 Then SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Add Cess", CessAmt))
            If ShipCharges > 0 Then SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Shipping (+)", ShipCharges))
            ' The TCS label is the header's TCS text followed by " (+)".
            If TcsAmt > 0 Then SubTotalRows.Add(New KeyValuePair(Of String, Decimal)(Field(doc, "TCS") & " (+)", TcsAmt))
            If RoundOff < 0 Then SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Round Off (-)", RoundOff * -1))
            If RoundOff > 0 Then SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Round Off (+)", RoundOff))
            ' The bill-level discount is listed after the round-off.
            If Val(Field(doc, "DiscountAmt")) > 0 Then SubTotalRows.Add(New KeyValuePair(Of String, Decimal)("Discount (-)", Val(Field(doc, "DiscountAmt"))))
        End If
        For Each total As KeyValuePair(Of String, Decimal) In SubTotalRows
            If Not RunCommand(transaction, "INSERT INTO TmpDocumentSubTotals (TotalName, TotalAmount) VALUES (@TotalName, @TotalAmount)", "@TotalName", total.Key, "@TotalAmount", total.Value) Then Return False
        Next

        ' The summary rows in PrepareOrderDocument's order. The discount is whatever separates the
        ' undiscounted value and the charges from the stored total, whether the form took it off the
        ' lines or off the bill.
        Dim Totaltax As Decimal = CgstAmt + SgstAmt + IgstAmt
        ' Example: sub total 600, tax 97.2, shipping 50, round-off 0.8 and total 688 give a
        ' discount of 60. A result of 0 or below adds no row.
        Dim TotalDiscAmt As Decimal = Math.Round(SumQtyXRate + Totaltax + CessAmt + ShipCharges + TcsAmt + RoundOff - TotalAmount, 2)
        ' Rebuilt before the commit, in the same row order as PrepareOrderDocument.
        InvoicePrinter2._totalSummaryTable.Clear()
        InvoicePrinter2._totalSummaryTable.Rows.Add("Sub Total", SumQtyXRate)
        If TotalDiscAmt > 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add("Discount (-)", TotalDiscAmt)
        If Totaltax > 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add("Tax Amount (+)", Totaltax)
        If CessAmt > 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add("Cess Amount (+)", CessAmt)
        If ShipCharges > 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add("Shipping Amount (+)", ShipCharges)
        If TcsAmt > 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add(Field(doc, "TCS") & " (+)", TcsAmt)
        If RoundOff > 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add("Round Off (+)", RoundOff)
        If RoundOff < 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add("Round Off (-)", RoundOff * -1)
        If TotalAmount > 0 Then InvoicePrinter2._totalSummaryTable.Rows.Add("Total Amount", TotalAmount)

        ' Immediate mode writes the staged rows to the file at once.
        transaction.Commit(Data.SqlServerCe.CommitMode.Immediate)
        ' The GST summary is replaced only after the staged rows are committed.
        InvoicePrinter2._gstSummaryTable = gstTable
        If _connection.State = ConnectionState.Open Then _connection.Close()
        Return True
    End Function

    ''' <summary>
    ''' Reads one query of a document inside the preparing transaction.
    ''' </summary>
    Private Function ReadTable(ByVal transaction As Data.SqlServerCe.SqlCeTransaction, ByVal query As String, ByVal docId As String, ByVal docType As String) As DataTable
        ' Both @Id and @DocType are bound on every query, so a query may use either name.
        Dim table As New DataTable
        Using cmd As New Data.SqlServerCe.SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = query
            cmd.Parameters.AddWithValue("@Id", docId)
            cmd.Parameters.AddWithValue("@DocType", docType)
            Using da As New Data.SqlServerCe.SqlCeDataAdapter(cmd)
                ' The connection is already open, so Fill uses it with the transaction and leaves
                ' it open.
                da.Fill(table)
            End Using
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Runs one statement of the preparing transaction with its parameters given as name, value
    ''' pairs. On failure the connection is closed, so the transaction is not committed.
    ''' </summary>
    Private Function RunCommand(ByVal transaction As Data.SqlServerCe.SqlCeTransaction, ByVal sql As String, ByVal ParamArray nameValues() As Object) As Boolean
        Using cmd As New Data.SqlServerCe.SqlCeCommand
            cmd.Transaction = transaction
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            ' Reads the values in pairs. Example: four values bind two parameters. A trailing
            ' unpaired value is ignored, and an empty array binds none.
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
            Next
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The connection is closed on failure. The caller then only has to return False.
                If _connection.State = ConnectionState.Open Then _connection.Close()
                Return False
            End Try
        End Using
        Return True
    End Function

    ''' <summary>
    ''' The column's text, empty for NULL or for a column that the document's query does not give.
    ''' </summary>
    Private Function Field(ByVal row As DataRow, ByVal column As String) As String
        ' The column check comes first, so a column the query does not select returns empty text
        ' instead of throwing.
        If Not row.Table.Columns.Contains(column) OrElse row(column) Is DBNull.Value Then Return String.Empty
        Return row(column).ToString
    End Function

    Private Function NullIfEmpty(ByVal value As String) As Object
        ' Empty text is stored as NULL, so the layout sees a missing value rather than a blank.
        If value = String.Empty Then Return DBNull.Value
        Return value
    End Function

    Private Function NullIfNotPositive(ByVal value As Decimal) As Object
        ' Zero and negative amounts are both stored as NULL. Example: an MRP of 0 prints as empty.
        If value <= 0 Then Return DBNull.Value
        Return value
    End Function
End Module
