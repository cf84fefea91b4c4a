' Saves the form's taxation settings as ConfigType/ConfigValue rows in the AppConfig table, and
' tracks when those settings need saving. The toggle handlers flip a boolean field, swap the
' checkbox image, show or hide related links, and set _taxationPending. The text-change handlers
' set that same flag. SaveIfDirty, on panel hover, and OnMainFormClosing, on close, then call
' SaveTaxationSettings. That method reads the text boxes into fields and writes every row inside
' one SqlCe transaction, choosing UPDATE or INSERT per row from a per-key flag. After a commit it
' sets those flags to True, so the next save in the session updates the rows it has just created.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits Form

    ''' <summary>
    ''' Does nothing unless _isLoaded is True. Otherwise it writes, in order, ENABLE TCS, ENABLE
    ''' EINVOICE, ENABLE EWAY BILL, ENABLE CESS, SHIPPING CESS RATE and ENABLE TAX CHANGE, then the
    ''' apparel pair and the footwear pair, each pair only if it is complete. The first failed write
    ''' rolls back, closes the connection, shows a message, logs and returns, so no later row is
    ''' attempted and the update flags keep their old values.
    ''' </summary>
    Private Sub SaveTaxationSettings()
        ' _connection must be closed on entry because it is opened below and closed on every exit
        ' that follows a rollback or commit.
        If _isLoaded = True Then
            'load
            _shippingCessRateText = Trim(ShippingCessRateTextBox.Text)
            ' The slab and rate values are kept as trimmed text and never parsed as numbers, so an
            ' empty box is a legal value and is stored as an empty string.
            _apparelGstLimit = Trim(ApparelSlabTextBox.Text)
            _apparelGstPercent = Trim(ApparelRateTextBox.Text)
            _footwearGstLimit = Trim(FootwearSlabTextBox.Text)
            ' _footwearGstPercent holds the footwear slab percent, and it is written under "FOOTWEAR GST
            ' SLAB PERCENT" further down.
            _footwearGstPercent = Trim(FootwearRateTextBox.Text)


            'save
            _connection.Open()
            ' Every command below joins this one transaction, so a failure on any row also undoes
            ' the rows written before it in this call. Either the whole save lands or none of it
            ' does.
            Dim transaction As SqlCeTransaction = _connection.BeginTransaction

            Dim query1 As String = String.Empty

            ' The flag says whether an ENABLE TCS row already exists. True gives an UPDATE keyed
            ' by ConfigType, and False gives an INSERT that creates the row.
            query1 = String.Empty
            If _hasTcsSetting = True Then
                query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            ' Each block builds a fresh command that the Using disposes, so the @ConfigValue and
            ' @ConfigType parameters never carry over from the previous row.
            Using cmd1 As New SqlCeCommand
                With cmd1
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query1
                    ' Boolean toggles are stored as the strings "YES" and "NO", not as bit values.
                    If _tcsEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE TCS")
                End With
                ' The same recovery sequence repeats for every row: try to roll back, close the
                ' connection if it is open, tell the user, log with a per-step tag, then leave the
                ' method.
                Try
                    cmd1.ExecuteNonQuery()
                Catch myex As Exception
                    Try
                        ' If the rollback itself fails, the connection is closed there and the
                        ' method exits at once.
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 0.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' Reached only after a successful rollback, so nothing from this call remains
                    ' in the database when the method exits here.
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 0.1")
                    Exit Sub
                End Try
            End Using

            query1 = String.Empty
            ' Same pattern as the TCS row, with its own existence flag and the ENABLE EINVOICE
            ' key.
            If _eInvoiceIsUpdate = True Then
                query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd1 As New SqlCeCommand
                With cmd1
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query1
                    If _eInvoiceEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE EINVOICE")
                End With
                Try
                    cmd1.ExecuteNonQuery()
                Catch myex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 0.2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 0.2")
                    Exit Sub
                End Try
            End Using

            query1 = String.Empty
            ' Same pattern for ENABLE EWAY BILL. The value comes from the toggle that also
            ' controls the visibility of the reset link.
            If _eWayBillIsUpdate = True Then
                query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd1 As New SqlCeCommand
                With cmd1
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query1
                    If _eWayBillEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE EWAY BILL")
                End With
                Try
                    cmd1.ExecuteNonQuery()
                Catch myex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 0.3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 0.3")
                    Exit Sub
                End Try
            End Using

            query1 = String.Empty
            ' Same pattern for ENABLE CESS, written from _cessEnabled.
            If _cessIsUpdate = True Then
                query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd1 As New SqlCeCommand
                With cmd1
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query1
                    If _cessEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE CESS")
                End With
                Try
                    cmd1.ExecuteNonQuery()
                Catch myex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 1")
                    Exit Sub
                End Try
            End Using

            query1 = String.Empty
            ' The shipping cess rate is written whether or not cess is enabled. An empty text box
            ' overwrites any stored rate with an empty string.
            If _hasShippingCessRate = True Then
                query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd1 As New SqlCeCommand
                cmd1.Transaction = transaction
                cmd1.Connection = _connection
                cmd1.CommandType = CommandType.Text
                cmd1.CommandText = query1
                With cmd1
                    .Parameters.AddWithValue("@ConfigValue", _shippingCessRateText)
                    .Parameters.AddWithValue("@ConfigType", "SHIPPING CESS RATE")
                End With
                Try
                    cmd1.ExecuteNonQuery()
                Catch myex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 2")
                    Exit Sub
                End Try
            End Using


            query1 = String.Empty
            ' Same pattern for ENABLE TAX CHANGE, the last unconditional row before the slab
            ' pairs.
            If _hasTaxChangeSetting = True Then
                query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd1 As New SqlCeCommand
                With cmd1
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query1
                    If _taxChangeEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE TAX CHANGE")
                End With
                Try
                    cmd1.ExecuteNonQuery()
                Catch myex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 2.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 2.1")
                    Exit Sub
                End Try
            End Using

            ' The limit and its percent must both be filled or both be empty. For example, a limit
            ' of "1000" with an empty percent gives False and both rows are skipped. Two empty
            ' boxes give True, and both rows are written as empty strings.
            Dim apparelValid As Boolean = True
            If _apparelGstLimit = "" And _apparelGstPercent <> "" Then
                apparelValid = False
            End If
            If _apparelGstLimit <> "" And _apparelGstPercent = "" Then
                apparelValid = False
            End If
            ' An incomplete pair only skips these two rows. The save still goes on to the footwear
            ' pair and the commit, and no message tells the user the pair was not saved.
            If apparelValid = True Then
                query1 = String.Empty
                If _apparelLimitIsUpdate = True Then
                    query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
                Else
                    query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
                End If

                ' The limit row is written before the percent row. A failure on the limit row
                ' exits before the percent row is attempted.
                Using cmd1 As New SqlCeCommand
                    cmd1.Transaction = transaction
                    cmd1.Connection = _connection
                    cmd1.CommandType = CommandType.Text
                    cmd1.CommandText = query1
                    With cmd1
                        .Parameters.AddWithValue("@ConfigValue", _apparelGstLimit)
                        .Parameters.AddWithValue("@ConfigType", "APPAREL GST SLAB LIMIT")
                    End With
                    Try
                        cmd1.ExecuteNonQuery()
                    Catch myex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 3")
                        Exit Sub
                    End Try
                End Using


                query1 = String.Empty
                ' The percent row has its own existence flag, separate from the limit flag, so one
                ' of the two rows can be inserted while the other is updated.
                If _apparelPercentIsUpdate = True Then
                    query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
                Else
                    query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
                End If

                Using cmd1 As New SqlCeCommand
                    cmd1.Transaction = transaction
                    cmd1.Connection = _connection
                    cmd1.CommandType = CommandType.Text
                    cmd1.CommandText = query1
                    With cmd1
                        .Parameters.AddWithValue("@ConfigValue", _apparelGstPercent)
                        .Parameters.AddWithValue("@ConfigType", "APPAREL GST SLAB PERCENT")
                    End With
                    Try
                        cmd1.ExecuteNonQuery()
                    Catch myex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 3")
                        Exit Sub
                    End Try
                End Using
            End If


            ' Same both-or-neither rule as apparel, applied to the footwear limit and _footwearGstPercent.
            Dim footwearValid As Boolean = True
            If _footwearGstLimit = "" And _footwearGstPercent <> "" Then
                footwearValid = False
            End If
            If _footwearGstLimit <> "" And _footwearGstPercent = "" Then
                footwearValid = False
            End If
            If footwearValid = True Then
                ' Mirrors the apparel block, with its own update flags and step tags for the
                ' footwear limit row.
                query1 = String.Empty
                If _footwearLimitIsUpdate = True Then
                    query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
                Else
                    query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
                End If

                Using cmd1 As New SqlCeCommand
                    cmd1.Transaction = transaction
                    cmd1.Connection = _connection
                    cmd1.CommandType = CommandType.Text
                    cmd1.CommandText = query1
                    With cmd1
                        .Parameters.AddWithValue("@ConfigValue", _footwearGstLimit)
                        .Parameters.AddWithValue("@ConfigType", "FOOTWEAR GST SLAB LIMIT")
                    End With
                    Try
                        cmd1.ExecuteNonQuery()
                    Catch myex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 4")
                        Exit Sub
                    End Try
                End Using


                ' The footwear percent row, written only after the footwear limit row has
                ' succeeded.
                query1 = String.Empty
                If _footwearPercentIsUpdate = True Then
                    query1 += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
                Else
                    query1 += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
                End If

                Using cmd1 As New SqlCeCommand
                    cmd1.Transaction = transaction
                    cmd1.Connection = _connection
                    cmd1.CommandType = CommandType.Text
                    cmd1.CommandText = query1
                    With cmd1
                        .Parameters.AddWithValue("@ConfigValue", _footwearGstPercent)
                        .Parameters.AddWithValue("@ConfigType", "FOOTWEAR GST SLAB PERCENT")
                    End With
                    Try
                        cmd1.ExecuteNonQuery()
                    Catch myex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Taxation Settings 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(myex.ToString.Substring(0, 250), "Error", "Taxation Settings 5")
                        Exit Sub
                    End Try
                End Using
            End If


            ' Reached only when every attempted write succeeded. CommitMode.Immediate has SQL
            ' Server Compact flush the commit to the database file at once, rather than later.
            transaction.Commit(CommitMode.Immediate)

            ' The connection is closed again so the next call finds it closed, as the Open at the
            ' start of the method expects.
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            ' Each row was written by now, so it exists. Setting these flags makes later saves in
            ' this session use UPDATE instead of inserting the same ConfigType again.
            _cessIsUpdate = True
            _hasShippingCessRate = True
            _hasTaxChangeSetting = True

            ' The slab update flags change here only when the pair was written. When the pair was
            ' skipped, the flags keep their loaded values.
            If apparelValid = True Then
                _apparelLimitIsUpdate = True
                _apparelPercentIsUpdate = True
            End If
            If footwearValid = True Then
                _footwearLimitIsUpdate = True
                _footwearPercentIsUpdate = True
            End If

            ' The three service toggles get the same treatment: after this commit their rows
            ' exist, whichever statement was used.
            _hasTcsSetting = True
            _eInvoiceIsUpdate = True
            _eWayBillIsUpdate = True

            ' Called only after a successful commit, since every failure path has already left the
            ' method.
            My.Forms.DashboardForm.LoadSettings()
        End If
    End Sub
    ''' <summary>
    ''' Each toggle flips its stored boolean and the checkbox image together; the image is the only
    ''' visible state. Setting _taxationPending marks the taxation group for saving on the next panel
    ''' hover or on close.
    ''' </summary>
    Private Sub ToggleEInvoice(ByVal sender As Object, ByVal e As EventArgs) Handles _chktaxationenableeinvoice.Click
        Select Case _eInvoiceEnabled
            Case True
                _eInvoiceEnabled = False
                _chktaxationenableeinvoice.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _eInvoiceEnabled = True
                _chktaxationenableeinvoice.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _taxationPending = True
    End Sub
    ''' <summary>
    ''' When enabled, the toggle also shows LinkResetGSPDataEWay2 and hides it when disabled, so the
    ''' link is visible only while e-way bill is on. Setting _taxationPending hands the save to
    ''' SaveIfDirty or OnMainFormClosing.
    ''' </summary>
    Private Sub ToggleEWayBill(ByVal sender As Object, ByVal e As EventArgs) Handles _chktaxationenableewaybill.Click
        Select Case _eWayBillEnabled
            Case True
                LinkResetGSPDataEWay2.Visible = False
                _eWayBillEnabled = False
                _chktaxationenableewaybill.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                LinkResetGSPDataEWay2.Visible = True
                _eWayBillEnabled = True
                _chktaxationenableewaybill.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _taxationPending = True
    End Sub
    ''' <summary>
    ''' LinkManageTCS2 follows the TCS toggle: shown when TCS is turned on, hidden when it is turned
    ''' off. The stored value is written only at the next taxation save.
    ''' </summary>
    Private Sub ToggleTcs(ByVal sender As Object, ByVal e As EventArgs) Handles _chktaxationenabletcs.Click
        Select Case _tcsEnabled
            Case True
                LinkManageTCS2.Visible = False
                _tcsEnabled = False
                _chktaxationenabletcs.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                LinkManageTCS2.Visible = True
                _tcsEnabled = True
                _chktaxationenabletcs.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _taxationPending = True
    End Sub
    ''' <summary>
    ''' Flips only the cess flag and its image. The shipping cess rate box is left as it is, and it
    ''' is saved whatever this toggle's state is.
    ''' </summary>
    Private Sub ToggleCess(ByVal sender As Object, ByVal e As EventArgs) Handles EnableCessButton.Click
        Select Case _cessEnabled
            Case True
                _cessEnabled = False
                EnableCessButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _cessEnabled = True
                EnableCessButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _taxationPending = True
    End Sub
    ''' <summary>
    ''' Flips the tax change flag and its checkbox image. ENABLE TAX CHANGE then receives "YES" or
    ''' "NO" on the next save.
    ''' </summary>
    Private Sub ToggleTaxChange(ByVal sender As Object, ByVal e As EventArgs) Handles TaxationChangeButton.Click
        Select Case _taxChangeEnabled
            Case True
                _taxChangeEnabled = False
                TaxationChangeButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20

            Case False
                _taxChangeEnabled = True
                TaxationChangeButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select
        _taxationPending = True
    End Sub
    ''' <summary>
    ''' Any edit, including a Text assignment made in code, marks the group pending. The values
    ''' themselves are read again from the boxes at save time, not captured here.
    ''' </summary>
    Private Sub OnSettingChanged1(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingCessRateTextBox.TextChanged
        _taxationPending = True
    End Sub
    Private Sub OnSettingChanged2(ByVal sender As Object, ByVal e As EventArgs) Handles ApparelSlabTextBox.TextChanged
        _taxationPending = True
    End Sub
    Private Sub OnSettingChanged3(ByVal sender As Object, ByVal e As EventArgs) Handles ApparelRateTextBox.TextChanged
        _taxationPending = True
    End Sub
    Private Sub OnSettingChanged4(ByVal sender As Object, ByVal e As EventArgs) Handles FootwearSlabTextBox.TextChanged
        _taxationPending = True
    End Sub
    Private Sub OnSettingChanged5(ByVal sender As Object, ByVal e As EventArgs) Handles FootwearRateTextBox.TextChanged
        _taxationPending = True
    End Sub
    ''' <summary>
    ''' The taxation group is saved when the pointer enters its panel, if anything is pending. The
    ''' flag is cleared afterwards, so further hovers do nothing until a toggle or an edit sets it
    ''' again.
    ''' </summary>
    Private Sub SaveIfDirty(ByVal sender As Object, ByVal e As EventArgs) Handles TaxationPanel.MouseEnter
        If _taxationPending = True Then
            SaveTaxationSettings()
            _taxationPending = False
        End If
    End Sub
    ''' <summary>
    ''' Flushes every group that has pending changes before the form closes, one group at a time.
    ''' The order is general, settings, taxation, sequences, the second settings group, print,
    ''' printer and backup preferences.
    ''' </summary>
    Private Sub OnMainFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Each pending flag is cleared only after its save call returns, so a group is saved once
        ' per close.
        If _hasPendingTaskOne = True Then
            SaveGeneralSettings()
            _hasPendingTaskOne = False
        End If
        If _hasPendingTaskTwo = True Then
            SaveSettings()
            _hasPendingTaskTwo = False
        End If
        If _taxationPending = True Then
            SaveTaxationSettings()
            _taxationPending = False
        End If
        If _hasPendingTaskThree = True Then
            ' A False result from ValidateAndSaveSequences ends the handler here. Its flag stays
            ' set, and none of the groups after it are saved in this pass.
            If ValidateAndSaveSequences() = False Then
                Exit Sub
            End If
            _hasPendingTaskThree = False
        End If
        If _hasPendingTaskFive = True Then
            SaveSettings2()
            _hasPendingTaskFive = False
        End If
        If _hasPendingTaskSix = True Then
            SavePrintSettings()
            _hasPendingTaskSix = False
        End If
        ' Like the sequence group, a False result from SavePrinterSettings stops the handler
        ' before the backup preferences are saved, and leaves _hasPendingTaskFour set.
        If _hasPendingTaskFour = True Then
            If SavePrinterSettings() = False Then
                Exit Sub
            End If
            _hasPendingTaskFour = False
        End If
        ' The backup preferences are saved last, and only when _configChanged is set. They are
        ' reached only if neither of the two checks that can stop early returned False.
        If _configChanged = True Then
            SaveBackupPreferences()
            _configChanged = False
        End If
    End Sub
End Class
