' Applies database schema versions 42 through 50 to a SQL Server Compact database, with one
' private method for each version. Each method opens the shared _connection, begins one
' transaction and runs its statements one at a time, in an order set by a loop counter. Its last
' statement sets AppSettings.DatabaseVer to its own number inside that same transaction. After an
' immediate commit it closes the connection and calls the next version's method, so a successful
' UpgradeTo42 runs 43 to 50 in turn and then UpgradeDatabase2. A failed statement rolls back,
' logs, shows an error box, requests shutdown and returns without calling the next method.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm
    Inherits Form

    ''' <summary>
    ''' Creates the FavouriteLogs and FavouriteRanking tables, each with an identity primary key,
    ''' and records version 42. _connection must be closed on entry because it is opened here. It is
    ''' closed again before UpgradeTo43 is called, so the next method can open it too.
    ''' </summary>
    Private Sub UpgradeTo42()
        Dim query As String = String.Empty
        _connection.Open()
        ' One transaction covers all passes of this method. The version update in the last pass
        ' therefore commits together with the schema changes before it, or not at all.
        Dim sqlTrans = _connection.BeginTransaction()
        ' Each pass picks one statement and runs it with its own ExecuteNonQuery. SQL Server
        ' Compact runs a single statement per command, so statements cannot be batched into one
        ' CommandText.
        For i = 1 To 5

            Select Case i
                Case 1
                    ' The table is created without a key, and the next pass adds the primary key.
                    ' Case 1 must come before case 2, and case 3 before case 4, for the same
                    ' reason.
                    query = "CREATE TABLE [FavouriteLogs] ([Id] int IDENTITY (1,1) NOT NULL, [PageName] nvarchar(100) NULL, [TranDate] datetime NULL, [DaySlab] nvarchar(10) NULL, [CreatedBy] nvarchar(50) NULL, [LinkName] nvarchar(100) NULL)"
                Case 2
                    query = "ALTER TABLE [FavouriteLogs] ADD CONSTRAINT [PK_FavouriteLogs] PRIMARY KEY ([Id])"
                Case 3
                    query = "CREATE TABLE [FavouriteRanking] ([Id] int IDENTITY (1,1) NOT NULL, [PageName] nvarchar(100) NULL, [Rank] int NULL, [TranDate] datetime NULL, [DaySlab] nvarchar(10) NULL, [CreatedBy] nvarchar(50) NULL, [LinkName] nvarchar(100) NULL)"
                Case 4
                    query = "ALTER TABLE [FavouriteRanking] ADD CONSTRAINT [PK_FavouriteRanking] PRIMARY KEY ([Id])"
                Case 5
                    ' This runs last, so DatabaseVer reads 42 only if both tables and both keys
                    ' were created in this transaction.
                    query = "Update AppSettings Set DatabaseVer = '42'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    ' Binding the command to sqlTrans and to the same _connection puts the
                    ' statement inside this method's transaction, so the rollback below can undo
                    ' it.
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        ' Any exception from the statement goes to the handler below, which ends
                        ' the whole chain. There is no retry and no skipping of a failed pass.
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' Rollback discards only the passes of this method; earlier methods
                            ' have already committed. For example, if pass 3 fails, FavouriteLogs
                            ' and its key are undone, and DatabaseVer keeps the value committed
                            ' before this method ran.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' If the rollback itself throws, only the rollback exception is
                            ' logged, under the source "Upgrade 42.<i> RB". The method then stops
                            ' at once.
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 42." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        ' The State check limits Close to a connection that is still open, before
                        ' the error is reported and the application shuts down.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The source tag names the method and the failing pass. For example,
                        ' "Upgrade Save 42.4" means the FavouriteRanking primary key could not be
                        ' added.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 42." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Application.Exit only requests shutdown and then returns. Exit Sub is
                        ' what stops the loop and keeps UpgradeTo43 from being called on a
                        ' half-upgraded database.
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' CommitMode.Immediate writes the committed changes to the database file before returning,
        ' so the new version is on disk before the next method starts.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        ' This call is reached only after a successful commit. Each method relies on the schema
        ' left by the previous one.
        UpgradeTo43()

    End Sub
    ''' <summary>
    ''' Seeds twelve CommConfig rows that enable SMS with the "Short Style" template for different
    ''' event types. It then creates the UACRights table with its primary key, adds ReadAccess to
    ''' UserMaster and records version 43.
    ''' </summary>
    Private Sub UpgradeTo43()
        Dim query As String = String.Empty
        _connection.Open()
        ' As in UpgradeTo42, the inserts, the table creation and the version update share this one
        ' transaction. A failure on any pass also removes the CommConfig rows already inserted.
        Dim sqlTrans = _connection.BeginTransaction()
        For i = 1 To 17

            Select Case i
                Case 1
                    ' These are plain inserts with no check for rows that already exist. Running
                    ' this method a second time on the same database would add a second set of
                    ' CommConfig rows.
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','proforma.generated',1,'Short Style')"
                Case 2
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','quotation.generated',1,'Short Style')"
                Case 3
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','payment.received',1,'Short Style')"
                Case 4
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.registration',1,'Short Style')"
                Case 5
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.salarygenerate',1,'Short Style')"
                Case 6
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','customer.birthday',1,'Short Style')"
                Case 7
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','customer.anniv',1,'Short Style')"
                Case 8
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.birthday',1,'Short Style')"
                Case 9
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','staff.anniv',1,'Short Style')"
                Case 10
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','deliverynote.generated',1,'Short Style')"
                Case 11
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','rewardprogram.pointearned',1,'Short Style')"
                Case 12
                    query = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','saleorder.generated',1,'Short Style')"
                Case 13
                    ' The four Allow columns default to 0. A row inserted without values for them
                    ' gets 0 in each.
                    query = "CREATE TABLE [UACRights] ([Id] int IDENTITY (1,1) NOT NULL, [UserId] nvarchar(100) NULL, [PageName] nvarchar(100) NULL, [ActionName] nvarchar(100) NULL, [AllowView] bit DEFAULT (0) NULL, [AllowUpdate] bit DEFAULT (0) NULL, [AllowAdd] bit DEFAULT (0) NULL, [AllowDelete] bit DEFAULT (0) NULL)"
                Case 14
                    ' Must follow pass 13 because the table has to exist before its key can be
                    ' added.
                    query = "ALTER TABLE [UACRights] ADD CONSTRAINT [PK_UACRights] PRIMARY KEY ([Id])"
                Case 15
                    ' Alters a table from before version 42, so it depends only on that table
                    ' existing, not on the passes above.
                    query = "ALTER TABLE [UserMaster] ADD [ReadAccess] bit DEFAULT (0) NULL"
                Case 16
                    ' Records version 43 inside the same transaction as the CommConfig inserts and
                    ' the UACRights changes.
                    query = "Update AppSettings Set DatabaseVer = '43'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        ' Every pass is bound to sqlTrans through the command built above, so each
                        ' one is covered by the rollback.
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' Rollback undoes all passes of this method. For example, a failure at
                            ' pass 13 also removes the twelve CommConfig rows added by passes
                            ' 1–12.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' The rollback failure is logged as "Upgrade 43.<i> RB", and the
                            ' method stops without reaching the connection close below.
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 43." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The log entry for a failed statement reads "Upgrade Save 43.<i>". For
                        ' example, "Upgrade Save 43.15" means adding ReadAccess to UserMaster
                        ' failed.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 43." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Returning here keeps UpgradeTo44 from running, so the database stays at
                        ' the last committed version.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' After this commit DatabaseVer reads 43 on disk, even if a later method fails.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Reached only when no pass threw.
        UpgradeTo44()

    End Sub
    ''' <summary>
    ''' Adds a Sync flag to EmailSetup and an AskPrice flag to OnlineStoreItems. It also inserts one
    ''' StateCode row and records version 44.
    ''' </summary>
    Private Sub UpgradeTo44()
        Dim query As String = String.Empty
        _connection.Open()
        ' The two ALTER TABLE statements, the insert and the version update commit or roll back
        ' together.
        Dim sqlTrans = _connection.BeginTransaction()
        For i = 1 To 4

            Select Case i
                Case 1
                    query = "ALTER TABLE [EmailSetup] ADD [Sync] bit DEFAULT (0) NULL"
                Case 2
                    query = "ALTER TABLE [OnlineStoreItems] ADD [AskPrice] bit DEFAULT (0) NULL"
                Case 3
                    ' Adds a single state row with StateNo '97'. If this pass fails, the column
                    ' additions from passes 1 and 2 are rolled back with it.
                    query = "INSERT INTO StateCode (StateName, StateNo, StateShortCode) VALUES ('Other Territory', '97', 'OT')"
                Case 4
                    ' Runs last, so version 44 is written only when all three changes above
                    ' succeeded.
                    query = "Update AppSettings Set DatabaseVer = '44'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        ' Each statement runs as its own command on the shared connection inside
                        ' sqlTrans.
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' Undoes passes 1 to i of this method. Version 43, committed by
                            ' UpgradeTo43, stays in place.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' Logged as "Upgrade 44.<i> RB" when the rollback itself fails. Only
                            ' the rollback exception is recorded.
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 44." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, a failure on the StateCode insert logs as "Upgrade Save
                        ' 44.3".
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 44." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Stops before UpgradeTo45 is reached.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Flushes the version 44 changes to the file immediately before the connection is closed.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Continues the chain only after the commit above.
        UpgradeTo45()

    End Sub
    ''' <summary>
    ''' Extends OnlineStoreItems with content, stock and merchandising columns and changes
    ''' Description to ntext. It creates the store category, item-category and collection tables,
    ''' each followed by its primary key, and records version 45.
    ''' </summary>
    Private Sub UpgradeTo45()
        Dim query As String = String.Empty
        _connection.Open()
        Dim sqlTrans = _connection.BeginTransaction()
        ' Nineteen passes share one transaction. A failure late in the list, such as at pass 18,
        ' also undoes every column added in passes 1–17.
        For i = 1 To 19

            Select Case i
                Case 1
                    query = "ALTER TABLE [OnlineStoreItems] ADD [AdditionalInfo] ntext NULL;"
                Case 2
                    query = "ALTER TABLE [OnlineStoreItems] ADD [ReturnShippingPolicy] ntext NULL"
                Case 3
                    query = "ALTER TABLE [OnlineStoreItems] ADD [Instructions] ntext NULL"
                Case 4
                    ' Changes the type of an existing column instead of adding one. It therefore
                    ' relies on OnlineStoreItems.Description already existing.
                    query = "ALTER TABLE [OnlineStoreItems] ALTER COLUMN [Description] ntext NULL"
                Case 5
                    query = "ALTER TABLE [OnlineStoreItems] ADD [StockQty] numeric(18,2) NULL"
                Case 6
                    query = "ALTER TABLE [OnlineStoreItems] ADD [ShortDesc] nvarchar(200) NULL"
                Case 7
                    query = "ALTER TABLE [OnlineStoreItems] ADD [isOnSale] bit DEFAULT (0) NULL"
                Case 8
                    query = "ALTER TABLE [OnlineStoreItems] ADD [ImageCount] nvarchar(25) NULL"
                Case 9
                    query = "ALTER TABLE [OnlineStoreItems] ADD [ProductBundle] nvarchar(100) NULL"
                Case 10
                    query = "ALTER TABLE [OnlineStoreItems] ADD [RecommendedColl] nvarchar(500) NULL"
                Case 11
                    query = "ALTER TABLE [OnlineStoreItems] ADD [Featured] bit DEFAULT (0) NULL"
                Case 12
                    query = "ALTER TABLE [OnlineStoreItems] ADD [SyncInventory] bit DEFAULT (0) NULL"
                Case 13
                    ' ParentId is a plain int column; no foreign key is declared, so the engine
                    ' does not check it against Id.
                    query = "CREATE TABLE [OnlineStoreCategories] ([Id] int IDENTITY (1,1) NOT NULL, [Category] nvarchar(100) NULL, [ParentId] int NULL, [Sync] bit DEFAULT (0) NULL, [Deleted] bit DEFAULT (0) NULL, [Enabled] bit DEFAULT (0) NULL)"
                Case 14
                    query = "ALTER TABLE [OnlineStoreCategories] ADD CONSTRAINT [PK_OnlineStoreCategories] PRIMARY KEY ([Id])"
                Case 15
                    ' ItemId and LeafCatId are nvarchar(20), while OnlineStoreCategories.Id is
                    ' int. Comparing the two involves a type conversion.
                    query = "CREATE TABLE [OnlineStoreItemCategories] ([Id] int IDENTITY (1,1) NOT NULL, [ItemId] nvarchar(20) NULL, [LeafCatId] nvarchar(20) NULL, [Sync] bit DEFAULT (0) NULL, [Deleted] bit DEFAULT (0) NULL)"
                Case 16
                    query = "ALTER TABLE [OnlineStoreItemCategories] ADD CONSTRAINT [PK_OnlineStoreItemCategories] PRIMARY KEY ([Id])"
                Case 17
                    query = "CREATE TABLE [OnlineStoreCollections] ([Id] int IDENTITY (1,1) NOT NULL, [CollectionName] nvarchar(100) NULL, [ShortDesc] nvarchar(200) NULL, [Img1] nvarchar(20) NULL, [ItemColl] nvarchar(1000) NULL, [ShowOnHome] bit DEFAULT (0) NULL, [ShowOnCart] bit DEFAULT (0) NULL, [ShowOnDetail] bit DEFAULT (0) NULL, [ShowOnSearch] bit DEFAULT (0) NULL, [Enabled] bit DEFAULT (0) NULL, [Deleted] bit DEFAULT (0) NULL, [Sync] bit DEFAULT (0) NULL)"
                Case 18
                    ' The constraint name PK_StoreCollections does not match the table name. Any
                    ' statement that drops or alters this key must use this exact name.
                    query = "ALTER TABLE [OnlineStoreCollections] ADD CONSTRAINT [PK_StoreCollections] PRIMARY KEY ([Id])"
                Case 19
                    ' Pass 19 is the version update, so version 45 is recorded only when all
                    ' eighteen schema passes above succeeded.
                    query = "Update AppSettings Set DatabaseVer = '45'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' Discards every schema change made so far in this method. The
                            ' database is left at version 44.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' Logged as "Upgrade 45.<i> RB" if the rollback throws.
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 45." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 45.14" means adding the OnlineStoreCategories
                        ' primary key failed.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 45." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Stops the chain so UpgradeTo46 does not run against an incomplete
                        ' version 45 schema.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Makes version 45 durable before moving on.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo46()

    End Sub
    ''' <summary>
    ''' Adds a Brand column to OnlineStoreItems and records version 46, in the same open,
    ''' transaction, commit and chain pattern as the methods above.
    ''' </summary>
    Private Sub UpgradeTo46()
        Dim query As String = String.Empty
        _connection.Open()
        Dim sqlTrans = _connection.BeginTransaction()
        For i = 1 To 2

            Select Case i
                Case 1
                    query = "ALTER TABLE [OnlineStoreItems] ADD [Brand] nvarchar(100) NULL"
                Case 2
                    ' Shares the transaction with pass 1, so version 46 cannot be recorded without
                    ' the Brand column.
                    query = "Update AppSettings Set DatabaseVer = '46'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' If adding Brand fails, the rollback leaves DatabaseVer at 45.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' Rollback failure is logged as "Upgrade 46.<i> RB".
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 46." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' A failure of the ALTER TABLE logs as "Upgrade Save 46.1".
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 46." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the Brand column and version 46 together.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Hands over to UpgradeTo47 with the connection closed, which that method requires because
        ' it opens the connection itself.
        UpgradeTo47()

    End Sub
    ''' <summary>
    ''' Adds DisplayOrder to OnlineStoreCollections and an APV datetime to LicenseData, then records
    ''' version 47.
    ''' </summary>
    Private Sub UpgradeTo47()
        Dim query As String = String.Empty
        _connection.Open()
        Dim sqlTrans = _connection.BeginTransaction()
        For i = 1 To 3

            Select Case i
                Case 1
                    ' OnlineStoreCollections is created in UpgradeTo45. Only the order of the
                    ' chain makes sure it exists when this pass runs.
                    query = "ALTER TABLE [OnlineStoreCollections] ADD [DisplayOrder] int NULL"
                Case 2
                    ' Independent of pass 1, but in the same transaction, so a failure here also
                    ' removes DisplayOrder.
                    query = "ALTER TABLE [LicenseData] ADD [APV] datetime NULL"
                Case 3
                    query = "Update AppSettings Set DatabaseVer = '47'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' Undoes passes 1 to i; version 46 stays committed.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' Rollback failure is logged as "Upgrade 47.<i> RB".
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 47." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 47.2" means adding APV to LicenseData failed.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 47." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Writes version 47 to disk before the next method starts.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo48()

    End Sub
    ''' <summary>
    ''' Adds a ShippingPolicy ntext column to OnlineStore and records version 48.
    ''' </summary>
    Private Sub UpgradeTo48()
        Dim query As String = String.Empty
        _connection.Open()
        Dim sqlTrans = _connection.BeginTransaction()
        For i = 1 To 2

            Select Case i
                Case 1
                    query = "ALTER TABLE [OnlineStore] ADD [ShippingPolicy] ntext NULL"
                Case 2
                    ' Runs after the column addition in the same transaction, so version 48 is
                    ' written only with ShippingPolicy present.
                    query = "Update AppSettings Set DatabaseVer = '48'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' A failed pass leaves DatabaseVer at 47.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' Rollback failure is logged as "Upgrade 48.<i> RB".
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 48." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The log entry reads "Upgrade Save 48.<i>".
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 48." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the version 48 changes immediately.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        ' The chain continues only after this successful commit.
        UpgradeTo49()

    End Sub
    ''' <summary>
    ''' Adds an SPType column to LicenseData and records version 49.
    ''' </summary>
    Private Sub UpgradeTo49()
        Dim query As String = String.Empty
        _connection.Open()
        Dim sqlTrans = _connection.BeginTransaction()
        For i = 1 To 2

            Select Case i
                Case 1
                    query = "ALTER TABLE [LicenseData] ADD [SPType] nvarchar(50) NULL"
                Case 2
                    ' Version 49 is recorded in the same transaction as SPType.
                    query = "Update AppSettings Set DatabaseVer = '49'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' If adding SPType fails, DatabaseVer stays at 48.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' Rollback failure is logged as "Upgrade 49.<i> RB".
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 49." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The log entry reads "Upgrade Save 49.<i>".
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 49." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits version 49 immediately.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo50()

    End Sub
    ''' <summary>
    ''' Adds an AD flag column to LicenseData and records version 50. It is the last method in this
    ''' chain and passes control to UpgradeDatabase2 afterwards.
    ''' </summary>
    Private Sub UpgradeTo50()
        Dim query As String = String.Empty
        _connection.Open()
        Dim sqlTrans = _connection.BeginTransaction()
        For i = 1 To 2

            Select Case i
                Case 1
                    query = "ALTER TABLE [LicenseData] ADD [AD] bit DEFAULT (0) NULL"
                Case 2
                    ' Version 50 is recorded only together with the AD column.
                    query = "Update AppSettings Set DatabaseVer = '50'"

            End Select

            Using customerCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand()
                    cmd.Transaction = sqlTrans
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = query

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex2 As Exception
                        Try
                            ' A failure here leaves the database at version 49, and
                            ' UpgradeDatabase2 is not called.
                            sqlTrans.Rollback()
                        Catch ex3 As Exception
                            ' Rollback failure is logged as "Upgrade 50.<i> RB".
                            DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Upgrade 50." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The log entry reads "Upgrade Save 50.<i>".
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade Save 50." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits version 50 to disk before the connection is closed.
        sqlTrans.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Called with _connection closed and version 50 committed. The following upgrade work
        ' begins from that state.
        UpgradeDatabase2()

    End Sub
End Class
