' Saves backup and cloud sync preferences, starts a database restore, and loads taxation settings
' into the form's fields and text boxes. The database holds one AppSettings row for backup options
' and one AppConfig row per ConfigType key for everything else. Each save first queries the shared
' _connection to see whether its row exists, then runs an UPDATE or INSERT on a new connection
' built from GeneralCon, inside its own transaction. LoadSettings2 fills the feature flags and
' then calls UpdateFeatureImages, which turns those flags into checkbox images and link
' visibility. Five KeyPress handlers limit the rate and slab text boxes to numbers with at most
' two decimals.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Management
Imports DevExpress.XtraEditors

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection string for the connections that SaveBackupPreferences opens to write. These are
    ''' separate from the shared _connection, which only runs the SELECT done before each write.
    ''' </summary>
    Dim GeneralCon As String

    ''' <summary>
    ''' Writes the two backup paths and the two backup switches to AppSettings. When the cloud group
    ''' is visible, it also writes the cloud sync switch and interval to AppConfig. Each of the
    ''' three writes is an upsert: a SELECT chooses between UPDATE and INSERT, and the statement
    ''' then runs in its own committed transaction. Any failure shows a message and leaves the
    ''' method, so later writes are skipped while earlier commits stay in place.
    ''' </summary>
    Private Sub SaveBackupPreferences()
        ' In admin mode the data.backup role is required. Outside admin mode no role check is
        ' made.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("data.backup") = False Then Exit Sub
        End If
        ' Nothing is saved while _isLoaded is False.
        If _isLoaded = False Then Exit Sub
        ' The save goes ahead if at least one path is non-blank after trimming. When both are
        ' blank, everything is skipped, cloud sync settings included. For example, a primary path
        ' of spaces and a secondary path of D:\Bak still saves, storing an empty primary path.
        If Not (Trim(BackupPrimaryPathBox.Text) = "" And Trim(BackupSecondaryPathBox.Text) = "") Then
            Dim BackupPPath As String = Trim(BackupPrimaryPathBox.Text)
            Dim BackupSPath As String = Trim(BackupSecondaryPathBox.Text)
            Dim SmartBackupValue As Boolean = False
            Dim SecureBackupValue As Boolean = False
            If BackupSmartCheck.Checked = True Then
                SmartBackupValue = True
            Else
                SmartBackupValue = False
            End If
            If BackupSecureTransferCheck.Checked = True Then
                SecureBackupValue = True
            Else
                SecureBackupValue = False
            End If
            Dim sSQL As String = String.Empty
            '-----------------------------
            ' Save Backup Preference data
            '-----------------------------
            _connection.Open()
            ' Only whether any AppSettings row exists matters here; the Id value itself is never
            ' read.
            Dim dirsocket As String = "Select Id from AppSettings"
            Dim commandsocket As SqlCeCommand = New SqlCeCommand(dirsocket, _connection)
            Dim readersocket As SqlCeDataReader = commandsocket.ExecuteReader()
            If readersocket.Read() Then
                ' The UPDATE has no WHERE clause, so it sets these four columns on every
                ' AppSettings row. Because sSQL starts empty, the concatenation yields just this
                ' statement.
                sSQL = sSQL & "UPDATE AppSettings SET BackupPPath = @BackupPPath, BackupSPath = @BackupSPath, SmartBackup = @SmartBackup, BackupSecureTransfer = @BackupSecureTransfer"
            Else
                ' The INSERT names only the four backup columns, so any other AppSettings columns
                ' get their defaults.
                sSQL = sSQL & "INSERT INTO AppSettings (SmartBackup, BackupSecureTransfer, BackupPPath, BackupSPath) "
                sSQL = sSQL & "VALUES (@SmartBackup, @BackupSecureTransfer, @BackupPPath, @BackupSPath)"
            End If
            ' The reader and the shared connection are closed before the write connection opens,
            ' so the check holds nothing open during the transaction.
            readersocket.Close()
            _connection.Close()
            Using m_dbConnection As New SqlCeConnection(GeneralCon)
                m_dbConnection.Open()
                Dim MyTrans = m_dbConnection.BeginTransaction()
                Using DBW As New SqlCeCommand()
                    DBW.Transaction = MyTrans
                    DBW.Connection = m_dbConnection
                    With DBW
                        .CommandType = CommandType.Text
                        .CommandText = sSQL
                        ' Parameters are matched by name, so the order they are added in does not
                        ' have to follow the column order in the INSERT.
                        .Parameters.AddWithValue("@BackupPPath", BackupPPath)
                        .Parameters.AddWithValue("@BackupSPath", BackupSPath)
                        .Parameters.AddWithValue("@SmartBackup", SmartBackupValue)
                        .Parameters.AddWithValue("@BackupSecureTransfer", SecureBackupValue)
                        Try
                            .ExecuteNonQuery()
                            ' CommitMode.Immediate flushes the committed change to the database
                            ' file at once, instead of leaving it to a later background flush.
                            MyTrans.Commit(CommitMode.Immediate)
                            m_dbConnection.Close()
                            DatabaseLogging.LogEvent("Backup preferences updated successfully", "User", "Backup Preference Save")
                        Catch ex1 As Exception
                            ' If the rollback itself fails, only the rollback error is logged and
                            ' the original error in ex1 is not recorded.
                            Try
                                MyTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Backup Preference Save RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            m_dbConnection.Close()
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Backup Preference Save")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using

            ' Cloud sync settings are saved only while GroupCloud2 is visible. Otherwise the
            ' stored values stay as they were.
            If GroupCloud2.Visible = True Then
                '-----------------------------
                ' Save Cloud Sync data
                '-----------------------------
                _connection.Open()
                ' Each AppConfig setting is one row keyed by ConfigType. The SELECT looks for that
                ' key to choose between UPDATE and INSERT.
                Dim dircloudsync As String = "Select ConfigType from AppConfig where ConfigType = 'ENABLE CLOUD SYNC'"
                Dim commandcloudsync As SqlCeCommand = New SqlCeCommand(dircloudsync, _connection)
                Dim readercloudsync As SqlCeDataReader = commandcloudsync.ExecuteReader()
                If readercloudsync.Read() Then
                    ' sSQL is reassigned here rather than appended to, so the AppSettings
                    ' statement built above does not carry over.
                    sSQL = "UPDATE AppConfig SET ConfigValue = @ConfigValue where ConfigType = 'ENABLE CLOUD SYNC'"
                Else
                    sSQL = "INSERT INTO AppConfig (ConfigType, ConfigValue) "
                    sSQL = sSQL & "VALUES (@ConfigType, @ConfigValue)"
                End If
                readercloudsync.Close()
                _connection.Close()
                Using m_dbConnection As New SqlCeConnection(GeneralCon)
                    m_dbConnection.Open()
                    Dim MyTrans = m_dbConnection.BeginTransaction()
                    Using DBW As New SqlCeCommand()
                        DBW.Transaction = MyTrans
                        DBW.Connection = m_dbConnection
                        With DBW
                            .CommandType = CommandType.Text
                            .CommandText = sSQL
                            ' @ConfigType is added on both paths, though only the INSERT refers to
                            ' it. The UPDATE fixes the key in its WHERE clause instead.
                            .Parameters.AddWithValue("@ConfigType", "ENABLE CLOUD SYNC")
                            ' The switch is stored as the text YES or NO, the same form
                            ' LoadSettings2 compares against YES for its keys.
                            If _chkbackupenablecloud.Checked = True Then
                                .Parameters.AddWithValue("@ConfigValue", "YES")
                            Else
                                .Parameters.AddWithValue("@ConfigValue", "NO")
                            End If
                            Try
                                .ExecuteNonQuery()
                                MyTrans.Commit(CommitMode.Immediate)
                                m_dbConnection.Close()
                                DatabaseLogging.LogEvent("Backup preferences updated successfully", "User", "Backup Preference Save")
                            Catch ex1 As Exception
                                Try
                                    MyTrans.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Backup Preference Save RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                m_dbConnection.Close()
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Backup Preference Save")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                        End With
                    End Using
                End Using

                ' The interval is upserted in a separate transaction, so a failure here leaves the
                ' sync switch above already committed.
                _connection.Open()
                Dim dircloudsyncinterval As String = "Select ConfigType from AppConfig where ConfigType = 'CLOUD SYNC INTERVAL'"
                Dim commandcloudsyncinterval As SqlCeCommand = New SqlCeCommand(dircloudsyncinterval, _connection)
                Dim readercloudsyncinterval As SqlCeDataReader = commandcloudsyncinterval.ExecuteReader()
                If readercloudsyncinterval.Read() Then
                    sSQL = "UPDATE AppConfig SET ConfigValue = @ConfigValue where ConfigType = 'CLOUD SYNC INTERVAL'"
                Else
                    sSQL = "INSERT INTO AppConfig (ConfigType, ConfigValue) "
                    sSQL = sSQL & "VALUES (@ConfigType, @ConfigValue)"
                End If
                readercloudsyncinterval.Close()
                _connection.Close()
                Using m_dbConnection As New SqlCeConnection(GeneralCon)
                    m_dbConnection.Open()
                    Dim MyTrans = m_dbConnection.BeginTransaction()
                    Using DBW As New SqlCeCommand()
                        DBW.Transaction = MyTrans
                        DBW.Connection = m_dbConnection
                        With DBW
                            .CommandType = CommandType.Text
                            .CommandText = sSQL
                            .Parameters.AddWithValue("@ConfigType", "CLOUD SYNC INTERVAL")
                            ' The combo's SelectedItem object is stored as the ConfigValue as it
                            ' is.
                            .Parameters.AddWithValue("@ConfigValue", BackupSyncIntervalCombo.SelectedItem)
                            Try
                                .ExecuteNonQuery()
                                MyTrans.Commit(CommitMode.Immediate)
                                m_dbConnection.Close()
                                DatabaseLogging.LogEvent("Backup preferences updated successfully", "User", "Backup Preference Save")
                            Catch ex1 As Exception
                                Try
                                    MyTrans.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Backup Preference Save RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                m_dbConnection.Close()
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Backup Preference Save")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                        End With
                    End Using
                End Using
            End If

        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then writes a restore flag file and restarts the application.
    ''' </summary>
    Private Sub ConfirmRestoreDatabase(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles BackupRestoreLink.LinkClicked
        ' Only a Yes answer gets past the next check.
        Dim donothing = MessageBox.Show("Are you sure to restore database?" & Environment.NewLine & Environment.NewLine & "Warning : This command will shutdown current program and start data restore tool.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If donothing = DialogResult.No Then
            Exit Sub
        End If
        ' This check runs after the user confirms. While the backup tool is shown, the click does
        ' nothing and gives no message.
        If My.Forms.BackupProgressForm.Visible = True Then Exit Sub
        ' WriteAllText replaces the whole of misc.config with Restore=1, so any earlier content of
        ' that file is lost. The file is written before Restart, so it is already on disk when the
        ' application starts again.
        File.WriteAllText(Path.Combine(Application.StartupPath, "misc.config"), "Restore=1")
        Application.Restart()
    End Sub

    ''' <summary>
    ''' Reads the taxation settings from AppConfig over the one shared _connection, reusing commandg
    ''' and readerg for each key and closing each reader before the next query. Each switch key sets
    ''' two fields: a presence flag, True when the row exists, and an enabled flag, True only for
    ''' the exact text YES. Each text key copies its value into a text box. The connection is closed
    ''' before UpdateFeatureImages turns the flags into images.
    ''' </summary>
    Private Sub LoadSettings2()
        '-----------------------
        ' Preference Data
        '-----------------------
        _connection.Open()
        Dim dir As String = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE TCS'"
        Dim commandg As SqlCeCommand = New SqlCeCommand(dir, _connection)
        Dim readerg As SqlCeDataReader = commandg.ExecuteReader()
        If readerg.Read() Then
            _hasTcsSetting = True
            ' A NULL ConfigValue leaves _tcsEnabled at whatever value it already had, while a
            ' missing row forces it to False. The match is case-sensitive, so yes or Yes counts as
            ' disabled.
            If Not readerg("ConfigValue") Is DBNull.Value Then
                If readerg("ConfigValue").ToString() = "YES" Then
                    _tcsEnabled = True
                Else
                    _tcsEnabled = False
                End If
            End If
        Else
            _hasTcsSetting = False
            _tcsEnabled = False
        End If
        readerg.Close()

        ' The e-way bill, e-invoice and cess keys below follow the same presence and YES rules as
        ' TCS.
        dir = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE EWAY BILL'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _eWayBillIsUpdate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                If readerg("ConfigValue").ToString() = "YES" Then
                    _eWayBillEnabled = True
                Else
                    _eWayBillEnabled = False
                End If
            End If
        Else
            _eWayBillIsUpdate = False
            _eWayBillEnabled = False
        End If
        readerg.Close()

        dir = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE EINVOICE'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _eInvoiceIsUpdate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                If readerg("ConfigValue").ToString() = "YES" Then
                    _eInvoiceEnabled = True
                Else
                    _eInvoiceEnabled = False
                End If
            End If
        Else
            _eInvoiceIsUpdate = False
            _eInvoiceEnabled = False
        End If
        readerg.Close()
        '-----------------------
        ' Preference Data
        '-----------------------
        dir = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE CESS'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _cessIsUpdate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                If readerg("ConfigValue").ToString() = "YES" Then
                    _cessEnabled = True
                Else
                    _cessEnabled = False
                End If
            End If
        Else
            _cessIsUpdate = False
            _cessEnabled = False
        End If
        readerg.Close()

        dir = "Select ConfigValue from AppConfig where ConfigType = 'ENABLE TAX CHANGE'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _hasTaxChangeSetting = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                If readerg("ConfigValue").ToString() = "YES" Then
                    _taxChangeEnabled = True
                Else
                    _taxChangeEnabled = False
                End If
            End If
        Else
            _hasTaxChangeSetting = False
            ' Unlike the other switches, a missing ENABLE TAX CHANGE row turns tax change on. A
            ' stored value other than YES turns it off.
            _taxChangeEnabled = True
        End If
        readerg.Close()

        '-----------------------
        ' Preference Data
        '-----------------------
        dir = "Select ConfigValue from AppConfig where ConfigType = 'SHIPPING CESS RATE'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        ' A stored value replaces the text box contents. A NULL value or a missing row leaves
        ' whatever the box already held.
        If readerg.Read() Then
            _hasShippingCessRate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                ShippingCessRateTextBox.Text = readerg("ConfigValue").ToString()
            End If
        Else
            _hasShippingCessRate = False
        End If
        readerg.Close()
        '-----------------------
        ' Preference Data
        '-----------------------
        dir = "Select ConfigValue from AppConfig where ConfigType = 'APPAREL GST SLAB LIMIT'"
        ' The apparel and footwear slab limits and percentages follow the same rule as the
        ' shipping cess rate: a presence flag set from the row, and text copied only when the
        ' value is not NULL.
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _apparelLimitIsUpdate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                ApparelSlabTextBox.Text = readerg("ConfigValue").ToString()
            End If
        Else
            _apparelLimitIsUpdate = False
        End If
        readerg.Close()
        '-----------------------
        ' Preference Data
        '-----------------------
        dir = "Select ConfigValue from AppConfig where ConfigType = 'APPAREL GST SLAB PERCENT'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _apparelPercentIsUpdate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                ApparelRateTextBox.Text = readerg("ConfigValue").ToString()
            End If
        Else
            _apparelPercentIsUpdate = False
        End If
        readerg.Close()
        '-----------------------
        ' Preference Data
        '-----------------------
        dir = "Select ConfigValue from AppConfig where ConfigType = 'FOOTWEAR GST SLAB LIMIT'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _footwearLimitIsUpdate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                FootwearSlabTextBox.Text = readerg("ConfigValue").ToString()
            End If
        Else
            _footwearLimitIsUpdate = False
        End If
        readerg.Close()
        '-----------------------
        ' Preference Data
        '-----------------------
        dir = "Select ConfigValue from AppConfig where ConfigType = 'FOOTWEAR GST SLAB PERCENT'"
        commandg = New SqlCeCommand(dir, _connection)
        readerg = commandg.ExecuteReader()
        If readerg.Read() Then
            _footwearPercentIsUpdate = True
            If Not readerg("ConfigValue") Is DBNull.Value Then
                FootwearRateTextBox.Text = readerg("ConfigValue").ToString()
            End If
        Else
            _footwearPercentIsUpdate = False
        End If
        readerg.Close()

        ' UpdateFeatureImages only reads fields and sets controls, so the connection can be closed
        ' before it runs.
        _connection.Close()

        UpdateFeatureImages()

        ' A non-empty GSTIN only changes the link text. Whether the link is visible at all is
        ' decided by the e-way bill flag in UpdateFeatureImages.
        If ApiContext.UserGstin <> "" Then
            LinkResetGSPDataEWay2.Text = "Already Registered! Click here to register again"
        End If

        ' _taxationPending is set only after every read has finished.
        _taxationPending = True
    End Sub

    ''' <summary>
    ''' Turns the five feature flags into checked or unchecked checkbox images on their buttons. The
    ''' TCS and e-way bill flags also show or hide their related links, while the cess, tax change
    ''' and e-invoice flags change only the image.
    ''' </summary>
    Private Sub UpdateFeatureImages()
        If _cessEnabled Then
            EnableCessButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            EnableCessButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        If _taxChangeEnabled Then
            TaxationChangeButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            TaxationChangeButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        'TCS
        If _tcsEnabled Then
            _chktaxationenabletcs.BackgroundImage = ImageResources.IconCheckedCheckbox20
            LinkManageTCS2.Visible = True
        Else
            _chktaxationenabletcs.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            LinkManageTCS2.Visible = False
        End If
        If _eInvoiceEnabled Then
            _chktaxationenableeinvoice.BackgroundImage = ImageResources.IconCheckedCheckbox20
        Else
            _chktaxationenableeinvoice.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        End If
        'EWayBill
        If _eWayBillEnabled Then
            _chktaxationenableewaybill.BackgroundImage = ImageResources.IconCheckedCheckbox20
            LinkResetGSPDataEWay2.Visible = True
        Else
            _chktaxationenableewaybill.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            LinkResetGSPDataEWay2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys such as Backspace, and a decimal point, with only one point and
    ''' at most two digits after it. Setting e.Handled stops the key from reaching the text box.
    ''' </summary>
    Private Sub ApparelPercentKeyPress(sender As Object, e As KeyPressEventArgs) Handles ApparelRateTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            ' A rejected character needs no further checks.
            Exit Sub
        End If

        ' A second decimal point is rejected while one is already in the text.
        If ApparelRateTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Text length minus the index of the point equals 3 once two digits follow the point. For
        ' 12.34 that is 5 - 2 = 3, so another digit is dropped. For 12.3 it is 4 - 2 = 2, so one
        ' more digit is allowed.
        If ApparelRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ApparelRateTextBox.Text.Length - ApparelRateTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same digit, single-point and two-decimal rules as ApparelPercentKeyPress to
    ''' ApparelSlabTextBox.
    ''' </summary>
    Private Sub ApparelLimitKeyPress(sender As Object, e As KeyPressEventArgs) Handles ApparelSlabTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ApparelSlabTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ApparelSlabTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ApparelSlabTextBox.Text.Length - ApparelSlabTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same digit, single-point and two-decimal rules as ApparelPercentKeyPress to
    ''' FootwearRateTextBox.
    ''' </summary>
    Private Sub FootwearPercentKeyPress(sender As Object, e As KeyPressEventArgs) Handles FootwearRateTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If FootwearRateTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If FootwearRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso FootwearRateTextBox.Text.Length - FootwearRateTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same digit, single-point and two-decimal rules as ApparelPercentKeyPress to
    ''' FootwearSlabTextBox.
    ''' </summary>
    Private Sub FootwearLimitKeyPress(sender As Object, e As KeyPressEventArgs) Handles FootwearSlabTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If FootwearSlabTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If FootwearSlabTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso FootwearSlabTextBox.Text.Length - FootwearSlabTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same digit, single-point and two-decimal rules as ApparelPercentKeyPress to
    ''' ShippingCessRateTextBox, whose loaded value comes from the SHIPPING CESS RATE key.
    ''' </summary>
    Private Sub ShippingCessRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingCessRateTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ShippingCessRateTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ShippingCessRateTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ShippingCessRateTextBox.Text.Length - ShippingCessRateTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub
End Class
