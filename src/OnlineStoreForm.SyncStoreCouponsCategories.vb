' Pushes locally edited online-store data to a remote web service: the store profile, coupons,
' categories, item-to-category links and collections, each read from its own SQL Server Compact
' table. Every method follows the same path: select the rows whose Sync flag is 1, add or reshape
' columns in the in-memory DataTable, serialize it to indented JSON with Json.NET, and POST it
' with a Basic Authorization header built from ApiCredentials. Only when the reply body equals the
' shared success code does a method open _connection, clear the flags inside a transaction and
' commit. All five methods open and close the same _connection, so each relies on it being closed
' when it starts.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Net
Imports System.IO
Imports RtfPipe
Imports Newtonsoft.Json

Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends every OnlineStore row with Sync = 1 after converting its RTF text fields to HTML and
    ''' blanking images that have not changed, then clears the sync and image-update flags once the
    ''' service accepts the payload.
    ''' </summary>
    Private Sub SyncStore()
        Dim jsonStringStore As String = String.Empty
        Dim storeDt As DataTable
        Dim queryStr As String = String.Empty

        ' SELECT * means the JSON field names follow the table's columns as they stand, so any
        ' column later added to OnlineStore is sent as well.
        queryStr = "SELECT * from OnlineStore where Sync = 1"
        ' The read uses its own short-lived connection, which SqlCeDataAdapter.Fill opens and
        ' closes itself, so _connection is left untouched until the upload has succeeded.
        Using syncDBCon As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(queryStr, syncDBCon)
                Using adapt As New SqlCeDataAdapter(cmd)
                    storeDt = New DataTable()
                    adapt.Fill(storeDt)
                End Using
            End Using
        End Using

        ' With no flagged rows nothing is sent and no flags change.
        If storeDt.Rows.Count > 0 Then
            ' Each extra column is added only if the select did not already return one of that
            ' name, which avoids a duplicate-column error if the table ever gains it.
            If Not storeDt.Columns.Contains("CurrencySymbol") Then
                storeDt.Columns.Add("CurrencySymbol", GetType(String))
            End If
            If Not storeDt.Columns.Contains("AboutUsHtml") Then
                storeDt.Columns.Add("AboutUsHtml", GetType(String))
            End If
            If Not storeDt.Columns.Contains("TermsHtml") Then
                storeDt.Columns.Add("TermsHtml", GetType(String))
            End If
            If Not storeDt.Columns.Contains("RefundPolicyHtml") Then
                storeDt.Columns.Add("RefundPolicyHtml", GetType(String))
            End If
            If Not storeDt.Columns.Contains("PrivacyPolicyHtml") Then
                storeDt.Columns.Add("PrivacyPolicyHtml", GetType(String))
            End If
            If Not storeDt.Columns.Contains("ShippingPolicyHtml") Then
                storeDt.Columns.Add("ShippingPolicyHtml", GetType(String))
            End If
            ' rw indexes the same row as the loop variable, since both advance once per iteration;
            ' writes go through storeDt.Rows(rw) while reads use row.
            Dim rw As Integer = 0
            Dim imgstring As String = String.Empty
            For Each row As DataRow In storeDt.Rows
                ' The symbol comes from the en-IN culture's number format rather than the
                ' machine's culture, so every row gets the same symbol whatever the local regional
                ' settings are.
                Dim bInfo As NumberFormatInfo = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat
                storeDt.Rows(rw)("CurrencySymbol") = bInfo.CurrencySymbol

                ' LogoUpdated and BannerUpdated must hold a value, since CBool on DBNull throws
                ' before anything is sent. An unchanged image is sent as null, so the JSON carries
                ' a logo or banner value only when it was changed.
                If Not CBool(row.Item("LogoUpdated")) Then
                    storeDt.Rows(rw)("StoreLogo") = DBNull.Value
                End If
                If Not CBool(row.Item("BannerUpdated")) Then
                    storeDt.Rows(rw)("StoreBanner") = DBNull.Value
                End If

                ' Each RTF field is converted with RtfPipe only when present; a null source leaves
                ' the matching Html column null. For example, a row with AboutUs set and
                ' TermsConditions null is sent with AboutUsHtml filled and TermsHtml null.
                If row.Item("AboutUs") IsNot DBNull.Value Then
                    storeDt.Rows(rw)("AboutUsHtml") = RtfPipe.Rtf.ToHtml(row.Item("AboutUs").ToString)
                End If
                If row.Item("TermsConditions") IsNot DBNull.Value Then
                    storeDt.Rows(rw)("TermsHtml") = RtfPipe.Rtf.ToHtml(row.Item("TermsConditions").ToString)
                End If
                If row.Item("PrivacyPolicy") IsNot DBNull.Value Then
                    storeDt.Rows(rw)("PrivacyPolicyHtml") = RtfPipe.Rtf.ToHtml(row.Item("PrivacyPolicy").ToString)
                End If
                If row.Item("RefundPolicy") IsNot DBNull.Value Then
                    storeDt.Rows(rw)("RefundPolicyHtml") = RtfPipe.Rtf.ToHtml(row.Item("RefundPolicy").ToString)
                End If
                If row.Item("ShippingPolicy") IsNot DBNull.Value Then
                    storeDt.Rows(rw)("ShippingPolicyHtml") = RtfPipe.Rtf.ToHtml(row.Item("ShippingPolicy").ToString)
                End If

                rw += 1
            Next
            ' The raw RTF columns are dropped only after every row has been converted, so the JSON
            ' carries just the HTML versions. Columns.Remove throws if a name is missing, so all
            ' five source columns must exist in OnlineStore.
            storeDt.Columns.Remove("AboutUs")
            storeDt.Columns.Remove("TermsConditions")
            storeDt.Columns.Remove("PrivacyPolicy")
            storeDt.Columns.Remove("RefundPolicy")
            storeDt.Columns.Remove("ShippingPolicy")
            ' Json.NET writes a DataTable as a JSON array holding one object per row, keyed by
            ' column name.
            jsonStringStore = JsonConvert.SerializeObject(storeDt, Formatting.Indented)

            Dim responseUpd As String = String.Empty
            ' storeConOpened records whether this call opened _connection, so the outer Catch
            ' closes it only in that case.
            Dim storeConOpened As Boolean = False
            ' Network errors, non-success HTTP statuses and a failed Open all end in the outer
            ' Catch. The rows stay flagged and are retried on a later call.
            Try
                ' The endpoint address comes from SignatureVerifier.FormatCode; each Sync method
                ' passes its own code, while all of them compare the reply against the same
                ' success code.
                Dim httpReq As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11205211UI))
                httpReq.Method = "post"
                ' ApiCredentials is UTF-8 encoded and then Base64 encoded to form the Basic header
                ' value.
                httpReq.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ApiCredentials))
                httpReq.ContentType = "application/json"
                Dim buf As Byte() = System.Text.Encoding.UTF8.GetBytes(jsonStringStore)

                ' ContentLength is the byte count of the UTF-8 body, not the string length, so
                ' non-ASCII characters in the HTML are counted correctly; it has to be set before
                ' the request stream is opened.
                httpReq.ContentLength = buf.Length
                Using newStream As Stream = httpReq.GetRequestStream()
                    newStream.Write(buf, 0, buf.Length)
                End Using

                ' The whole reply is read as one string and must equal the success code exactly;
                ' any other body, even one differing only by whitespace, leaves every flag set.
                Using httpResponse As WebResponse = httpReq.GetResponse()
                    Using sr = New StreamReader(httpResponse.GetResponseStream())
                        responseUpd = sr.ReadToEnd()
                    End Using
                End Using
                If responseUpd = SignatureVerifier.FormatCode(10361106UI) Then
                    ' The flag update runs on the shared _connection. If Open throws,
                    ' storeConOpened is still False and the outer Catch leaves the connection as
                    ' it was.
                    _connection.Open()
                    storeConOpened = True
                    Dim StoreTrans As SqlCeTransaction
                    StoreTrans = _connection.BeginTransaction()

                    Dim Query As String = String.Empty
                    ' This statement has no WHERE clause, so it resets Sync, LogoUpdated and
                    ' BannerUpdated on every OnlineStore row, not only on the rows just read.
                    Query = "UPDATE OnlineStore SET Sync = @Sync, LogoUpdated = @LogoUpdated, BannerUpdated = @BannerUpdated"

                    Using activityCon As New SqlCeConnection(_connectionString)
                        Using cmd As New SqlCeCommand
                            ' The command runs on _connection inside StoreTrans, so the reset
                            ' becomes permanent only at the Commit below.
                            cmd.Transaction = StoreTrans
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = Query
                            With cmd
                                .Parameters.AddWithValue("@Sync", False)
                                .Parameters.AddWithValue("@LogoUpdated", False)
                                .Parameters.AddWithValue("@BannerUpdated", False)
                            End With
                            ' A failed update is rolled back, the connection closed and the error
                            ' logged before returning without a commit, so the rows stay flagged
                            ' for the next call. If the rollback itself throws, that second error
                            ' is logged instead, cut to 250 characters with Strings.Left.
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    StoreTrans.Rollback()
                                Catch exc As Exception
                                    If _connection.State = ConnectionState.Open Then
                                        _connection.Close()
                                    End If
                                    DatabaseLogging.LogEvent(Strings.Left(exc.ToString, 250), "Error", "OO Config Sync RB")
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Config Sync")
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    ' CommitMode.Immediate writes the committed change to the database file at
                    ' once instead of leaving it to a later background flush.
                    StoreTrans.Commit(CommitMode.Immediate)

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                End If
            Catch ex As Exception
                If storeConOpened AndAlso _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends the flagged coupons, tagged with StoreId and with expiry dates in UTC, then marks them
    ''' as synced and records who updated them and when.
    ''' </summary>
    Private Sub SyncCoupons()
        Dim jsonStringCoup As String = String.Empty
        Dim coupDt As DataTable
        Dim queryStr As String = String.Empty

        queryStr = "SELECT * from OnlineStoreCoupons where Sync = 1"
        Using syncDBCon As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(queryStr, syncDBCon)
                Using adapt As New SqlCeDataAdapter(cmd)
                    coupDt = New DataTable()
                    adapt.Fill(coupDt)
                End Using
            End Using
        End Using

        If coupDt.Rows.Count > 0 Then
            ' StoreId is added only when the select did not return such a column, then filled from
            ' the form's StoreId on every row, so the service can tell which store the coupons
            ' belong to.
            If Not coupDt.Columns.Contains("StoreId") Then
                coupDt.Columns.Add("StoreId", GetType(String))
            End If

            Dim rw As Integer = 0
            For Each row As DataRow In coupDt.Rows
                coupDt.Rows(rw)("StoreId") = StoreId
                ' Null expiry dates stay null. A set date is passed through ToUniversalTime, which
                ' treats the stored value as local time; for example, 10:00 on a machine at
                ' UTC+5:30 becomes 04:30 UTC.
                If coupDt.Rows(rw)("ExpiryDate") IsNot DBNull.Value Then
                    coupDt.Rows(rw)("ExpiryDate") = CDate(coupDt.Rows(rw)("ExpiryDate")).ToUniversalTime
                End If
                rw += 1
            Next
            jsonStringCoup = JsonConvert.SerializeObject(coupDt, Formatting.Indented)


            ' Errors from the request, the response or Open end in the empty Catch at the end and
            ' are not logged; the coupons keep Sync = 1 and are resent by a later call.
            Try
                Dim httpReq As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11205680UI))
                httpReq.Method = "post"
                httpReq.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ApiCredentials))
                httpReq.ContentType = "application/json"
                Dim buf As Byte() = System.Text.Encoding.UTF8.GetBytes(jsonStringCoup)

                httpReq.ContentLength = buf.Length
                ' The body is written and the request stream closed before GetResponse is called,
                ' so the request is complete when the reply is requested.
                Dim newStream As Stream = httpReq.GetRequestStream()
                newStream.Write(buf, 0, buf.Length)
                newStream.Close()

                Dim responseUpd As String
                Using httpResponse As WebResponse = httpReq.GetResponse()
                    newStream = httpResponse.GetResponseStream()
                    Dim sr = New StreamReader(newStream)
                    responseUpd = sr.ReadToEnd()
                    sr.Close()
                    newStream.Close()
                    httpResponse.Close()
                End Using
                ' Same exact-match check on the shared success code as SyncStore; any other reply
                ' leaves the coupons flagged.
                If responseUpd = SignatureVerifier.FormatCode(10361106UI) Then
                    _connection.Open()
                    Dim coupTrans As SqlCeTransaction
                    coupTrans = _connection.BeginTransaction()

                    Dim Query As String = String.Empty
                    ' Only rows still flagged are reset, and the audit columns UpdatedBy and
                    ' UpdatedOn are stamped with CreatedByUser and the local time Now in the same
                    ' statement.
                    Query = "UPDATE OnlineStoreCoupons SET Sync = @Sync, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Sync = @SyncCurrent"

                    Using activityCon As New SqlCeConnection(_connectionString)
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = coupTrans
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = Query
                            With cmd
                                .Parameters.AddWithValue("@Sync", False)
                                .Parameters.AddWithValue("@SyncCurrent", True)
                                .Parameters.AddWithValue("@CreatedBy", CreatedByUser)
                                ' @CreatedOn is given an explicit DateTime type instead of the
                                ' type AddWithValue would infer from the value.
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            ' After a failed update the transaction is rolled back; when the
                            ' rollback succeeds the connection is closed and the error logged, and
                            ' either way the method returns without a commit, leaving the coupons
                            ' flagged.
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    coupTrans.Rollback()
                                Catch exc As Exception
                                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "OO Coupon Sync RB")
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Coupon Sync")
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    coupTrans.Commit(CommitMode.Immediate)

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Sends the flagged categories, each tagged with StoreId, and clears their Sync flag once the
    ''' service confirms with the success code.
    ''' </summary>
    Private Sub SyncCategories()
        Dim jsonStringCat As String = String.Empty
        Dim catDt As DataTable = New DataTable
        Dim queryStr As String = String.Empty

        queryStr = "SELECT * from OnlineStoreCategories where Sync = 1"
        Using syncDBCon As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(queryStr, syncDBCon)
                Using adapt As New SqlCeDataAdapter(cmd)
                    catDt = New DataTable()
                    adapt.Fill(catDt)
                End Using
            End Using
        End Using

        If catDt.Rows.Count > 0 Then
            ' StoreId is added only if absent and then set to the form's StoreId on every row.
            If Not catDt.Columns.Contains("StoreId") Then
                catDt.Columns.Add("StoreId", GetType(String))
            End If

            Dim rw As Integer = 0
            For Each row As DataRow In catDt.Rows
                catDt.Rows(rw)("StoreId") = StoreId
                rw += 1
            Next
            jsonStringCat = JsonConvert.SerializeObject(catDt, Formatting.Indented)


            Try
                ' Same request pattern as SyncCoupons with the categories endpoint code; any error
                ' ends in the empty Catch at the end, unlogged, and the categories stay flagged.
                Dim httpReq As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11206197UI))
                httpReq.Method = "post"
                httpReq.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ApiCredentials))
                httpReq.ContentType = "application/json"
                Dim buf As Byte() = System.Text.Encoding.UTF8.GetBytes(jsonStringCat)

                httpReq.ContentLength = buf.Length
                Dim newStream As Stream = httpReq.GetRequestStream()
                newStream.Write(buf, 0, buf.Length)
                newStream.Close()

                Dim responseUpd As String
                Using httpResponse As WebResponse = httpReq.GetResponse()
                    newStream = httpResponse.GetResponseStream()
                    Dim sr = New StreamReader(newStream)
                    responseUpd = sr.ReadToEnd()
                    sr.Close()
                    newStream.Close()
                    httpResponse.Close()
                End Using
                ' Only an exact match with the shared success code leads to the flag reset below.
                If responseUpd = SignatureVerifier.FormatCode(10361106UI) Then
                    _connection.Open()
                    Dim catTrans As SqlCeTransaction
                    catTrans = _connection.BeginTransaction()

                    Dim Query As String = String.Empty
                    ' WHERE Sync = @SyncCurrent limits the reset to rows still flagged; rows
                    ' already at 0 are not touched.
                    Query = "UPDATE OnlineStoreCategories SET Sync = @Sync WHERE Sync = @SyncCurrent"

                    Using activityCon As New SqlCeConnection(_connectionString)
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = catTrans
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = Query
                            With cmd
                                .Parameters.AddWithValue("@Sync", False)
                                .Parameters.AddWithValue("@SyncCurrent", True)
                            End With
                            ' A failed update is rolled back and logged, and the method returns
                            ' before the commit, so the categories are sent again next time.
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    catTrans.Rollback()
                                Catch exc As Exception
                                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "OO Cat Sync RB")
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Cat Sync")
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    ' Commit with CommitMode.Immediate writes the reset to the file at once, as in
                    ' the other methods.
                    catTrans.Commit(CommitMode.Immediate)

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends the flagged item-to-category rows with StoreId added and LeafCatId trimmed, then
    ''' clears their Sync flag once the service confirms.
    ''' </summary>
    Private Sub SyncItemCategories()
        Dim jsonStringItemCat As String = String.Empty
        Dim itemCatDt As DataTable = New DataTable
        Dim queryStr As String = String.Empty

        queryStr = "SELECT * from OnlineStoreItemCategories where Sync = 1"
        Using syncDBCon As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(queryStr, syncDBCon)
                Using adapt As New SqlCeDataAdapter(cmd)
                    itemCatDt = New DataTable()
                    adapt.Fill(itemCatDt)
                End Using
            End Using
        End Using

        If itemCatDt.Rows.Count > 0 Then
            If Not itemCatDt.Columns.Contains("StoreId") Then
                itemCatDt.Columns.Add("StoreId", GetType(String))
            End If

            Dim rw As Integer = 0
            For Each row As DataRow In itemCatDt.Rows
                itemCatDt.Rows(rw)("StoreId") = StoreId
                ' LeafCatId is written back as trimmed text, so leading and trailing spaces are
                ' gone before serialization; for example '  12 ' is sent as '12'.
                itemCatDt.Rows(rw)("LeafCatId") = Trim(row.Item("LeafCatId").ToString)
                rw += 1
            Next
            jsonStringItemCat = JsonConvert.SerializeObject(itemCatDt, Formatting.Indented)


            Try
                ' Same request pattern as the other methods, using the item-category endpoint
                ' code; failures end in the empty Catch at the end and the rows stay flagged.
                Dim httpReq As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11206624UI))
                httpReq.Method = "post"
                httpReq.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ApiCredentials))
                httpReq.ContentType = "application/json"
                Dim buf As Byte() = System.Text.Encoding.UTF8.GetBytes(jsonStringItemCat)

                httpReq.ContentLength = buf.Length
                Dim newStream As Stream = httpReq.GetRequestStream()
                newStream.Write(buf, 0, buf.Length)
                newStream.Close()

                Dim responseUpd As String
                Using httpResponse As WebResponse = httpReq.GetResponse()
                    newStream = httpResponse.GetResponseStream()
                    Dim sr = New StreamReader(newStream)
                    responseUpd = sr.ReadToEnd()
                    sr.Close()
                    newStream.Close()
                    httpResponse.Close()
                End Using
                ' The reset runs only when the reply equals the shared success code exactly.
                If responseUpd = SignatureVerifier.FormatCode(10361106UI) Then
                    _connection.Open()
                    Dim catItemTrans As SqlCeTransaction
                    catItemTrans = _connection.BeginTransaction()

                    Dim Query As String = String.Empty
                    ' Only rows still flagged are reset, inside catItemTrans on the shared
                    ' _connection.
                    Query = "UPDATE OnlineStoreItemCategories SET Sync = @Sync WHERE Sync = @SyncCurrent"

                    Using activityCon As New SqlCeConnection(_connectionString)
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = catItemTrans
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = Query
                            With cmd
                                .Parameters.AddWithValue("@Sync", False)
                                .Parameters.AddWithValue("@SyncCurrent", True)
                            End With
                            ' On failure the transaction is rolled back, the error logged and the
                            ' method returns before committing, so the rows keep Sync = 1.
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    catItemTrans.Rollback()
                                Catch exc As Exception
                                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "OO Cat Item Sync RB")
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Cat Item Sync")
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    catItemTrans.Commit(CommitMode.Immediate)

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends the flagged collections with StoreId added and every space removed from ItemColl, then
    ''' clears their Sync flag once the service confirms.
    ''' </summary>
    Private Sub SyncCollections()
        Dim jsonStringColl As String = String.Empty
        Dim collDt As DataTable = New DataTable
        Dim queryStr As String = String.Empty

        queryStr = "SELECT * from OnlineStoreCollections where Sync = 1"
        Using syncDBCon As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(queryStr, syncDBCon)
                Using adapt As New SqlCeDataAdapter(cmd)
                    collDt = New DataTable()
                    adapt.Fill(collDt)
                End Using
            End Using
        End Using

        If collDt.Rows.Count > 0 Then
            If Not collDt.Columns.Contains("StoreId") Then
                collDt.Columns.Add("StoreId", GetType(String))
            End If

            Dim rw As Integer = 0
            For Each row As DataRow In collDt.Rows
                collDt.Rows(rw)("StoreId") = StoreId
                ' Replace removes every space, not only the outer ones; for example '3, 7, 12' is
                ' sent as '3,7,12'.
                collDt.Rows(rw)("ItemColl") = row.Item("ItemColl").ToString.Replace(" ", "")
                rw += 1
            Next
            jsonStringColl = JsonConvert.SerializeObject(collDt, Formatting.Indented)


            Try
                ' Same request pattern as the other methods with the collections endpoint code;
                ' errors end in the empty Catch at the end and the collections stay flagged.
                Dim httpReq As WebRequest = WebRequest.Create(SignatureVerifier.FormatCode(11207081UI))
                httpReq.Method = "post"
                httpReq.Headers("Authorization") = "Basic " + Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(ApiCredentials))
                httpReq.ContentType = "application/json"
                Dim buf As Byte() = System.Text.Encoding.UTF8.GetBytes(jsonStringColl)

                httpReq.ContentLength = buf.Length
                Dim newStream As Stream = httpReq.GetRequestStream()
                newStream.Write(buf, 0, buf.Length)
                newStream.Close()

                Dim responseUpd As String
                Using httpResponse As WebResponse = httpReq.GetResponse()
                    newStream = httpResponse.GetResponseStream()
                    Dim sr = New StreamReader(newStream)
                    responseUpd = sr.ReadToEnd()
                    sr.Close()
                    newStream.Close()
                    httpResponse.Close()
                End Using
                ' Only an exact match with the shared success code opens _connection and resets
                ' the flags.
                If responseUpd = SignatureVerifier.FormatCode(10361106UI) Then
                    _connection.Open()
                    Dim collTrans As SqlCeTransaction
                    collTrans = _connection.BeginTransaction()

                    Dim Query As String = String.Empty
                    ' WHERE Sync = @SyncCurrent limits the reset to the rows still flagged.
                    Query = "UPDATE OnlineStoreCollections SET Sync = @Sync WHERE Sync = @SyncCurrent"

                    Using activityCon As New SqlCeConnection(_connectionString)
                        Using cmd As New SqlCeCommand
                            cmd.Transaction = collTrans
                            cmd.Connection = _connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = Query
                            With cmd
                                .Parameters.AddWithValue("@Sync", False)
                                .Parameters.AddWithValue("@SyncCurrent", True)
                            End With
                            ' A failed update is rolled back and logged and the method returns
                            ' before the commit, leaving the collections flagged for the next run.
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    collTrans.Rollback()
                                Catch exc As Exception
                                    DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "OO Coll Sync RB")
                                    Exit Sub
                                End Try
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Coll Sync")
                                Exit Sub
                            End Try
                        End Using
                    End Using
                    ' CommitMode.Immediate makes the reset permanent in the file at once, after
                    ' which _connection is closed for the next sync method.
                    collTrans.Commit(CommitMode.Immediate)

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

End Class
