' Brings a SQL Server Compact database up to date by reading the stored schema version from
' AppSettings and starting the upgrade step for the next version. Each step opens the shared
' _connection and runs its statements in one transaction, with the DatabaseVer update last. It
' then commits, closes the connection and calls the following step itself, so entering at any
' version walks the chain forward; the steps here cover 14 to 17 and hand off to UpgradeTo18.
' Every step opens _connection on its own, so the connection must be closed before a step is
' called. A failed statement is rolled back and logged, an error is shown, and the application is
' told to exit.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the stored version from the first AppSettings row the reader returns and picks the
    ''' entry point into the upgrade chain. For example, a stored "16" closes the reader and
    ''' connection and calls UpgradeToVersion17, which then calls UpgradeTo18 and continues from
    ''' there.
    ''' </summary>
    Private Sub UpgradeDatabase()

        ' The connection is open only while the version is read. Every matched case below closes
        ' it again, because each upgrade step calls _connection.Open itself and opening an already
        ' open connection throws.
        _connection.Open()

        Try

            Dim strSelectQuery = "Select DatabaseVer from AppSettings"
            Dim cmd As SqlCeCommand = New SqlCeCommand(strSelectQuery, _connection)
            Dim sdrSettings As SqlCeDataReader = cmd.ExecuteReader()

            If sdrSettings.Read Then

                ' A NULL version matches no case and falls through to the closing lines after this
                ' If, with no message and no upgrade.
                If Not sdrSettings("DatabaseVer") Is DBNull.Value Then

                    ' Versions are compared as exact strings, so only "13" through "50" start an
                    ' upgrade. Any other value, such as "12", "51" or "13.0", matches nothing and
                    ' the method ends without a message. "50" goes to UpgradeDatabase2 rather than
                    ' to a numbered step.
                    Select Case CStr(sdrSettings("DatabaseVer").ToString)

                        Case "13"
                            ' The reader and connection are closed before the call because the
                            ' called step reopens _connection and begins its own transaction on
                            ' it; every case below repeats this order.
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion14()

                        Case "14"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion15()

                        Case "15"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion16()

                        Case "16"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion17()

                        Case "17"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo18()

                        Case "18"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo19()

                        Case "19"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo20()

                        Case "20"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo21()

                        Case "21"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion22()

                        Case "22"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion23()

                        Case "23"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion24()

                        Case "24"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion25()

                        Case "25"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion26()

                        Case "26"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion27()

                        Case "27"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion28()

                        Case "28"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion29()

                        Case "29"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion30()

                        Case "30"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeToVersion31()

                        Case "31"
                            sdrSettings.Close()
                            _connection.Close()
                            ApplySchemaUpgrade32()

                        Case "32"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo33()

                        Case "33"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo34()

                        Case "34"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo35()

                        Case "35"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo36()

                        Case "36"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo37()

                        Case "37"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo38()

                        Case "38"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo39()

                        Case "39"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo40()

                        Case "40"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo41()

                        Case "41"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo42()

                        Case "42"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo43()

                        Case "43"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo44()

                        Case "44"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo45()

                        Case "45"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo46()

                        Case "46"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo47()

                        Case "47"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo48()

                        Case "48"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo49()

                        Case "49"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeTo50()

                        Case "50"
                            sdrSettings.Close()
                            _connection.Close()
                            UpgradeDatabase2()

                    End Select

                End If
            Else

                ' This branch runs only when AppSettings returns no row at all, and it is the only
                ' path that reports the database as too old without an exception.
                sdrSettings.Close()
                _connection.Close()

                MessageBox.Show("Oops! Database version too old to be upgraded.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

            ' These closes handle the NULL and unmatched-version paths, where nothing above has
            ' closed the reader or the connection; after a matched case they repeat closes already
            ' made.
            sdrSettings.Close()
            _connection.Close()

        Catch ex As Exception
            ' The whole upgrade chain runs inside this Try, so any exception a step lets escape,
            ' for example from Open, BeginTransaction or Commit, ends up here and gets the same
            ' too-old message as a failed version read. Failures of individual statements are
            ' handled inside each step and do not reach this handler.
            _connection.Close()

            MessageBox.Show("Oops! Database version too old to be upgraded.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

    ''' <summary>
    ''' Widens TmpDocumentSetup.GSTIN to nvarchar(200) NULL and records version 14 in one
    ''' transaction, then continues with UpgradeToVersion15. The two statements are written out
    ''' separately, and the log tags 14.1 and 14.2 tell which one failed.
    ''' </summary>
    Private Sub UpgradeToVersion14()
        Dim strSqlQuery As String = String.Empty
        Dim sqlTrans As SqlCeTransaction

        ' Expects _connection to be closed on entry, which the dispatcher and the previous step
        ' ensure. The transaction begun here is shared by both statements below.
        _connection.Open()
        sqlTrans = _connection.BeginTransaction

        strSqlQuery = "ALTER TABLE [TmpDocumentSetup] ALTER COLUMN [GSTIN] nvarchar(200) NULL"

        Using sqlConUpgrade As New SqlCeConnection(_connectionString)
            Using sqlCmdUpgrade = New SqlCeCommand()

                ' Each command is bound to _connection and to sqlTrans, so its work commits or
                ' rolls back with the rest of this step.
                sqlCmdUpgrade.Transaction = sqlTrans
                sqlCmdUpgrade.Connection = _connection
                sqlCmdUpgrade.CommandType = CommandType.Text
                sqlCmdUpgrade.CommandText = strSqlQuery

                Try

                    sqlCmdUpgrade.ExecuteNonQuery()

                Catch e As Exception

                    ' On a failed statement, rollback is tried first. If the rollback itself
                    ' throws, only that failure is logged, under the "RB" tag, and the original
                    ' statement error is not logged.
                    Try
                        sqlTrans.Rollback()
                    Catch ex As Exception
                        ' The log entry keeps the first 250 characters of the exception text. The
                        ' last argument names the step and statement, here statement 1 of version
                        ' 14.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 14.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        ' Application.Exit only asks the message loops to close and then returns.
                        ' Exit Sub is what stops the rest of this method, including the commit and
                        ' the call to the next step.
                        Application.Exit()
                        Exit Sub
                    End Try

                    ' After a successful rollback, the connection is closed before the statement
                    ' error is logged and the application is told to exit.
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(e.ToString.Substring(0, 250), "Error", "Upgrade Save 14.1")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using

        ' The version update runs only after the column change succeeded and uses the same
        ' transaction. A failure here is rolled back, so DatabaseVer is not left at 14.
        strSqlQuery = "Update AppSettings SET DatabaseVer = '14'"

        Using sqlConUpgrade As New SqlCeConnection(_connectionString)
            Using sqlCmdUpgrade = New SqlCeCommand()

                sqlCmdUpgrade.Transaction = sqlTrans
                sqlCmdUpgrade.Connection = _connection
                sqlCmdUpgrade.CommandType = CommandType.Text
                sqlCmdUpgrade.CommandText = strSqlQuery

                Try
                    sqlCmdUpgrade.ExecuteNonQuery()
                Catch e As Exception
                    Try

                        sqlTrans.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 14.2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(e.ToString.Substring(0, 250), "Error", "Upgrade 14.2 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using

        ' CommitMode.Immediate flushes the committed changes to the database file at commit time.
        ' The connection is closed before the next step is called, because that step opens it
        ' again.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeToVersion15()
    End Sub

    ''' <summary>
    ''' Creates the MultiCompanies table with an identity primary key, adds AppSettings.CompanySeq
    ''' and sets it to "1", then records version 15, all in one transaction. The loop index selects
    ''' each statement in turn and also labels the log entries.
    ''' </summary>
    Private Sub UpgradeToVersion15()
        Dim strSqlQuery As String = String.Empty
        Dim sqlTrans As SqlCeTransaction

        _connection.Open()
        sqlTrans = _connection.BeginTransaction

        ' Order matters: the table must exist before its primary key is added, and the CompanySeq
        ' column must exist before it is filled. The loop bound has to match the number of cases,
        ' or a case is skipped or the previous statement runs again.
        For i = 1 To 5

            Select Case i
                Case 1
                    strSqlQuery = "CREATE TABLE [MultiCompanies] ([Id] int IDENTITY (1,1) NOT NULL, [CompanyName] nvarchar(50) NULL, [CompanyId] nvarchar(20) NULL, [Deleted] bit DEFAULT (0) NULL, [CreatedOn] datetime NULL, [DeletedOn] datetime NULL)"

                Case 2
                    strSqlQuery = "ALTER TABLE [MultiCompanies] ADD CONSTRAINT [PK_MultiCompanies] PRIMARY KEY ([Id])"

                Case 3
                    strSqlQuery = "ALTER TABLE [AppSettings] ADD [CompanySeq] nvarchar(20) NULL"

                Case 4
                    ' The update has no WHERE clause, so every AppSettings row gets CompanySeq
                    ' "1".
                    strSqlQuery = "Update AppSettings SET CompanySeq = @CompanySeq"

                Case 5
                    strSqlQuery = "Update AppSettings SET DatabaseVer = '15'"
            End Select

            Using sqlConUpgrade As New SqlCeConnection(_connectionString)
                Using sqlCmdUpgrade = New SqlCeCommand()

                    sqlCmdUpgrade.Transaction = sqlTrans
                    sqlCmdUpgrade.Connection = _connection
                    sqlCmdUpgrade.CommandType = CommandType.Text
                    sqlCmdUpgrade.CommandText = strSqlQuery

                    ' The parameter is added to every command in the loop, but only statement 4
                    ' contains @CompanySeq.
                    sqlCmdUpgrade.Parameters.AddWithValue("@CompanySeq", "1")

                    Try
                        sqlCmdUpgrade.ExecuteNonQuery()
                    Catch e As Exception
                        Try

                            sqlTrans.Rollback()
                        Catch ex As Exception
                            ' The tag includes the loop index. For example, a rollback failure on
                            ' statement 3 logs "Upgrade 15.3 RB", and a failure of the statement
                            ' itself logs "Upgrade Save 15.3".
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 15." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(e.ToString.Substring(0, 250), "Error", "Upgrade Save 15." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' The commit happens only after all five statements succeeded; any earlier failure has
        ' already exited the method. Closing first lets UpgradeToVersion16 reopen the connection.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeToVersion16()
    End Sub

    ''' <summary>
    ''' Creates the HoldDocuments and HoldParticulars tables, each with an identity Id primary key,
    ''' then records version 16 in the same transaction. Each table is created before its key
    ''' constraint, and the version update comes last.
    ''' </summary>
    Private Sub UpgradeToVersion16()
        Dim strSqlQuery As String = String.Empty
        Dim sqlTrans As SqlCeTransaction

        _connection.Open()
        sqlTrans = _connection.BeginTransaction

        For i = 1 To 5

            Select Case i
                Case 1
                    ' Money columns are numeric(18,2), while tax rates, discount values and link
                    ' ids are stored as nvarchar text.
                    strSqlQuery = "CREATE TABLE [HoldDocuments] ([Id] int IDENTITY (1,1) NOT NULL, [HoldDocType] nvarchar(20) NULL, [InvoiceType] nvarchar(20) NULL, [InvoiceNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [ClientState] nvarchar(100) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [SubTotalAmount] numeric(18,2) NULL, [DiscountAmt] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [MemId] nvarchar(20) NULL, [SoldBy] nvarchar(25) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [ShippingTaxRate] nvarchar(10) NULL, [ShippingCessRate] nvarchar(10) NULL, [DocLinkType] nvarchar(10) NULL, [DocLinkId] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [DiscountType] nvarchar(10) NULL, [DiscountVal] nvarchar(10) NULL)"

                Case 2
                    strSqlQuery = "ALTER TABLE [HoldDocuments] ADD CONSTRAINT [PK_HoldDocuments] PRIMARY KEY ([Id])"

                Case 3
                    ' HoldTranId and InvoiceNo are plain nvarchar columns, and no foreign key to
                    ' HoldDocuments is declared.
                    strSqlQuery = "CREATE TABLE [HoldParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [HoldTranId] nvarchar(20) NULL, [InvoiceNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(250) NULL, [SerialNo] nvarchar(50) NULL, [MRP] numeric(18,2) NULL, [ExpiryDate] datetime NULL, [CessRate] nvarchar(10) NULL)"

                Case 4
                    strSqlQuery = "ALTER TABLE [HoldParticulars] ADD CONSTRAINT [PK_HoldParticulars] PRIMARY KEY ([Id])"

                Case 5
                    strSqlQuery = "Update AppSettings SET DatabaseVer = '16'"
            End Select

            Using sqlConUpgrade As New SqlCeConnection(_connectionString)
                Using sqlCmdUpgrade = New SqlCeCommand()

                    sqlCmdUpgrade.Transaction = sqlTrans
                    sqlCmdUpgrade.Connection = _connection
                    sqlCmdUpgrade.CommandType = CommandType.Text
                    sqlCmdUpgrade.CommandText = strSqlQuery

                    Try
                        sqlCmdUpgrade.ExecuteNonQuery()
                    Catch e As Exception
                        Try

                            sqlTrans.Rollback()
                        Catch ex As Exception
                            ' Log tags run from "Upgrade 16.1" to "Upgrade 16.5", matching the
                            ' statement that failed.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 16." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(e.ToString.Substring(0, 250), "Error", "Upgrade Save 16." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' Both tables and the new version are committed together before the connection is closed
        ' for UpgradeToVersion17.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeToVersion17()
    End Sub

    ''' <summary>
    ''' Adds one StateCode row for Ladakh and records version 17 in one transaction. The insert does
    ''' not check for an existing row. In this class the step is reached only from a stored version
    ''' of "16" or from UpgradeToVersion16.
    ''' </summary>
    Private Sub UpgradeToVersion17()
        Dim strSqlQuery As String = String.Empty
        Dim sqlTrans As SqlCeTransaction

        _connection.Open()
        sqlTrans = _connection.BeginTransaction

        For i = 1 To 2

            Select Case i
                Case 1
                    ' StateNo and StateShortCode are inserted as string literals, matching how the
                    ' statement names the columns.
                    strSqlQuery = "INSERT INTO StateCode (StateName, StateNo, StateShortCode) VALUES ('Ladakh', '38', 'LA')"

                Case 2
                    strSqlQuery = "Update AppSettings SET DatabaseVer = '17'"
            End Select

            Using sqlConUpgrade As New SqlCeConnection(_connectionString)
                Using sqlCmdUpgrade = New SqlCeCommand()

                    sqlCmdUpgrade.Transaction = sqlTrans
                    sqlCmdUpgrade.Connection = _connection
                    sqlCmdUpgrade.CommandType = CommandType.Text
                    sqlCmdUpgrade.CommandText = strSqlQuery

                    Try
                        sqlCmdUpgrade.ExecuteNonQuery()
                    Catch e As Exception
                        Try

                            sqlTrans.Rollback()
                        Catch ex As Exception
                            ' The tags "Upgrade 17.1" and "Upgrade 17.2" separate a failed insert
                            ' from a failed version update.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 17." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(e.ToString.Substring(0, 250), "Error", "Upgrade Save 17." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' The insert and the version bump are committed together, so the stored version reads 17
        ' only once the new row is saved.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Continues the chain at UpgradeTo18, which is also the entry point the dispatcher uses
        ' for a stored version of "17".
        UpgradeTo18()
    End Sub

End Class
