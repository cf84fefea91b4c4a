' Upgrades the local SQL Server Compact database to version 51 and handles the form's two link
' labels. The upgrade runs three statements in order on the shared _connection inside one
' transaction: create the LiteFeatures table, add its primary key, then set
' AppSettings.DatabaseVer to 51. Any failure rolls back, logs the error, shows a message and exits
' the application. The link handlers open the help URL, restart the program into restore mode
' after confirmation, and swap link colors on hover.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Net.Mail

Imports System.IO
Imports DevExpress.XtraEditors

Imports System.Web.UI
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlServerCe
Imports System.Data.OleDb

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

    Private Sub UpgradeDatabaseTo51()
        Dim sql As String = String.Empty

        _connection.Open()
        ' Start a local transaction.
        Dim sqlTran As SqlCeTransaction = _connection.BeginTransaction()

        ' Each pass picks one statement by index, so the version bump comes last and is only
        ' committed together with the schema changes.
        For i As Integer = 1 To 3
            Select Case i
                Case 1
                    'M.1 Upgrade to V-51
                    '----------------------------------------
                    sql = "CREATE TABLE [LiteFeatures] ([Id] int IDENTITY (1,1) NOT NULL, [PackName] nvarchar(100) NULL, [SignupPoints] int NULL, [AccumulatedPoints] int NULL, [RequiredPoints] int NULL, [StartDate] datetime NULL, [ExpiryDate] datetime NULL, [IsActive] bit DEFAULT (0) NULL)"
                Case 2
                    'Add primary key constraint in LiteFeatures table
                    sql = "ALTER TABLE [LiteFeatures] ADD CONSTRAINT [PK_LiteFeatures] PRIMARY KEY ([Id])"
                Case 3
                    'Update database version in appsettings
                    sql = "Update AppSettings Set DatabaseVer = '51'"
            End Select

            ' Every command is bound to _connection and sqlTran rather than conn, so all three
            ' statements join the single transaction started above.
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    cmd.Transaction = sqlTran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' If the rollback itself fails, the event is logged with an "RB" suffix
                        ' and the application exits before the connection is closed.
                        Try
                            sqlTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 51." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        ' Closes the connection after a successful rollback, so the version and
                        ' schema stay at their old state before the program exits.
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 51." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End Using
            End Using
        Next

        ' Commits only after all three statements succeed, and CommitMode.Immediate flushes the
        ' changes to the database file at commit time.
        sqlTran.Commit(CommitMode.Immediate)
        _connection.Close()

    End Sub

    Private Sub OpenHelpLink(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PurchaseLink.LinkClicked
        Process.Start(AppInfo.HelpUrl)
    End Sub

    Private Sub ConfirmAndRestoreDatabase(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles RestoreLink.LinkClicked
        ' Continues unless the user answers No, and only while the backup progress form is not
        ' showing.
        If MessageBox.Show("Are you sure to restore database?" & Environment.NewLine & Environment.NewLine & "Warning : This command will shutdown current program and start data restore tool.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No AndAlso Not My.Forms.BackupProgressForm.Visible Then
            ' Writes the "Restore=1" flag next to the executable before the restart, so the
            ' relaunched program can find it.
            File.WriteAllText(Path.Combine(Application.StartupPath, "misc.config"), "Restore=1")
            Application.Restart()
        End If
    End Sub

    Private Sub OnFirstLinkEnter(sender As Object, e As EventArgs) Handles PurchaseLink.MouseEnter
        ' Red marks the hovered link, and the leave handler below puts back pure blue (0,0,255).
        PurchaseLink.LinkColor = Color.Red
    End Sub

    Private Sub OnFirstLinkLeave(sender As Object, e As EventArgs) Handles PurchaseLink.MouseLeave
        PurchaseLink.LinkColor = Color.FromArgb(0, 0, 255)
    End Sub

    Private Sub OnSecondLinkEnter(sender As Object, e As EventArgs) Handles RestoreLink.MouseEnter
        RestoreLink.LinkColor = Color.Red
    End Sub

    Private Sub OnSecondLinkLeave(sender As Object, e As EventArgs) Handles RestoreLink.MouseLeave
        RestoreLink.LinkColor = Color.FromArgb(0, 0, 255)
    End Sub
End Class
