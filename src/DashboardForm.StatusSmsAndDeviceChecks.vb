' Runs the dashboard's keyboard shortcuts and its background status jobs: internet checks, upload
' of daily and monthly totals, draining of the SMS queue, error-log reporting and polling of a
' biometric attendance device. Each job is a timer whose Tick starts a BackgroundWorker only when
' that worker is idle, so at most one run of each job is in flight at a time. Workers write shared
' form fields, and completed handlers or later ticks read them. Loader methods copy single rows
' from the local SQL CE database into form-level flags, and the timers test those flags before
' doing any work.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json

Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ctrl+S is tested before the function-key switch and leaves through Exit Sub. Modifiers must
    ''' equal Keys.Control exactly, so Ctrl+Shift+S does not match and gets no special handling.
    ''' </summary>
    Private Sub HandleHotkeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            _txtkeyword.Focus()
            e.Handled = True
            Exit Sub
        End If
        Select Case e.KeyCode
            Case Keys.F1
                ' F1 opens the entry form that matches BusinessType. Any value not listed falls
                ' back to InvoiceForm2, the same form as "General". Here Exit Select leaves only
                ' this inner Select, so e.Handled is still set when the chosen form is already
                ' open.
                Select Case BusinessType
                    Case "General"
                        If InvoiceForm2.Visible = True Then Exit Select
                        ' Show(Me) makes the dashboard the owner of the form. The Visible check
                        ' above keeps a second Show call away from a form that is already on
                        ' screen.
                        InvoiceForm2.Show(Me)
                    Case "Professional"
                        If InvoiceForm.Visible = True Then Exit Select
                        InvoiceForm.Show(Me)
                    Case "Point of Sale"
                        If BillingForm2.Visible = True Then Exit Select
                        BillingForm2.Show(Me)
                    Case "Restaurant"
                        If BillingForm3.Visible = True Then Exit Select
                        BillingForm3.Show(Me)
                    Case Else
                        If InvoiceForm2.Visible = True Then Exit Select
                        InvoiceForm2.Show(Me)
                End Select
                e.Handled = True
            Case Keys.F2
                ' This Exit Select leaves the outer Select. When the form is already visible, the
                ' keys F2, F4 and F5 return with e.Handled still False, unlike F1.
                If QuotationForm.Visible = True Then Exit Select
                QuotationForm.Show(Me)
                e.Handled = True
#If False Then
            Case Keys.F3
                If fBooking.Visible = True Then Exit Select
                fBooking.Show(Me)
                e.Handled = True
#End If
            Case Keys.F4
                If PurchaseEntryForm.Visible = True Then Exit Select
                PurchaseEntryForm.Show(Me)
                e.Handled = True
            Case Keys.F5
                If CustomerAccountForm.Visible = True Then Exit Select
                CustomerAccountForm.Show(Me)
                e.Handled = True
#If False Then
            Case Keys.F6
                If fCashWithdrawal.Visible = True Then Exit Select
                fCashWithdrawal.Show(Me)
                e.Handled = True
#End If
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the status flags. The email and SMS setups are read only when their features are
    ''' available, so otherwise EmailFeatureActive, IsLicensed and SmsQueueEnabled keep whatever
    ''' values they held before.
    ''' </summary>
    Private Sub RefreshStatusData()
        LoadBackupSettings()
        If EmailFeatureAvailable Then
            LoadEmailSetup()
        End If
        If SmsEnabled Then
            LoadSmsSetup()
        End If
    End Sub


    Private Sub ReadPowerStatus()
        ' Takes a snapshot of the current power state. Nothing updates it until this method runs
        ' again.
        BatteryStatus = SystemInformation.PowerStatus
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and only sets the shared InternetAvailable field. All control
    ''' updates wait for ShowInternetStatus, which the BackgroundWorker raises back on the UI
    ''' thread.
    ''' </summary>
    Private Sub CheckInternetConnection(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles IndicatorsWorker.DoWork
        If AppUtilities.IsInternetAvailable() Then
            InternetAvailable = True
        Else
            InternetAvailable = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the flag that CheckInternetConnection left behind and sets the matching icon and
    ''' tooltip.
    ''' </summary>
    Private Sub ShowInternetStatus(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IndicatorsWorker.RunWorkerCompleted
        If InternetAvailable Then
            IndicatorInternet.BackgroundImage = ImageResources.IconInternetOn22
            ToolTip1.SetToolTip(IndicatorInternet, "Internet Available")
        Else
            IndicatorInternet.BackgroundImage = ImageResources.IconInternetOff22
            ToolTip1.SetToolTip(IndicatorInternet, "Internet Not Available")
        End If
    End Sub

    ''' <summary>
    ''' The IsBusy guard is needed because RunWorkerAsync throws InvalidOperationException on a
    ''' worker that is still running. A slow check therefore just skips ticks and never queues them.
    ''' </summary>
    Private Sub StartInternetCheck(ByVal sender As Object, ByVal e As EventArgs) Handles StatusTimer.Tick
        If Not IndicatorsWorker.IsBusy Then
            IndicatorsWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Shows the status label when neither backup path is set. DBNull.Value.ToString gives an empty
    ''' string, so the second test also catches a mix: for example, BackupPPath = "" with
    ''' BackupSPath NULL still shows the label. Any one non-empty path hides it. When the table has
    ''' no row, the label keeps its current visibility.
    ''' </summary>
    Friend Sub LoadBackupSettings()
        Dim sql As String = "Select BackupPPath, BackupSPath, SmartBackup from AppSettings"
        Using cn As New SqlCeConnection(_connectionString)
            Using cmd As SqlCeCommand = New SqlCeCommand(sql, cn)
                cn.Open()
                Using rdr As SqlCeDataReader = cmd.ExecuteReader()
                    If rdr.Read() Then
                        If rdr("BackupPPath") Is DBNull.Value And rdr("BackupSPath") Is DBNull.Value Then
                            StatusLabel.Visible = True
                        ElseIf rdr("BackupPPath").ToString = "" And rdr("BackupSPath").ToString = "" Then
                            StatusLabel.Visible = True
                        Else
                            StatusLabel.Visible = False
                        End If
                    End If

                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Only the first row is read. EmailFeatureActive ends True only when a row exists and its
    ''' Active value is non-null and truthy. A missing row and a NULL value both give False.
    ''' </summary>
    Friend Sub LoadEmailSetup()
        Dim sql As String = "Select Active from EmailSetup"
        Using cn As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using cmd As SqlCeCommand = New SqlCeCommand(sql, cn)
                cn.Open()
                Using rdr As SqlCeDataReader = cmd.ExecuteReader()
                    If rdr.Read() Then
                        If rdr("Active") IsNot DBNull.Value Then
                            If rdr("Active") Then
                                EmailFeatureActive = True
                            Else
                                EmailFeatureActive = False
                            End If
                        Else
                            EmailFeatureActive = False
                        End If
                    Else
                        EmailFeatureActive = False
                    End If

                End Using
            End Using
        End Using
    End Sub


    ''' <summary>
    ''' Reads the first SMSManager row. SMSEnabled drives IsLicensed and QueueEnabled drives
    ''' SmsQueueEnabled, and StartSmsSend checks both flags.
    ''' </summary>
    Friend Sub LoadSmsSetup()
        Dim sql As String = "Select SMSEnabled, QueueEnabled, SMSApi from SMSManager"
        Using cn As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using cmd As SqlCeCommand = New SqlCeCommand(sql, cn)
                cn.Open()
                Using rdr As SqlCeDataReader = cmd.ExecuteReader()
                    If rdr.Read() Then

                        ' SmsApiUrl is replaced only by a non-null value. A NULL column, or a
                        ' missing row, leaves the URL loaded earlier in place, while the two flags
                        ' are reset to False.
                        If Not rdr("SMSApi") Is DBNull.Value Then
                            SmsApiUrl = rdr("SMSApi").ToString
                        End If

                        If rdr("SMSEnabled") IsNot DBNull.Value Then
                            If rdr("SMSEnabled") Then
                                IsLicensed = True
                            Else
                                IsLicensed = False
                            End If
                        Else
                            IsLicensed = False
                        End If
                        If rdr("QueueEnabled") IsNot DBNull.Value Then
                            If rdr("QueueEnabled") Then
                                SmsQueueEnabled = True
                            Else
                                SmsQueueEnabled = False
                            End If
                        Else
                            SmsQueueEnabled = False
                        End If
                    Else
                        IsLicensed = False
                        SmsQueueEnabled = False
                    End If

                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Same idle guard as the internet check. The upload worker is started only when no earlier
    ''' upload is still running.
    ''' </summary>
    Private Sub StartDataUpload(sender As Object, e As EventArgs) Handles AppUpdateTimer.Tick
        If Not AppUpdateWorker.IsBusy = True Then
            AppUpdateWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It gathers today's and the period's totals, formats them and
    ''' posts them as one JSON object. Nothing is queried or sent when there is no internet.
    ''' </summary>
    Private Sub UploadAppData(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles AppUpdateWorker.DoWork
        If AppUtilities.IsInternetAvailable() Then
            ' "N0" with the en-IN culture rounds to whole numbers and uses Indian digit grouping,
            ' so 1234567.4 becomes "12,34,567". The totals therefore travel as formatted strings,
            ' not as numbers.
            DailySale = DashboardQueries2.GetTodaySalesTotal(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            DailyCash = DashboardQueries2.GetTodayCashReceipts(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            DailyPayment = DashboardQueries2.GetTodayClientReceipts(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            DailyDue = DashboardQueries2.GetClientOutstandingTotal(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            DailyClientReceived = DashboardQueries2.GetTodayClientPayments(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            DailyPurchase = DashboardQueries2.GetTodayPurchaseTotal(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            DailyExpense = DashboardQueries2.GetTodayExpenseTotal(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            StaffPresentCount = DashboardQueries2.GetTodayPresentCount("0")
            MonthlySale = DashboardQueries2.GetSalesTotalInRange(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            MonthlyCash = DashboardQueries2.GetCashReceiptsInRange(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            MonthlyPayment = DashboardQueries2.GetClientReceiptsInRange(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            MonthlyClientReceived = DashboardQueries2.GetClientPaymentsInRange(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            MonthlyPurchase = DashboardQueries2.GetPurchaseTotalInRange(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            MonthlyExpense = DashboardQueries2.GetExpenseTotalInRange(0).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
            Dim uid As String = LicenseUserId
            ' Hour and minute are not zero-padded, so 9:05 is written as "9:5". The two spaces
            ' separate the date part from the time.
            Dim updatedOn As String = Format(Now, "dd MMM yyy") + "  " + CStr(Now.Hour) + ":" + CStr(Now.Minute)

            Dim json As New StringBuilder()
            ' The writer fills the StringBuilder through a StringWriter. The JSON text is complete
            ' once WriteEndObject has run, and it is read only after the Using block ends.
            Using writer As JsonWriter = New JsonTextWriter(New StringWriter(json))
                writer.Formatting = Formatting.Indented
                writer.WriteStartObject()
                writer.WritePropertyName("Key") : writer.WriteValue("YOUR_API_KEY")
                writer.WritePropertyName("LicUserId") : writer.WriteValue(uid)
                writer.WritePropertyName("AppSale") : writer.WriteValue(DailySale)
                writer.WritePropertyName("AppCash") : writer.WriteValue(DailyCash)
                writer.WritePropertyName("AppPayment") : writer.WriteValue(DailyPayment)
                writer.WritePropertyName("AppDue") : writer.WriteValue(DailyDue)
                writer.WritePropertyName("AppClientAmtRecieved") : writer.WriteValue(DailyClientReceived)
                writer.WritePropertyName("AppPurchase") : writer.WriteValue(DailyPurchase)
                writer.WritePropertyName("AppExpense") : writer.WriteValue(DailyExpense)
                writer.WritePropertyName("AppStaffPresent") : writer.WriteValue(StaffPresentCount)
                writer.WritePropertyName("AppMonthlySale") : writer.WriteValue(MonthlySale)
                writer.WritePropertyName("AppMonthlyCash") : writer.WriteValue(MonthlyCash)
                writer.WritePropertyName("AppMonthlyPayment") : writer.WriteValue(MonthlyPayment)
                writer.WritePropertyName("AppMonthlyClientAmtRecieved") : writer.WriteValue(MonthlyClientReceived)
                writer.WritePropertyName("AppMonthlyPurchase") : writer.WriteValue(MonthlyPurchase)
                writer.WritePropertyName("AppMonthlyExpense") : writer.WriteValue(MonthlyExpense)
                writer.WritePropertyName("UpdatedOn") : writer.WriteValue(updatedOn)
                writer.WriteEndObject()
            End Using
            ' The response body is read and discarded. Any failure while connecting, writing or
            ' reading is caught and ignored, so this run ends quietly and the next AppUpdateTimer
            ' tick sends fresh totals.
            Try
                Dim request = WebRequest.Create("https://appservices.example/api/billsoft/appdataupload.ashx")
                request.Method = "post"
                request.ContentType = " application/json"
                Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(json.ToString)
                ' ContentLength is the UTF-8 byte count, not the character count. These differ
                ' when a value contains non-ASCII characters.
                request.ContentLength = bytes.Length
                Dim os As Stream = request.GetRequestStream()
                os.Write(bytes, 0, bytes.Length) ' Push it out there
                os.Close()
                Dim resp = request.GetResponse()
                os = resp.GetResponseStream()
                Dim sr As StreamReader = New StreamReader(os)
                sr.ReadToEnd()
                sr.Close()
                os.Close()
                resp.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub StartSmsSend(sender As Object, e As EventArgs) Handles SmsQueueTimer.Tick
        ' All three flags must be True: SmsEnabled, plus IsLicensed and SmsQueueEnabled, which
        ' LoadSmsSetup sets. If any one is False, queued messages wait in the table.
        If SmsEnabled And IsLicensed And SmsQueueEnabled Then
            If Not BackgroundSMSQueue.IsBusy Then
                BackgroundSMSQueue.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has two passes. First it tries to send today's queued messages. Then it logs as FAILED, and
    ''' deletes, the rows that are too old. Both passes sit behind the today-check and the internet
    ''' check, so old rows are cleared only on a day that also has queued messages.
    ''' </summary>
    Private Sub ProcessSmsQueue(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSMSQueue.DoWork
        If HasSmsQueuedToday(False) Then
            If AppUtilities.IsInternetAvailable() Then

                Using cn As New SqlCeConnection(_connectionString)
                    ' Rows with TranDate on the current calendar day, newest Id first.
                    ' SmsQueueTable is replaced with a new table on every run.
                    Using cmd As New SqlCeCommand("Select * from SMSQueue where DATEDIFF(day, TranDate, @TranDate)= 0 Order By Id Desc", cn)
                        cmd.Parameters.AddWithValue("@TranDate", Now)
                        Using da = New SqlCeDataAdapter(cmd)
                            SmsQueueTable = New DataTable()
                            da.Fill(SmsQueueTable)
                        End Using
                    End Using
                End Using
                Dim DLTTemplate As String = String.Empty

                If SmsQueueTable.Rows.Count > 0 Then

                    For Each dr As DataRow In SmsQueueTable.Rows
                        DLTTemplate = String.Empty
                        ' A row is tried when at least one of MobileNo and Msg is non-empty. Rows
                        ' where both are blank are skipped and stay in the queue.
                        If Not dr("MobileNo").ToString = "" Or Not dr("Msg").ToString = "" Then
                            If Not dr("DLTTemplateId") Is DBNull.Value Then
                                DLTTemplate = dr("DLTTemplateId").ToString
                            End If
                            ' Only a successful send is logged and removed from the queue. A
                            ' failed send leaves the row in place, so later ticks that same day
                            ' retry it.
                            If SmsService.SendSmsViaGateway(dr("MobileNo").ToString, dr("Msg").ToString, DLTTemplate) Then
                                ' The Reference pair is logged only when both values are
                                ' non-empty. Otherwise the log entry carries empty references.
                                If Not dr("Reference").ToString = "" And Not dr("ReferenceId").ToString = "" Then
                                    DatabaseLogging.LogCommunication(dr("Reference").ToString, dr("ReferenceId").ToString, "SMS", dr("MobileNo").ToString, dr("Msg").ToString, "SUCCESS")
                                Else
                                    DatabaseLogging.LogCommunication(String.Empty, String.Empty, "SMS", dr("MobileNo").ToString, dr("Msg").ToString, "SUCCESS")
                                End If

                                DatabaseLogging.DeleteSmsQueueItem(dr("Id").ToString)
                            End If
                        End If
                    Next
                End If
                SmsQueueTable.Clear()
                Using cn As New SqlCeConnection(_connectionString)
                    ' DATEDIFF(day) greater than 1 selects rows from two or more days before
                    ' today. A row dated yesterday gives 1, so it is neither retried by the first
                    ' pass nor purged here until the next day.
                    Using cmd As New SqlCeCommand("Select * from SMSQueue where DATEDIFF(day, TranDate, @TranDate) > 1 Order By Id Desc", cn)
                        cmd.Parameters.AddWithValue("@TranDate", Now.Date)
                        Using da = New SqlCeDataAdapter(cmd)
                            SmsQueueTable.Clear()
                            da.Fill(SmsQueueTable)
                        End Using
                    End Using
                End Using
                If SmsQueueTable.Rows.Count > 0 Then

                    For Each dr As DataRow In SmsQueueTable.Rows
                        If Not dr("Reference").ToString = "" And Not dr("ReferenceId").ToString = "" Then
                            DatabaseLogging.LogCommunication(dr("Reference").ToString, dr("ReferenceId").ToString, "SMS", dr("MobileNo").ToString, dr("Msg").ToString, "FAILED")
                        Else
                            DatabaseLogging.LogCommunication(String.Empty, String.Empty, "SMS", dr("MobileNo").ToString, dr("Msg").ToString, "FAILED")
                        End If
                        DatabaseLogging.DeleteSmsQueueItem(dr("Id").ToString)

                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as one SMSQueue row dated today exists. It uses the shared _connection,
    ''' so that connection must already be open. The reader and the command are disposed in both
    ''' branches before it returns.
    ''' </summary>
    Public Function HasSmsQueuedToday(CleanSweep As Boolean) As Boolean
        Dim pendingSql As String
        Dim pendingCmd As SqlCeCommand
        pendingSql = "Select Id from SMSQueue where DATEDIFF(day, TranDate, @TranDate)= 0"
        pendingCmd = New SqlCeCommand(pendingSql, _connection)
        pendingCmd.Parameters.AddWithValue("TranDate", Now)
        Dim bRdr As SqlCeDataReader = pendingCmd.ExecuteReader()
        If bRdr.Read Then
            bRdr.Close()
            bRdr.Dispose()
            pendingCmd.Dispose()

            Return True
        Else
            bRdr.Close()
            bRdr.Dispose()
            pendingCmd.Dispose()
            Return False
        End If
    End Function

    Private Sub StartErrorReport(sender As Object, e As EventArgs) Handles ErrorReportingTimer.Tick
        ' ErrorPayload is cleared on every tick, even when the worker is busy. The worker later
        ' posts ErrorPayload.ToString as the request body.
        ErrorPayload.Clear()
        If Not ErrorReportWorker.IsBusy = True Then
            ErrorReportWorker.RunWorkerAsync()
        End If
    End Sub
    Private Sub SubmitErrorLogs(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ErrorReportWorker.DoWork
        If AppUtilities.IsInternetAvailable() Then
            Using cn As New SqlCeConnection(_connectionString)
                ' Top 1 with Id Desc picks only the newest unreported error. The loop below
                ' therefore sends at most one error per tick, and older errors follow on later
                ' ticks.
                Using cmd As New SqlCeCommand("Select Top 1 Id, EventMsg, EventIdentifier from EventLogging where EventType = 'ERROR' and Reported = @Reported Order By Id Desc", cn)
                    cmd.Parameters.AddWithValue("@Reported", False)
                    Using da = New SqlCeDataAdapter(cmd)
                        ErrorLogTable.Clear()
                        da.Fill(ErrorLogTable)
                    End Using
                End Using
            End Using
            For Each dr As DataRow In ErrorLogTable.Rows
                ' Writes one JSON object per error row through ErrorWriter. EventMsg and
                ' EventIdentifier are turned into strings, so NULL values become empty strings.
                Using write As JsonWriter = New JsonTextWriter(ErrorWriter)
                    write.Formatting = Formatting.Indented
                    write.WriteStartObject()
                    write.WritePropertyName("Key") : write.WriteValue("YOUR_API_KEY")
                    write.WritePropertyName("AppId") : write.WriteValue(AppId)
                    write.WritePropertyName("DataType") : write.WriteValue("App Error")
                    write.WritePropertyName("EventMsg") : write.WriteValue(dr("EventMsg").ToString)
                    write.WritePropertyName("EventIdentifier") : write.WriteValue(dr("EventIdentifier").ToString)
                    write.WriteEndObject()
                End Using
                Try
                    Dim request = WebRequest.Create("https://appservices.example/api/appdatasubmit.ashx")
                    request.Method = "Post"
                    request.ContentType = " application/json"
                    Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(ErrorPayload.ToString)
                    request.ContentLength = bytes.Length
                    Dim os As Stream = request.GetRequestStream()
                    os.Write(bytes, 0, bytes.Length)
                    os.Close()
                    Dim resp = request.GetResponse()
                    os = resp.GetResponseStream()
                    Dim sr As StreamReader = New StreamReader(os)
                    Dim result As String = sr.ReadToEnd()
                    sr.Close()
                    os.Close()
                    resp.Close()
                    Dim Id As String = dr("Id").ToString
                    ' Only a response body of exactly "Success" marks the row as reported. Any
                    ' other reply, or a caught exception, leaves it unreported, so the next tick
                    ' selects it again.
                    If result = "Success" Then
                        MarkErrorReported(Id)
                    End If
                Catch ex As Exception
                End Try

            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets Reported for one EventLogging Id inside its own transaction. CommitMode.Immediate
    ''' flushes the change to the database file when it commits. If the update fails, it rolls back
    ''' and the exception is dropped, so the row stays unreported.
    ''' </summary>
    Private Sub MarkErrorReported(val As String)
        Using cn = New SqlCeConnection(_connectionString)
            cn.Open()
            Dim tx As SqlCeTransaction

            tx = cn.BeginTransaction()

            Using cmd = New SqlCeCommand
                With cmd
                    .Transaction = tx
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = "Update EventLogging Set Reported = @Reported where Id = @Id"
                End With
                With cmd.Parameters
                    .AddWithValue("@Id", val)
                    .AddWithValue("@Reported", True)

                End With
                Try
                    cmd.ExecuteNonQuery()
                    tx.Commit(CommitMode.Immediate)
                    cn.Close()
                Catch e As Exception
                    tx.Rollback()
                    cn.Close()
                End Try

            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Loads the settings row for DeviceId "1". Each NULL column falls back to an empty string, 0
    ''' or False, and a missing row resets every field to those defaults. DeviceIp is the host that
    ''' the device timers ping.
    ''' </summary>
    Private Sub LoadBiometricSetup()
        Dim sql As String = "select * from BiometricSetup where DeviceId = @DeviceId"

        Using cn As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using cmd As SqlCeCommand = New SqlCeCommand(sql, cn)
                cmd.Parameters.AddWithValue("DeviceId", "1")
                cn.Open()
                Using rdr As SqlCeDataReader = cmd.ExecuteReader()
                    If rdr.Read() Then
                        If rdr("RecordTimings") IsNot DBNull.Value Then
                            RecordTimings = rdr("RecordTimings").ToString
                        Else
                            RecordTimings = String.Empty
                        End If

                        If rdr("DeviceIP") IsNot DBNull.Value Then
                            DeviceIp = rdr("DeviceIP").ToString
                        Else
                            DeviceIp = String.Empty
                        End If

                        If rdr("DevicePort") IsNot DBNull.Value Then
                            DevicePort = CInt(rdr("DevicePort"))
                        Else
                            DevicePort = 0
                        End If

                        If rdr("ConnType") IsNot DBNull.Value Then
                            ' The comparison is exact and case-sensitive. Only "AUTO" turns on
                            ' UseAutoConnection, so "auto" or a value with spaces leaves it False.
                            If rdr("ConnType").ToString = "AUTO" Then
                                UseAutoConnection = True
                            Else
                                UseAutoConnection = False
                            End If
                        Else
                            UseAutoConnection = False
                        End If

                        If rdr("AccessControl") IsNot DBNull.Value Then
                            If rdr("AccessControl") Then
                                AccessControlEnabled = True
                            Else
                                AccessControlEnabled = False
                            End If
                        Else
                            AccessControlEnabled = False
                        End If

                        If rdr("Active") IsNot DBNull.Value Then
                            If rdr("Active") Then
                                DeviceActive = True
                            Else
                                DeviceActive = False
                            End If
                        Else
                            DeviceActive = False
                        End If

                    Else

                        RecordTimings = String.Empty
                        DeviceIp = String.Empty
                        DevicePort = 0
                        UseAutoConnection = False
                        AccessControlEnabled = False
                        DeviceActive = False
                    End If

                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Stops the retrieve and check timers, then restarts DeviceStarterTimer. Turning it off before
    ''' turning it on restarts its full interval, so ResetSyncButtons re-enables AutoRetrieveTimer
    ''' one whole interval after the last call.
    ''' </summary>
    Private Sub SetDeviceSyncState(state As Integer)
        AutoRetrieveTimer.Enabled = False
        DeviceCheckTimer.Enabled = False
        If DeviceStarterTimer.Enabled Then
            DeviceStarterTimer.Enabled = False
        End If
        DeviceStarterTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Each tick pings DeviceIp. When the device cannot be reached, this timer turns itself off and
    ''' the device is marked disconnected. In this code it runs again only when SyncDeviceData turns
    ''' it back on.
    ''' </summary>
    Private Sub StartDeviceCheck(sender As Object, e As EventArgs) Handles DeviceCheckTimer.Tick
        If IsHostReachable(DeviceIp) = False Then

            DeviceConnected = False
            DeviceCheckTimer.Enabled = False
            IndicatorBiometric.BackgroundImage = ImageResources.IconBiometricOff22
            ToolTip1.SetToolTip(IndicatorBiometric, "Device Not Available")
            Return
        Else

            If Not DeviceStatusWorker.IsBusy Then
                DeviceStatusWorker.RunWorkerAsync()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It passes DeviceState to the device object's QueryState, and
    ''' HandleDeviceQueryCompleted reads that field on the UI thread.
    ''' </summary>
    Private Sub QueryDeviceState(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles DeviceStatusWorker.DoWork
        _attendanceDevice.QueryState(DeviceState)
    End Sub

    Private Sub HandleDeviceQueryCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DeviceStatusWorker.RunWorkerCompleted

        ' Only states 0 and 2 count as connected. Any other value leaves the icon as it was and
        ' leaves AutoRetrieveTimer off, while DeviceCheckTimer keeps running and queries the
        ' device again on its next tick.
        If DeviceState = 0 Or DeviceState = 2 Then
            DeviceConnected = True
            IndicatorBiometric.BackgroundImage = ImageResources.IconBiometricOn22
            ToolTip1.SetToolTip(IndicatorBiometric, "Device Connected")
            AutoRetrieveTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fires once after SetDeviceSyncState and hands control to AutoRetrieveTimer. It then switches
    ''' itself off, so it does not repeat.
    ''' </summary>
    Private Sub ResetSyncButtons(sender As Object, e As EventArgs) Handles DeviceStarterTimer.Tick
        AutoRetrieveTimer.Enabled = True
        DeviceStarterTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Retrieve and check alternate. A reachable device is synced once, then this timer turns
    ''' itself off and enables DeviceCheckTimer. When that check sees state 0 or 2, it turns this
    ''' timer back on. An unreachable device stops both timers.
    ''' </summary>
    Private Sub SyncDeviceData(sender As Object, e As EventArgs) Handles AutoRetrieveTimer.Tick
        If IsHostReachable(DeviceIp) = False Then
            DeviceConnected = False
            IndicatorBiometric.BackgroundImage = ImageResources.IconBiometricOff22
            ToolTip1.SetToolTip(IndicatorBiometric, "Device Not Available")
            AutoRetrieveTimer.Enabled = False
            DeviceCheckTimer.Enabled = False
            Return
        Else
            IndicatorBiometric.BackgroundImage = ImageResources.IconBiometricOn22
            ToolTip1.SetToolTip(IndicatorBiometric, "Syncing Data")
            If DeviceConnected = True Then
                ' The sync runs only after a completed state query has set DeviceConnected. It
                ' runs on the UI thread, and the "Syncing Data" tooltip above is replaced by
                ' "Device Connected" once it returns.
                SyncDeviceAttendance("")
            End If
            AutoRetrieveTimer.Enabled = False
            DeviceCheckTimer.Enabled = True

            IndicatorBiometric.BackgroundImage = ImageResources.IconBiometricOn22
            ToolTip1.SetToolTip(IndicatorBiometric, "Device Connected")
        End If
    End Sub

End Class
