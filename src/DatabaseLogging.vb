' Writes rows to a SQL Server Compact database for three jobs: an event log, a record of outgoing
' communications with a copy of each successful SMS, and removal of an entry from the SMS queue.
' Each routine opens a connection from BillingData.GetConnectionString, begins a transaction,
' binds parameters to one text command, executes it, then commits or rolls back. Errors while
' executing or committing are caught and not rethrown. Errors while opening the connection or
' beginning the transaction sit outside the Try and reach the caller.
Imports System.Data.SqlServerCe

''' <summary>
''' Each routine opens its own connection and transaction, so it never touches the shared check
''' connection and can run while a check is using it.
''' </summary>
Module DatabaseLogging

    ''' <summary>
    ''' Stores the full time of the call.
    ''' </summary>
    Public Sub LogEvent(pEventMsg As String, pEventType As String, pEventIdentifier As String)
        Using lConnection As New SqlCeConnection(BillingData.GetConnectionString())
            lConnection.Open()
            Dim lSQLTransaction As SqlCeTransaction = lConnection.BeginTransaction

            Using lSQLCommand As New SqlCeCommand
                lSQLCommand.Transaction = lSQLTransaction
                lSQLCommand.Connection = lConnection
                lSQLCommand.CommandType = CommandType.Text

                lSQLCommand.CommandText = "INSERT INTO EventLogging (EventMsg, EventType, EventTime, EventIdentifier) VALUES (@EventMsg, @EventType, @EventTime, @EventIdentifier)"
                With lSQLCommand
                    .Parameters.AddWithValue("@EventMsg", pEventMsg)
                    .Parameters.AddWithValue("@EventType", pEventType)
                    ' EventTime is typed explicitly as DateTime, and Now is the local time read
                    ' while the parameter is built, just before the insert runs.
                    .Parameters.Add("@EventTime", SqlDbType.DateTime).Value = Now
                    .Parameters.AddWithValue("@EventIdentifier", pEventIdentifier)
                End With

                Try
                    'LOG EVENT
                    lSQLCommand.ExecuteNonQuery()

                    ' CommitMode.Immediate makes SQL Server Compact flush the change to the
                    ' database file as part of the commit rather than in a later deferred flush.
                    lSQLTransaction.Commit(CommitMode.Immediate)
                    lConnection.Close()
                Catch ex As Exception
                    ' An exception from ExecuteNonQuery or Commit ends up here, the insert is
                    ' undone, and the exception is not rethrown, so the caller cannot tell that no
                    ' event was logged.
                    lSQLTransaction.Rollback()
                    lConnection.Close()
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A history row is written only for CLIENT or EMPLOYEE with a non-empty reference id. The
    ''' SentSMS row below is decided separately, so a successful SMS is recorded even when no
    ''' history row is written.
    ''' </summary>
    Public Sub LogCommunication(pSource As String, pReferenceIdentifier As String, pType As String, pSendto As String, pContent As String, pStaus As String)

        ' The first two tests use And, so both comparisons always run, and AndAlso then skips the
        ' source check when either value is empty. Example: CLIENT with reference id 42 writes a
        ' row, while SUPPLIER with 42, or CLIENT with an empty id, writes none and goes straight
        ' to the SMS check.
        If (pSource <> String.Empty And pReferenceIdentifier <> String.Empty) AndAlso (pSource = "CLIENT" Or pSource = "EMPLOYEE") Then

            Dim lQry As String = "INSERT INTO CommunicationHistory (Reference, ReferenceId, Type, SendTo, SendOn, Content, Status, CreatedBy, CreatedOn) VALUES (@Reference, @ReferenceId, @Type, @SendTo, @SendOn, @Content, @Status, @CreatedBy, @CreatedOn)"
            Using lConnection As New SqlCeConnection(BillingData.GetConnectionString())
                lConnection.Open()
                Dim lSQLTransaction As SqlCeTransaction = lConnection.BeginTransaction

                Using lSQLCommand As New SqlCeCommand
                    lSQLCommand.Transaction = lSQLTransaction
                    lSQLCommand.Connection = lConnection
                    lSQLCommand.CommandType = CommandType.Text

                    lSQLCommand.CommandText = lQry
                    With lSQLCommand
                        .Parameters.AddWithValue("@Reference", pSource)
                        .Parameters.AddWithValue("@ReferenceId", pReferenceIdentifier)
                        .Parameters.AddWithValue("@Type", pType)
                        .Parameters.AddWithValue("@SendTo", pSendto)
                        ' SendOn keeps only the date part; CreatedOn below keeps the full time.
                        .Parameters.Add("@SendOn", SqlDbType.DateTime).Value = Now.Date
                        .Parameters.AddWithValue("@Content", pContent)
                        .Parameters.AddWithValue("@Status", pStaus)
                        ' CreatedBy is always Defaults.CompanyName, whoever calls the routine.
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        lSQLCommand.ExecuteNonQuery()
                        lSQLTransaction.Commit(CommitMode.Immediate)
                        lConnection.Close()
                    Catch ex As Exception
                        ' A failed history insert is rolled back and swallowed, and execution goes
                        ' on to the SMS check, so a SentSMS row can still be written.
                        lSQLTransaction.Rollback()
                        lConnection.Close()
                    End Try
                End Using
            End Using
        End If

        ' Only SMS with status exactly "SUCCESS" are copied to SentSMS, and TranDate stores the
        ' date without the time.
        If pStaus = "SUCCESS" And pType = "SMS" Then
            ' Example: type SMS with status SUCCESS and source SUPPLIER writes no history row but
            ' adds a SentSMS row holding pSendto and pContent, while type EMAIL or status FAILED
            ' adds nothing here.
            Dim lqryadd As String = String.Empty
            lqryadd += "INSERT INTO SentSMS(MobileNo, Msg, TranDate) "
            lqryadd += "VALUES (@MobileNo, @Msg, @TranDate)"
            Using Conn As New SqlCeConnection(BillingData.GetConnectionString())
                Conn.Open()
                ' This insert has its own connection and transaction, separate from the history
                ' insert, so the two rows are committed independently and either can exist without
                ' the other.
                Dim lSQLTransaction As SqlCeTransaction = Conn.BeginTransaction()
                Using lCmd As New SqlCeCommand
                    lCmd.Transaction = lSQLTransaction
                    lCmd.Connection = Conn
                    lCmd.CommandType = CommandType.Text
                    lCmd.CommandText = lqryadd
                    With lCmd
                        .Parameters.AddWithValue("@MobileNo", pSendto)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                        .Parameters.AddWithValue("@Msg", pContent)
                    End With
                    Try
                        lCmd.ExecuteNonQuery()
                        lSQLTransaction.Commit(CommitMode.Immediate)
                        Conn.Close()
                    Catch ie As Exception
                        lSQLTransaction.Rollback()
                        Conn.Close()
                    End Try
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' An Id with no matching row deletes nothing, and the transaction still commits without error.
    ''' </summary>
    Public Sub DeleteSmsQueueItem(pSMSQueueID As String)

        Using lConnection As New SqlCeConnection(BillingData.GetConnectionString())
            lConnection.Open()
            Dim lSQLTransaction As SqlCeTransaction = lConnection.BeginTransaction

            Using lSQLCommand As New SqlCeCommand
                lSQLCommand.Transaction = lSQLTransaction
                lSQLCommand.Connection = lConnection
                lSQLCommand.CommandType = CommandType.Text

                lSQLCommand.CommandText = "DELETE from SMSQueue where Id = @Id"
                lSQLCommand.Parameters.AddWithValue("@Id", pSMSQueueID)

                Try
                    ' The row count returned by ExecuteNonQuery is ignored, so the caller cannot
                    ' learn whether a queue entry was removed.
                    lSQLCommand.ExecuteNonQuery()

                    lSQLTransaction.Commit(CommitMode.Immediate)
                    lConnection.Close()
                Catch ex As Exception
                    ' A failed delete is rolled back and the exception is dropped, so the entry
                    ' stays in SMSQueue and the caller is not told.
                    lSQLTransaction.Rollback()
                    lConnection.Close()
                End Try
            End Using
        End Using
    End Sub

End Module
