' Moves the application's SQL Server Compact database schema to version 42 and then on, one
' version per method, up to 50. Each method calls the next once its own work is committed, and the
' last hands off to UpgradeDatabaseTo51. Every step opens the shared _connection and runs a fixed,
' ordered list of statements inside one transaction. Each batch ends with an update of
' AppSettings.DatabaseVer, so the recorded version moves only when that step's batch commits. On a
' failing statement the step attempts a rollback, logs the error, shows a message and quits the
' application, which also ends the chain.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

#Region "Form Inputs/Variable Declarations"

#End Region

#Region "Regular Subs & Functions"

    ''' <summary>
    ''' Creates the FavouriteLogs and FavouriteRanking tables with identity keys, then records
    ''' version 42 before moving on to UpgradeTo43.
    ''' </summary>
    Private Sub UpgradeTo42()

        ' strSQL holds the statement for the current iteration; the Select Case below overwrites
        ' it before each use.
        Dim strSQL As String = String.Empty
        ' _connection must be closed on entry, since opening an already open connection throws.
        ' Each step in this chain closes it on success before calling the next, which keeps that
        ' precondition true down the chain.
        _connection.Open()

        ' One transaction covers the whole batch, so a failure at any statement lets the rollback
        ' below undo what this step has run so far instead of leaving the version half applied.
        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        ' The counter both picks the statement in the Select Case and is appended to the log tag,
        ' so a failure reports which numbered statement broke.
        For i As Integer = 1 To 5
            Select Case i
                Case 1
                    ' Each table is created without a key and its primary key is added by the next
                    ' case, so the CREATE must come first; swapping them would fail on a table
                    ' that does not exist yet.
                    strSQL = "CREATE TABLE [FavouriteLogs] ([Id] int IDENTITY (1,1) NOT NULL, [PageName] nvarchar(100) NULL, [TranDate] datetime NULL, [DaySlab] nvarchar(10) NULL, [CreatedBy] nvarchar(50) NULL, [LinkName] nvarchar(100) NULL)"
                Case 2
                    strSQL = "ALTER TABLE [FavouriteLogs] ADD CONSTRAINT [PK_FavouriteLogs] PRIMARY KEY ([Id])"
                Case 3
                    strSQL = "CREATE TABLE [FavouriteRanking] ([Id] int IDENTITY (1,1) NOT NULL, [PageName] nvarchar(100) NULL, [Rank] int NULL, [TranDate] datetime NULL, [DaySlab] nvarchar(10) NULL, [CreatedBy] nvarchar(50) NULL, [LinkName] nvarchar(100) NULL)"
                Case 4
                    strSQL = "ALTER TABLE [FavouriteRanking] ADD CONSTRAINT [PK_FavouriteRanking] PRIMARY KEY ([Id])"
                Case 5
                    ' Written last so the new version number is committed in the same transaction
                    ' as the schema changes above it; an earlier failure exits before Commit,
                    ' leaving DatabaseVer at its old value.
                    strSQL = "Update AppSettings Set DatabaseVer = '42'"
            End Select

            ' A fresh Using block per statement disposes the command after each run, while the
            ' transaction and _connection outlive it and are shared across iterations.
            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    ' Enlisting the command in trnTables on the shared _connection is what ties
                    ' each statement to this step's transaction and to the rollback below.
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        ' ExecuteNonQuery fits these statements since none returns rows; any
                        ' exception from it, such as a table or column that already exists, goes
                        ' to the handler below.
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rollback is itself guarded because it can throw too; that inner path
                            ' logs with an RB suffix, reports the error and ends the application.
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            ' The log tag joins the version and the loop counter, so a rollback
                            ' failure on the third statement reads "Upgrade 42.3 RB".
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 42." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        ' The connection is closed only after a successful rollback, and only if
                        ' still open, before the original error is logged and reported.
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' Here the statement's own error is logged, not the rollback's; with i = 2
                        ' the tag is "Upgrade Save 42.2", pointing at the primary key on
                        ' FavouriteLogs.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 42." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        ' Application.Exit only asks the message loops to close and then returns,
                        ' so Exit Sub is what actually stops the loop and keeps the next upgrade
                        ' step from being called.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' CommitMode.Immediate flushes the committed changes to the database file at once rather
        ' than deferring the flush, so the new version is on disk before the next step starts.
        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        ' The next step runs only after this one has committed and closed the connection; once
        ' committed, this step stays in place even if a later step fails, and DatabaseVer shows
        ' the last step that completed.
        UpgradeTo43()

    End Sub

    ''' <summary>
    ''' Seeds CommConfig with twelve SMS event rows, all enabled and using the 'Short Style'
    ''' template. It then adds the UACRights permission table and a ReadAccess flag on UserMaster,
    ''' and records version 43.
    ''' </summary>
    Private Sub UpgradeTo43()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 17
            Select Case i
                Case 1
                    ' ChannelType, Enabled and TemplateType are the same in all twelve inserts, so
                    ' only the dotted EventType name varies from case 1 to case 12; these are
                    ' plain inserts with no existence check.
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','proforma.generated',1,'Short Style')"
                Case 2
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','quotation.generated',1,'Short Style')"
                Case 3
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','payment.received',1,'Short Style')"
                Case 4
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.registration',1,'Short Style')"
                Case 5
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.salarygenerate',1,'Short Style')"
                Case 6
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','customer.birthday',1,'Short Style')"
                Case 7
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','customer.anniv',1,'Short Style')"
                Case 8
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.birthday',1,'Short Style')"
                Case 9
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.anniv',1,'Short Style')"
                Case 10
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','deliverynote.generated',1,'Short Style')"
                Case 11
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','rewardprogram.pointearned',1,'Short Style')"
                Case 12
                    strSQL = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','saleorder.generated',1,'Short Style')"
                Case 13
                    ' The four permission flags default to 0, so a rights row added without naming
                    ' them grants nothing; the Id primary key follows in case 14 once the table
                    ' exists.
                    strSQL = "CREATE TABLE [UACRights] ([Id] int IDENTITY (1,1) NOT NULL, [UserId] nvarchar(100) NULL, [PageName] nvarchar(100) NULL" &
                        ", [ActionName] nvarchar(100) NULL, [AllowView] bit DEFAULT (0) NULL, [AllowUpdate] bit DEFAULT (0) NULL" &
                        ", [AllowAdd] bit DEFAULT (0) NULL, [AllowDelete] bit DEFAULT (0) NULL)"
                Case 14
                    strSQL = "ALTER TABLE [UACRights] ADD CONSTRAINT [PK_UACRights] PRIMARY KEY ([Id])"
                Case 15
                    ' Adds ReadAccess to the existing UserMaster table; its default of 0 applies
                    ' to rows inserted afterward that leave the column out.
                    strSQL = "ALTER TABLE [UserMaster] ADD [ReadAccess] bit DEFAULT (0) NULL"
                Case 16
                    ' As in the other steps, the version write is the last named case, so it runs
                    ' after all seed and schema statements of this batch.
                    strSQL = "Update AppSettings Set DatabaseVer = '43'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 43." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' With i = 13 the tag reads "Upgrade Save 43.13", which pins a failure to
                        ' the UACRights CREATE TABLE.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 43." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' Commits the seed rows, the new table and the new column together before handing on to
        ' UpgradeTo44.
        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo44()
    End Sub

    ''' <summary>
    ''' Adds Sync to EmailSetup and AskPrice to OnlineStoreItems, inserts one extra StateCode row,
    ''' then records version 44.
    ''' </summary>
    Private Sub UpgradeTo44()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 4
            Select Case i
                Case 1
                    strSQL = "ALTER TABLE [EmailSetup] ADD [Sync] bit DEFAULT (0) NULL"
                Case 2
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [AskPrice] bit DEFAULT (0) NULL"
                Case 3
                    ' StateNo and StateShortCode are stored as text literals, and the row is
                    ' inserted rather than matched against existing rows, so each run of this
                    ' statement adds a new row.
                    strSQL = "INSERT INTO StateCode (StateName, StateNo, StateShortCode) VALUES ('Other Territory', '97', 'OT')"
                Case 4
                    strSQL = "Update AppSettings Set DatabaseVer = '44'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 44." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' A failure of the StateCode insert would log as "Upgrade Save 44.3".
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 44." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo45()
    End Sub

    ''' <summary>
    ''' Extends OnlineStoreItems with twelve changes, which add text, numeric and flag columns and
    ''' convert Description to ntext. It then creates three keyed tables for categories,
    ''' item-category links and collections, and records version 45.
    ''' </summary>
    Private Sub UpgradeTo45()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 19
            Select Case i
                Case 1
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [AdditionalInfo] ntext NULL;"
                Case 2
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [ReturnShippingPolicy] ntext NULL"
                Case 3
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [Instructions] ntext NULL"
                Case 4
                    ' Description is changed in place rather than added, so this statement needs
                    ' the column to exist already and depends on SQL Server Compact accepting the
                    ' conversion of its current data to ntext.
                    strSQL = "ALTER TABLE [OnlineStoreItems] ALTER COLUMN [Description] ntext NULL"
                Case 5
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [StockQty] numeric(18,2) NULL"
                Case 6
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [ShortDesc] nvarchar(200) NULL"

                Case 7
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [isOnSale] bit DEFAULT (0) NULL"
                Case 8
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [ImageCount] nvarchar(25) NULL"
                Case 9
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [ProductBundle] nvarchar(100) NULL"
                Case 10
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [RecommendedColl] nvarchar(500) NULL"
                Case 11
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [Featured] bit DEFAULT (0) NULL"
                Case 12
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [SyncInventory] bit DEFAULT (0) NULL"

                Case 13
                    ' ParentId is a plain nullable int with no foreign key, so category nesting is
                    ' not enforced by the database; the primary key is added next in case 14.
                    strSQL = "CREATE TABLE [OnlineStoreCategories] ([Id] int IDENTITY (1,1) NOT NULL, [Category] nvarchar(100) NULL" &
                        ", [ParentId] int NULL, [Sync] bit DEFAULT (0) NULL, [Deleted] bit DEFAULT (0) NULL, [Enabled] bit DEFAULT (0) NULL)"
                Case 14
                    strSQL = "ALTER TABLE [OnlineStoreCategories] ADD CONSTRAINT [PK_OnlineStoreCategories] PRIMARY KEY ([Id])"
                Case 15
                    ' ItemId and LeafCatId are nvarchar(20), not int, so the links hold
                    ' identifiers as text, and nothing in this statement ties them to
                    ' OnlineStoreItems or OnlineStoreCategories.
                    strSQL = "CREATE TABLE [OnlineStoreItemCategories] ([Id] int IDENTITY (1,1) NOT NULL, [ItemId] nvarchar(20) NULL" &
                        ", [LeafCatId] nvarchar(20) NULL, [Sync] bit DEFAULT (0) NULL, [Deleted] bit DEFAULT (0) NULL)"
                Case 16
                    strSQL = "ALTER TABLE [OnlineStoreItemCategories] ADD CONSTRAINT [PK_OnlineStoreItemCategories] PRIMARY KEY ([Id])"
                Case 17
                    ' The CREATE is split over several concatenated literals; the comma that opens
                    ' each continuation keeps the column list valid once the pieces are joined.
                    strSQL = "CREATE TABLE [OnlineStoreCollections] ([Id] int IDENTITY (1,1) NOT NULL, [CollectionName] nvarchar(100) NULL" &
                        ", [ShortDesc] nvarchar(200) NULL" &
                        ", [Img1] nvarchar(20) NULL, [ItemColl] nvarchar(1000) NULL" &
                        ", [ShowOnHome] bit DEFAULT (0) NULL, [ShowOnCart] bit DEFAULT (0) NULL" &
                        ", [ShowOnDetail] bit DEFAULT (0) NULL, [ShowOnSearch] bit DEFAULT (0) NULL" &
                        ", [Enabled] bit DEFAULT (0) NULL, [Deleted] bit DEFAULT (0) NULL" &
                        ", [Sync] bit DEFAULT (0) NULL)"
                Case 18
                    strSQL = "ALTER TABLE [OnlineStoreCollections] ADD CONSTRAINT [PK_StoreCollections] PRIMARY KEY ([Id])"

                Case 19
                    ' Case 19 is the last of nineteen, so the version write follows all column and
                    ' table changes in this batch.
                    strSQL = "Update AppSettings Set DatabaseVer = '45'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 45." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 45." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' Reached only when all nineteen statements have succeeded, so the new columns, the three
        ' tables and version 45 are committed as one unit.
        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo46()
    End Sub

    ''' <summary>
    ''' Adds a Brand column to OnlineStoreItems and records version 46, with the same transaction
    ''' and failure handling as the earlier steps.
    ''' </summary>
    Private Sub UpgradeTo46()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    ' Relies on the OnlineStoreItems table that the earlier steps have been
                    ' extending.
                    strSQL = "ALTER TABLE [OnlineStoreItems] ADD [Brand] nvarchar(100) NULL"
                Case 2
                    strSQL = "Update AppSettings Set DatabaseVer = '46'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 46." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 46." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' Only after this commit does the chain continue to UpgradeTo47.
        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo47()
    End Sub

    ''' <summary>
    ''' Adds DisplayOrder to OnlineStoreCollections and APV to LicenseData, then records version 47.
    ''' </summary>
    Private Sub UpgradeTo47()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 3
            Select Case i
                Case 1
                    ' In this chain OnlineStoreCollections is created by UpgradeTo45, so this step
                    ' has to run after that one.
                    strSQL = "ALTER TABLE [OnlineStoreCollections] ADD [DisplayOrder] int NULL"
                Case 2
                    strSQL = "ALTER TABLE [LicenseData] ADD [APV] datetime NULL"
                Case 3
                    strSQL = "Update AppSettings Set DatabaseVer = '47'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 47." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' A failure on the LicenseData column would log as "Upgrade Save 47.2".
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 47." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()

        UpgradeTo48()

    End Sub

    ''' <summary>
    ''' Adds a ShippingPolicy ntext column to OnlineStore and records version 48.
    ''' </summary>
    Private Sub UpgradeTo48()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    ' Targets the OnlineStore table, not OnlineStoreItems, which already received
                    ' ReturnShippingPolicy in UpgradeTo45.
                    strSQL = "ALTER TABLE [OnlineStore] ADD [ShippingPolicy] ntext NULL"
                Case 2
                    strSQL = "Update AppSettings Set DatabaseVer = '48'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 48." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 48." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo49()
    End Sub

    ''' <summary>
    ''' Adds SPType to LicenseData and records version 49.
    ''' </summary>
    Private Sub UpgradeTo49()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    ' A nullable nvarchar(50) column with no default, so existing LicenseData rows
                    ' read NULL for it until written.
                    strSQL = "ALTER TABLE [LicenseData] ADD [SPType] nvarchar(50) NULL"
                Case 2
                    strSQL = "Update AppSettings Set DatabaseVer = '49'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 49." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 49." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo50()
    End Sub

    ''' <summary>
    ''' Adds the AD flag to LicenseData, records version 50 and hands off to UpgradeDatabaseTo51,
    ''' the step that follows this group.
    ''' </summary>
    Private Sub UpgradeTo50()

        Dim strSQL As String = String.Empty
        _connection.Open()

        Dim trnTables As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    ' Like the other flag columns here, its DEFAULT (0) applies to later inserts
                    ' that omit it.
                    strSQL = "ALTER TABLE [LicenseData] ADD [AD] bit DEFAULT (0) NULL"
                Case 2
                    strSQL = "Update AppSettings Set DatabaseVer = '50'"
            End Select

            Using connSysDB As New SqlCeConnection(_connectionString)
                Using cmdSysDB As New SqlCeCommand()
                    cmdSysDB.Transaction = trnTables
                    cmdSysDB.Connection = _connection
                    cmdSysDB.CommandType = CommandType.Text
                    cmdSysDB.CommandText = strSQL

                    Try
                        cmdSysDB.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trnTables.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 50." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 50." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' Version 50 and the new column are committed together, and the connection is closed
        ' before control leaves this group.
        trnTables.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Called only on the success path; any failure above has already exited the application
        ' and returned before this line.
        UpgradeDatabaseTo51()
    End Sub

#End Region

End Class
