' Backs up a database file from the data folder by copying it to a fresh temporary folder,
' compacting the copy, checking that it opens, asking the web service for an upload token and then
' uploading the copy in the background. RunBackup drives the synchronous part and hands off to
' UploadBackupFile. From then on, the WebClient's progress and completion events and a one-second
' timer update the shared module fields. _statusMessage and _backupFailed show the state of a run:
' the message is rewritten at each stage and on each timer tick, and every path that ends the run
' stops the timer. SendAppInfo is a separate request to the same service that returns the reply
' text.
Imports System.Net.WebRequestMethods
Imports Newtonsoft.Json

Module BackupManager

    Private Const ServiceUrl As String = "https://service.example/api"
    Private Const ServiceKey As String = "YOUR_API_KEY"
    Private Const UploadUrl As String = "https://upload.example/backup"

    ''' <summary>
    ''' Starts with an empty connection string; RunBackup replaces it with one for the temporary
    ''' copy before CanOpenDatabase uses it.
    ''' </summary>
    Dim _backupConnection As New SqlServerCe.SqlCeConnection("")
    Dim _webClient As New Net.WebClient()
    Dim _backupFileName As String = String.Empty
    Dim _backupFolder As String = String.Empty
    ''' <summary>
    ''' Calls OnProgressTick once a second while a backup runs; it is enabled at the start of
    ''' RunBackup and disabled on every path that ends the run.
    ''' </summary>
    Dim _progressTimer As Timer = New Timer()
    Friend _statusMessage As String = String.Empty
    ''' <summary>
    ''' Set True when RunBackup starts and back to False on every path that ends the run, whether it
    ''' succeeded or failed, so it is True only while a run is in progress.
    ''' </summary>
    Friend _backupFailed As Boolean = False
    ''' <summary>
    ''' Ends in a backslash, so file names are appended directly, as with the database that
    ''' RunBackup copies.
    ''' </summary>
    Dim _dataFolder As String = My.Application.Info.DirectoryPath & "\DATA\"
    Dim _uploadState As String
    ''' <summary>
    ''' Written by OnUploadProgressChanged from the WebClient's events and read by OnProgressTick on
    ''' each tick, which compares it with _previousBytesSent to get the bytes sent since the last
    ''' tick.
    ''' </summary>
    Dim _bytesSent As Long
    Dim _totalBytes As Long
    Dim _progressPercent As Integer
    Dim _lastResponse As String = String.Empty
    Dim _previousBytesSent As Long = 0
    Dim _bytesDelta As Long = 0
    Dim _speedText As String
    Dim _remainingBytes As Long = 0
    Dim _remainingTime As TimeSpan
    Dim _uploadMessage As String = String.Empty
    Dim _bytesPerTick As Long = 0

    ''' <summary>
    ''' Posts a JSON request with DataType "get.validity" and returns the reply with every "success"
    ''' removed, e.g. a reply of "successABC" gives "ABC". A reply without "success", or any
    ''' exception while sending or reading, gives an empty string, so a refusal and a network
    ''' failure look the same to the caller.
    ''' </summary>
    Public Function SendAppInfo() As String
        Dim lvJsonString As New System.Text.StringBuilder()
        Dim lvAppId = DashboardForm.AppId
        Dim lvStringWriter As New System.IO.StringWriter(lvJsonString)
        Using jw As JsonTextWriter = New JsonTextWriter(lvStringWriter)
            jw.Formatting = Formatting.Indented
            jw.WriteStartObject()
            jw.WritePropertyName("AppName")
            jw.WriteValue("ZalvoVia" & AppInfo.Edition)
            jw.WritePropertyName("Key")
            jw.WriteValue(ServiceKey)
            jw.WritePropertyName("AppId")
            jw.WriteValue(lvAppId)
            jw.WritePropertyName("DataType")
            jw.WriteValue("get.validity")
            jw.WriteEndObject()
        End Using

        Try
            Dim lvHttpWebRequest As System.Net.WebRequest
            lvHttpWebRequest = System.Net.WebRequest.Create(ServiceUrl)
            lvHttpWebRequest.Method = "post"
            lvHttpWebRequest.ContentType = " application/json"
            ' ContentLength is set from the UTF-8 byte count rather than the character count,
            ' because the request stream must receive exactly the declared number of bytes.
            Dim lvData As Byte() = System.Text.Encoding.UTF8.GetBytes(lvJsonString.ToString)
            lvHttpWebRequest.ContentLength = lvData.Length
            Dim lvStream As System.IO.Stream = lvHttpWebRequest.GetRequestStream()
            lvStream.Write(lvData, 0, lvData.Length)
            lvStream.Close()
            'Get Response for Authentication
            Dim lvWebResponse As System.Net.WebResponse = lvHttpWebRequest.GetResponse()
            lvStream = lvWebResponse.GetResponseStream
            Dim lvStreamReader As New System.IO.StreamReader(lvStream)
            Dim lvResult As String = lvStreamReader.ReadToEnd
            lvStreamReader.Close()
            lvStream.Close()
            lvWebResponse.Close()
            'Response from the Cloud
            If lvResult.Contains("success") = True Then Return lvResult.Replace("success", "") Else Return String.Empty
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Runs synchronously up to the start of the upload and returns while the upload continues.
    ''' Each failure before that point ends the run by setting the failure message, clearing
    ''' _backupFailed and stopping the timer.
    ''' </summary>
    Public Sub RunBackup()
        Dim lvAppId = DashboardForm.AppId

        _progressTimer.Interval = 1000
        ' Removing before adding keeps exactly one Tick handler even when RunBackup runs more than
        ' once; removing a handler that is not attached does nothing.
        RemoveHandler _progressTimer.Tick, AddressOf OnProgressTick
        AddHandler _progressTimer.Tick, AddressOf OnProgressTick
        _progressTimer.Enabled = True
        _statusMessage = "Preparing backup ..."
        _backupFailed = True
        Try
            Dim lvGuId As Guid = Guid.NewGuid()
            ' A new GUID in each file name keeps one run's copy distinct from any other.
            Dim lvTempZipName = "CTemp_" & lvGuId.ToString & ".db"
            Dim lvTempDir As String = String.Empty
            'checking backupdir exist
            lvTempDir = System.IO.Path.Combine(System.IO.Path.GetTempPath, "ZalvoVia Temp Data")
            If System.IO.Directory.Exists(lvTempDir) = False Then
                Dim lvTempDir_Result As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(lvTempDir)
            Else
                ' An existing temp folder is deleted with its contents and recreated, so copies
                ' from earlier runs don't pile up; if a file in it is in use, Delete throws and
                ' the Catch ends the run as failed.
                System.IO.Directory.Delete(lvTempDir, True)
                System.IO.Directory.CreateDirectory(lvTempDir)
            End If
            ' The copy overwrites any file of the same name; every later step, compaction
            ' included, works only on this copy.
            System.IO.File.Copy(_dataFolder & "COMP001.db", lvTempDir & "\" & lvTempZipName, True)
            _backupFileName = lvTempZipName : _backupFolder = lvTempDir & "\"

            Dim fiBDFileSize = New System.IO.FileInfo(_backupFolder & lvTempZipName)
            ' 524288000 bytes is 500 × 1024 × 1024, so a copy over 500 MB ends the run as failed
            ' before compaction or upload.
            If fiBDFileSize.Length > 524288000 Then
                _statusMessage = "Backup attempt failed!!" : _backupFailed = False : _progressTimer.Enabled = False
                Exit Sub
            End If
            ' Compact(Nothing) compacts the copy in place, so the uploaded file is the compacted
            ' one; the connection string is whatever GetSettingValue builds from the copy's path.
            Dim lvSqlCeEngine As New SqlServerCe.SqlCeEngine(GetSettingValue(_backupFolder & lvTempZipName))
            lvSqlCeEngine.Compact(Nothing)

            _backupConnection = New SqlServerCe.SqlCeConnection(GetSettingValue(_backupFolder & lvTempZipName))
            ' Opening the compacted copy once confirms it is usable before any token is requested.
            If CanOpenDatabase() = False Then _statusMessage = "Backup attempt failed!!" : _backupFailed = False : _progressTimer.Enabled = False : Exit Sub

            Dim lvJsonString As New System.Text.StringBuilder()
            Using lvJsw As JsonTextWriter = New JsonTextWriter(New System.IO.StringWriter(lvJsonString))
                lvJsw.Formatting = Formatting.Indented
                lvJsw.WriteStartObject()
                lvJsw.WritePropertyName("AppName")
                lvJsw.WriteValue("ZalvoVia" & AppInfo.Edition)
                lvJsw.WritePropertyName("Key")
                lvJsw.WriteValue(ServiceKey)
                lvJsw.WritePropertyName("AppId")
                lvJsw.WriteValue(lvAppId)
                lvJsw.WritePropertyName("DataType")
                lvJsw.WriteValue("get.token")
                lvJsw.WriteEndObject()
            End Using

            Dim lvHttpWebRequest As System.Net.WebRequest
            lvHttpWebRequest = System.Net.WebRequest.Create(ServiceUrl)
            lvHttpWebRequest.Method = "post"
            lvHttpWebRequest.ContentType = " application/json"
            Dim lvData As Byte() = System.Text.Encoding.UTF8.GetBytes(lvJsonString.ToString)
            lvHttpWebRequest.ContentLength = lvData.Length
            Dim lvStream As System.IO.Stream = lvHttpWebRequest.GetRequestStream()
            lvStream.Write(lvData, 0, lvData.Length)
            lvStream.Close()
            'Get Response for Authentication
            Dim lvWebResponse As System.Net.WebResponse = lvHttpWebRequest.GetResponse()
            lvStream = lvWebResponse.GetResponseStream
            Dim lvStreamReader As New System.IO.StreamReader(lvStream)
            Dim lvResult As String = lvStreamReader.ReadToEnd
            lvStreamReader.Close()
            lvStream.Close()
            lvWebResponse.Close()
            'Response from the Cloud
            Dim lvToken As String = String.Empty
            ' The token is the reply with every "success" removed; UploadBackupFile later trims it
            ' and URL-escapes it.
            If lvResult.Contains("success") = True Then
                lvToken = lvResult.Replace("success", "")
            Else
                _statusMessage = "Backup attempt failed!!" : _backupFailed = False : _progressTimer.Enabled = False
                Return
            End If
            ' The upload is asynchronous, so this returns at once and OnUploadFileCompleted ends
            ' the run; the timer keeps running until then.
            UploadBackupFile(UploadUrl, lvToken)
        Catch ex As Exception
            ' Exceptions from copying, compaction, the token request or starting the upload all
            ' end here with the same failure state.
            _statusMessage = "Backup attempt failed!!" : _backupFailed = False : _progressTimer.Enabled = False
        End Try

    End Sub
    ''' <summary>
    ''' Sends the compacted copy to the upload address with the token as a query value. The upload
    ''' runs in the background; OnUploadProgressChanged and OnUploadFileCompleted report on it.
    ''' </summary>
    Private Sub UploadBackupFile(ByVal url As String, ByVal token As String)
        ' As with the timer, removing and then re-adding the handlers keeps exactly one of each on
        ' the shared WebClient across repeated runs.
        RemoveHandler _webClient.UploadProgressChanged, AddressOf OnUploadProgressChanged
        RemoveHandler _webClient.UploadFileCompleted, AddressOf OnUploadFileCompleted
        AddHandler _webClient.UploadProgressChanged, AddressOf OnUploadProgressChanged
        AddHandler _webClient.UploadFileCompleted, AddressOf OnUploadFileCompleted
        _statusMessage = "Uploading backup ..."
        ' The file name passed as the last argument is the user token that OnUploadProgressChanged
        ' reads back as e.UserState.
        _webClient.UploadFileAsync(New Uri(url & "?token=" & Uri.EscapeDataString(token.Trim())), "POST", _backupFolder & _backupFileName, _backupFileName)
    End Sub
    ''' <summary>
    ''' Opens and closes _backupConnection once and returns True only if both succeed; any
    ''' exception, from SQL Server Compact or otherwise, gives False.
    ''' </summary>
    Public Function CanOpenDatabase() As Boolean
        Try
            _backupConnection.Open()
            _backupConnection.Close()
            Return True
        Catch lvSOException As SqlServerCe.SqlCeException
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub OnUploadProgressChanged( _
                ByVal sender As Object, _
                ByVal e As System.Net.UploadProgressChangedEventArgs)
        _uploadState = e.UserState
        _bytesSent = e.BytesSent
        _totalBytes = e.TotalBytesToSend
        ' Example: 400,000 of 1,000,000 bytes sent gives 0.4 × 100 = 40, stored as an Integer.
        _progressPercent = (e.BytesSent / e.TotalBytesToSend) * 100
    End Sub
    Private Sub OnUploadFileCompleted( _
              ByVal sender As Object, _
              ByVal e As System.Net.UploadFileCompletedEventArgs)
        Try
            ' Reading e.Result throws when the upload failed or was cancelled, so those uploads
            ' reach the Catch and are reported as failed.
            Dim lvResult As String = System.Text.Encoding.UTF8.GetString(e.Result)
            If lvResult.Contains("Successfully") Then
                ' The status takes the completion time only when the reply contains
                ' "Successfully"; otherwise the backup is reported as failed.
                _statusMessage = "Last : " & Format(Now, "dd.MM.yyyy hh:mm tt") : DashboardForm._reportPrinterName = Now : _progressTimer.Enabled = False : _backupFailed = False
            Else
                _statusMessage = "Backup attempt failed!!" : _backupFailed = False : _progressTimer.Enabled = False
            End If
        Catch lvException As Exception
            _statusMessage = "Backup attempt failed!!" : _backupFailed = False : _progressTimer.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' With a one-second timer, each tick turns the change in bytes sent into bytes per second.
    ''' Example: _totalBytes 1,000,000, _bytesSent 400,000 and _previousBytesSent 300,000 give
    ''' _bytesDelta 100,000 and _remainingBytes 600,000 / 100,000 = 6 ticks, and the status becomes
    ''' "Backup..0.38 of 0.95 MB..40%".
    ''' </summary>
    Public Sub OnProgressTick(ByVal sender As Object, ByVal e As EventArgs)
        _bytesDelta = _bytesSent - _previousBytesSent
        _previousBytesSent = _bytesSent
        _remainingBytes = _totalBytes - _bytesSent
        ' When nothing was sent since the last tick, _remainingBytes stays a byte count; otherwise
        ' it becomes the number of ticks left at the current rate.
        If _bytesDelta <= 0 Then _remainingBytes = _remainingBytes / 1 Else _bytesPerTick = _bytesDelta * 1 : _remainingBytes = _remainingBytes / _bytesPerTick
        ' Converts the bytes sent in the last tick to MB with two decimals; e.g. 100,000 bytes
        ' gives "0.10", which Val turns into 0.1 before it is stored as text.
        _speedText = Val(((CDec(_bytesDelta) / 1024) / 1024).ToString("0.00"))
        ' Overwrites the stage message every second until the timer stops, so during the upload
        ' the status shows live sizes and the percentage.
        _statusMessage = String.Format("Backup..{1} of {2} MB..{3}%", _uploadState, Val(((CDec(_bytesSent) / 1024) / 1024).ToString("0.00")), Val(((CDec(_totalBytes) / 1024) / 1024).ToString("0.00")), _progressPercent)

    End Sub

End Module
