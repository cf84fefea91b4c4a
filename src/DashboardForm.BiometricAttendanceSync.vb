' Pulls attendance punches from a zkemkeeper biometric device and stores them in the
' AttendanceRegister and AttendanceTimings tables of a SQL Server Compact database.
' SyncDeviceAttendance first buffers the whole device log in a DataTable. For each punch it
' resolves the enroll number to an employee through FindEmployeeByBiometric and GetEmployeeId,
' asks RecordExists which rows already exist for that person and calendar day, and then picks
' INSERT or UPDATE statements by the RecordTimings mode. RecordExists reads on its own
' connections, and each punch commits before the next one is examined, so each decision sees the
' rows left by all earlier punches. The code relies on the form's _attendanceDevice and
' _connectionString being ready before the sync is called.
Imports System.Data.SqlServerCe
Imports zkemkeeper

Partial Public Class DashboardForm
    Inherits Form


#Region "BioMetric Management"

    ''' <summary>
    ''' Reads every punch from the device, stores each punch in AttendanceRegister and
    ''' AttendanceTimings according to RecordTimings, then clears the device log once every punch
    ''' is stored. Each punch commits in its own transaction, so a failure leaves earlier punches
    ''' stored.
    ''' </summary>
    Private Sub SyncDeviceAttendance(ByVal connKey As String)
        ' Buffers the whole device log before any database work starts, so reading from the SDK
        ' finishes first. All three columns hold text; the date is parsed back only when each row
        ' is written.
        Dim dt As New DataTable
        dt.Columns.Add("ID", GetType(String))
        dt.Columns.Add("TranDate", GetType(String))
        dt.Columns.Add("MachineTime", GetType(String))

        ' Serves as the machine number passed to ClearGLog and RefreshData after the loop. Reading
        ' uses the literal 1, so reading and clearing both address the same device number.
        Dim dwEnrollNumber1 As Integer = 1
        Dim sdwEnrollNumber As String = ""
        ' ByRef outputs of SSR_GetGeneralLogData. Each call overwrites them with the next record,
        ' and only the enroll number and the date and time parts feed the rows below.
        Dim idwVerifyMode As Integer = 0
        Dim idwInOutMode As Integer = 0
        Dim idwYear As Integer = 0
        Dim idwMonth As Integer = 0
        Dim idwDay As Integer = 0
        Dim idwHour As Integer = 0
        Dim idwMinute As Integer = 0
        Dim idwSecond As Integer = 0
        Dim idwWorkcode As Integer = 0
        Dim referenceId As String = String.Empty
        Dim reference As String = String.Empty

        ' Loads the device's general log into the SDK's buffer for machine 1.
        ' SSR_GetGeneralLogData then returns one record per call and False once the buffer is
        ' exhausted, which ends the While loop. An empty log adds no rows, and the For loop below
        ' then does nothing.
        _attendanceDevice.ReadAllGLogData(1)

        Dim tranDate As String = String.Empty
        While _attendanceDevice.SSR_GetGeneralLogData(1,
                                             sdwEnrollNumber,
                                             idwVerifyMode,
                                             idwInOutMode,
                                             idwYear,
                                             idwMonth,
                                             idwDay,
                                             idwHour,
                                             idwMinute,
                                             idwSecond,
                                             idwWorkcode)

            ' Builds the date as MM/dd/yyyy to match the ParseExact format below. A one-digit
            ' month or day gets a leading zero, and two digits are used as they are; month 3 and
            ' day 7 give "03/07/" followed by the year.
            If idwMonth.ToString.Length = 1 Then
                tranDate = "0" + idwMonth.ToString
            Else
                tranDate = idwMonth.ToString
            End If
            If idwDay.ToString.Length = 1 Then
                tranDate = tranDate + "/" + "0" + idwDay.ToString
            Else
                tranDate = tranDate + "/" + idwDay.ToString
            End If
            tranDate = tranDate + "/" + idwYear.ToString
            ' The time stays text in the form hour : minute : second, each part passed through
            ' AppUtilities.PadTwoDigits. It is stored exactly as written into the EntryTime or
            ' ExitTime columns.
            Dim s_Time As String = AppUtilities.PadTwoDigits(idwHour) + " : " + AppUtilities.PadTwoDigits(idwMinute) + " : " + AppUtilities.PadTwoDigits(idwSecond)
            ' Rows keep the order in which the device returned them. Within one sync, later
            ' punches for the same person and day are decided against the rows written by earlier
            ' ones.
            dt.Rows.Add(sdwEnrollNumber.ToString, tranDate, s_Time)
        End While

        ' The device log is cleared only after every row has been written to the database. Any
        ' Exit Sub below ends the sync and leaves the punches on the device to be read again.
        ' RefreshData runs only when clearing succeeded.

        For i = 0 To dt.Rows.Count - 1
            Dim ID As String = dt.Rows(i)(0).ToString
            Dim present As Boolean = False
            Dim recordQuery As String = String.Empty
            ' Parsing uses the invariant culture, so the PC's regional settings cannot swap month
            ' and day. A year that does not print as four digits fails the yyyy pattern and throws
            ' here. Nothing in this method catches that, so the sync stops before the remaining
            ' punches and before the log is cleared.
            Dim attDate As DateTime = DateTime.ParseExact(dt.Rows(i)(1).ToString, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
            Dim time As String = dt.Rows(i)(2).ToString
            ' Only a "2" result attributes the punch to an employee. Any other result leaves
            ' Reference and ReferenceId empty, and the punch is still written under those empty
            ' keys. GetEmployeeId also yields an empty ID when no non-deleted employee carries
            ' this biometric ID.
            If FindEmployeeByBiometric(ID) = "2" Then
                reference = "EMPLOYEE"
                referenceId = GetEmployeeId(ID, "EMPLOYEE")
            Else
                reference = String.Empty
                referenceId = String.Empty
            End If
            ' The three If blocks test RecordTimings independently. For any value other than
            ' ENTRY, EXIT or ENTRY-EXIT no row is written, yet the loop still completes and the
            ' device log is cleared.
            If RecordTimings = "ENTRY" Then

                ' ENTRY mode first looks for a row that day with an exit time but no entry time.
                ' Otherwise, a day with no register row gets a new row. A day that already has
                ' rows updates its newest row still lacking an entry time; when every row that day
                ' has an entry, that UPDATE matches nothing and only the timings insert below
                ' takes effect.
                present = RecordExists(referenceId, attDate, reference, "REGISTER", "ENTRY")
                If Not present Then
                    present = RecordExists(referenceId, attDate, reference, "REGISTER", "RECORDPRESENT")
                    If Not present Then
                        recordQuery = "INSERT INTO AttendanceRegister (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, Present, CreatedBy, CreatedOn) "
                        recordQuery += "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @Present, @CreatedBy, @CreatedOn)"
                    Else
                        recordQuery = "UPDATE AttendanceRegister SET EntryTime = @EntryTime, EntryType = @Type, EntryMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                        recordQuery += "WHERE ID IN (Select TOP 1 ID from  AttendanceRegister WHERE Reference = @Reference and ReferenceId = @ReferenceId and EntryTime IS NULL and DATEDIFF(day, AttDate, @AttDate)= 0 ORDER BY ID DESC)"
                    End If
                Else
                    ' TOP 1 with ORDER BY ID DESC picks the newest same-day row whose entry time
                    ' is empty. Older rows of that day are left unchanged.
                    recordQuery = "UPDATE AttendanceRegister SET EntryTime = @EntryTime, EntryType = @Type, EntryMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                    recordQuery += "WHERE ID IN (Select TOP 1 ID from  AttendanceRegister WHERE Reference = @Reference and ReferenceId = @ReferenceId and EntryTime IS NULL and DATEDIFF(day, AttDate, @AttDate)= 0 ORDER BY ID DESC)"
                End If


                ' Each punch opens its own connection and transaction. Its register and timings
                ' statements therefore commit or roll back together, independently of other
                ' punches.
                Using conn As New SqlCeConnection(_connectionString)
                    conn.Open()
                    Dim transaction As SqlCeTransaction = conn.BeginTransaction 'Begin transaction '
                    '==================Register Start==============================================
                    Using _sqlComm As New SqlCeCommand

                        _sqlComm.Transaction = transaction
                        _sqlComm.Connection = conn
                        _sqlComm.CommandType = CommandType.Text
                        _sqlComm.CommandText = recordQuery
                        With _sqlComm
                            .Parameters.AddWithValue("@Reference", reference)
                            .Parameters.AddWithValue("@ReferenceId", referenceId)
                            .Parameters.AddWithValue("@AttDate", attDate)
                            .Parameters.AddWithValue("@Present", True)
                            .Parameters.AddWithValue("@EntryTime", time)
                            ' Machine id, entry type and creating user are fixed values. Every
                            ' synced row therefore records device 1 and the same creator,
                            ' whichever punch it came from.
                            .Parameters.AddWithValue("@MachineId", "1")
                            .Parameters.AddWithValue("@Type", "Automated Device")
                            .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                            ' CreatedOn and UpdatedOn take the PC's local clock at write time. The
                            ' punch's own time goes only into the EntryTime or ExitTime text.
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            _sqlComm.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                ' A failing rollback is swallowed so that the close and exit still
                                ' run. The exception from ExecuteNonQuery is discarded without
                                ' being shown or logged.
                                transaction.Rollback()

                            Catch ex1 As Exception
                            End Try
                            conn.Close()
                            ' Leaving here also skips the event log entry and
                            ' RefreshInvoiceSummary. Punches committed earlier in this run remain
                            ' stored, and the next sync processes them again by the same rules.
                            Exit Sub
                        End Try
                    End Using
                    '===================Register End===============================================
                    '================Timings Start================================================
                    recordQuery = "INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, CreatedBy, CreatedOn) "
                    ' ENTRY mode always adds a new AttendanceTimings row carrying only the entry
                    ' time, whichever register statement ran above.
                    recordQuery += "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @CreatedBy, @CreatedOn)"
                    Using _sqlComm As New SqlCeCommand

                        _sqlComm.Transaction = transaction
                        _sqlComm.Connection = conn
                        _sqlComm.CommandType = CommandType.Text
                        _sqlComm.CommandText = recordQuery
                        With _sqlComm
                            .Parameters.AddWithValue("@Reference", reference)
                            .Parameters.AddWithValue("@ReferenceId", referenceId)
                            .Parameters.AddWithValue("@AttDate", attDate)
                            .Parameters.AddWithValue("@Present", True)
                            .Parameters.AddWithValue("@EntryTime", time)
                            .Parameters.AddWithValue("@MachineId", "1")
                            .Parameters.AddWithValue("@Type", "Automated Device")
                            .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            _sqlComm.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                            End Try
                            conn.Close()
                            Exit Sub
                        End Try
                    End Using
                    '=================Timings End=================================================
                    transaction.Commit(CommitMode.Immediate)
                End Using
            End If
            If RecordTimings = "EXIT" Then
                ' EXIT mode gives this exit time to the newest register row of that day that has
                ' no exit. If there is no such row, a day without rows gets a new exit-only row. A
                ' day whose rows all have exits has its newest row's exit overwritten, because
                ' that UPDATE has no ExitTime IS NULL filter, so the day's last punch becomes its
                ' exit.
                present = RecordExists(referenceId, attDate, reference, "REGISTER", "EXIT")
                If Not present Then
                    present = RecordExists(referenceId, attDate, reference, "REGISTER", "RECORDPRESENT")
                    If Not present Then
                        recordQuery = "INSERT INTO AttendanceRegister (Reference, ReferenceId, AttDate, ExitTime, ExitType, ExitMachineId, Present, CreatedBy, CreatedOn) "
                        recordQuery += "VALUES (@Reference, @ReferenceId, @AttDate, @ExitTime, @Type, @MachineId, @Present, @CreatedBy, @CreatedOn)"
                    Else
                        recordQuery = "UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                        recordQuery += "WHERE ID IN (Select TOP 1 ID from AttendanceRegister WHERE Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 ORDER BY ID DESC)"
                    End If
                Else
                    recordQuery = "UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                    recordQuery += "WHERE ID IN (Select TOP 1 ID from AttendanceRegister WHERE Reference = @Reference and ReferenceId = @ReferenceId and ExitTime IS NULL and DATEDIFF(day, AttDate, @AttDate)= 0 ORDER BY ID DESC)"
                End If
                Using conn As New SqlCeConnection(_connectionString)
                    conn.Open()
                    Dim transaction As SqlCeTransaction = conn.BeginTransaction 'Begin transaction '
                    '==================Register Start==============================================
                    Using _sqlComm As New SqlCeCommand

                        _sqlComm.Transaction = transaction
                        _sqlComm.Connection = conn
                        _sqlComm.CommandType = CommandType.Text
                        _sqlComm.CommandText = recordQuery
                        With _sqlComm
                            .Parameters.AddWithValue("@Reference", reference)
                            .Parameters.AddWithValue("@ReferenceId", referenceId)
                            .Parameters.AddWithValue("@AttDate", attDate)
                            .Parameters.AddWithValue("@Present", True)
                            .Parameters.AddWithValue("@ExitTime", time)
                            .Parameters.AddWithValue("@MachineId", "1")
                            .Parameters.AddWithValue("@Type", "Automated Device")
                            .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            _sqlComm.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()

                            Catch ex1 As Exception
                            End Try
                            conn.Close()
                            Exit Sub
                        End Try
                    End Using
                    '===================Register End===============================================
                    present = RecordExists(referenceId, attDate, reference, "TIMINGS", "EXIT")
                    ' An open timings row (one without an exit) for that day is closed with this
                    ' time; otherwise a new exit-only timings row is added. The UPDATE has no TOP
                    ' 1, so every open timings row of that day receives the same exit time.
                    If present Then
                        recordQuery = "UPDATE AttendanceTimings SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId "
                        recordQuery += "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate) = 0 and ExitTime IS NULL"
                    Else
                        recordQuery = "INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, ExitTime, ExitType, ExitMachineId, CreatedBy, CreatedOn) "
                        recordQuery += "VALUES (@Reference, @ReferenceId, @AttDate, @ExitTime, @Type, @MachineId, @CreatedBy, @CreatedOn)"
                    End If

                    '================Timings Start================================================
                    Using _sqlComm As New SqlCeCommand

                        _sqlComm.Transaction = transaction
                        _sqlComm.Connection = conn
                        _sqlComm.CommandType = CommandType.Text
                        _sqlComm.CommandText = recordQuery
                        With _sqlComm
                            .Parameters.AddWithValue("@Reference", reference)
                            .Parameters.AddWithValue("@ReferenceId", referenceId)
                            .Parameters.AddWithValue("@AttDate", attDate)
                            .Parameters.AddWithValue("@Present", True)
                            .Parameters.AddWithValue("@ExitTime", time)
                            .Parameters.AddWithValue("@MachineId", "1")
                            .Parameters.AddWithValue("@Type", "Automated Device")
                            .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                            .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            _sqlComm.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                            End Try
                            conn.Close()
                            Exit Sub
                        End Try
                    End Using
                    '=================Timings End=================================================
                    transaction.Commit(CommitMode.Immediate)
                End Using
            End If
            If RecordTimings = "ENTRY-EXIT" Then
                ' ENTRY-EXIT mode treats the day's first punch as the entry, and later punches
                ' alternately close and open AttendanceTimings pairs. Example with punches at
                ' 9:00, 13:00, 14:00 and 18:00: 9:00 finds no register row and inserts register
                ' and timings entries; 13:00 closes the open timings row and sets the register
                ' exit; 14:00 opens a new timings row, and its register update matches nothing
                ' because the exit is already set; 18:00 closes that pair and overwrites the
                ' register exit.
                present = RecordExists(referenceId, attDate, reference, "REGISTER", "ENTRY-EXIT")
                If Not present Then
                    recordQuery = "INSERT INTO AttendanceRegister (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, Present, CreatedBy, CreatedOn) "
                    recordQuery += "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @Present, @CreatedBy, @CreatedOn)"
                    ' First punch of the day: the register row and the timings row are inserted in
                    ' one transaction, both holding only the entry time.
                    Using conn As New SqlCeConnection(_connectionString)
                        conn.Open()
                        Dim transaction As SqlCeTransaction = conn.BeginTransaction 'Begin transaction '
                        '==================Register Start==============================================
                        Using _sqlComm As New SqlCeCommand

                            _sqlComm.Transaction = transaction
                            _sqlComm.Connection = conn
                            _sqlComm.CommandType = CommandType.Text
                            _sqlComm.CommandText = recordQuery
                            With _sqlComm
                                .Parameters.AddWithValue("@Reference", reference)
                                .Parameters.AddWithValue("@ReferenceId", referenceId)
                                .Parameters.AddWithValue("@AttDate", attDate)
                                .Parameters.AddWithValue("@Present", True)
                                .Parameters.AddWithValue("@EntryTime", time)
                                .Parameters.AddWithValue("@MachineId", "1")
                                .Parameters.AddWithValue("@Type", "Automated Device")
                                .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            Try
                                _sqlComm.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()

                                Catch ex1 As Exception
                                End Try
                                conn.Close()
                                Exit Sub
                            End Try
                        End Using
                        '===================Register End===============================================
                        recordQuery = "INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, CreatedBy, CreatedOn) "
                        recordQuery += "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @CreatedBy, @CreatedOn)"
                        '================Timings Start================================================
                        Using _sqlComm As New SqlCeCommand

                            _sqlComm.Transaction = transaction
                            _sqlComm.Connection = conn
                            _sqlComm.CommandType = CommandType.Text
                            _sqlComm.CommandText = recordQuery
                            With _sqlComm
                                .Parameters.AddWithValue("@Reference", reference)
                                .Parameters.AddWithValue("@ReferenceId", referenceId)
                                .Parameters.AddWithValue("@AttDate", attDate)
                                .Parameters.AddWithValue("@EntryTime", time)
                                .Parameters.AddWithValue("@MachineId", "1")
                                .Parameters.AddWithValue("@Type", "Automated Device")
                                .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            Try
                                _sqlComm.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                End Try
                                conn.Close()
                                Exit Sub
                            End Try
                        End Using
                        '=================Timings End=================================================
                        transaction.Commit(CommitMode.Immediate)
                    End Using
                Else
                    ' Later punch: an open timings row for that day decides whether this punch
                    ' closes a pair (UPDATE) or opens a new one (INSERT). The result stays in
                    ' present and also chooses the register statement that follows.
                    present = RecordExists(referenceId, attDate, reference, "TIMINGS", "ENTRY-EXIT")
                    If present Then
                        recordQuery = "UPDATE AttendanceTimings SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId "
                        recordQuery += "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate) = 0 and ExitTime IS NULL"
                    Else
                        recordQuery = "INSERT INTO AttendanceTimings (Reference, ReferenceId, AttDate, EntryTime, EntryType, EntryMachineId, CreatedBy, CreatedOn) "
                        recordQuery += "VALUES (@Reference, @ReferenceId, @AttDate, @EntryTime, @Type, @MachineId, @CreatedBy, @CreatedOn)"
                    End If
                    '================Timings Start================================================
                    Using conn As New SqlCeConnection(_connectionString)
                        conn.Open()
                        Dim transaction As SqlCeTransaction = conn.BeginTransaction 'Begin transaction

                        Using _sqlComm As New SqlCeCommand

                            _sqlComm.Transaction = transaction
                            _sqlComm.Connection = conn
                            _sqlComm.CommandType = CommandType.Text
                            _sqlComm.CommandText = recordQuery
                            With _sqlComm
                                .Parameters.AddWithValue("@Reference", reference)
                                .Parameters.AddWithValue("@ReferenceId", referenceId)
                                .Parameters.AddWithValue("@AttDate", attDate)
                                .Parameters.AddWithValue("@ExitTime", time)
                                ' Both @EntryTime and @ExitTime carry the same time. The command
                                ' text is either the UPDATE or the INSERT, and each of those reads
                                ' only one of the two.
                                .Parameters.AddWithValue("@EntryTime", time)
                                .Parameters.AddWithValue("@MachineId", "1")
                                .Parameters.AddWithValue("@Type", "Automated Device")
                                .Parameters.AddWithValue("@Exit", "")
                                .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            Try
                                _sqlComm.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                End Try
                                conn.Close()
                                Exit Sub
                            End Try
                        End Using

                        ' When this punch closed a pair, the exit of every register row that day
                        ' is overwritten, so it ends as the latest closing punch. When the punch
                        ' opened a pair, only rows still without an exit are updated, so an
                        ' existing exit stays as it is.
                        If present Then
                            recordQuery = "UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                            recordQuery += "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DateDiff(day, AttDate, @AttDate) = 0"
                        Else
                            recordQuery = "UPDATE AttendanceRegister SET ExitTime = @ExitTime, ExitType = @Type, ExitMachineId = @MachineId, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                            recordQuery += "WHERE Reference = @Reference and ReferenceId = @ReferenceId and DateDiff(day, AttDate, @AttDate) = 0 and ExitTime IS NULL"
                        End If
                        Using _sqlComm As New SqlCeCommand

                            _sqlComm.Transaction = transaction
                            _sqlComm.Connection = conn
                            _sqlComm.CommandType = CommandType.Text
                            _sqlComm.CommandText = recordQuery
                            With _sqlComm
                                .Parameters.AddWithValue("@Reference", reference)
                                .Parameters.AddWithValue("@ReferenceId", referenceId)
                                .Parameters.AddWithValue("@AttDate", attDate)
                                .Parameters.AddWithValue("@ExitTime", time)
                                .Parameters.AddWithValue("@MachineId", "1")
                                .Parameters.AddWithValue("@Type", "Automated Device")
                                .Parameters.AddWithValue("@CreatedBy", "ZalvoVia")
                                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                            End With
                            Try
                                _sqlComm.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex1 As Exception
                                End Try
                                conn.Close()
                                Exit Sub
                            End Try
                        End Using

                        ' The timings and register statements of this punch commit together.
                        ' CommitMode.Immediate flushes them to the database file before returning,
                        ' so the next punch's RecordExists reads see them.
                        transaction.Commit(CommitMode.Immediate)
                    End Using
                End If
            End If
        Next
        ' When ClearGLog returns False, the punches stay on the device although they are already
        ' stored, and the next sync reprocesses them. The event log entry and
        ' RefreshInvoiceSummary below run in either case.
        If _attendanceDevice.ClearGLog(dwEnrollNumber1) Then
            _attendanceDevice.RefreshData(dwEnrollNumber1)
        End If
        dt.Clear()
        DatabaseLogging.LogEvent(String.Format("Attendnace synchronized successfully, DeviceId {0}", "1"), "ZalvoVia", "Biometric Attendnace Sync Manual")
        RefreshInvoiceSummary()

    End Sub


    ''' <summary>
    ''' Returns the EmpId of a non-deleted EmployeeRegister row whose BiometricID equals
    ''' biometricId, as text. It returns an empty string when no row matches or EmpId is NULL. With
    ''' several matches, only the first row the reader returns is used, because Read is called once.
    ''' Only "EMPLOYEE" sets a query, and the sync calls this function with just that value.
    ''' </summary>
    Public Function GetEmployeeId(biometricId As String, referenceType As String) As String
        Dim ID As String = biometricId
        Dim reference As String = referenceType
        Dim query As String = String.Empty
        If reference = "EMPLOYEE" Then
            query = "Select EmpId from EmployeeRegister where BiometricID = @ID and Deleted = 0"
        End If

        Using conn As New SqlCeConnection(_connectionString)
            Using _sqlComm As New SqlCeCommand(query, conn)
                With _sqlComm
                    .Parameters.AddWithValue("ID", ID)
                End With
                conn.Open()

                Using _reader As SqlCeDataReader = _sqlComm.ExecuteReader
                    If _reader.Read Then

                        If referenceType = "EMPLOYEE" Then
                            If _reader("EmpId") IsNot DBNull.Value Then
                                ID = _reader("EmpId").ToString
                                _reader.Close()
                                Return ID

                            Else
                                ID = ""
                            End If

                        End If
                    Else
                        ID = ""
                    End If
                End Using
            End Using
        End Using
        Return ID
    End Function

    Public Function RecordExists(referenceId As String, attDate As Date, reference As String, aboutTable As String, aboutMode As String) As Boolean
        Dim query As String = String.Empty
        ' As the sync uses them, REGISTER/RECORDPRESENT and REGISTER/ENTRY-EXIT mean any register
        ' row that day, and REGISTER/ENTRY means a row with an exit but no entry. REGISTER/EXIT,
        ' TIMINGS/EXIT and TIMINGS/ENTRY-EXIT mean a row without an exit. Every pair is distinct,
        ' so at most one If sets the query.
        If aboutTable = "REGISTER" And aboutMode = "RECORDPRESENT" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0"
        End If
        If aboutTable = "REGISTER" And aboutMode = "ENTRY" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and EntryTime IS NULL and Not ExitTime IS NULL"
        End If
        If aboutTable = "TIMINGS" And aboutMode = "ENTRY" Then
            query = "Select Id from AttendanceTimings where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and EntryTime IS NULL"
        End If
        If aboutTable = "REGISTER" And aboutMode = "EXIT" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and ExitTime IS NULL"
        End If
        If aboutTable = "TIMINGS" And aboutMode = "EXIT" Then
            query = "Select Id from AttendanceTimings where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and ExitTime IS NULL"
        End If
        If aboutTable = "REGISTER" And aboutMode = "ENTRY-EXIT" Then
            query = "Select Id from AttendanceRegister where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0"
        End If
        If aboutTable = "TIMINGS" And aboutMode = "ENTRY-EXIT" Then
            query = "Select Id from AttendanceTimings where Reference = @Reference and ReferenceId = @ReferenceId and DATEDIFF(day, AttDate, @AttDate)= 0 and ExitTime IS NULL"
        End If

        Using conn As New SqlCeConnection(_connectionString)
            Using _sqlComm As New SqlCeCommand(query, conn)
                With _sqlComm
                    .Parameters.AddWithValue("Reference", reference)
                    .Parameters.AddWithValue("ReferenceId", referenceId)
                    .Parameters.AddWithValue("AttDate", attDate)
                End With
                conn.Open()
                Using _reader As SqlCeDataReader = _sqlComm.ExecuteReader
                    ' Only the first row is read, so the answer is the same whether one row or
                    ' many match.
                    If _reader.Read Then
                        _reader.Close()
                        Return True
                    Else
                        _reader.Close()
                        Return False
                    End If
                End Using
            End Using
        End Using
    End Function

#End Region

End Class
