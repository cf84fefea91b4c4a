' Runs the online store sync as a background job. StartSync checks connectivity and the
' in-progress flag, then starts SyncWorker. Its DoWork handler gets an API token if none is
' cached, runs fifteen numbered steps in a fixed order and reports progress after each one. When
' the worker finishes, OnSyncCompleted updates statistics and toolbar state, or restarts the
' worker while _hasMoreItems is set; that rerun only calls SyncStoreItems. Form fields such as
' _syncInProgress, _hasChanges, _isBusy and _acceptingOrders carry results from the worker steps
' to the completion handler. SyncVisits merges per-day visit counts into the local
' OnlineStoreVisits table in one transaction.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

Partial Public Class OnlineStoreForm
    Inherits Form

    ''' <summary>
    ''' Entry point for a user-started sync. It refuses to start without internet or while a
    ''' previous sync chain is still running, then resets the per-run flags before starting the
    ''' worker.
    ''' </summary>
    Private Sub StartSync()
        If AppUtilities.IsInternetAvailable() = False Then
            MessageBox.Show("Internet connection Not available!! Try again later.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' _syncInProgress stays True until OnSyncCompleted sees no more items, so it also blocks
        ' new starts during the item-continuation reruns.
        If _syncInProgress Then
            MessageBox.Show("Data sync With online store Is already In progress!! Please wait", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        HelpToolTip.SetToolTip(SyncButton, "Sync In progress..")
        SyncButton.Image = ImageResources.IconSyncActive
        ' _hasMoreItems is cleared here so a run started from this method always takes the full
        ' step sequence in RunSyncSteps, not the items-only shortcut.
        _syncInProgress = True
        _hasChanges = False
        _hasMoreItems = False
        ' RunWorkerAsync throws if the worker is already running, so it is only called when the
        ' worker is idle.
        If SyncWorker.IsBusy <> True Then
            SyncWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' DoWork handler, run on the worker thread. The step order is fixed, and progress is reported
    ''' as a rounded percentage of totalSteps after each step.
    ''' </summary>
    Private Sub RunSyncSteps(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SyncWorker.DoWork
        Dim totalSteps, stepNo As Integer
        totalSteps = 15
        stepNo = 0
        SyncWorker.ReportProgress(0)
        ' The token is cached in ApiCredentials, so it is fetched only on the first run and reused
        ' by later runs and continuation reruns.
        If ApiCredentials = String.Empty Then
            ApiCredentials = FetchSyncToken()
        End If
        stepNo = 1
        ' Progress for step n is Round(n / 15 * 100). For example, step 1 gives 6.67, reported as
        ' 7, and step 15 gives exactly 100.
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        ' FetchSyncToken returns an empty string on any failure, so an empty value here means no
        ' usable token and the run stops before any data step.
        If ApiCredentials = String.Empty Then
            MessageBox.Show("Invalid sync request!! Try again.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Only a rerun started by OnSyncCompleted can reach this branch with _hasMoreItems True,
        ' because StartSync clears it. Such a rerun fetches the next batch of items and skips
        ' every other step.
        If _hasMoreItems Then
            SyncStoreItems()
            Return
        End If
        ' The subscription plan is requested only while _isLoaded is False. OnSyncCompleted closes
        ' the form if it is still False after the run.
        If _isLoaded = False Then
            SyncSubscriptionPlan()
        End If
        stepNo = 2
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncVisits()
        stepNo = 3
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncStore()
        stepNo = 4
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncStoreItems()
        stepNo = 5
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncCoupons()
        stepNo = 6
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncCouponUseFrequency()
        stepNo = 7
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncOrders()
        stepNo = 8
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        UploadOnlineOrders()
        stepNo = 9
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        DownloadOrderUpdates()
        stepNo = 10
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncStoreConfiguration()
        stepNo = 11
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        ' Sets _isBusy and _acceptingOrders, which OnSyncCompleted reads to set the publish
        ' button's image, tooltip and enabled state.
        RefreshAcceptOrderStatus()
        stepNo = 12
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncCollections()
        stepNo = 13
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncCategories()
        stepNo = 14
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
        SyncItemCategories()
        stepNo = 15
        SyncWorker.ReportProgress(CInt(Math.Round((stepNo / totalSteps) * 100, 0)))
    End Sub

    ''' <summary>
    ''' Runs when the worker finishes. It either ends the sync chain and resets the UI, or
    ''' immediately starts another worker run while more items remain.
    ''' </summary>
    Private Sub OnSyncCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SyncWorker.RunWorkerCompleted
        LoadStatistics()
        Text = "Online Store Control Center"
        ' The form closes here, but the code below still runs for this event.
        If _isLoaded = False Then
            MessageBox.Show("Sync failed!! Please ensure you're connected to the stable internet connection and try again.!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If
        ' This is the final pass of the chain: the sync button and flags are reset, so StartSync
        ' accepts a new sync again.
        If _hasMoreItems = False Then
            HelpToolTip.SetToolTip(SyncButton, "Start sync")
            SyncButton.Image = ImageResources.IconSyncNotActive
            _syncInProgress = False
            DataChanged = False
            SyncPendingLabel.Visible = False
            If _acceptingOrders Then
                PublishButton.Image = ImageResources.IconStoreCloseGreen35
                HelpToolTip.SetToolTip(PublishButton, "Store accepting orders")
            Else
                PublishButton.Image = ImageResources.IconStoreCloseRed35
                HelpToolTip.SetToolTip(PublishButton, "Store Not accepting orders")
            End If
            ' The publish button is enabled only when the last accept-order status request
            ' returned the success marker.
            If _isBusy Then
                PublishButton.Enabled = True
            Else
                PublishButton.Enabled = False
            End If
            ' _hasChanges is cleared by StartSync, so True here means a step of this chain flagged
            ' new orders. The toast is shown once and the order list is refreshed.
            If _hasChanges Then
                Dim ntf As ToastMessageForm
                ntf = New ToastMessageForm(1000, "New Orders Received", "")
                ntf.Height = 70
                ntf.ShowToast()
                _hasChanges = False
                RefreshOrders()
            End If
            If _downSyncDone Then
                _downSyncDone = False
                RefreshOrders()
            End If
        Else
            ' Leaves _syncInProgress True and restarts the worker. The next DoWork run sees
            ' _hasMoreItems True and only syncs store items.
            If SyncWorker.IsBusy <> True Then
                SyncWorker.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks the server whether the store is accepting orders. It records whether the request
    ''' succeeded in _isBusy and the answer in _acceptingOrders.
    ''' </summary>
    Private Sub RefreshAcceptOrderStatus()
        Dim requestJson As StringBuilder
        requestJson = New StringBuilder()
        Using writer As JsonWriter = New JsonTextWriter(New StringWriter(requestJson))
            writer.Formatting = Formatting.Indented
            writer.WriteStartObject()
            writer.WritePropertyName("AppName")
            writer.WriteValue("ZalvoVia" + AppInfo.Edition)
            writer.WritePropertyName("Key")

            writer.WriteValue(SignatureVerifier.FormatCode(10360802))
            writer.WritePropertyName("StoreId")
            writer.WriteValue(StoreId)
            writer.WritePropertyName("DataType")
            writer.WriteValue("Get Accept Order Status")
            writer.WritePropertyName("Query")
            writer.WriteValue(String.Empty)
            writer.WriteEndObject()
        End Using
        Dim responseText As String = String.Empty
        Try
            Dim request As WebRequest
            request = WebRequest.Create("https://onlinestore.example/api/v12/storeacceptorderstatussync.ashx")
            request.Method = "post"
            ' The cached token is sent as HTTP Basic authorization: its UTF-8 bytes,
            ' Base64-encoded.
            request.Headers("Authorization") = "Basic " + Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))

            request.ContentType = "application/json"
            Dim requestBytes As Byte() = Encoding.UTF8.GetBytes(requestJson.ToString())
            ' ContentLength must be set before the request stream is opened and must equal the
            ' UTF-8 byte count, not the string length.
            request.ContentLength = requestBytes.Length

            ' Write json request param to stream/byte[]
            Dim dataStream As Stream = request.GetRequestStream()
            dataStream.Write(requestBytes, 0, requestBytes.Length)
            dataStream.Close()
            Using response As WebResponse = request.GetResponse()
                dataStream = response.GetResponseStream()
                Using reader As StreamReader = New StreamReader(dataStream)
                    responseText = reader.ReadToEnd()
                    reader.Close()
                    dataStream.Close()
                    response.Close()
                End Using
            End Using
            ' Without the success marker, _isBusy is set False and _acceptingOrders keeps its
            ' previous value. With the marker, any occurrence of "True" anywhere in the response
            ' means accepting.
            If responseText.Contains("##HITECH SUCCESS##") Then
                _isBusy = True
                If responseText.Contains("True") Then
                    _acceptingOrders = True
                Else
                    _acceptingOrders = False
                End If
            Else
                _isBusy = False
            End If
        Catch ex As Exception
            ' A network or HTTP error counts the same as a response without the marker.
            _isBusy = False
        End Try
    End Sub

    ''' <summary>
    ''' Requests the sync token. This request carries no Authorization header because it is how the
    ''' token is obtained.
    ''' </summary>
    Function FetchSyncToken() As String
        Dim t As StringBuilder
        t = New StringBuilder()
        Using w As JsonWriter = New JsonTextWriter(New StringWriter(t))
            w.Formatting = Formatting.Indented
            w.WriteStartObject()
            w.WritePropertyName("AppName")
            w.WriteValue("ZalvoVia" + AppInfo.Edition)
            w.WritePropertyName("Key")
            w.WriteValue(SignatureVerifier.FormatCode(10360802))
            w.WritePropertyName("StoreId")
            w.WriteValue(StoreId)
            w.WriteEndObject()
        End Using
        Dim de As String = String.Empty
        Try
            Dim hdr As WebRequest
            hdr = WebRequest.Create("https://onlinestore.example/api/v12/storesynctoken.ashx")
            hdr.Method = "post"
            ' The same JSON body fields as the other requests, but without DataType or Query.
            hdr.ContentType = " application/json"

            Dim utf8 As Encoding = Encoding.UTF8
            Dim byte1() As Byte = utf8.GetBytes(t.ToString()) 'convert your object to byte(),this object could be whatever


            hdr.ContentLength = byte1.Length
            Dim strdr As Stream = hdr.GetRequestStream()
            strdr.Write(byte1, 0, byte1.Length)

            strdr.Close()
            Using resp As WebResponse = hdr.GetResponse()
                strdr = resp.GetResponseStream()
                Dim srdr As StreamReader
                srdr = New StreamReader(strdr)
                de = srdr.ReadToEnd()
                srdr.Close()
                strdr.Close()
                resp.Close()
            End Using
            ' The token is the response with every occurrence of "success" removed. For example,
            ' "successAB12" yields "AB12". A response without that word, or any exception, yields
            ' an empty string.
            If de.Contains("success") Then
                Return de.Replace("success", "")
            End If
        Catch ex As Exception
            Return ""
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Downloads visit counts newer than the locally stored ones and upserts one row per
    ''' store-local day, keyed by DateIdentifier.
    ''' </summary>
    Private Sub SyncVisits()
        Dim lastTranId, query As String
        Dim sb As StringBuilder
        Dim de As String
        Dim dt As DataTable
        Dim tran As SqlCeTransaction
        Dim qr1, qr2, tranDate, visits, serverTranId, dateIdentifier As String
        Dim recordExists As Boolean
        lastTranId = String.Empty
        _connection.Open()
        ' Reads the highest server id stored locally. This is the resume point for the download.
        query = "Select TOP 1 ServerTranId from OnlineStoreVisits ORDER BY ServerTranId DESC"
        Dim command As SqlCeCommand
        command = New SqlCeCommand(query, _connection)
        Dim reader As SqlCeDataReader
        reader = command.ExecuteReader()
        If reader.Read() = True Then
            If reader("ServerTranId") IsNot DBNull.Value Then
                lastTranId = reader("ServerTranId").ToString()
            End If
        End If
        reader.Close()
        _connection.Close()
        ' Backs off five ids so recent records are fetched again and can update their day's count.
        ' For example, 42 becomes 37, and an empty table gives 0 - 5 = -5, which is clamped to 0.
        lastTranId = Val(lastTranId) - 5
        If Val(lastTranId) < 0 Then
            lastTranId = "0"
        End If
        sb = New StringBuilder()
        Using w As JsonWriter = New JsonTextWriter(New StringWriter(sb))
            w.Formatting = Formatting.Indented
            w.WriteStartObject()
            w.WritePropertyName("AppName")
            w.WriteValue("ZalvoVia" + AppInfo.Edition)
            w.WritePropertyName("Key")
            w.WriteValue(SignatureVerifier.FormatCode(10360802))
            w.WritePropertyName("StoreId")
            w.WriteValue(StoreId)
            w.WritePropertyName("DataType")
            w.WriteValue("Visits")

            w.WritePropertyName("ServerTranId")
            w.WriteValue(lastTranId)
            w.WriteEndObject()
        End Using
        de = String.Empty
        Try
            Dim hdr As WebRequest
            ' The endpoint address comes from FormatCode, not from a literal.
            hdr = WebRequest.Create(SignatureVerifier.FormatCode(11200972))
            hdr.Method = "post"
            hdr.Headers("Authorization") = "Basic " + Convert.ToBase64String(Encoding.UTF8.GetBytes(ApiCredentials))

            hdr.ContentType = "application/json"
            Dim utf8 As Encoding = Encoding.UTF8
            Dim byte1() As Byte = utf8.GetBytes(sb.ToString()) 'convert your object to byte(),this object could be whatever

            hdr.ContentLength = byte1.Length
            Dim strdr As Stream = hdr.GetRequestStream()
            strdr.Write(byte1, 0, byte1.Length)
            strdr.Close()
            Using resp As WebResponse = hdr.GetResponse()

                strdr = resp.GetResponseStream()
                Dim srdr As StreamReader
                srdr = New StreamReader(strdr)
                de = srdr.ReadToEnd()
                srdr.Close()
                strdr.Close()
                resp.Close()
            End Using
            ' A response without the marker returns before the database is opened, so nothing is
            ' written.
            If de.Contains(SignatureVerifier.FormatCode(11201088)) = False Then
                Return
            End If
        Catch ex As Exception
            Return
        End Try
        ' After the marker is stripped, the rest must be a JSON array that deserializes to a
        ' DataTable with TranDate, Visits and Id columns.
        de = de.Replace(SignatureVerifier.FormatCode(11201088), "")
        dt = JsonConvert.DeserializeObject(Of DataTable)(de)
        If dt.Rows.Count > 0 Then
            _connection.Open()
            ' All rows share one transaction. Either every row is committed, or the first failure
            ' rolls back everything written so far.
            tran = _connection.BeginTransaction()
            qr1 = String.Empty
            qr2 = String.Empty
            tranDate = String.Empty
            visits = String.Empty
            serverTranId = String.Empty
            dateIdentifier = String.Empty
            recordExists = False
            qr1 = qr1 + "INSERT INTO OnlineStoreVisits (TranDate, Visits, ServerTranId, DateIdentifier) "
            qr1 = qr1 + "VALUES (@TranDate, @Visits, @ServerTranId, @DateIdentifier)"
            qr2 = "UPDATE OnlineStoreVisits SET Visits = @Visits WHERE DateIdentifier = @DateIdentifier"
            For Each row As DataRow In dt.Rows
                tranDate = String.Empty
                visits = String.Empty
                serverTranId = String.Empty
                dateIdentifier = String.Empty
                recordExists = False
                ' Server dates are UTC and are converted to the store's time zone first, so a
                ' visit near midnight UTC is counted on the store's local day.
                tranDate = TimeZoneInfo.ConvertTimeFromUtc(CDate(row("TranDate")), _storeTimeZone)
                visits = row("Visits")
                serverTranId = row("Id")
                dateIdentifier = FormatDayMonthYear(CDate(tranDate))
                Using cmd As New SqlCeCommand

                    cmd.Transaction = tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    ' Checks, within the transaction, whether this day already has a row, so rows
                    ' inserted earlier in the same batch are also found.
                    cmd.CommandText = ("Select Id from OnlineStoreVisits WHERE DateIdentifier = @DateIdentifier")
                    cmd.Parameters.AddWithValue("@DateIdentifier", dateIdentifier)

                    Using dataReader As SqlCeDataReader = cmd.ExecuteReader()
                        If dataReader.Read() Then
                            recordExists = True
                        Else
                            recordExists = False
                        End If
                    End Using
                End Using
                Using cn1 As SqlCeConnection = New SqlCeConnection(_connectionString)

                    Using cmd As New SqlCeCommand

                        With cmd
                            .Transaction = tran
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            ' A new day is inserted with all four values. An existing day only has
                            ' its Visits overwritten, keeping its original TranDate and
                            ' ServerTranId.
                            If Not recordExists Then
                                .CommandText = qr1
                            Else
                                .CommandText = qr2
                            End If
                            ' All four parameters are added whichever statement was chosen.
                            .Parameters.AddWithValue("@ServerTranId", serverTranId)
                            .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = CDate(tranDate)
                            .Parameters.AddWithValue("@DateIdentifier", dateIdentifier)
                            .Parameters.AddWithValue("@Visits", visits)
                        End With
                        Try

                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                            ' On failure the transaction is rolled back, the error is logged and
                            ' the remaining rows are not processed. If the rollback itself fails,
                            ' that error is logged instead.
                            Try
                                tran.Rollback()
                            Catch rb As Exception
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                DatabaseLogging.LogEvent(rb.ToString.Substring(0, 250), "Error", "OO Visit Sync RB")
                                Return
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "OO Visit Sync")
                            Return
                        End Try
                    End Using
                End Using
            Next
            ' CommitMode.Immediate flushes the committed changes to the database file before the
            ' connection is closed.
            tran.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()
            dt = Nothing

        End If

    End Sub
End Class
