' Runs the dashboard's background SMS jobs and a few small form helpers. Due-amount alerts,
' repeating-reminder updates and birthday/anniversary wishes each run on their own
' BackgroundWorker field. Each Start method rewires that worker's handlers and launches it. The
' DoWork handler fills a shared DataTable field from the local SQL CE database and then either
' passes each row to SmsService.ProcessSmsEvent or writes the row back. Completion handlers and
' several scheduling entry points hand the form to NumericTypes.Execute with a fixed integer.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Net
Imports System.Net.NetworkInformation

Partial Public Class DashboardForm
    Inherits Form

    ''' <summary>
    ''' Reports only whether a non-deleted employee row carries this biometric ID: "2" when at least
    ''' one matches and "0" when none does. The EmpId column is selected but never read.
    ''' </summary>
    Private Function FindEmployeeByBiometric(ByVal metID As String) As String
        Dim result = ""

        Dim strQuery As String = "select EmpId from EmployeeRegister where BiometricID = @ID and Deleted = 0"
        Using SqlCon As New SqlCeConnection(_connectionString)
            Using SqlComm As New SqlCeCommand(strQuery, SqlCon)
                SqlComm.Parameters.AddWithValue("ID", metID)
                SqlCon.Open()
                Using sqlReader As SqlCeDataReader = SqlComm.ExecuteReader()
                    ' Read() returning True is enough to decide the result, so the reader is
                    ' closed at once and no field is fetched.
                    If sqlReader.Read() Then
                        sqlReader.Close()
                        result = "2"
                        Return result
                    Else
                        result = "0"
                        Return result
                    End If
                End Using
            End Using

        End Using

        Return result
    End Function

    ''' <summary>
    ''' Sends one ICMP echo and treats only IPStatus.Success as reachable. Every exception is caught
    ''' and returns False, including a FormatException from IPAddress.Parse when the text is not a
    ''' valid IPv4 or IPv6 address.
    ''' </summary>
    Public Shared Function IsHostReachable(ByVal ipAddress As String) As Boolean
        Try
            Dim address As IPAddress = Net.IPAddress.Parse(ipAddress)
            Dim pinger As New Ping()
            Dim options As New PingOptions()

            ' Use the default Ttl value which is 128,
            ' but change the fragmentation behavior.
            options.DontFragment = True

            ' Create a buffer of 32 bytes of data to be transmitted.
            Dim data As String = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
            ' The 32 ASCII characters become a 32-byte payload, one byte per character.
            Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
            ' Ping.Send takes this timeout in milliseconds, so a host that needs more than 120 ms
            ' to reply counts as unreachable.
            Dim timeout As Integer = 120

            Dim reply As PingReply = pinger.Send(address, timeout, buffer, options)
            If reply.Status = IPStatus.Success Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub RunScheduledTasks()
        ' Passes only the form to NumericTypes.Execute with a fixed integer; nothing here shows
        ' what that call runs.
        Call New NumericTypes().Execute(New Object() {Me}, 1532007)
    End Sub

    Public Function CheckConnectionAsync() As Task(Of Boolean)
        ' Returns whatever NumericTypes.Execute produces for the form and this integer as the
        ' awaited Boolean task.
        Return New NumericTypes().Execute(New Object() {Me}, 818939)
    End Function

    Private Sub RunBackgroundTasks()
        Call New NumericTypes().Execute(New Object() {Me}, 1145596)
    End Sub

    Private Sub RunAlertTasks()
        Call New NumericTypes().Execute(New Object() {Me}, 2190280)
    End Sub

    Private Sub StartDueAlerts()
        ' All four conditions must hold: internet access, the "Amount Due" auto-send setting, SMS
        ' enabled and a license. SmsEnabled And IsLicensed uses non-short-circuit And, so both
        ' operands are always evaluated.
        If AppUtilities.IsInternetAvailable() AndAlso BillingData.IsSmsAutoSend("Amount Due") AndAlso (SmsEnabled And IsLicensed) Then
            ' Removing the handlers before adding them keeps exactly one subscription of each
            ' after repeated calls. RemoveHandler on a delegate that is not attached does nothing.
            RemoveHandler _dueAlertsWorker.DoWork, AddressOf SendDueAlerts
            RemoveHandler _dueAlertsWorker.RunWorkerCompleted, AddressOf OnDueAlertsCompleted
            AddHandler _dueAlertsWorker.DoWork, AddressOf SendDueAlerts
            AddHandler _dueAlertsWorker.RunWorkerCompleted, AddressOf OnDueAlertsCompleted
            ' Calling RunWorkerAsync while the worker is busy would throw, so a call that arrives
            ' during a run is simply ignored.
            If Not _dueAlertsWorker.IsBusy Then
                _dueAlertsWorker.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends due-amount SMS in two passes over AlertRegister client alerts that are not deleted and
    ''' are flagged for SMS. The first pass covers alerts dated two days ahead, the second covers
    ''' alerts dated today.
    ''' </summary>
    Private Sub SendDueAlerts(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        If AppUtilities.IsInternetAvailable() Then
            Dim Query As String = String.Empty
            ' DATEDIFF(day, ...) = 0 matches alerts whose calendar day equals @TranDate, whatever
            ' the time of day. If run on 10-03, this pass picks alerts dated 12-03.
            Query = "Select C.FullName, C.MobileNo, A.Amount, C.ClientId from ClientRegister C, AlertRegister A where A.AccountId = C.ClientId and AccountType = 'CLIENT' and DATEDIFF(day, A.AlertDate, @TranDate) = 0 and A.Deleted = 0 and A.SendSMS = 1 Order By A.Id Desc"

            Using Bsc As New SqlCeConnection(_connectionString)
                Using Com As New SqlCeCommand(Query, Bsc)
                    Com.Parameters.AddWithValue("@TranDate", Now.AddDays(2))
                    Using Dad As New SqlCeDataAdapter(Com)
                        ' _deviceLogTable is replaced by each query, so after this method it holds
                        ' only the rows of the second pass.
                        _deviceLogTable = New DataTable()
                        Dad.Fill(_deviceLogTable)
                    End Using
                End Using
            End Using

            Dim Amount As Decimal = 0D
            Dim AmtTag As String = String.Empty
            Dim AlertDate As String = String.Empty

            ' The date text sent in the SMS matches the queried day. A run on 10-03-2024 sends
            ' "12-03-2024" in this pass and "10-03-2024" in the second.
            AlertDate = Format(Now.AddDays(2), "dd-MM-yyyy")

            If _deviceLogTable.Rows.Count > 0 Then
                For Each dr As DataRow In _deviceLogTable.Rows
                    Amount = CDec(dr("Amount"))
                    ' The amount text is "Rs " plus the AppUtilities.FormatAmount result plus
                    ' "/-".
                    AmtTag = "Rs " & AppUtilities.FormatAmount(Amount) & "/-"
                    ' Rows with a zero or negative amount are skipped, so only a positive balance
                    ' produces a message.
                    If Amount > 0 Then
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Due Alert", dr("MobileNo").ToString, dr("FullName").ToString, AmtTag, AlertDate, "CLIENT", dr("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    End If
                Next
            End If

            Query = "Select C.FullName, C.MobileNo, A.Amount, C.ClientId from ClientRegister C, AlertRegister A where A.AccountId = C.ClientId and AccountType = 'CLIENT' and DATEDIFF(day, A.AlertDate, @TranDate) = 0 and A.Deleted = 0 and A.SendSMS = 1 Order By A.Id Desc"

            Using Bsc As New SqlCeConnection(_connectionString)
                Using Com As New SqlCeCommand(Query, Bsc)
                    ' The same query is rerun with today's timestamp, so each due alert is sent
                    ' once two days early and again on its own date.
                    Com.Parameters.AddWithValue("@TranDate", Now)
                    Using Dad As New SqlCeDataAdapter(Com)
                        _deviceLogTable = New DataTable()
                        Dad.Fill(_deviceLogTable)
                    End Using
                End Using
            End Using

            AlertDate = Format(Now, "dd-MM-yyyy")

            If _deviceLogTable.Rows.Count > 0 Then
                For Each dr As DataRow In _deviceLogTable.Rows
                    Amount = CDec(dr("Amount"))
                    AmtTag = "Rs " & AppUtilities.FormatAmount(Amount) & "/-"
                    If Amount > 0 Then
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Due Alert", dr("MobileNo").ToString, dr("FullName").ToString, AmtTag, AlertDate, "CLIENT", dr("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub OnDueAlertsCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' Forwards the form, the worker and the completion arguments to NumericTypes.Execute. The
        ' reminder and birthday completion handlers pass the same integer.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Unlike StartDueAlerts, this rewiring and launch have no connectivity, SMS or license checks,
    ''' because the job only touches the local database.
    ''' </summary>
    Private Sub StartReminderUpdates()
        RemoveHandler _reminderUpdateWorker.DoWork, AddressOf UpdateReminders
        RemoveHandler _reminderUpdateWorker.RunWorkerCompleted, AddressOf OnReminderUpdatesCompleted
        AddHandler _reminderUpdateWorker.DoWork, AddressOf UpdateReminders
        AddHandler _reminderUpdateWorker.RunWorkerCompleted, AddressOf OnReminderUpdatesCompleted
        If Not _reminderUpdateWorker.IsBusy Then
            _reminderUpdateWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Moves every repeating reminder whose date is already past forward by one period and clears
    ''' its Dismissed flag. All updates share one transaction on the form's _connection.
    ''' </summary>
    Private Sub UpdateReminders(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim Query As String = String.Empty
        ' ReminderDate < @FromDate with Now.Date (midnight today) selects reminders dated before
        ' today; reminders dated today stay as they are.
        Query = "Select Id, ReminderDate, RepeatAfter from ReminderRegister where ReminderDate < @FromDate and Repeat = 1 Order By Id Desc"
        Using Bsc As New SqlCeConnection(_connectionString)
            Using SqlCommand As New SqlCeCommand(Query, Bsc)
                SqlCommand.Parameters.AddWithValue("@FromDate", Now.Date)
                Using Dad As New SqlCeDataAdapter(SqlCommand)
                    _attendanceTable = New DataTable()
                    Dad.Fill(_attendanceTable)
                End Using
            End Using
        End Using
        Try
            ' With no overdue reminders, no transaction is begun.
            If _attendanceTable.Rows.Count > 0 Then
                Dim TRR As SqlCeTransaction = _connection.BeginTransaction()
                Dim UpdateSql As String = String.Empty
                Dim ID As String = String.Empty
                Dim RemDate As Date
                Dim ExactDays As Integer = 0
                For Each dr As DataRow In _attendanceTable.Rows
                    ID = dr.Item("Id")
                    RemDate = dr.Item("ReminderDate")
                    Dim RepAfter = dr.Item("RepeatAfter")
                    ' RepeatAfter text maps to a day count. For example, "Every 30 days" on 10-01
                    ' becomes 09-02.
                    If RepAfter = "Every 7 days" Then
                        ExactDays = 7
                    ElseIf RepAfter = "Every 15 days" Then
                        ExactDays = 15
                    ElseIf RepAfter = "Every 30 days" Then
                        ExactDays = 30
                    ElseIf RepAfter = "Every 90 days" Then
                        ExactDays = 90
                    ElseIf RepAfter = "Every 180 days" Then
                        ExactDays = 180
                    ElseIf RepAfter = "Every 365 days" Then
                        ExactDays = 365
                    End If
                    ' Only one period is added per run. A weekly reminder dated 01-01, updated on
                    ' 20-01, becomes 08-01, is still overdue, and is advanced again on the next
                    ' run.
                    RemDate = RemDate.AddDays(ExactDays)
                    UpdateSql = "UPDATE ReminderRegister SET ReminderDate = @ReminderDate, Dismissed = @Dismissed WHERE Id = @Id"
                    Using Com2 As SqlCeCommand = New SqlCeCommand
                        With Com2
                            ' Every update enlists in the same transaction, so a failure on any
                            ' row rolls back the rows already updated in this run.
                            .Transaction = TRR
                            .Connection = _connection
                            .CommandType = CommandType.Text
                            .CommandText = UpdateSql
                        End With
                        With Com2.Parameters
                            .AddWithValue("@Id", ID)
                            .AddWithValue("@ReminderDate", RemDate)
                            .AddWithValue("@Dismissed", False)
                        End With
                        Try
                            Com2.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                ' The rollback and disposals are wrapped in their own Try so that
                                ' a failing rollback is logged under a separate tag ("Reminder
                                ' Update RB") and still ends the job.
                                TRR.Rollback()
                                TRR.Dispose()
                                Com2.Dispose()
                            Catch ex1 As Exception
                                TRR.Dispose()
                                Com2.Dispose()
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Reminder Update RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            ' After a successful rollback the shared connection is closed and the
                            ' error is shown and logged, and the method returns without
                            ' committing.
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            TRR.Dispose()
                            Com2.Dispose()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Reminder Update")
                            Exit Sub
                        End Try
                    End Using
                Next
                ' The commit runs only when every row's update succeeded. CommitMode.Immediate
                ' flushes the changes to the database file at commit.
                TRR.Commit(CommitMode.Immediate)
            End If
        Catch objException As Exception
            ' Errors outside the per-row handler, such as a failing BeginTransaction, are only
            ' logged; no message box is shown.
            DatabaseLogging.LogEvent(objException.ToString.Substring(0, 250), "Error", "Reminder Update")
            Exit Sub
        End Try
    End Sub

    Private Sub OnReminderUpdatesCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Process.Start with the URL opens it in the system's default handler.
    ''' </summary>
    Private Sub OpenWebsiteLink(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
        Process.Start(AppInfo.WebsiteUrl)
    End Sub

    ''' <summary>
    ''' Shows the form's horizontal DPI and the primary screen's width in pixels.
    ''' </summary>
    Private Sub ShowDisplayInfo()
        Using g As Drawing.Graphics = Me.CreateGraphics
            Dim dpiX As Single = g.DpiX
            Dim ScW As Integer = Screen.PrimaryScreen.Bounds.Width
            MessageBox.Show("DPI : " & dpiX.ToString & " Screen Resolution : " & ScW.ToString)
        End Using
    End Sub

    ''' <summary>
    ''' The busy check comes first here, so handlers are rewired only when a new run will actually
    ''' start.
    ''' </summary>
    Private Sub StartBirthdayWishes()
        If Not _birthdayWishesWorker.IsBusy Then
            RemoveHandler _birthdayWishesWorker.DoWork, AddressOf SendBirthdayWishes
            RemoveHandler _birthdayWishesWorker.RunWorkerCompleted, AddressOf OnBirthdayWishesCompleted
            AddHandler _birthdayWishesWorker.DoWork, AddressOf SendBirthdayWishes
            AddHandler _birthdayWishesWorker.RunWorkerCompleted, AddressOf OnBirthdayWishesCompleted
            _birthdayWishesWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs four lookups for today's date: client birthdays, staff birthdays, client anniversaries
    ''' and staff anniversaries. Each matching active person is passed to ProcessSmsEvent with its
    ''' own event name and account type.
    ''' </summary>
    Private Sub SendBirthdayWishes(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        If AppUtilities.IsInternetAvailable() Then
            Dim Query As String = String.Empty
            ' Only day and month are compared, so the year of birth is ignored. A 29-02 birth date
            ' matches only in leap years.
            Query = "SELECT FullName, MobileNo, ClientId from ClientRegister WHERE Status = 'ACTIVE' and DATEPART(day, DoB) = @Day and DATEPART(Month, DoB) = @Month Order By Id Desc"
            Using Con As New SqlCeConnection(_connectionString)
                Using Com As New SqlCeCommand(Query, Con)
                    With Com
                        .Parameters.AddWithValue("@Day", Now.Day)
                        .Parameters.AddWithValue("@Month", Now.Month)
                    End With
                    Using Dad As New SqlCeDataAdapter(Com)
                        _celebrationTable = New DataTable()
                        Dad.Fill(_celebrationTable)
                    End Using
                End Using
            End Using
            If _celebrationTable.Rows.Count > 0 Then
                ' For one particular vendor code only SmsEnabled is needed. Every other vendor
                ' also needs a license and the "Birthday Wish" auto-send setting.
                If (Defaults.VendorCode = "HITECH") And SmsEnabled Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Customer Birthday Wish", dr("MobileNo").ToString, dr("FullName").ToString, String.Empty, "", "CLIENT", dr("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                ElseIf SmsEnabled And IsLicensed AndAlso BillingData.IsSmsAutoSend("Birthday Wish") Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Customer Birthday Wish", dr("MobileNo").ToString, dr("FullName").ToString, String.Empty, "", "CLIENT", dr("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                End If
            End If
            _celebrationTable.Clear()

            ' Staff rows use the ContactNo, EmpName and EmpId columns and the "EMPLOYEE" account
            ' type in place of the client columns.
            Query = "SELECT EmpName, ContactNo, EmpId from EmployeeRegister WHERE Status = 'ACTIVE' and DATEPART(day, DoB) = @Day and DATEPART(Month, DoB) = @Month Order By Id Desc"
            Using Con As New SqlCeConnection(_connectionString)
                Using Com As New SqlCeCommand(Query, Con)
                    With Com
                        .Parameters.AddWithValue("@Day", Now.Day)
                        .Parameters.AddWithValue("@Month", Now.Month)
                    End With
                    Using Dad As New SqlCeDataAdapter(Com)
                        _celebrationTable = New DataTable()
                        Dad.Fill(_celebrationTable)
                    End Using
                End Using
            End Using
            If _celebrationTable.Rows.Count > 0 Then
                If (Defaults.VendorCode = "HITECH") And SmsEnabled Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Staff Birthday Wish", dr("ContactNo").ToString, dr("EmpName").ToString, String.Empty, "", "EMPLOYEE", dr("EmpId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                ElseIf SmsEnabled And IsLicensed AndAlso BillingData.IsSmsAutoSend("Birthday Wish") Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Staff Birthday Wish", dr("ContactNo").ToString, dr("EmpName").ToString, String.Empty, "", "EMPLOYEE", dr("EmpId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                End If
            End If

            Query = "SELECT FullName, MobileNo, ClientId from ClientRegister WHERE Status = 'ACTIVE' and DATEPART(day, AnnivDate) = @Day and DATEPART(Month, AnnivDate) = @Month Order By Id Desc"
            Using Con As New SqlCeConnection(_connectionString)
                Using Com As New SqlCeCommand(Query, Con)
                    With Com
                        .Parameters.AddWithValue("@Day", Now.Day)
                        .Parameters.AddWithValue("@Month", Now.Month)
                    End With
                    Using Dad As New SqlCeDataAdapter(Com)
                        _celebrationTable = New DataTable()
                        Dad.Fill(_celebrationTable)
                    End Using
                End Using
            End Using
            If _celebrationTable.Rows.Count > 0 Then
                If (Defaults.VendorCode = "HITECH") And SmsEnabled Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Customer Anniversary Wish", dr("MobileNo").ToString, dr("FullName").ToString, String.Empty, "", "CLIENT", dr("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                ElseIf SmsEnabled And IsLicensed AndAlso BillingData.IsSmsAutoSend("Birthday Wish") Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Customer Anniversary Wish", dr("MobileNo").ToString, dr("FullName").ToString, String.Empty, "", "CLIENT", dr("ClientId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                End If
            End If
            _celebrationTable.Clear()

            Query = "SELECT EmpName, ContactNo, EmpId from EmployeeRegister WHERE Status = 'ACTIVE' and DATEPART(day, AnniversaryDate) = @Day and DATEPART(Month, AnniversaryDate) = @Month Order By Id Desc"
            Using Con As New SqlCeConnection(_connectionString)
                Using Com As New SqlCeCommand(Query, Con)
                    With Com
                        .Parameters.AddWithValue("@Day", Now.Day)
                        .Parameters.AddWithValue("@Month", Now.Month)
                    End With
                    Using Dad As New SqlCeDataAdapter(Com)
                        _celebrationTable = New DataTable()
                        Dad.Fill(_celebrationTable)
                    End Using
                End Using
            End Using
            If _celebrationTable.Rows.Count > 0 Then
                If (Defaults.VendorCode = "HITECH") And SmsEnabled Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Staff Anniversary Wish", dr("ContactNo").ToString, dr("EmpName").ToString, String.Empty, "", "EMPLOYEE", dr("EmpId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                ElseIf SmsEnabled And IsLicensed AndAlso BillingData.IsSmsAutoSend("Birthday Wish") Then
                    For Each dr As DataRow In _celebrationTable.Rows
                        SmsService.ProcessSmsEvent(Defaults.VendorCode, "Staff Anniversary Wish", dr("ContactNo").ToString, dr("EmpName").ToString, String.Empty, "", "EMPLOYEE", dr("EmpId").ToString, String.Empty, String.Empty, String.Empty, String.Empty)
                    Next
                End If
            End If
            ' _isClosing is set only after a run in which internet was available; when it is not,
            ' the method does nothing at all.
            _isClosing = True
        End If
    End Sub

    Private Sub OnBirthdayWishesCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' Same handoff as the other completion handlers, with the same integer.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Keeps WebsiteLink's horizontal position and places its top 45 pixels below the top of
    ''' DateLabel.
    ''' </summary>
    Private Sub AlignBelowControl()
        Dim X = WebsiteLink.Location.X
        Dim Y = DateLabel.Location.Y + 45
        Dim SetPoint As New Point(X, Y)
        WebsiteLink.Location = SetPoint
    End Sub
End Class
