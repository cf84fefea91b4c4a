' Adds a nullable ProductType column to ProductMaster and records database version 4 in
' AppSettings, running both statements in one transaction on the shared _connection. If either
' statement fails, the transaction is rolled back, the error is logged, the user is told, and the
' application exits. On success the transaction is committed, the connection is closed, and
' control passes to ApplySchemaUpgrades2.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits Form

    Private Sub UpgradeToVersion4()
        Dim sql As String
        sql = "ALTER TABLE [ProductMaster] ADD [ProductType] nvarchar(50) NULL"
        _connection.Open()
        Dim transaction As SqlCeTransaction
        ' Both statements run under this one transaction, so the new column and the version number
        ' are committed together or not at all.
        transaction = _connection.BeginTransaction
        Using alterConnection As New SqlCeConnection(_connectionString)
            Using alterCommand As New SqlCeCommand
                alterCommand.Transaction = transaction
                alterCommand.Connection = _connection
                alterCommand.CommandType = CommandType.Text
                alterCommand.CommandText = sql
                Try
                    alterCommand.ExecuteNonQuery()
                Catch saveException As Exception
                    Try
                        ' If the rollback itself throws, the rollback error is logged instead and
                        ' the application exits from inside this inner handler.
                        transaction.Rollback()
                    Catch rollbackException As Exception
                        DatabaseLogging.LogEvent(rollbackException.ToString.Substring(0, 250), "Error", "Upgrade 4.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    ' Each failure point logs with its own tag (4.1 or 4.2, with RB for rollback)
                    ' so the log shows which step failed.
                    DatabaseLogging.LogEvent(saveException.ToString.Substring(0, 250), "Error", "Upgrade Save 4.1")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' This is reached only if the ALTER succeeded, because every failure path above exits the
        ' sub.
        sql = "Update AppSettings SET DatabaseVer = '4'"
        Using versionConnection As New SqlCeConnection(_connectionString)
            Using versionCommand As New SqlCeCommand
                versionCommand.Transaction = transaction
                versionCommand.Connection = _connection
                versionCommand.CommandType = CommandType.Text
                versionCommand.CommandText = sql
                Try
                    versionCommand.ExecuteNonQuery()
                Catch saveException As Exception
                    Try
                        transaction.Rollback()
                    Catch rollbackException As Exception
                        DatabaseLogging.LogEvent(rollbackException.ToString.Substring(0, 250), "Error", "Upgrade 4.2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(saveException.ToString.Substring(0, 250), "Error", "Upgrade 4.2 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' CommitMode.Immediate writes the commit to the database file before returning, so version
        ' 4 is stored before the next step runs.
        transaction.Commit(CommitMode.Immediate)
        _connection.Close()
        ' The next step starts with _connection closed.
        ApplySchemaUpgrades2()
    End Sub
End Class
