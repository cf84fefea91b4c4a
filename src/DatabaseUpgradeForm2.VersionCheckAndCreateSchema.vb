' Works out which schema version the local SQL Server Compact database is at and runs the matching
' step: CheckDatabaseVersion reads AppSettings.DatabaseVer and passes control to the upgrade
' method for that number, or to CreateDatabaseSchema when there is no row, the value is empty or
' the read throws. CreateDatabaseSchema runs eighteen statements in one transaction on the shared
' _connection, stamps DatabaseVer as '1' and then calls ApplyDatabaseUpgrade, the same method the
' dispatcher picks for version "1". Every caller closes _connection before handing off, because
' the called method opens it again itself. A user closing the form ends the whole application
' unless _exitRequested is set.
Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A close started by the user (title-bar button, Alt+F4) shuts down the whole application, not
    ''' just this form. Closes for any other reason, or with _exitRequested already True, let the
    ''' form close normally.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If (e.CloseReason = CloseReason.UserClosing And Not _exitRequested = True) Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Hands AppInfo.ruc to the operating system shell through Process.Start, which opens it with
    ''' its default handler.
    ''' </summary>
    Private Sub HandleLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebsiteLink.LinkClicked
        System.Diagnostics.Process.Start(AppInfo.ruc)
    End Sub

    ''' <summary>
    ''' Maps the stored version string to the method that moves the database on by one step; for
    ''' example DatabaseVer "7" calls UpgradeDatabaseTo8 and "50" calls UpgradeDatabaseTo51. Each
    ''' branch closes the reader and _connection first, because the called method opens _connection
    ''' again, and SqlCeConnection.Open on an open connection throws.
    ''' </summary>
    Private Sub CheckDatabaseVersion()
        ' Open sits outside the Try, so a failure to open goes to the caller instead of reaching
        ' the Catch that builds the schema.
        _connection.Open()
        Try
            ' Only the first row returned is read. The DatabaseVer column is itself added by
            ' CreateDatabaseSchema (step 17), so on a database without it this query throws and
            ' the Catch below builds the schema.
            Dim Query As String = "Select DatabaseVer from AppSettings"
            Dim DbComm As New SqlServerCe.SqlCeCommand(Query, _connection)
            Dim sdr As SqlServerCe.SqlCeDataReader = DbComm.ExecuteReader()

            ' When AppSettings has no rows, control goes to the Else branch, which creates the
            ' schema.
            If sdr.Read() = True Then
                ' A NULL version runs no step; control falls to the closes after the If, and the
                ' method returns without changing the database.
                If sdr("DatabaseVer") IsNot DBNull.Value Then
                    ' Matching is on exact text, so a value such as "07" or " 7" matches no Case.
                    ' Any value not listed, "51" for instance, also runs nothing and only reaches
                    ' the closes below.
                    Select Case sdr("DatabaseVer").ToString()
                        ' An empty version string is handled the same way as a missing row: the
                        ' base schema is built from scratch.
                        Case ""
                            sdr.Close()
                            _connection.Close()
                            CreateDatabaseSchema()
                        ' Version "1" is the value CreateDatabaseSchema writes, so a freshly built
                        ' database and one already at "1" both continue through
                        ' ApplyDatabaseUpgrade.
                        Case "1"
                            sdr.Close()
                            _connection.Close()
                            ApplyDatabaseUpgrade()
                        Case "2"
                            sdr.Close()
                            _connection.Close()
                            ApplySchemaUpgrades()
                        Case "3"
                            sdr.Close()
                            _connection.Close()
                            UpgradeToVersion4()
                        Case "4"
                            sdr.Close()
                            _connection.Close()
                            ApplySchemaUpgrades2()
                        Case "5"
                            sdr.Close()
                            _connection.Close()
                            ApplyVersion6Upgrade()
                        Case "6"
                            sdr.Close()
                            _connection.Close()
                            UpgradeDatabaseTo7()
                        Case "7"
                            sdr.Close()
                            _connection.Close()
                            UpgradeDatabaseTo8()
                        Case "8"
                            sdr.Close()
                            _connection.Close()
                            UpgradeDatabaseTo9()
                        Case "9"
                            sdr.Close()
                            _connection.Close()
                            UpgradeToVersion10()
                        Case "10"
                            sdr.Close()
                            _connection.Close()
                            UpgradeToVersion11()
                        Case "11"
                            sdr.Close()
                            _connection.Close()
                            UpgradeToVersion12()
                        Case "12"
                            sdr.Close()
                            _connection.Close()
                            UpgradeToVersion13()
                        Case "13"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo14()
                        Case "14"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo15()
                        Case "15"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo16()
                        Case "16"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo17()
                        Case "17"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo18()
                        Case "18"
                            sdr.Close()
                            _connection.Close()
                            ApplyVersion19Schema()
                        Case "19"
                            sdr.Close()
                            _connection.Close()
                            ApplyVersion20Schema()
                        Case "20"
                            sdr.Close()
                            _connection.Close()
                            ApplyVersion21Schema()
                        Case "21"
                            sdr.Close()
                            _connection.Close()
                            ApplyVersion22Schema()
                        Case "22"
                            sdr.Close()
                            _connection.Close()
                            UpgradeSchemaTo23()
                        Case "23"
                            sdr.Close()
                            _connection.Close()
                            UpgradeSchemaTo24()
                        Case "24"
                            sdr.Close()
                            _connection.Close()
                            UpgradeSchemaTo25()
                        Case "25"
                            sdr.Close()
                            _connection.Close()
                            UpgradeSchemaTo26()
                        Case "26"
                            sdr.Close()
                            _connection.Close()
                            UpgradeSchemaTo27()
                        Case "27"
                            sdr.Close()
                            _connection.Close()
                            UpgradeSchemaTo28()
                        Case "28"
                            sdr.Close()
                            _connection.Close()
                            ApplyUpgrade29()
                        Case "29"
                            sdr.Close()
                            _connection.Close()
                            ApplyUpgrade30()
                        Case "30"
                            sdr.Close()
                            _connection.Close()
                            ApplyUpgrade31()
                        Case "31"
                            sdr.Close()
                            _connection.Close()
                            ApplySchemaUpgrade()
                        Case "32"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo33()
                        Case "33"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo34()
                        Case "34"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo35()
                        Case "35"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo36()
                        Case "36"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo37()
                        Case "37"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo38()
                        Case "38"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo39()
                        Case "39"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo40()
                        Case "40"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo41()
                        Case "41"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo42()
                        Case "42"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo43()
                        Case "43"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo44()
                        Case "44"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo45()
                        Case "45"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo46()
                        Case "46"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo47()
                        Case "47"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo48()
                        Case "48"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo49()
                        Case "49"
                            sdr.Close()
                            _connection.Close()
                            UpgradeTo50()
                        Case "50"
                            sdr.Close()
                            _connection.Close()
                            UpgradeDatabaseTo51()
                    End Select
                End If
            Else
                ' Reader and connection are closed before CreateDatabaseSchema because it opens
                ' _connection and starts a transaction on it.
                sdr.Close()
                _connection.Close()
                CreateDatabaseSchema()
            End If

            ' On the NULL and unmatched-value paths these two calls are the only cleanup; on the
            ' other paths they run after the chosen method has returned.
            sdr.Close()
            _connection.Close()
        Catch ex As Exception
            ' Each upgrade method is called inside this Try, so an exception thrown from any of
            ' them, and not only from the version query, also ends up here and runs
            ' CreateDatabaseSchema.
            _connection.Close()
            CreateDatabaseSchema()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the base schema. It creates BarcodeTemplates with three seed rows, PoSSettings and
    ''' UserActivity, and adds columns to the existing Trackers, ClientRegister and AppSettings
    ''' tables. It then adds DatabaseVer, sets it to '1', commits, and continues with
    ''' ApplyDatabaseUpgrade. The steps run in a fixed order: each primary key comes after its
    ''' CREATE TABLE, the inserts after the table and key, and the version stamp after its column.
    ''' </summary>
    Private Sub CreateDatabaseSchema()
        Dim CommandString As String = String.Empty
        ' _connection must be closed on entry; both callers, CheckDatabaseVersion and its Catch,
        ' close it before calling.
        _connection.Open()

        ' One transaction covers all eighteen steps, so a failure at any step rolls back the ones
        ' already run in this pass.
        Dim SqlTransaction As SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        ' The loop counter picks the statement and also names the step in the error log tags, for
        ' example "Upgrade Save 1.7" when step 7 fails.
        For i = 1 To 18
            Select Case i
                Case 1
                    ' Every size and position column is stored as nvarchar text, so the seed
                    ' values below are quoted strings, not numbers.
                    CommandString = "CREATE TABLE [BarcodeTemplates] ( [Id] int IDENTITY (1,1)  NOT NULL, [TemplateName] nvarchar(50)  NOT NULL, [Width] nvarchar(10)  NULL, [Height] nvarchar(10)  NULL, [HeaderFontSize] nvarchar(10)  NULL, [HeaderFontStyle] nvarchar(20)  NULL, [HeaderYPosition] nvarchar(10)  NULL, [HeaderHeight] nvarchar(10)  NULL, [BarcodeHeight] nvarchar(10)  NULL, [BarcodeWidth] nvarchar(10)  NULL, [BarcodeYPosition] nvarchar(10)  NULL, [BarcodeLabelYPosition] nvarchar(10)  NULL, [BarcodeLabelFontSize] nvarchar(10)  NULL, [BarcodeLabelHeight] nvarchar(10)  NULL, [Line1FontSize] nvarchar(10)  NULL , [Line1FontStyle] nvarchar(20)  NULL, [Line1YPosition] nvarchar(10)  NULL, [Line1Height] nvarchar(10)  NULL, [Line2FontSize] nvarchar(10)  NULL, [Line2FontStyle] nvarchar(20)  NULL, [Line2YPosition] nvarchar(10)  NULL, [Line2Height] nvarchar(10)  NULL, [HeaderText] nvarchar(100)  NULL, [Line1Text] nvarchar(100)  NULL, [Line2Text] nvarchar(100)  NULL)"
                Case 2
                    CommandString = "ALTER TABLE [BarcodeTemplates] ADD CONSTRAINT [PK_BarcodeTemplates] PRIMARY KEY ([Id])"
                Case 3
                    ' The three seed rows differ only in label name and size and position values.
                    ' The header and line texts keep the #PRINTNAME#, #SALEPRICE# and #MRP#
                    ' markers exactly as written.
                    CommandString = "INSERT INTO BarcodeTemplates (TemplateName, Width, Height, HeaderFontSize, HeaderFontStyle, HeaderYPosition, HeaderHeight, BarcodeHeight, BarcodeWidth, BarcodeYPosition, BarcodeLabelYPosition, BarcodeLabelFontSize, BarcodeLabelHeight, Line1FontSize, Line1FontStyle, Line1YPosition, Line1Height, Line2FontSize, Line2FontStyle, Line2YPosition, Line2Height, HeaderText, Line1Text, Line2Text) " _
                    & "VALUES ('48 Labels (48 x 24 mm)', '181', '92', '12', 'Bold', '0', '20', '20', '182', '20', '40', '8', '20', '10', 'Bold', '55', '20', '10', 'Regular', '70', '20', '#PRINTNAME#', 'SALE PRICE : #SALEPRICE#', 'M.R.P : #MRP#')"
                Case 4
                    CommandString = "INSERT INTO BarcodeTemplates (TemplateName, Width, Height, HeaderFontSize, HeaderFontStyle, HeaderYPosition, HeaderHeight, BarcodeHeight, BarcodeWidth, BarcodeYPosition, BarcodeLabelYPosition, BarcodeLabelFontSize, BarcodeLabelHeight, Line1FontSize, Line1FontStyle, Line1YPosition, Line1Height, Line2FontSize, Line2FontStyle, Line2YPosition, Line2Height, HeaderText, Line1Text, Line2Text) " _
                    & "VALUES ('24 Labels (64 x 34 mm)', '242', '129', '12', 'Bold', '0', '20', '40', '242', '20', '60', '8', '20', '10', 'Bold', '85', '20', '10', 'Regular', '105', '20', '#PRINTNAME#', 'SALE PRICE : #SALEPRICE#', 'M.R.P : #MRP#')"
                Case 5
                    CommandString = "INSERT INTO BarcodeTemplates (TemplateName, Width, Height, HeaderFontSize, HeaderFontStyle, HeaderYPosition, HeaderHeight, BarcodeHeight, BarcodeWidth, BarcodeYPosition, BarcodeLabelYPosition, BarcodeLabelFontSize, BarcodeLabelHeight, Line1FontSize, Line1FontStyle, Line1YPosition, Line1Height, Line2FontSize, Line2FontStyle, Line2YPosition, Line2Height, HeaderText, Line1Text, Line2Text) " _
                    & "VALUES ('12 Labels (100 x 44 mm)', '378', '166', '12', 'Bold', '0', '20', '40', '378', '30', '70', '8', '20', '12', 'Bold', '95', '20', '12', 'Regular', '120', '20', '#PRINTNAME#', 'SALE PRICE : #SALEPRICE#', 'M.R.P : #MRP#')"
                Case 6
                    ' Assumes the Trackers table already exists; if it does not, this step throws
                    ' and the whole transaction rolls back.
                    CommandString = "ALTER TABLE Trackers ADD BarcodeTrackId nvarchar(25) DEFAULT 1000 NULL"
                Case 7
                    ' PoSSettings is created empty; this method inserts no row into it.
                    CommandString = "CREATE TABLE [PoSSettings] ([Id] int IDENTITY (1,1)  NOT NULL, [LDN] nvarchar(100)  NULL, [PrintDocType] bit DEFAULT 1 NULL, [PrintOperatorName] bit DEFAULT 1 NULL, [PrintTime] bit DEFAULT 1 NULL, [Active] bit DEFAULT 0 NULL, [CompanyName] nvarchar(100)  NULL, [IsCompanyNameBold] bit DEFAULT 1 NULL, [IsCompanyNameCenter] bit DEFAULT 1 NULL, [CompanyAddress] nvarchar(1000)  NULL, [IsCompanyAddressBold] bit DEFAULT 1 NULL, [IsCompanyAddressCenter] bit DEFAULT 1 NULL, [InvoiceTerms] nvarchar(2500)  NULL, [IsInvoiceTermsBold] bit DEFAULT 1 NULL, [IsInvoiceTermsCenter] bit DEFAULT 1 NULL, [FooterNote] nvarchar(250)  NULL , [IsFooterNoteBold] bit DEFAULT 1 NULL, [IsFooterNoteCenter] bit DEFAULT 1 NULL, [PrinterType] nvarchar(50)  NULL, [Config1] nvarchar(50)  NULL)"
                Case 8
                    CommandString = "ALTER TABLE [PoSSettings] ADD CONSTRAINT [PK_PoSSettings] PRIMARY KEY ([Id])"
                Case 9
                    ' Steps 9 to 12 add nullable columns to ClientRegister, so existing rows need
                    ' no values for them.
                    CommandString = "ALTER TABLE [ClientRegister] ADD [DoB] datetime NULL"
                Case 10
                    CommandString = "ALTER TABLE [ClientRegister] ADD [AnnivDate] datetime NULL"
                Case 11
                    CommandString = "ALTER TABLE [ClientRegister] ADD [OpeningBalance] numeric(18,2)  NULL"
                Case 12
                    CommandString = "ALTER TABLE [ClientRegister] ADD [OpBalType] nvarchar(50)  NULL"
                Case 13
                    CommandString = "ALTER TABLE [AppSettings] ADD [QuickAdd] bit DEFAULT 0 NULL"
                Case 14
                    CommandString = "ALTER TABLE [AppSettings] ADD [ClientDueOnInvoice] bit DEFAULT 0 NULL"
                Case 15
                    ' UserActivity keeps the day-of-year and year as nvarchar(10) text; the
                    ' primary key is added as a separate step, the same way as the other new
                    ' tables.
                    CommandString = "CREATE TABLE [UserActivity] ([Id] int IDENTITY (1,1)  NOT NULL, [DayofYear] nvarchar(10)  NULL, [Year] nvarchar(10)  NULL)"
                Case 16
                    CommandString = "ALTER TABLE [UserActivity] ADD CONSTRAINT [PK_UserActivity] PRIMARY KEY ([Id])"
                Case 17
                    ' The version column is added near the end, so it only exists once the earlier
                    ' steps have succeeded within the same transaction.
                    CommandString = "ALTER TABLE [AppSettings] ADD [DatabaseVer] nvarchar(10)  NULL"
                Case 18
                    ' Has no WHERE clause, so every AppSettings row gets version '1';
                    ' CheckDatabaseVersion reads only the first row returned.
                    CommandString = "Update AppSettings SET DatabaseVer = '1'"
            End Select

            Using sqlConnection1 As New SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New SqlServerCe.SqlCeCommand
                    ' The command runs on _connection and joins SqlTransaction. SQL Server Compact
                    ' requires a command's connection to be the one the transaction was started
                    ' on.
                    cmd.Transaction = SqlTransaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = CommandString

                    Try
                        ' If any statement throws, the handler below rolls back, logs, alerts the
                        ' user and exits, so later steps never run.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rolls back every step already run in this pass.
                            SqlTransaction.Rollback()
                        Catch exx As Exception
                            ' If the rollback itself fails, the log tag ends in "RB", e.g.
                            ' "Upgrade 1.3 RB" for a failure during step 3.
                            DatabaseLogging.LogEvent(exx.ToString().Substring(0, 250), "Error", "Upgrade 1." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            ' Application.Exit returns to its caller, so Exit Sub is needed to
                            ' stop the loop and skip the commit.
                            Exit Sub
                        End Try

                        ' Reached only after a successful rollback; the connection is closed
                        ' before the error is logged and shown.
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 1." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Leaving here skips the commit and the call to ApplyDatabaseUpgrade.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' CommitMode.Immediate makes SQL Server Compact write the committed changes to the
        ' database file before Commit returns, instead of deferring the flush.
        SqlTransaction.Commit(SqlServerCe.CommitMode.Immediate)
        _connection.Close()
        ' The connection is closed first, matching CheckDatabaseVersion, which also closes
        ' _connection before calling ApplyDatabaseUpgrade for version "1".
        ApplyDatabaseUpgrade()
    End Sub
End Class
