' Upgrades the local SQL Server Compact database to schema version 2. It runs a fixed sequence of
' statements on the form's shared connection, all inside one transaction: it creates two tables
' with primary keys, adds four columns, seeds two message templates, writes the version stamp,
' resets client opening balances and deletes client opening-balance entries. Every step binds its
' command to the field _connection and to the same transaction, so the steps run strictly in the
' order written and share that one open connection. If any step fails, the method rolls back, logs
' the exception, tells the user and exits the application instead of continuing. Control passes on
' to ApplySchemaUpgrades only after the final commit and close.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits Form

    ''' <summary>
    ''' Runs thirteen statements in order, each with the same pattern: build qry, execute it on
    ''' _connection under tranx, and on failure take the rollback, log and exit path. The failure
    ''' handlers return from the method, so reaching the commit at the end means all thirteen
    ''' statements executed without an exception. If AppConfig already exists, the first CREATE
    ''' TABLE fails and the app exits, so this method expects a database that has not yet received
    ''' these changes.
    ''' </summary>
    Private Sub ApplyDatabaseUpgrade()
        Dim qry As String

        ' Id is an identity column that starts at 1 and steps by 1. It does not become the key
        ' until the constraint in the second step is added.
        qry = "CREATE TABLE [AppConfig] ( " & _
                           "[Id] int IDENTITY (1,1)  NOT NULL, " & _
                           "[ConfigType] nvarchar(50)  NULL, " & _
                           "[ConfigValue] nvarchar(50)  NULL" & _
                           ")"
        ' _connection must be closed when the method is entered, because opening an already open
        ' connection throws. An exception from Open or BeginTransaction here is not caught by this
        ' method.
        _connection.Open()
        ' This is the single transaction that every command below is enlisted in. It is committed
        ' once at the end, or rolled back by whichever step fails first.
        Dim tranx = _connection.BeginTransaction()
        ' The Using blocks dispose the command when each step ends, so every step starts with a
        ' fresh command and an empty parameter collection.
        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    ' The command runs on _connection because tranx was begun on that connection.
                    ' A command whose transaction belongs to a different connection would throw
                    ' when executed.
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    ' The affected-row count returned by ExecuteNonQuery is ignored, so a failure
                    ' shows up only as an exception caught below.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rollback is attempted first so that the work done through tranx by
                            ' earlier steps is discarded together with the failed step. If the
                            ' rollback itself throws, the inner handler takes over and the
                            ' original exception ex is never logged.
                            tranx.Rollback()
                        Catch c As Exception
                            ' The log entry holds the rollback exception's text cut to 250
                            ' characters, tagged with the step number and the RB suffix. For
                            ' example, "Upgrade 2.1 RB" means undoing the first step failed.
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Application.Exit only asks the message loops to close and then
                            ' returns, so the Exit Sub after it is what stops the remaining steps
                            ' from running. On this path _connection is not closed by this method.
                            Application.Exit()
                            Exit Sub
                        End Try

                        ' The connection is closed only after a successful rollback, and only if
                        ' it is still open, before the original exception is logged.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        ' The tag number names the failed step, from 1 to 13 in order of
                        ' execution. The first and third steps put "Save" before the number and
                        ' the others put it after, so log searches need both forms.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 2.1")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' The primary key is added in its own statement once the table exists. It uses the same
        ' transaction, so if it fails, the rollback also discards the table created in the
        ' previous step.
        qry = "ALTER TABLE [AppConfig] ADD CONSTRAINT [PK_AppConfig] PRIMARY KEY ([Id])"

        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.2 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' Same shape as AppConfig. ProductId and BarcodeId are nullable nvarchar(20) text, so this
        ' statement enforces no link to product rows.
        qry = "CREATE TABLE [BarcodeAutoSaved] ( " & _
                           "[Id] int IDENTITY (1,1)  NOT NULL, " & _
                           "[ProductId] nvarchar(20)  NULL, " & _
                           "[BarcodeId] nvarchar(20)  NULL" & _
                           ")"

        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 2.3")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' The fourth step mirrors the second. The constraint name differs from PK_AppConfig, so
        ' the two keys do not collide.
        qry = "ALTER TABLE [BarcodeAutoSaved] ADD CONSTRAINT [PK_BarcodeAutoSaved] PRIMARY KEY ([Id])"

        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.4 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' Steps 5 to 8 add nullable columns to existing tables. ProductMaster and ReminderRegister
        ' must already exist, or the step fails and the app exits.
        qry = "ALTER TABLE [ProductMaster] ADD [ItemImageAvail] bit DEFAULT 0 NULL"

        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.5 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' image is the SQL Server Compact binary large-object type. The column is nullable, so
        ' existing products need no value for it.
        qry = "ALTER TABLE [ProductMaster] ADD [ItemImage] image NULL"

        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.6 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' Repeat follows the ItemImageAvail pattern: a nullable bit column with a default of 0.
        qry = "ALTER TABLE [ReminderRegister] ADD [Repeat] bit DEFAULT 0 NULL"

        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.7 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' RepeatAfter holds free text of up to 25 characters; nothing here constrains its format.
        qry = "ALTER TABLE [ReminderRegister] ADD [RepeatAfter] nvarchar(25)  NULL"

        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.8 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' Steps 9 and 10 insert template rows through parameters, so the message text and
        ' timestamp are passed as values rather than spliced into the SQL. The {name} braces are
        ' stored as literal characters.
        qry = "INSERT INTO SMSTemplates (Type, MsgFormat, AutoSend, CreatedBy, CreatedOn) VALUES (@Type, @MsgFormat, @AutoSend, @CreatedBy, @CreatedOn)"
        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    With .Parameters
                        ' Each seeded row gets AutoSend False and CreatedBy "UPDATE", which marks
                        ' it as inserted by this method.
                        .AddWithValue("Type", "Birthday Wish")
                        .AddWithValue("MsgFormat", "Dear {name}, we wishes you a very happy birthday and a great year ahead!")
                        .AddWithValue("AutoSend", False)
                        .AddWithValue("CreatedBy", "UPDATE")
                        ' CreatedOn is added with an explicit DateTime type and set to Now, the
                        ' local clock time at execution. The two templates take separate readings
                        ' of Now, so their timestamps can differ slightly.
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.9 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' A new command is built for the second template, so its parameter collection starts empty
        ' and the names added in step 9 do not clash.
        qry = "INSERT INTO SMSTemplates (Type, MsgFormat, AutoSend, CreatedBy, CreatedOn) VALUES (@Type, @MsgFormat, @AutoSend, @CreatedBy, @CreatedOn)"
        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    With .Parameters
                        .AddWithValue("Type", "Anniversary Wish")
                        .AddWithValue("MsgFormat", "Dear {name}, we wishes you a very happy marriage anniversary and a great year ahead!")
                        .AddWithValue("AutoSend", False)
                        .AddWithValue("CreatedBy", "UPDATE")
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.10 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.10 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' The version stamp is written inside the transaction, before steps 12 and 13. If either
        ' of those fails, the rollback also undoes this update, so the stored version reads '2'
        ' only once the commit below succeeds. There is no WHERE clause, so every AppSettings row
        ' is stamped.
        qry = "Update AppSettings SET DatabaseVer = '2'"
        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.11 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.11 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With

            End Using
        End Using

        ' There is no WHERE clause, so every client row has OpeningBalance and OpBalType set to
        ' NULL. With zero client rows the statement affects nothing and the upgrade continues.
        qry = "Update ClientRegister SET OpeningBalance = @OpeningBalance, OpBalType = @OpBalType"
        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    With .Parameters
                        ' DBNull.Value is what sends a SQL NULL through a parameter; a parameter
                        ' whose value is Nothing counts as not supplied.
                        .AddWithValue("OpeningBalance", DBNull.Value)
                        .AddWithValue("OpBalType", DBNull.Value)

                    End With

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.12 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.12 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With

            End Using
        End Using

        ' Deletes only rows that match both AccountType CLIENT and TranType OPENING BALANCE;
        ' opening-balance rows of other account types are kept. Zero matching rows gives an
        ' affected count of 0, which is not treated as an error.
        qry = "Delete from AccountRegister WHERE AccountType = @AccountType and TranType = @TranType"
        Using Connection As New SqlCeConnection(_connectionString)
            Using SqlCmd As New SqlCeCommand()
                With SqlCmd
                    .Transaction = tranx
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = qry
                    With .Parameters
                        ' Both values are compared by plain equality, so they match only stored
                        ' strings that equal them as written, including the space in OPENING
                        ' BALANCE.
                        .AddWithValue("AccountType", "CLIENT")
                        .AddWithValue("TranType", "OPENING BALANCE")

                    End With

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tranx.Rollback()
                        Catch c As Exception
                            DatabaseLogging.LogEvent(c.ToString().Substring(0, 250), "Error", "Upgrade 2.13 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade 2.13 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With

            End Using
        End Using

        ' This line is reached only when all thirteen statements succeeded. CommitMode.Immediate
        ' makes SQL Server Compact flush the committed changes to the database file before Commit
        ' returns, instead of deferring the flush.
        tranx.Commit(CommitMode.Immediate)
        ' Closing here leaves _connection closed for whatever runs next, including
        ' ApplySchemaUpgrades.
        _connection.Close()

        ' ApplySchemaUpgrades is called only on the success path, because every failure above
        ' leaves the method before this line.
        ApplySchemaUpgrades()

    End Sub
End Class
