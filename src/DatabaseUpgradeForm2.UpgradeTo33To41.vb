' Upgrades a SQL Server Compact database schema one version at a time, from 33 through 41, as a
' chain in which each step runs its own statements and then calls the next. Every step opens the
' shared _connection, starts one transaction, runs its statements in the order set by its Select
' Case, and ends by writing its own number to AppSettings.DatabaseVer. It then commits, closes the
' connection and calls the next step, so entering UpgradeTo33 carries the database through
' UpgradeTo41 and on into UpgradeTo42. A failing statement rolls back that step's transaction,
' logs the error, shows an error box and exits the application, which also stops the chain; steps
' already committed stay in place.
Imports DevExpress.Charts.Native
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a TCS amount column to ProductPurchases and creates the TaxPayRegister table with its
    ''' primary key, then records version 33. The connection must be closed on entry, because Open
    ''' is called on it here; it is closed again before UpgradeTo34 so that step can reopen it.
    ''' </summary>
    Private Sub UpgradeTo33()
        ' Each loop pass overwrites sCmd through the Select Case, so the loop bound must match the
        ' number of cases. With a bound of 5 and only four cases, pass 5 would keep Case 4's text
        ' and run the version update twice. A new Case 5 under a bound of 4 would never run.
        Dim sCmd As String = String.Empty
        _connection.Open()
        ' One transaction covers every statement of this step, so the version update in the last
        ' case is committed only together with the schema changes before it.
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 4
            Select Case i
                Case 1
                    ' numeric(18,2) holds up to 18 digits, two of them after the decimal point, so
                    ' amounts such as 1234.50 keep two decimals. The column is nullable, so
                    ' existing purchase rows need no value for it.
                    sCmd = "ALTER TABLE [ProductPurchases] ADD [TCSAmt] numeric(18,2) NULL"
                Case 2
                    ' The table is created without a key; the primary key on Id is added by the
                    ' next case, so these two cases must stay in this order. IDENTITY (1,1)
                    ' numbers new rows 1, 2, 3 and so on, so inserts need not supply Id.
                    sCmd = "CREATE TABLE [TaxPayRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TaxAcId] nvarchar(50) NULL, [TaxAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [RefNo] nvarchar(50) NULL, [PayMode] nvarchar(50) NULL, [CGSTAmt] numeric(18,2) NULL, [SGSTAmt] numeric(18,2) NULL, [IGSTAmt] numeric(18,2) NULL, [Amount] numeric(18,2) NULL, [Remarks] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 3
                    sCmd = "ALTER TABLE [TaxPayRegister] ADD CONSTRAINT [PK_TaxPayRegister] PRIMARY KEY ([Id])"
                Case 4
                    ' There is no WHERE clause, so every row in AppSettings gets the new version
                    ' text.
                    sCmd = "Update AppSettings Set DatabaseVer = '33'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    ' Assigning NewTran places this statement inside the step's transaction, so a
                    ' later Rollback covers it too.
                    insCom.Transaction = NewTran
                    ' The command must use _connection, the connection that began NewTran; a
                    ' command on any other connection could not join this transaction.
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rollback undoes what NewTran has run so far in this step before the
                            ' connection is closed below.
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            ' When the rollback itself fails, the log tag ends in " RB", e.g.
                            ' "Upgrade 33.2 RB" after the TaxPayRegister creation failed. The
                            ' application then exits without reaching the Close below.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 33." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Application.Exit only asks the message loops to close, so Exit Sub
                            ' is still needed to stop further statements, the Commit and the call
                            ' to the next upgrade.
                            Application.Exit()
                            Exit Sub
                        End Try
                        ' The connection is closed only after the rollback has run, since the
                        ' transaction belongs to this connection.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The tag carries version and step, e.g. "Upgrade Save 33.4" means the
                        ' version update itself failed. Only the first 250 characters of the
                        ' exception text are logged.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 33." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Leaving here skips Commit and UpgradeTo34, so the stored version stays
                        ' at the last committed step.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
        ' database file at once rather than deferring the flush.
        NewTran.Commit(CommitMode.Immediate)
        ' The connection is closed before the next step, because that step calls Open on the same
        ' connection.
        _connection.Close()
        ' Each step calls the next only after its own commit, so versions are applied strictly in
        ' ascending order.
        UpgradeTo34()
    End Sub

    ''' <summary>
    ''' Changes the DrQty and CrQty columns of ItemRegister to numeric(18,3), then records version
    ''' 34. This allows three decimal places, e.g. 2.125, with at most 15 digits before the point.
    ''' </summary>
    Private Sub UpgradeTo34()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 3
            Select Case i
                Case 1
                    ' NULL is restated in the new column definition, so the column stays nullable
                    ' after the type change.
                    sCmd = "ALTER TABLE [ItemRegister] ALTER COLUMN [DrQty] numeric(18,3) NULL"
                Case 2
                    sCmd = "ALTER TABLE [ItemRegister] ALTER COLUMN [CrQty] numeric(18,3) NULL"
                Case 3
                    sCmd = "Update AppSettings Set DatabaseVer = '34'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 34." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 34.2" points at the CrQty change.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 34." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' The commit covers both column changes and the version write together.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Hands off to UpgradeTo35 only after version 34 is committed and the connection is
        ' closed.
        UpgradeTo35()
    End Sub

    ''' <summary>
    ''' Adds TCS and purchase-order columns to HoldDocuments, TCSRegister, SuppCrDrNotes and
    ''' ProductPurchaseReturns, ten column additions in all, then records version 35.
    ''' </summary>
    Private Sub UpgradeTo35()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        ' Eleven passes for eleven cases: ten ALTER TABLE statements and the version update.
        For i As Integer = 1 To 11
            Select Case i
                Case 1
                    sCmd = "ALTER TABLE [HoldDocuments] ADD [TCS] nvarchar(50) NULL"
                Case 2
                    sCmd = "ALTER TABLE [HoldDocuments] ADD [POOrderNo] nvarchar(50) NULL"
                Case 3
                    sCmd = "ALTER TABLE [HoldDocuments] ADD [EWayBillNo] nvarchar(50) NULL"
                Case 4
                    sCmd = "ALTER TABLE [HoldDocuments] ADD [PODate] datetime NULL"
                Case 5
                    ' LinkDocId and LinkDocType are both nvarchar(25), so each holds at most 25
                    ' characters.
                    sCmd = "ALTER TABLE [TCSRegister] ADD [LinkDocId] nvarchar(25) NULL"
                Case 6
                    sCmd = "ALTER TABLE [TCSRegister] ADD [LinkDocType] nvarchar(25) NULL"
                Case 7
                    sCmd = "ALTER TABLE [SuppCrDrNotes] ADD [TCS] nvarchar(50) NULL"
                Case 8
                    sCmd = "ALTER TABLE [SuppCrDrNotes] ADD [TCSAmt] numeric(18,2) NULL"
                Case 9
                    sCmd = "ALTER TABLE [ProductPurchaseReturns] ADD [TCS] nvarchar(50) NULL"
                Case 10
                    sCmd = "ALTER TABLE [ProductPurchaseReturns] ADD [TCSAmt] numeric(18,2) NULL"
                Case 11
                    sCmd = "Update AppSettings Set DatabaseVer = '35'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 35." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 35.5" points at the LinkDocId addition on
                        ' TCSRegister.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 35." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' All ten additions and version 35 become durable in this single commit.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo36()
    End Sub

    ''' <summary>
    ''' Adds seven nvarchar(100) columns for order, transport and e-invoice details to TmpDocuments,
    ''' then records version 36.
    ''' </summary>
    Private Sub UpgradeTo36()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 8
            Select Case i
                Case 1
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [POOrderNo] nvarchar(100) NULL"
                Case 2
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [VehicleNo] nvarchar(100) NULL"
                Case 3
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [TransportMode] nvarchar(100) NULL"
                Case 4
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [EWayBillNo] nvarchar(100) NULL"
                Case 5
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [EInvAckNo] nvarchar(100) NULL"
                Case 6
                    ' EInvAckDate is declared as nvarchar, not datetime, so code that writes it
                    ' must supply the date already formatted as text.
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [EInvAckDate] nvarchar(100) NULL"
                Case 7
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [EInvARN] nvarchar(100) NULL"
                Case 8
                    sCmd = "Update AppSettings Set DatabaseVer = '36'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 36." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 36.6" points at the EInvAckDate addition.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 36." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the seven additions and version 36 together.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo37()
    End Sub

    ''' <summary>
    ''' Adds the image column ProQRCode to TmpDocuments to hold binary data, then records version
    ''' 37.
    ''' </summary>
    Private Sub UpgradeTo37()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        ' Two passes: the column addition and the version update.
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    sCmd = "ALTER TABLE [TmpDocuments] ADD [ProQRCode] image NULL"
                Case 2
                    sCmd = "Update AppSettings Set DatabaseVer = '37'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 37." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 37.1" means the ProQRCode addition failed.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 37." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the column and version 37 together before UpgradeTo38 runs.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo38()
    End Sub

    ''' <summary>
    ''' Creates VerifiedGSTINRegister with an identity Id and text fields for the GSTIN details,
    ''' adds its primary key, then records version 38.
    ''' </summary>
    Private Sub UpgradeTo38()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 3
            Select Case i
                Case 1
                    ' GSTIN is nvarchar(20) and PinCode nvarchar(15); values longer than these
                    ' limits do not fit.
                    sCmd = "CREATE TABLE [VerifiedGSTINRegister] ([Id] int IDENTITY (1,1) NOT NULL, [GSTIN] nvarchar(20) NULL, [TxpType] nvarchar(20) NULL, [TradeName] nvarchar(200) NULL, [City] nvarchar(100) NULL, [State] nvarchar(100) NULL, [Address] nvarchar(300) NULL, [PinCode] nvarchar(15) NULL, [TranDate] datetime NULL)"
                Case 2
                    ' The constraint must follow Case 1, which creates the table it names.
                    sCmd = "ALTER TABLE [VerifiedGSTINRegister] ADD CONSTRAINT [PK_VerifiedGSTINRegister] PRIMARY KEY ([Id])"
                Case 3
                    sCmd = "Update AppSettings Set DatabaseVer = '38'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 38." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 38.2" means the primary key could not be
                        ' added.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 38." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the table, its key and version 38 together.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo39()
    End Sub

    ''' <summary>
    ''' Adds NewDescription, an nvarchar(1000) column, to TmpDocumentParticulars, then records
    ''' version 39.
    ''' </summary>
    Private Sub UpgradeTo39()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        ' Two passes: the column addition and the version update.
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    sCmd = "ALTER TABLE [TmpDocumentParticulars] ADD [NewDescription] nvarchar(1000) NULL"
                Case 2
                    sCmd = "Update AppSettings Set DatabaseVer = '39'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 39." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 39.1" means the NewDescription addition
                        ' failed.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 39." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the column and version 39 before UpgradeTo40 reopens the connection.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo40()
    End Sub
    ''' <summary>
    ''' Switches TermsConditions and AboutUs on OnlineStore to ntext and adds policy and map
    ''' columns. It then creates CommConfig with its key, seeds three enabled SMS rows and records
    ''' version 40.
    ''' </summary>
    Private Sub UpgradeTo40()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 11
            Select Case i
                Case 1
                    ' ntext takes text with no declared length, unlike nvarchar(n) columns.
                    sCmd = "ALTER TABLE [OnlineStore] ALTER COLUMN [TermsConditions] ntext NULL"
                Case 2
                    sCmd = "ALTER TABLE [OnlineStore] ALTER COLUMN [AboutUs] ntext NULL"
                Case 3
                    sCmd = "ALTER TABLE [OnlineStore] ADD [PrivacyPolicy] ntext NULL"
                Case 4
                    sCmd = "ALTER TABLE [OnlineStore] ADD [RefundPolicy] ntext NULL"
                Case 5
                    sCmd = "ALTER TABLE [OnlineStore] ADD [MapLocation] nvarchar(1000) NULL"
                Case 6
                    ' Enabled is NOT NULL with DEFAULT (0), so an insert that omits it gets 0. The
                    ' seeded rows leave PreEventParam and RepeatParam NULL.
                    sCmd = "CREATE TABLE [CommConfig] ([Id] int IDENTITY (1,1) NOT NULL, [ChannelType] nvarchar(20) NULL, [EventType] nvarchar(25) NULL, [Enabled] bit DEFAULT (0) NOT NULL, [TemplateType] nvarchar(25) NULL, [PreEventParam] nvarchar(25) NULL, [RepeatParam] nvarchar(25) NULL)"
                Case 7
                    sCmd = "ALTER TABLE [CommConfig] ADD CONSTRAINT [PK_CommConfig] PRIMARY KEY ([Id])"
                Case 8
                    ' The inserts must come after Cases 6 and 7, which create the table and its
                    ' key. On a newly created table, IDENTITY gives these three rows Ids 1, 2 and
                    ' 3.
                    sCmd = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','invoice.generated',1,'Short Style')"
                Case 9
                    sCmd = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','invoice.due',1,'Short Style')"
                Case 10
                    sCmd = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','customer.ledgerbalance',1,'Short Style')"
                Case 11
                    sCmd = "Update AppSettings Set DatabaseVer = '40'"
            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 40." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 40.9" points at the invoice.due insert.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 40." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the column changes, the new table, its seed rows and version 40 together.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeTo41()
    End Sub
    ''' <summary>
    ''' Adds the bit column SaveKeys to LicenseData, then records version 41.
    ''' </summary>
    Private Sub UpgradeTo41()
        Dim sCmd As String = String.Empty
        _connection.Open()
        Dim NewTran As SqlCeTransaction = _connection.BeginTransaction()
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    ' bit stores 0 or 1, and an insert that omits SaveKeys gets the default 0.
                    sCmd = "ALTER TABLE [LicenseData] ADD [SaveKeys] bit DEFAULT (0) NULL"
                Case 2
                    sCmd = "Update AppSettings Set DatabaseVer = '41'"

            End Select
            Using sConnection As New SqlCeConnection(_connectionString)
                Using insCom As New SqlCeCommand()
                    insCom.Transaction = NewTran
                    insCom.Connection = _connection
                    insCom.CommandType = CommandType.Text
                    insCom.CommandText = sCmd
                    Try
                        insCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            NewTran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 41." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, "Upgrade Save 41.1" means the SaveKeys addition failed.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 41." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the SaveKeys column together with version 41.
        NewTran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' The chain continues into UpgradeTo42 only after version 41 is committed and the
        ' connection is closed.
        UpgradeTo42()
    End Sub

End Class
