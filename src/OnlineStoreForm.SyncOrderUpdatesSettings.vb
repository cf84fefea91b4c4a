' Keeps the local SQL Server Compact order, coupon and store tables in step with the online store
' service over HTTP. Orders flow both ways: locally flagged order changes are posted as JSON, then
' cleared once the server confirms, while payment and cancellation updates are pulled down from
' the highest event id already stored. Coupon use counts and store domain settings are only pulled
' down. Each download method posts a small JSON identity object with Basic authentication,
' requires a success marker in the reply, strips it, parses the rest as a table and applies every
' row in one transaction on the shared _connection.
Imports Newtonsoft.Json
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Data.SqlServerCe

Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form
#Region "Order"
    ''' <summary>
    ''' Sends every locally changed order to the server. Once the server confirms with its exact
    ''' success reply, it clears the Sync flag so those orders are not sent again.
    ''' </summary>
    Private Sub UploadOnlineOrders()
        Dim jsonString As String = String.Empty
        Dim Nq As String = String.Empty
        Dim Dt_5 As DataTable
        ' Sync = 1 marks orders changed locally since the last confirmed upload, and rows are sent
        ' newest first. The selected columns become the JSON property names the server receives.
        Nq = "SELECT OrderId, Status, ServerTranId, isAccepted, isShipped, isOutDelivery, isDelivered, isReturned, isCancelled, AcceptDate, ShippedDate, DeliveredDate, CancelledDate, DeliveryDetails, ShippingDetails, CancelReason from OnlineOrders where Sync = 1 Order By Id Desc"
        Using cn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(Nq, cn)
                Using Da5 As New SqlCeDataAdapter(cmd)
                    Dt_5 = New DataTable()
                    ' The adapter opens and closes the connection itself, so the table is filled
                    ' and the connection released before any network work starts.
                    Da5.Fill(Dt_5)
                End Using
            End Using
        End Using
        ' When no row is flagged, nothing is posted and no flag is touched.
        If Dt_5.Rows.Count > 0 Then
            ' The table has no StoreId column, so one is added and stamped on each row to tell the
            ' server which store the orders belong to.
            If Not Dt_5.Columns.Contains("StoreId") Then Dt_5.Columns.Add("StoreId", GetType(String))
            Dim u As Integer = 0
            ' Rows are addressed through the counter u, which rises once per pass, so it points at
            ' the same row the enumeration is on.
            For Each dsc_1 As DataRow In Dt_5.Rows
                Dt_5.Rows(u)("StoreId") = StoreId
                ' Each non-null date is turned into UTC before sending. For example, 10:00 local
                ' time at UTC+2 is sent as 08:00. Null dates stay null.
                If Dt_5.Rows(u)("AcceptDate") IsNot DBNull.Value Then Dt_5.Rows(u)("AcceptDate") = CDate(Dt_5.Rows(u)("AcceptDate")).ToUniversalTime()
                If Dt_5.Rows(u)("ShippedDate") IsNot DBNull.Value Then Dt_5.Rows(u)("ShippedDate") = CDate(Dt_5.Rows(u)("ShippedDate")).ToUniversalTime()
                If Dt_5.Rows(u)("DeliveredDate") IsNot DBNull.Value Then Dt_5.Rows(u)("DeliveredDate") = CDate(Dt_5.Rows(u)("DeliveredDate")).ToUniversalTime()
                If Dt_5.Rows(u)("CancelledDate") IsNot DBNull.Value Then Dt_5.Rows(u)("CancelledDate") = CDate(Dt_5.Rows(u)("CancelledDate")).ToUniversalTime()
                u = u + 1
            Next
            ' The DataTable is serialized as a JSON array with one object per row, keyed by column
            ' name.
            jsonString = JsonConvert.SerializeObject(Dt_5, Formatting.Indented)
            Try
                Dim req_5 As WebRequest = WebRequest.Create("https://onlinestore.example/api/v5/storeorderupsync.ashx")
                req_5.Method = "post"
                ' Basic authentication carries the UTF-8 bytes of ApiCredentials encoded as
                ' Base64.
                req_5.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))
                req_5.ContentType = "application/json"
                Dim data_5() As Byte = Encoding.UTF8.GetBytes(jsonString)
                ' The length is the UTF-8 byte count, not the character count, so non-ASCII text
                ' in reasons or details still matches the body that is written.
                req_5.ContentLength = data_5.Length
                Dim reqStream_5 As Stream = req_5.GetRequestStream()
                reqStream_5.Write(data_5, 0, data_5.Length)
                reqStream_5.Close()
                Dim responseString_5 As String
                Using res_5 As WebResponse = req_5.GetResponse()
                    reqStream_5 = res_5.GetResponseStream()
                    Dim reader_5 As New StreamReader(reqStream_5)
                    responseString_5 = reader_5.ReadToEnd()
                    reader_5.Close()
                    reqStream_5.Close()
                    res_5.Close()
                End Using
                ' The reply must match this text exactly, including case and whitespace. Any other
                ' reply leaves the rows flagged so that a later call sends them again.
                If responseString_5 = "Data Inserted successfully" Then
                    _connection.Open()
                    Dim tran_21 As SqlCeTransaction = _connection.BeginTransaction()
                    Dim sqlUpordStockSync_1 As String = String.Empty
                    ' Clears the flag on every row still flagged when the update runs and records
                    ' who made the change and when.
                    sqlUpordStockSync_1 = "UPDATE OnlineOrders SET Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Sync = @SyncCurrent"
                    Using Oncn As New SqlCeConnection(_connectionString)
                        Using Oncmd As New SqlCeCommand
                            Oncmd.Transaction = tran_21
                            Oncmd.Connection = _connection
                            Oncmd.CommandType = CommandType.Text
                            Oncmd.CommandText = sqlUpordStockSync_1
                            With Oncmd
                                .Parameters.AddWithValue("@Sync", False)
                                .Parameters.AddWithValue("@SyncCurrent", True)
                                .Parameters.AddWithValue("@CreatedBy", CreatedByUser)
                                ' The type is set to DateTime explicitly so the local timestamp is
                                ' bound as a date and not left for AddWithValue to infer.
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
                            End With
                            Try
                                ' On failure the transaction is rolled back, the connection is
                                ' closed and the first 250 characters of the error are logged. No
                                ' flag is cleared in that case.
                                Oncmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    tran_21.Rollback()
                                Catch ex1 As Exception
                                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "OO Order Sync RB")
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Order Sync")
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    ' CommitMode.Immediate writes the change to the database file before Commit
                    ' returns.
                    tran_21.Commit(CommitMode.Immediate)
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Pulls order changes made on the server since the newest event already stored locally and
    ''' writes their payment details onto the matching OnlineOrders rows.
    ''' </summary>
    Private Sub DownloadOrderUpdates()
        ' The flag starts false and becomes true only after at least one downloaded row has been
        ' committed. An empty reply, a missing marker or any error leaves it false.
        _downSyncDone = False
        Dim EventId As String = String.Empty
        Dim Nq As String = String.Empty
        _connection.Open()
        ' The highest stored ServerEventId is used as the watermark that tells the server where to
        ' resume.
        Nq = "Select TOP 1 ServerEventId from OnlineOrders ORDER BY ServerEventId DESC"
        Dim cmd1 As SqlCeCommand = New SqlCeCommand(Nq, _connection)
        Dim dr As SqlCeDataReader = cmd1.ExecuteReader
        If dr.Read Then
            If dr("ServerEventId") IsNot DBNull.Value Then
                EventId = dr("ServerEventId").ToString
            End If
        End If
        dr.Close()
        _connection.Close()
        Dim sb As New StringBuilder
        ' Builds the request body, for example {"AppName": ..., "Key": ..., "StoreId": ...,
        ' "EventId": 42}.
        Using jw As JsonWriter = New JsonTextWriter(New StringWriter(sb))
            jw.Formatting = Formatting.Indented
            jw.WriteStartObject()
            jw.WritePropertyName("AppName")
            jw.WriteValue("ZalvoVia" & AppInfo.Edition)
            jw.WritePropertyName("Key")
            jw.WriteValue("YOUR_APP_KEY")
            jw.WritePropertyName("StoreId")
            jw.WriteValue(StoreId)
            jw.WritePropertyName("EventId")
            ' Val turns an empty id into 0, so a table with no stored event asks for everything
            ' from 0. A stored "42" is sent as the number 42.
            jw.WriteValue(Val(EventId))
            jw.WriteEndObject()
        End Using
        Dim result As String = String.Empty
        Try
            Dim req As WebRequest = WebRequest.Create("https://onlinestore.example/api/v4/storeorderdownsync.ashx")
            req.Method = "post"
            req.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))
            req.ContentType = "application/json"
            Dim data() As Byte = Encoding.UTF8.GetBytes(sb.ToString)
            req.ContentLength = data.Length
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(data, 0, data.Length)
            reqStream.Close()
            Using res As WebResponse = req.GetResponse()
                reqStream = res.GetResponseStream()
                Dim reader As New StreamReader(reqStream)
                result = reader.ReadToEnd()
                reader.Close()
                reqStream.Close()
                res.Close()
            End Using
            ' A reply without the success marker, or any network error, ends the method before
            ' anything local changes.
            If Not result.Contains("##WELTAZO SYNC SUCCESS##") Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        ' The marker is removed and the remaining JSON array is read into a DataTable. Its columns
        ' must include OrderId, Status, EventId, PaymentGateway, PaymentId and PaidAmount, or the
        ' row lookups below throw.
        Dim Dt_1 As DataTable = JsonConvert.DeserializeObject(Of DataTable)(result.Replace("##WELTAZO SYNC SUCCESS##", ""))
        If Dt_1.Rows.Count > 0 Then
            _connection.Open()
            Dim tran As SqlCeTransaction = _connection.BeginTransaction()
            Dim sqlUpdateoOrder As String = String.Empty
            Dim SqlStatus As String = String.Empty
            Dim SqlPaymentG As String = String.Empty
            Dim SqlPaymentId As String = String.Empty
            Dim SqlPaymentAmount As String = String.Empty
            Dim sqlId As String = String.Empty
            Dim SqlEventId As String = String.Empty
            'Update Order Status in OnlineOrders Table

            For Each dsrpk_1 As DataRow In Dt_1.Rows
                SqlStatus = String.Empty
                SqlPaymentG = String.Empty
                SqlPaymentId = String.Empty
                SqlPaymentAmount = String.Empty
                sqlId = String.Empty
                sqlId = dsrpk_1("OrderId").ToString
                SqlStatus = dsrpk_1("Status").ToString
                ' An EventId of 0, an empty one or a non-numeric one is stored as null instead of
                ' as a number.
                If Val(dsrpk_1("EventId").ToString) <> 0 Then SqlEventId = dsrpk_1("EventId").ToString Else SqlEventId = String.Empty
                ' Only a CANCELLED order gets its Status and ServerEventId written. Other statuses
                ' update only the payment columns, so only cancellations move the watermark read
                ' at the top of the method. For example, a row with OrderId 17, Status CANCELLED
                ' and EventId 42 makes the next call send 42.
                If SqlStatus = "CANCELLED" Then
                    sqlUpdateoOrder = "UPDATE OnlineOrders SET Status = @Status, PaymentGateway = @PaymentGateway, PaymentId = @PaymentId, PaidAmount = @PaidAmount, ServerEventId = @ServerEventId  WHERE OrderId = @Id"
                Else
                    sqlUpdateoOrder = "UPDATE OnlineOrders SET PaymentGateway = @PaymentGateway, PaymentId = @PaymentId, PaidAmount = @PaidAmount WHERE OrderId = @Id"
                End If

                ' A null payment field becomes an empty string here and is then written as DBNull
                ' below, which clears any value already stored.
                If dsrpk_1("PaymentGateway") IsNot DBNull.Value Then SqlPaymentG = dsrpk_1("PaymentGateway").ToString
                If dsrpk_1("PaymentId") IsNot DBNull.Value Then SqlPaymentId = dsrpk_1("PaymentId").ToString
                If dsrpk_1("PaidAmount") IsNot DBNull.Value Then SqlPaymentAmount = dsrpk_1("PaidAmount").ToString
                Using conkj_1 As New SqlCeConnection(_connectionString)
                    Using cmd_2 As New SqlCeCommand
                        With cmd_2
                            .Transaction = tran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sqlUpdateoOrder
                            ' The order is matched on the server's OrderId, compared as text.
                            .Parameters.AddWithValue("@Id", sqlId)
                            .Parameters.AddWithValue("@Status", SqlStatus)
                            If SqlPaymentG = String.Empty Then
                                .Parameters.AddWithValue("@PaymentGateway", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@PaymentGateway", SqlPaymentG)
                            End If
                            If SqlPaymentId = String.Empty Then
                                .Parameters.AddWithValue("@PaymentId", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@PaymentId", SqlPaymentId)
                            End If
                            If SqlPaymentAmount = String.Empty Then
                                .Parameters.AddWithValue("@PaidAmount", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@PaidAmount", SqlPaymentAmount)
                            End If
                            If SqlEventId = String.Empty Then
                                .Parameters.AddWithValue("@ServerEventId", DBNull.Value)
                            Else
                                .Parameters.AddWithValue("@ServerEventId", SqlEventId)
                            End If
                        End With
                        Try
                            ' One failing row rolls back every row in this download, so the
                            ' updates are applied all together or not at all.
                            cmd_2.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex_1 As Exception
                                DatabaseLogging.LogEvent(ex_1.ToString.Substring(0, 250), "Error", "OO Down Sync RB")
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Down Sync")
                            Exit Sub
                        End Try
                    End Using
                End Using
            Next
            ' All order updates become visible together, and only after this commit is the
            ' download reported done.
            tran.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()
            Dt_1 = Nothing
            _downSyncDone = True
        End If
    End Sub
#End Region
#Region "Coupon"
    ''' <summary>
    ''' Copies the server's coupon use counts into the local OnlineStoreCoupons rows.
    ''' </summary>
    Private Sub SyncCouponUseFrequency()
        Dim sb As New StringBuilder
        Using jw As JsonWriter = New JsonTextWriter(New StringWriter(sb))
            jw.Formatting = Formatting.Indented
            jw.WriteStartObject()
            jw.WritePropertyName("AppName")
            jw.WriteValue("ZalvoVia" & AppInfo.Edition)
            jw.WritePropertyName("Key")
            jw.WriteValue("YOUR_APP_KEY")
            jw.WritePropertyName("StoreId")
            jw.WriteValue(StoreId)
            jw.WriteEndObject()
        End Using
        Dim result As String = String.Empty
        Try
            Dim req As WebRequest = WebRequest.Create("https://onlinestore.example/api/v8/onlinecouponusedownsync.ashx")
            req.Method = "post"
            req.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))
            req.ContentType = "application/json"
            Dim data() As Byte = Encoding.UTF8.GetBytes(sb.ToString)
            req.ContentLength = data.Length
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(data, 0, data.Length)
            reqStream.Close()
            Using res As WebResponse = req.GetResponse()
                reqStream = res.GetResponseStream()
                Dim reader As New StreamReader(reqStream)
                result = reader.ReadToEnd()
                reader.Close()
                reqStream.Close()
                res.Close()
            End Using
            If Not result.Contains("##WELTAZO SYNC SUCCESS##") Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        ' The marker is stripped and the remaining JSON array is expected to carry UseFreq and
        ' AppRecordId for each coupon.
        Dim Dt_7 As DataTable = JsonConvert.DeserializeObject(Of DataTable)(result.Replace("##WELTAZO SYNC SUCCESS##", ""))
        If Dt_7.Rows.Count > 0 Then
            _connection.Open()
            Dim trak As SqlCeTransaction = _connection.BeginTransaction()
            Dim sqlUpdate As String = String.Empty
            Dim sqlUsefreq As String = String.Empty
            Dim sqlRecId1 As String = String.Empty
            ' AppRecordId in the reply is the local coupon Id. A row whose Id matches nothing
            ' updates nothing and raises no error.
            sqlUpdate = "UPDATE OnlineStoreCoupons SET UseFreq = @UseFreq WHERE Id = @Id"
            For Each dsrpk_3 As DataRow In Dt_7.Rows
                sqlUsefreq = String.Empty
                sqlRecId1 = String.Empty
                ' A row that lacks either value is skipped, so a partial record cannot write a
                ' null count.
                If dsrpk_3("UseFreq") Is DBNull.Value OrElse dsrpk_3("AppRecordId") Is DBNull.Value Then Continue For
                sqlUsefreq = CStr(dsrpk_3("UseFreq"))
                sqlRecId1 = CStr(dsrpk_3("AppRecordId"))
                Using conkj_3 As New SqlCeConnection(_connectionString)
                    Using cmd_4 As New SqlCeCommand
                        With cmd_4
                            .Transaction = trak
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sqlUpdate
                            .Parameters.AddWithValue("@Id", sqlRecId1)
                            .Parameters.AddWithValue("@UseFreq", sqlUsefreq)
                        End With
                        Try
                            cmd_4.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                ' A failed update rolls back every coupon count written so far in
                                ' this batch.
                                trak.Rollback()
                            Catch ex_1 As Exception
                                DatabaseLogging.LogEvent(ex_1.ToString.Substring(0, 250), "Error", "OO C Use Sync RB")
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO C Use Sync")
                            Exit Sub
                        End Try
                    End Using
                End Using
            Next
            ' All counts are committed together only when every row has succeeded.
            trak.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()
            Dt_7 = Nothing
        End If
    End Sub
#End Region
#Region "Store Details"
    ''' <summary>
    ''' Downloads the store's settings and writes the domain activation state and domain name onto
    ''' the local OnlineStore row.
    ''' </summary>
    Private Sub SyncStoreConfiguration()
        Dim sb As New StringBuilder
        Using jw As JsonWriter = New JsonTextWriter(New StringWriter(sb))
            jw.Formatting = Formatting.Indented
            jw.WriteStartObject()
            jw.WritePropertyName("AppName")
            jw.WriteValue("ZalvoVia" & AppInfo.Edition)
            jw.WritePropertyName("Key")
            jw.WriteValue("YOUR_APP_KEY")
            jw.WritePropertyName("StoreId")
            jw.WriteValue(StoreId)
            jw.WriteEndObject()
        End Using
        Dim result As String = String.Empty
        Try
            Dim req As WebRequest = WebRequest.Create("https://onlinestore.example/api/v12/storeconfigdownsync.ashx")
            req.Method = "post"
            req.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))
            req.ContentType = "application/json"
            Dim data() As Byte = Encoding.UTF8.GetBytes(sb.ToString)
            req.ContentLength = data.Length
            Dim reqStream As Stream = req.GetRequestStream()
            reqStream.Write(data, 0, data.Length)
            reqStream.Close()
            Using res As WebResponse = req.GetResponse()
                reqStream = res.GetResponseStream()
                Dim reader As New StreamReader(reqStream)
                result = reader.ReadToEnd()
                reader.Close()
                reqStream.Close()
                res.Close()
            End Using
            If Not result.Contains("##WELTAZO SYNC SUCCESS##") Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        Dim Dt_5 As DataTable = JsonConvert.DeserializeObject(Of DataTable)(result.Replace("##WELTAZO SYNC SUCCESS##", ""))
        If Dt_5.Rows.Count > 0 Then
            ' Errors from opening the connection, starting the transaction or reading a field are
            ' logged below and close the connection.
            Try
                _connection.Open()
                Dim tran As SqlCeTransaction = _connection.BeginTransaction()
                Dim sqlUPorder As String = String.Empty
                ' 200 is both the default limit and the lowest value allowed.
                Dim sqlStoreItemLimit As Integer = 200
                Dim sqlDomAct As Boolean = False
                Dim sqlDomName As String = String.Empty
                sqlUPorder = "UPDATE OnlineStore SET isDomainActive = @isDomainActive, DomainName = @DomainName WHERE StoreId = @Id"
                For Each dsrpk_2 As DataRow In Dt_5.Rows
                    ' Val reads the leading number, so "150" gives 150, which the check below
                    ' raises to 200. A value of 350 is kept as it is.
                    If dsrpk_2("StoreItemLimit") IsNot DBNull.Value Then sqlStoreItemLimit = CInt(Val(dsrpk_2("StoreItemLimit")))
                    ' A missing or false isDomainActive stores false.
                    If dsrpk_2("isDomainActive") IsNot DBNull.Value Then
                        If CBool(dsrpk_2("isDomainActive")) Then
                            sqlDomAct = True
                        Else
                            sqlDomAct = False
                        End If
                    Else
                        sqlDomAct = False
                    End If
                    If dsrpk_2("isGatewayActive") IsNot DBNull.Value Then
                        If CBool(dsrpk_2("isGatewayActive")) Then
                        End If
                    End If
                    If dsrpk_2("isAppActive") IsNot DBNull.Value Then
                        If CBool(dsrpk_2("isAppActive")) Then
                        End If
                    End If
                    ' sqlDomName is not reset between rows, so a null DomainName keeps the
                    ' previous row's name, or an empty string on the first row.
                    If dsrpk_2("DomainName") IsNot DBNull.Value Then sqlDomName = dsrpk_2("DomainName").ToString
                    If sqlStoreItemLimit < 200 Then
                        sqlStoreItemLimit = 200
                    End If
                    Using cmd_3 As New SqlCeCommand
                        With cmd_3
                            .Transaction = tran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = sqlUPorder
                            ' Every row updates the same StoreId row, so with several rows the
                            ' last one's values are the ones that remain.
                            .Parameters.AddWithValue("@Id", StoreId)
                            .Parameters.AddWithValue("@isDomainActive", sqlDomAct)
                            .Parameters.AddWithValue("@DomainName", sqlDomName)
                        End With
                        Try
                            ' Only the domain flag and the domain name are written. The other
                            ' fields read from each row do not reach this statement.
                            cmd_3.ExecuteNonQuery()

                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex_1 As Exception
                                DatabaseLogging.LogEvent(ex_1.ToString.Substring(0, 250), "Error", "OO S D Sync RB")
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO S D Sync")
                            Exit Sub
                        End Try
                    End Using
                Next
                ' The settings row is committed once, after every update has run.
                tran.Commit(CommitMode.Immediate)
                If _connection.State = ConnectionState.Open Then _connection.Close()
            Catch ex As Exception
                If _connection.State = ConnectionState.Open Then _connection.Close()
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO S D Sync")
            End Try
            Dt_5 = Nothing
        End If
    End Sub
#End Region
End Class
