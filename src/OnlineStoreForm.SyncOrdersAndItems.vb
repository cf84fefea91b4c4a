' Pulls new online orders and their line items from a remote service into local SQL Server Compact
' tables, and pushes locally flagged store items up to that service. SyncOrders reads the highest
' ServerTranId already stored for orders and for particulars, sends each as a watermark in its own
' JSON POST, and checks each response for a marker value. It then strips the marker, deserializes
' the rest into DataTables and inserts both sets inside one transaction on the shared _connection.
' SyncStoreItems sends up to 100 rows flagged Sync = 1, with RTF text converted to HTML, and
' clears their flags when the reply matches an expected value. Both methods open _connection
' themselves, so it must be closed when either one starts.
Imports Newtonsoft.Json
Imports System.Data.SqlServerCe
Imports System.Net
Imports System.IO
Imports System.Text


Partial Public Class OnlineStoreForm
    Inherits Form

    ''' <summary>
    ''' Runs in a fixed order: read both watermarks, fetch orders, fetch particulars, then insert.
    ''' If either request fails or its response lacks the marker, the method returns before anything
    ''' is written. A failure in either insert loop rolls back the whole batch, so the next run
    ''' sends the same watermarks and asks for the same rows again.
    ''' </summary>
    Private Sub SyncOrders()
        '1 Sync Orders
        Dim maxtidorder As String = String.Empty
        Dim maxtidparticular As String = String.Empty

        _connection.Open()
        ' TOP 1 with a descending sort gives the largest stored id, for example "12" when the
        ' table holds 5, 9 and 12.
        Dim getmaxserverid As String = "Select TOP 1 ServerTranId from OnlineOrders ORDER BY ServerTranId DESC"
        Dim getmaxidquery As New SqlCeCommand(getmaxserverid, _connection)
        Dim getmaxidrdr As SqlCeDataReader = getmaxidquery.ExecuteReader()
        If getmaxidrdr.Read = True Then
            If getmaxidrdr.Item("ServerTranId") IsNot DBNull.Value Then
                maxtidorder = getmaxidrdr.Item("ServerTranId").ToString
            End If

        End If
        ' The reader is closed before the command variable is reused for the particulars query.
        getmaxidrdr.Close()

        getmaxserverid = "Select TOP 1 ServerTranId from OnlineOrderParticulars ORDER BY ServerTranId DESC"
        getmaxidquery = New SqlCeCommand(getmaxserverid, _connection)
        getmaxidrdr = getmaxidquery.ExecuteReader()
        If getmaxidrdr.Read = True Then
            If getmaxidrdr.Item("ServerTranId") IsNot DBNull.Value Then
                maxtidparticular = getmaxidrdr.Item("ServerTranId").ToString
            End If

        End If
        getmaxidrdr.Close()
        ' The connection is closed before the HTTP calls and opened again only for the insert
        ' stage.
        _connection.Close()

        Dim advanceserializer As StringBuilder = New StringBuilder()
        ' The request body is one JSON object with AppName, Key, StoreId, ServerTranId and
        ' DataType "Order". Indented formatting only adds whitespace.
        Using jsonwrite As JsonWriter = New JsonTextWriter(New StringWriter(advanceserializer))
            jsonwrite.Formatting = Formatting.Indented
            jsonwrite.WriteStartObject()
            jsonwrite.WritePropertyName("AppName")
            jsonwrite.WriteValue("ZalvoVia" + AppInfo.Edition)
            jsonwrite.WritePropertyName("Key")
            jsonwrite.WriteValue(SignatureVerifier.FormatCode(10360802))
            jsonwrite.WritePropertyName("StoreId")
            jsonwrite.WriteValue(StoreId)
            jsonwrite.WritePropertyName("ServerTranId")
            jsonwrite.WriteValue(maxtidorder)
            jsonwrite.WritePropertyName("DataType")
            jsonwrite.WriteValue("Order")
            jsonwrite.WriteEndObject()
        End Using

        Dim responsejson As String = String.Empty

        Try

            ' The URL comes from SignatureVerifier.FormatCode. The Basic auth header is the Base64
            ' of ApiCredentials encoded as UTF-8.
            Dim loginrequest As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11202046))
            loginrequest.Method = "post"
            loginrequest.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))
            loginrequest.ContentType = "application/json"
            Dim postdata As [Byte]() = Encoding.UTF8.GetBytes(advanceserializer.ToString())
            ' ContentLength must be the UTF-8 byte count, not the character count, because a
            ' character such as "é" takes two bytes.
            loginrequest.ContentLength = postdata.Length

            Dim poststream As Stream = loginrequest.GetRequestStream
            poststream.Write(postdata, 0, postdata.Length)
            poststream.Close()

            Using webresponse As WebResponse = loginrequest.GetResponse
                poststream = webresponse.GetResponseStream

                Dim reader As StreamReader = New StreamReader(poststream)
                responsejson = reader.ReadToEnd

                reader.Close()
                poststream.Close()
                webresponse.Close()
            End Using
            ' A response without the marker, or any exception (a network error, or a WebException
            ' from GetResponse on an error HTTP status), ends the method with no message and no
            ' log entry.
            If responsejson.Contains(SignatureVerifier.FormatCode(10635729)) = False Then
                Exit Sub
            End If

        Catch ex As Exception
            Exit Sub
        End Try


        '2 GET NEW ORDERS IN PARTICULARs
        Dim advanceserializer2 As StringBuilder = New StringBuilder()
        ' The second request has the same shape but carries the particulars watermark and DataType
        ' "Order Particular".
        Using jsonwrite As JsonWriter = New JsonTextWriter(New StringWriter(advanceserializer2))
            jsonwrite.Formatting = Formatting.Indented
            jsonwrite.WriteStartObject()
            jsonwrite.WritePropertyName("AppName")
            jsonwrite.WriteValue("ZalvoVia" + AppInfo.Edition)
            jsonwrite.WritePropertyName("Key")
            jsonwrite.WriteValue(SignatureVerifier.FormatCode(10360802))
            jsonwrite.WritePropertyName("StoreId")
            jsonwrite.WriteValue(StoreId)
            jsonwrite.WritePropertyName("ServerTranId")
            jsonwrite.WriteValue(maxtidparticular)
            jsonwrite.WritePropertyName("DataType")
            jsonwrite.WriteValue("Order Particular")
            jsonwrite.WriteEndObject()
        End Using

        Dim responsejson2 As String = String.Empty

        Try

            Dim loginrequest As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11202197))
            loginrequest.Method = "post"
            loginrequest.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))
            loginrequest.ContentType = "application/json"
            Dim postdata As [Byte]() = Encoding.UTF8.GetBytes(advanceserializer2.ToString())
            loginrequest.ContentLength = postdata.Length

            Dim poststream As Stream = loginrequest.GetRequestStream
            poststream.Write(postdata, 0, postdata.Length)
            poststream.Close()

            Using webresponse As WebResponse = loginrequest.GetResponse
                poststream = webresponse.GetResponseStream

                Dim reader As StreamReader = New StreamReader(poststream)
                responsejson2 = reader.ReadToEnd

                reader.Close()
                poststream.Close()
                webresponse.Close()
            End Using
            ' The particulars response is checked for its own marker, which differs from the
            ' orders marker.
            If responsejson2.Contains(SignatureVerifier.FormatCode(11202333)) = False Then
                Exit Sub
            End If

        Catch ex As Exception
            Exit Sub
        End Try

        '2 Insert Orders and Particulars
        Dim dtorders As DataTable = JsonConvert.DeserializeObject(Of DataTable)(responsejson.Replace(SignatureVerifier.FormatCode(10635729), ""))
        Dim dtorderparticular As DataTable = JsonConvert.DeserializeObject(Of DataTable)(responsejson2.Replace(SignatureVerifier.FormatCode(11202333), ""))

        ' And does not short-circuit, so both counts are read. The method stops only when both
        ' tables are empty; particulars with no new orders are still inserted.
        If dtorders.Rows.Count <= 0 And dtorderparticular.Rows.Count <= 0 Then
            Exit Sub
        End If

        '2 INSERT O AND P
        _connection.Open()

        Dim orderid As String = String.Empty
        Dim trandate As String = String.Empty
        Dim cliname As String = String.Empty
        Dim contactno As String = String.Empty
        Dim address As String = String.Empty
        Dim gstini As String = String.Empty
        Dim emailid As String = String.Empty
        Dim orderamount As String = String.Empty
        Dim couponcode As String = String.Empty
        Dim shipping As String = String.Empty
        Dim shippingType As String = String.Empty
        Dim ordernotes As String = String.Empty
        Dim disoff As String = String.Empty
        Dim servertid As String = String.Empty
        Dim state As String = String.Empty

        Dim t As SqlCeTransaction


        ' One transaction covers the order inserts and the particular inserts, so they commit or
        ' roll back together.
        t = _connection.BeginTransaction()

        Dim orderitemquery As String = String.Empty

        orderitemquery += "INSERT INTO OnlineOrders (OrderId, TranDate, ClientName, ContactNo, Address, GSTIN, EmailId, OrderAmount, DiscountAmt, CouponCode, ShippingCharge, ShippingType, OrderNotes, Status, ServerTranId, State) "
        orderitemquery += "VALUES (@OrderId, @TranDate, @ClientName, @ContactNo, @Address, @GSTIN, @EmailId, @OrderAmount, @DiscountAmt, @CouponCode, @ShippingCharge, @ShippingType, @OrderNotes, @Status, @ServerTranId, @State)"

        Try
            ' Optional fields are reset on every row so a NULL in this row cannot carry over the
            ' previous row's value. OrderId, OrderAmount and Id are read without a null check, so
            ' a NULL in any of them throws and reaches the outer Catch.
            For Each row As DataRow In dtorders.Rows
                orderid = row.Item("OrderId")
                ' TranDate is taken as UTC and shifted into _storeTimeZone. For example, 18:30 UTC
                ' becomes 00:00 on the next day in a UTC+05:30 zone. The result passes through a
                ' string and is parsed back with CDate when the parameter is built.
                trandate = TimeZoneInfo.ConvertTimeFromUtc(CDate(row.Item("TranDate")), _storeTimeZone)

                cliname = String.Empty
                contactno = String.Empty
                address = String.Empty
                gstini = String.Empty
                emailid = String.Empty
                orderamount = row.Item("OrderAmount")
                couponcode = String.Empty
                shipping = String.Empty
                shippingType = String.Empty
                ordernotes = String.Empty
                disoff = String.Empty
                ' The server's row Id is stored as ServerTranId, which becomes the watermark read
                ' at the start of the next sync.
                servertid = row.Item("Id")
                state = String.Empty

                If row.Item("ClientName") IsNot DBNull.Value Then
                    cliname = row.Item("ClientName").ToString
                End If

                If row.Item("ContactNo") IsNot DBNull.Value Then
                    contactno = row.Item("ContactNo").ToString
                End If

                If row.Item("Address") IsNot DBNull.Value Then
                    address = row.Item("Address").ToString
                End If

                If row.Item("GSTIN") IsNot DBNull.Value Then
                    gstini = row.Item("GSTIN").ToString
                End If

                If row.Item("EmailID") IsNot DBNull.Value Then
                    emailid = row.Item("EmailID").ToString
                End If

                If row.Item("CouponCode") IsNot DBNull.Value Then
                    couponcode = row.Item("CouponCode").ToString
                End If

                If row.Item("ShippingCharge") IsNot DBNull.Value Then
                    shipping = row.Item("ShippingCharge").ToString
                End If

                If row.Item("DiscountAmt") IsNot DBNull.Value Then
                    disoff = row.Item("DiscountAmt").ToString
                End If

                If row.Item("ShippingType") IsNot DBNull.Value Then
                    shippingType = row.Item("ShippingType").ToString
                End If

                If row.Item("OrderNotes") IsNot DBNull.Value Then
                    ordernotes = row.Item("OrderNotes").ToString
                End If

                If row.Item("State") IsNot DBNull.Value Then
                    state = row.Item("State").ToString
                End If

                Using connection As SqlCeConnection = New SqlCeConnection(_connectionString)
                    Using cmd As SqlCeCommand = New SqlCeCommand


                        With cmd
                            ' Each command is bound to the shared _connection and to transaction
                            ' t, which every insert in both loops uses.
                            .Transaction = t
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = orderitemquery

                            .Parameters.AddWithValue("@OrderId", orderid)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = CDate(trandate)
                            .Parameters.AddWithValue("@ClientName", cliname)
                            .Parameters.AddWithValue("@ContactNo", contactno)
                            .Parameters.AddWithValue("@Address", address)

                            .Parameters.AddWithValue("@OrderAmount", orderamount)
                            ' Every imported order is stored with status PENDING.
                            .Parameters.AddWithValue("@Status", "PENDING")
                            .Parameters.AddWithValue("@ServerTranId", servertid)
                            ' For these nullable columns an empty string is stored as NULL, so a
                            ' blank value and a missing one look the same locally. ClientName,
                            ' ContactNo and Address are stored as empty strings instead.
                            If state = String.Empty Then
                                .Parameters.AddWithValue("@State", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@State", state)
                            End If


                            If disoff = String.Empty Then
                                .Parameters.AddWithValue("@DiscountAmt", DBNull.Value)

                            Else
                                .Parameters.AddWithValue("@DiscountAmt", disoff)
                            End If

                            If gstini = String.Empty Then
                                .Parameters.AddWithValue("@GSTIN", DBNull.Value)

                            Else
                                .Parameters.AddWithValue("@GSTIN", gstini)
                            End If
                            If emailid = String.Empty Then
                                .Parameters.AddWithValue("@EmailId", DBNull.Value)

                            Else
                                .Parameters.AddWithValue("@EmailId", emailid)
                            End If

                            If couponcode = String.Empty Then
                                .Parameters.AddWithValue("@CouponCode", DBNull.Value)

                            Else
                                .Parameters.AddWithValue("@CouponCode", couponcode)
                            End If

                            If shipping = String.Empty Then
                                .Parameters.AddWithValue("@ShippingCharge", DBNull.Value)

                            Else
                                .Parameters.AddWithValue("@ShippingCharge", shipping)
                            End If

                            If shippingType = String.Empty Then
                                .Parameters.AddWithValue("@ShippingType", DBNull.Value)

                            Else
                                .Parameters.AddWithValue("@ShippingType", shippingType)
                            End If

                            If ordernotes = String.Empty Then
                                .Parameters.AddWithValue("@OrderNotes", DBNull.Value)

                            Else
                                .Parameters.AddWithValue("@OrderNotes", ordernotes)
                            End If

                        End With

                        Try
                            ' When an insert fails, the whole transaction is rolled back, the
                            ' connection is closed, a message is shown and the first 250
                            ' characters of the exception are logged. If the rollback itself
                            ' throws, that error is logged and the method returns at once.
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                t.Rollback()
                            Catch exrb As Exception
                                DatabaseLogging.LogEvent(exrb.ToString.Substring(0, 250), "Error", "OO Order Sync RB")
                                MessageBox.Show("Something Wrong Happened While Syncing Orders!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened While Syncing Orders!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Order Sync")

                            Exit Sub
                        End Try
                    End Using
                End Using


            Next
        Catch ex As Exception
            ' This catches failures outside ExecuteNonQuery, such as a missing column, a NULL
            ' required field or a bad date conversion. It rolls back and shows a message but
            ' writes no log entry.
            t.Rollback()
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            MessageBox.Show("Something Wrong Happened While Syncing Orders!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim lsino As String = String.Empty
        Dim itemid As String = String.Empty
        Dim itemname As String = String.Empty
        Dim storeitemname As String = String.Empty
        Dim mrp As String = String.Empty
        Dim saleprice As String = String.Empty
        Dim qty As String = String.Empty
        Dim unit As String = String.Empty
        Dim amount As String = String.Empty
        Dim itemcode As String = String.Empty
        Dim serveridp As String = String.Empty

        orderitemquery = String.Empty

        orderitemquery += "INSERT INTO OnlineOrderParticulars (OrderId, ItemId, ItemName, StoreItemName, MRP, SalePrice, Qty, Unit, Amount, ItemCode, ServerTranId) "
        orderitemquery += "VALUES (@OrderId, @ItemId, @ItemName, @StoreItemName, @MRP, @SalePrice, @Qty, @Unit, @Amount, @ItemCode, @ServerTranId)"

        Try
        ' OrderId, ItemId, ItemName, StoreItemName, SalePrice, Qty, Unit, Amount and Id are
        ' assigned directly, so a NULL in any of them throws into the outer Catch. Only MRP and
        ' ItemCode are checked for NULL.
        For Each row2 As DataRow In dtorderparticular.Rows
            lsino = row2.Item("OrderId")
            itemid = row2.Item("ItemId")
            itemname = row2.Item("ItemName")
            storeitemname = row2.Item("StoreItemName")
            mrp = String.Empty
            saleprice = row2.Item("SalePrice")
            qty = row2.Item("Qty")
            unit = row2.Item("Unit")
            amount = row2.Item("Amount")
            itemcode = String.Empty
            serveridp = row2.Item("Id")

            If row2.Item("MRP") IsNot DBNull.Value Then
                mrp = row2.Item("MRP")
            End If

            If row2.Item("ItemCode") IsNot DBNull.Value Then
                itemcode = row2.Item("ItemCode")
            End If

            Using connection As SqlCeConnection = New SqlCeConnection(_connectionString)
                Using cmd As SqlCeCommand = New SqlCeCommand


                    With cmd
                        .Transaction = t
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = orderitemquery

                        .Parameters.AddWithValue("@OrderId", lsino)
                        .Parameters.AddWithValue("@ItemId", itemid)
                        .Parameters.AddWithValue("@ItemName", itemname)
                        .Parameters.AddWithValue("@StoreItemName", storeitemname)
                        .Parameters.AddWithValue("@Qty", qty)
                        .Parameters.AddWithValue("@Unit", unit)
                        .Parameters.AddWithValue("@Amount", amount)
                        .Parameters.AddWithValue("@ServerTranId", serveridp)

                        If itemcode = String.Empty Then
                            .Parameters.AddWithValue("@ItemCode", DBNull.Value)

                        Else
                            .Parameters.AddWithValue("@ItemCode", itemcode)
                        End If

                        If mrp = String.Empty Then
                            .Parameters.AddWithValue("@MRP", DBNull.Value)

                        Else
                            .Parameters.AddWithValue("@MRP", mrp)
                        End If

                        ' SalePrice becomes NULL only when the server sends an empty string,
                        ' because a NULL would already have thrown when it was read.
                        If saleprice = String.Empty Then
                            .Parameters.AddWithValue("@SalePrice", DBNull.Value)

                        Else
                            .Parameters.AddWithValue("@SalePrice", saleprice)
                        End If

                    End With

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            t.Rollback()
                        Catch exrb As Exception
                            DatabaseLogging.LogEvent(exrb.ToString.Substring(0, 250), "Error", "OO Order P Sync RB")
                            MessageBox.Show("Something Wrong Happened While Syncing Orders!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened While Syncing Orders!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Order Sync P")

                        Exit Sub
                    End Try
                End Using
            End Using


        Next
        Catch ex As Exception
            t.Rollback()
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            MessageBox.Show("Something Wrong Happened While Syncing Orders!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' _hasChanges is set just before the commit. CommitMode.Immediate flushes the committed
        ' rows to the database file right away.
        _hasChanges = True
        t.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If

    End Sub

    ''' <summary>
    ''' Sends one batch of at most 100 changed store items. _hasMoreItems tells the caller whether
    ''' another call may find more. All failures after the table is read are logged or ignored, with
    ''' no message shown.
    ''' </summary>
    Private Sub SyncStoreItems()
        Dim dt As DataTable
        Dim jsonresponse As String = String.Empty

        Dim cmd As String = String.Empty


        ' Picks the newest 100 rows by Id that are still flagged Sync = 1.
        cmd = "SELECT TOP 100 * from OnlineStoreItems where Sync = 1 Order By Id Desc"

        ' This read uses its own short-lived connection; Fill opens and closes it, so _connection
        ' is not touched here.
        Using Csql As SqlCeConnection = New SqlCeConnection(_connectionString)

            Using cmdsql As SqlCeCommand = New SqlCeCommand(cmd, Csql)
                Using adp2 As SqlCeDataAdapter = New SqlCeDataAdapter(cmdsql)
                    dt = New DataTable()
                    adp2.Fill(dt)
                End Using

            End Using

        End Using


        If dt.Rows.Count > 0 Then


        Else
            ' No flagged rows means nothing to send, so _hasMoreItems is cleared and the method
            ' returns.
            _hasMoreItems = False


            Exit Sub
        End If


        ' A full batch of exactly 100 sets _hasMoreItems even if no rows remain; the next call
        ' then finds none and clears it. A batch of 37 clears it at once.
        If dt.Rows.Count >= 100 Then
            _hasMoreItems = True
        Else
            _hasMoreItems = False

        End If

        ' The extra output columns are added when the query did not return them, so the
        ' assignments in the loop below cannot fail on a missing column.
        If dt.Columns.Contains("StoreId") = False Then
            dt.Columns.Add("StoreId", GetType(String))
        End If

        If dt.Columns.Contains("DescriptionHtml") = False Then
            dt.Columns.Add("DescriptionHtml", GetType(String))
        End If
        If dt.Columns.Contains("AdditionalHtml") = False Then
            dt.Columns.Add("AdditionalHtml", GetType(String))
        End If

        If dt.Columns.Contains("ReturnHtml") = False Then
            dt.Columns.Add("ReturnHtml", GetType(String))
        End If

        If dt.Columns.Contains("InstructionsHtml") = False Then
            dt.Columns.Add("InstructionsHtml", GetType(String))
        End If
        Dim innum As Integer = 0

        Dim trackrecomm As String = String.Empty

        ' innum advances with the For Each, so dt.Rows(innum) and row are the same row. Changing
        ' values while iterating is allowed here because no rows are added or removed.
        For Each row As DataRow In dt.Rows
            dt.Rows(innum).Item("StoreId") = StoreId

            If row.Item("RecommendedColl") IsNot DBNull.Value Then
                ' All spaces are removed from the list, so "12, 15, 20" is sent as "12,15,20".
                dt.Rows(innum).Item("RecommendedColl") = row.Item("RecommendedColl").ToString().Replace(" ", "")
            End If

            If row.Item("ProductBundle") IsNot DBNull.Value Then
                dt.Rows(innum).Item("ProductBundle") = row.Item("ProductBundle").ToString().Replace(" ", "")
            End If


            If row.Item("Description") IsNot DBNull.Value Then
                ' Description is run through the RTF-to-HTML converter only when it contains
                ' "{\rtf"; any other text is copied unchanged.
                If row.Item("Description").ToString().Contains("{\rtf") = True Then
                    dt.Rows(innum).Item("DescriptionHtml") = RtfPipe.Rtf.ToHtml(row.Item("Description").ToString())

                Else
                    dt.Rows(innum).Item("DescriptionHtml") = row.Item("Description").ToString()
                End If


            End If


            ' The three extra HTML columns are filled only when _storeId is 2 or 3, and they are
            ' converted without the RTF check used for Description. For other stores they stay
            ' NULL.
            If _storeId = 2 Or _storeId = 3 Then
                If row.Item("AdditionalInfo") IsNot DBNull.Value Then
                    dt.Rows(innum).Item("AdditionalHtml") = RtfPipe.Rtf.ToHtml(row.Item("AdditionalInfo").ToString())
                End If

                If row.Item("ReturnShippingPolicy") IsNot DBNull.Value Then
                    dt.Rows(innum).Item("ReturnHtml") = RtfPipe.Rtf.ToHtml(row.Item("ReturnShippingPolicy").ToString())
                End If

                If row.Item("Instructions") IsNot DBNull.Value Then
                    dt.Rows(innum).Item("InstructionsHtml") = RtfPipe.Rtf.ToHtml(row.Item("Instructions").ToString())
                End If
            End If

            innum = innum + 1
        Next

        ' The raw RTF columns are dropped so that only the HTML versions are sent. Remove throws
        ' if a column is absent, so the table must contain all four.
        dt.Columns.Remove("Description")
        dt.Columns.Remove("AdditionalInfo")
        dt.Columns.Remove("ReturnShippingPolicy")
        dt.Columns.Remove("Instructions")

        ' The payload is the whole table serialized as a JSON array with one object per row.
        Dim data As String = JsonConvert.SerializeObject(dt, Formatting.Indented)

        ' Any exception in the request or the local update is swallowed, so the rows keep Sync = 1
        ' and are sent again on the next call.
        Try
            Dim request As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11204376))
            request.Method = "post"
            request.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))
            request.ContentType = "application/json"
            Dim postdata As [Byte]() = Encoding.UTF8.GetBytes(data)
            request.ContentLength = postdata.Length

            Dim poststream As Stream = request.GetRequestStream
            poststream.Write(postdata, 0, postdata.Length)
            poststream.Close()

            Using webresponse As WebResponse = request.GetResponse
                poststream = webresponse.GetResponseStream

                Dim reader As StreamReader = New StreamReader(poststream)
                jsonresponse = reader.ReadToEnd

                reader.Close()
                poststream.Close()
                webresponse.Close()
            End Using
            ' Unlike the order responses, this reply must equal the expected value exactly;
            ' containing it is not enough.
            If jsonresponse = SignatureVerifier.FormatCode(10361106) Then
                ' Builds one placeholder per sent row, for example "@Id0,@Id1,@Id2" for three
                ' rows, so only the rows just posted are updated.
                Dim idlist As New StringBuilder()
                For i As Integer = 0 To dt.Rows.Count - 1
                    If i > 0 Then idlist.Append(",")
                    idlist.Append("@Id" & i.ToString())
                Next
                ' The Sync = @SyncCurrent condition limits the update to rows still flagged. It
                ' clears both Sync and SyncInventory and stamps UpdatedBy and UpdatedOn.
                Dim uplocallic As String = "UPDATE OnlineStoreItems SET SyncInventory = @InventorySync, Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Sync = @SyncCurrent AND Id IN (" & idlist.ToString() & ")"
                _connection.Open()
                Dim t As SqlCeTransaction

                t = _connection.BeginTransaction()
                Using connection As SqlCeConnection = New SqlCeConnection(_connectionString)
                    Using cmd2 As SqlCeCommand = New SqlCeCommand

                        With cmd2
                            .Transaction = t
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = uplocallic

                            .Parameters.AddWithValue("@Sync", False)
                            .Parameters.AddWithValue("@InventorySync", False)
                            .Parameters.AddWithValue("@SyncCurrent", True)
                            For i As Integer = 0 To dt.Rows.Count - 1
                                ' Each placeholder gets the Id of the row at the same index,
                                ' matching the list built above.
                                .Parameters.AddWithValue("@Id" & i.ToString(), dt.Rows(i).Item("Id"))
                            Next
                            .Parameters.AddWithValue("@CreatedBy", CreatedByUser)
                            ' UpdatedOn uses local time from Now, not UTC.
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        End With

                        ' A failed update is rolled back and logged, but no message is shown,
                        ' unlike the order sync.
                        Try
                            cmd2.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                t.Rollback()

                            Catch exrb As Exception
                                DatabaseLogging.LogEvent(exrb.ToString.Substring(0, 250), "Error", "OO Item Sync RB")
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If

                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Item Sync")

                            Exit Sub
                        End Try
                    End Using
                End Using

                ' The clearing of the flags is made permanent only here, after the update
                ' succeeded.
                t.Commit(CommitMode.Immediate)

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
