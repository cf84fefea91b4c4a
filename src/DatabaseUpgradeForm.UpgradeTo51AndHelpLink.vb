' Applies the version 51 schema upgrade to a SQL Server Compact database. It creates the
' LiteFeatures table, gives it a primary key and stamps AppSettings with version 51, all in one
' transaction on the form's shared connection. Any failed step is logged and shown to the user,
' and the application then exits. The form also opens the help page from a link label and toggles
' password masking.
Partial Public Class DatabaseUpgradeForm
    Inherits System.Windows.Forms.Form

#Region " Methods "

    Private Sub UpgradeDatabase2()
        Dim vstr As String = String.Empty
        _connection.Open()

        Dim qtrans As SqlServerCe.SqlCeTransaction = _connection.BeginTransaction
        ' The loop index picks each statement in order. The key needs the table to exist, and the
        ' version stamp comes last so it is saved only together with the schema changes.
        For i As Int32 = 1 To 3
            Select Case (i)
                Case 1
                    vstr = "CREATE TABLE [LiteFeatures] ([Id] int IDENTITY (1,1) NOT NULL, [PackName] nvarchar(100) NULL, [SignupPoints] int NULL, [AccumulatedPoints] int NULL, [RequiredPoints] int NULL, [StartDate] datetime NULL, [ExpiryDate] datetime NULL, [IsActive] bit DEFAULT (0) NULL)"
                Case 2
                    vstr = "ALTER TABLE [LiteFeatures] ADD CONSTRAINT [PK_LiteFeatures] PRIMARY KEY ([Id])"
                Case 3
                    vstr = "Update AppSettings Set DatabaseVer = '51'"

            End Select
            Using cn1 As New SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New SqlServerCe.SqlCeCommand
                    ' Each command runs on the shared connection inside qtrans, so the three
                    ' statements commit or roll back as one unit.
                    cmd.Transaction = qtrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = vstr
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Rollback undoes any earlier steps. If the rollback itself throws, that
                        ' error is logged with an "RB" suffix and the application exits at once.
                        Try
                            qtrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 51." & Convert.ToString(i) & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Return
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' The source names the failing step; for example, a failure on the primary
                        ' key gives "Upgrade Save 51.2".
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 51." & Convert.ToString(i))
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return

                    End Try
                End Using
            End Using
        Next

        ' Commit is reached only after all three steps succeed, and Immediate mode flushes the
        ' changes to the database file at once.
        qtrans.Commit(SqlServerCe.CommitMode.Immediate)
        _connection.Close()
    End Sub

#End Region

    Private Sub OpenHelpLink(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles HelpLink.LinkClicked
        System.Diagnostics.Process.Start(AppInfo.HelpUrl)
    End Sub

    ''' <summary>
    ''' Flips masking on each click, and the closed-eye icon marks that the text is visible.
    ''' </summary>
    Private Sub TogglePasswordVisibility(sender As Object, e As EventArgs) Handles PrivacyButton.Click
        If PasswordTextBox.UseSystemPasswordChar = True Then
            PasswordTextBox.UseSystemPasswordChar = False
            PrivacyButton.Image = ImageResources.IconEyeClose24
        Else
            PasswordTextBox.UseSystemPasswordChar = True
            PrivacyButton.Image = ImageResources.IconEyeOpen24
        End If
    End Sub

End Class
