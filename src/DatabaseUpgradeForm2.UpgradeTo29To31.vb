' Brings the SQL Server Compact database through schema versions 29, 30 and 31 by running a fixed
' set of table changes for each version and then writing that version number into
' AppSettings.DatabaseVer. ApplyUpgrade29, ApplyUpgrade30 and ApplyUpgrade31 are chained: each
' opens the shared _connection, runs its statements inside one transaction, commits, closes the
' connection and calls the next step, ending with ApplySchemaUpgrade. Each step reopens
' _connection, so the connection must be closed when a step is entered. A failed statement rolls
' back that step's transaction, logs the error, tells the user and exits the application, so no
' later step runs.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits Form

    ''' <summary>
    ''' Adds three nullable delivery-time text columns to OnlineStore and records version 29. All
    ''' four statements share Tx, so either all of them apply or none do.
    ''' </summary>
    Private Sub ApplyUpgrade29()
        Dim qry As String = String.Empty
        _connection.Open()
        Dim Tx As SqlCeTransaction = _connection.BeginTransaction()
        ' On pass N the counter picks statement N. The version update comes last, so DatabaseVer
        ' becomes 29 only in the same commit as the new columns.
        For counter As Integer = 1 To 4
            Select Case counter
                Case 1
                    qry = "ALTER TABLE [OnlineStore] ADD [DeliveryTimeVal1] nvarchar(25) NULL"
                Case 2
                    qry = "ALTER TABLE [OnlineStore] ADD [DeliveryTimeVal2] nvarchar(25) NULL"
                Case 3
                    qry = "ALTER TABLE [OnlineStore] ADD [DeliveryTimeValType] nvarchar(25) NULL"
                Case 4
                    qry = "Update AppSettings Set DatabaseVer = '29'"
            End Select
            Using upgradeConnection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()
                    ' The command runs on the shared _connection under Tx. A transaction's
                    ' commands must use the connection that began it.
                    cmd.Transaction = Tx
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = qry
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 29." & counter & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The source tag names the version and the statement. For example, a
                        ' failure on the third statement logs "Upgrade Save 29.3".
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 29." & counter)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Exit Sub stops the chain, so no later upgrade is attempted after
                        ' Application.Exit.
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' CommitMode.Immediate writes the changes to the database file at commit instead of
        ' deferring them. The new version is therefore stored before the next step starts.
        Tx.Commit(CommitMode.Immediate)
        ' The connection is closed here because ApplyUpgrade30 opens _connection again.
        _connection.Close()
        ApplyUpgrade30()
    End Sub

    ''' <summary>
    ''' Adds IsReverseBoM bit columns to BoMRegister and AssembledRegister and widens
    ''' TmpDocumentSetup.Address to 1500 characters. It then records version 30, using the same
    ''' rollback, log and exit handling as version 29.
    ''' </summary>
    Private Sub ApplyUpgrade30()
        Dim qry As String = String.Empty
        _connection.Open()
        Dim Tx As SqlCeTransaction = _connection.BeginTransaction()
        For counter As Integer = 1 To 4
            Select Case counter
                Case 1
                    ' DEFAULT (0) gives 0 to rows inserted later that omit the column. The column
                    ' itself stays nullable.
                    qry = "ALTER TABLE [BoMRegister] ADD [IsReverseBoM] bit DEFAULT (0) NULL"
                Case 2
                    qry = "ALTER TABLE [AssembledRegister] ADD [IsReverseBoM] bit DEFAULT (0) NULL"
                Case 3
                    qry = "ALTER TABLE [TmpDocumentSetup] ALTER COLUMN [Address] nvarchar(1500) NULL"
                Case 4
                    qry = "Update AppSettings Set DatabaseVer = '30'"
            End Select
            Using upgradeConnection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()
                    cmd.Transaction = Tx
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = qry
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 30." & counter & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 30." & counter)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        Tx.Commit(CommitMode.Immediate)
        _connection.Close()
        ApplyUpgrade31()
    End Sub

    ''' <summary>
    ''' Adds Tag and ExpiryDate text columns to TmpDocumentParticulars and records version 31. This
    ''' step has three statements, so its loop ends at 3.
    ''' </summary>
    Private Sub ApplyUpgrade31()
        Dim qry As String = String.Empty
        _connection.Open()
        Dim Tx As SqlCeTransaction = _connection.BeginTransaction()
        For counter As Integer = 1 To 3
            Select Case counter
                Case 1
                    qry = "ALTER TABLE [TmpDocumentParticulars] ADD [Tag] nvarchar(50) NULL"
                Case 2
                    qry = "ALTER TABLE [TmpDocumentParticulars] ADD [ExpiryDate] nvarchar(50) NULL"
                Case 3
                    qry = "Update AppSettings Set DatabaseVer = '31'"
            End Select
            Using upgradeConnection As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()
                    cmd.Transaction = Tx
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = qry
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tx.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 31." & counter & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 31." & counter)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        Tx.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Hands control onward only after version 31 is committed and the connection is closed.
        ApplySchemaUpgrade()
    End Sub

End Class
