' Saves the general-settings page of the form to a SQL Server Compact database as one transaction.
' SaveGeneralSettings takes three values from combo boxes and the rest from fields of the class,
' and fills defaults for empty choices. It then writes three columns of AppSettings and fifteen
' keyed rows of AppConfig. For each AppConfig key, a flag field chooses between UPDATE and INSERT.
' If any statement fails, every earlier write of the call is rolled back, the connection is
' closed, the user is shown a message, the error is logged, and the flags are left as they were.
' On success the method commits, marks every key row as existing so later saves use UPDATE, and
' reloads the dashboard's settings.
Partial Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    Private Sub SaveGeneralSettings()
        ' When the form has not finished loading, the whole body is skipped: nothing is read from
        ' the controls, no connection is opened and no message is shown.
        If _isLoaded Then

            ' The unit of measure is read from the combo box's text rather than its selected item,
            ' and it is upper-cased before storage, so "kg" is stored as "KG". An empty box stays
            ' empty through ToUpper and becomes "NOS" a few lines below.
            _defaultUom = CmbGeneralUom.Text.ToUpper
            ' _valuationMethod carries the selected valuation method, which is written below under the
            ' "INVENTORY VALUATION" key. With no selection, CStr gives Nothing, and in Visual
            ' Basic Nothing compares equal to "", so the default on the next lines still applies.
            _valuationMethod = CStr(CmbGeneralInventoryVal.SelectedItem)
            ' Unlike the unit of measure, the identifier is read from the selected list item
            ' rather than the box text. When nothing is selected, the "Serial No" default below
            ' takes over.
            _inventoryIdentifier = CStr(CmbGeneralInventoryIdentifier.SelectedItem)

            ' The defaults fill any empty choice so that no blank value reaches AppConfig: an
            ' empty unit becomes "NOS", an unselected identifier "Serial No", and an unselected
            ' valuation "FIFO". Only the fields change; the combo boxes keep showing what they
            ' showed.
            If _defaultUom = String.Empty Then _defaultUom = "NOS"
            If _inventoryIdentifier = "" Then _inventoryIdentifier = "Serial No"
            If _valuationMethod = "" Then _valuationMethod = "FIFO"
            ' Turning on multi-company forces _isOption11 to True, and that value is written to
            ' SecureStartup below. Nothing sets it back: with multi-company off, _isOption11 keeps
            ' whatever value it already had.
            If _multiCompanyEnabled = True Then _isOption11 = True

            ' Open is called without checking State, so the connection is expected to be closed
            ' when the save starts. Every exit below closes it again, on success and on each
            ' failure path.
            _connection.Open()
            ' All sixteen statements share this one transaction. Because each command is bound to
            ' it, a single Rollback in any catch undoes every write made earlier in this call, and
            ' the single Commit at the end makes all of them visible together.
            Dim transaction As SqlServerCe.SqlCeTransaction = _connection.BeginTransaction

            ' The UPDATE has no WHERE clause, so it writes the three values into every row of
            ' AppSettings. If the table has no rows, the statement succeeds and nothing is stored.
            Dim sql As String = "Update AppSettings SET SecureStartup = @SecureStartup, NegativeSale = @NegativeSale, AppUpload = @AppUpload"
            ' The Using block disposes the command on every path, including the Exit Sub inside
            ' the catch.
            Using cmdAppSettings As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                cmdAppSettings.Transaction = transaction
                cmdAppSettings.Connection = _connection
                cmdAppSettings.CommandType = CommandType.Text
                cmdAppSettings.CommandText = sql
                ' AddWithValue infers each parameter's type from the runtime value of the field
                ' passed in, so no explicit column types are given here.
                With cmdAppSettings
                    ' SecureStartup takes _isOption11, NegativeSale takes _negativeSaleEnabled, and
                    ' AppUpload takes _appUploadEnabled.
                    .Parameters.AddWithValue("@SecureStartup", _isOption11)
                    .Parameters.AddWithValue("@NegativeSale", _negativeSaleEnabled)
                    .Parameters.AddWithValue("@AppUpload", _appUploadEnabled)
                End With
                ' Every statement gets the same failure handling: roll back, close the connection,
                ' show a message, log, then Exit Sub. Leaving early means no later statement runs
                ' and Commit is never reached, so the database keeps exactly what it held before
                ' the save.
                Try
                    ' The number of affected rows returned by ExecuteNonQuery is discarded, so a
                    ' statement that matches nothing still counts as success.
                    cmdAppSettings.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' Rollback undoes this statement and all earlier ones in the transaction.
                        ' For example, if the fifth AppConfig write fails, the AppSettings update
                        ' and the first four AppConfig writes are discarded as well.
                        transaction.Rollback()
                    Catch ex2 As Exception
                        ' The "RB" suffix marks a failure of the rollback itself, as opposed to a
                        ' failure of the statement. On this path the connection is closed here
                        ' before the method returns.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 1 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ' On this path the connection is closed before the modal message box appears,
                    ' so the database is not held open while the user reads the message.
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The log entry holds the first 250 characters of the exception text. The
                    ' number in the source tag, from 1 to 16, follows the order of the statements
                    ' in this method, so the tag shows which write failed.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 1")
                    Exit Sub
                End Try
            End Using

            ' Clearing sql first makes the += below act as a plain assignment. The same reset
            ' comes before every block below, so no text from the previous statement carries over.
            sql = String.Empty
            ' Each AppConfig setting is a row keyed by ConfigType. The flag for each key records
            ' whether that row already exists: True gives an UPDATE of the row, False gives an
            ' INSERT of a new one. An UPDATE that matches no row changes nothing and raises no
            ' error, so the value is stored only when the flag matches the table.
            If _inventoryValuationSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            ' Both statement shapes use the same two parameter names, so the parameter setup works
            ' unchanged whether sql holds the UPDATE or the INSERT.
            Using cmdValuation As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                cmdValuation.Transaction = transaction
                cmdValuation.Connection = _connection
                cmdValuation.CommandType = CommandType.Text
                cmdValuation.CommandText = sql
                With cmdValuation
                    ' At this point the valuation method can't be empty or Nothing, because the
                    ' "FIFO" default was applied before the connection was opened.
                    .Parameters.AddWithValue("@ConfigValue", _valuationMethod)
                    ' The ConfigType text is the row key. UPDATE matches it by equality, so it has
                    ' to be the same string the row was inserted with.
                    .Parameters.AddWithValue("@ConfigType", "INVENTORY VALUATION")
                End With
                Try
                    cmdValuation.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 2 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 2")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _inventoryIdentifierSet chooses between UPDATE and INSERT for the "INVENTORY
            ' IDENTIFIER" row.
            If _inventoryIdentifierSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdIdentifier As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                cmdIdentifier.Transaction = transaction
                cmdIdentifier.Connection = _connection
                cmdIdentifier.CommandType = CommandType.Text
                cmdIdentifier.CommandText = sql
                With cmdIdentifier
                    ' The identifier value is at least "Serial No" here, because of the default
                    ' applied earlier.
                    .Parameters.AddWithValue("@ConfigValue", _inventoryIdentifier)
                    .Parameters.AddWithValue("@ConfigType", "INVENTORY IDENTIFIER")
                End With
                Try
                    cmdIdentifier.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 3 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 3")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _defaultUomSet is the existence flag for the "DEFAULT UOM" row.
            If _defaultUomSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdUom As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                cmdUom.Transaction = transaction
                cmdUom.Connection = _connection
                cmdUom.CommandType = CommandType.Text
                cmdUom.CommandText = sql
                With cmdUom
                    ' The stored unit is the upper-cased combo text, or "NOS" when the box was
                    ' empty.
                    .Parameters.AddWithValue("@ConfigValue", _defaultUom)
                    .Parameters.AddWithValue("@ConfigType", "DEFAULT UOM")
                End With
                Try
                    cmdUom.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 4 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 4")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' Here _virtualAssistantSet decides between UPDATE and INSERT, while the stored value comes
            ' from _virtualAssistantEnabled.
            If _virtualAssistantSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            ' From this block on, each command is set up inside a single With block. The
            ' transaction and connection are bound the same way as in the blocks above.
            Using cmdAssistant As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdAssistant
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    ' Toggle settings are stored as the text "YES" when the field is True and "NO"
                    ' otherwise. Every YES/NO key below uses the same mapping.
                    If _virtualAssistantEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "VIRTUAL ASSISTANT")
                End With
                Try
                    cmdAssistant.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 5 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 5")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _batchExpiryFlag is the existence flag for the "BATCH EXPIRY DATE" row, and
            ' _batchExpiryEnabled supplies its value.
            If _batchExpiryFlag = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdBatchExpiry As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdBatchExpiry
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _batchExpiryEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "BATCH EXPIRY DATE")
                End With
                Try
                    cmdBatchExpiry.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 6 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 6")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _salePriceCatalogSet is the existence flag for "SALE PRICE CATALOG". The stored
            ' value comes from _isOption15: "YES" when it is True, "NO" otherwise.
            If _salePriceCatalogSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdCatalog As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdCatalog
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _isOption15 = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "SALE PRICE CATALOG")
                End With
                Try
                    cmdCatalog.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 7 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 7")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' Here _manufacturingSet is the existence flag for "ENABLE MANUFACTURING". The stored
            ' value comes from _manufacturingEnabled.
            If _manufacturingSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdManufacturing As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdManufacturing
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _manufacturingEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE MANUFACTURING")
                End With
                Try
                    cmdManufacturing.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 8 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 8")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _quickItemAddSet chooses the statement shape for the "QUICK ITEM ADD" row.
            If _quickItemAddSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdQuickAdd As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdQuickAdd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    ' The "QUICK ITEM ADD" value comes from _quickItemAddEnabled.
                    If _quickItemAddEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "QUICK ITEM ADD")
                End With
                Try
                    cmdQuickAdd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 9 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 9")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _enquiryFlag is the existence flag for "ENABLE ENQUIRY", and _enquiryEnabled, tested
            ' below, supplies the stored value.
            If _enquiryFlag = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdEnquiry As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdEnquiry
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _enquiryEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE ENQUIRY")
                End With
                Try
                    cmdEnquiry.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 10 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 10")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _isOption30 is the existence flag for the "ENABLE MULTICOMPANY" row. The value comes
            ' from _multiCompanyEnabled, the same field that earlier forced _isOption11 on. So
            ' when multi-company is on, this row becomes "YES" and SecureStartup becomes True in
            ' the same commit.
            If _isOption30 = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdMultiCompany As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdMultiCompany
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _multiCompanyEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE MULTICOMPANY")
                End With
                Try
                    cmdMultiCompany.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 11 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 11")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            If _confirmationFlag = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdConfirmation As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdConfirmation
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    ' The "SHOW CONFIRMATION" value comes from _confirmationEnabled, and its existence
                    ' flag is _confirmationFlag.
                    If _confirmationEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "SHOW CONFIRMATION")
                End With
                Try
                    cmdConfirmation.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 12 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 12")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _imeiFlag is the existence flag for "ENABLE IMEI", and _imeiEnabled supplies its
            ' YES/NO value.
            If _imeiFlag = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdImei As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdImei
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _imeiEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE IMEI")
                End With
                Try
                    cmdImei.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 13 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 13")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _deletePasscodeSet chooses the statement for the "DELETE PASSCODE" row. Unlike the
            ' toggle keys, this key stores free text.
            If _deletePasscodeSet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdPasscode As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                cmdPasscode.Transaction = transaction
                cmdPasscode.Connection = _connection
                cmdPasscode.CommandType = CommandType.Text
                cmdPasscode.CommandText = sql
                With cmdPasscode
                    ' The passcode is read from the text box at save time and trimmed at both
                    ' ends, so " 1234 " is stored as "1234" and a box holding only spaces stores
                    ' an empty string. No default is applied to this value.
                    .Parameters.AddWithValue("@ConfigValue", Trim(_txtgeneralpasscode.Text))
                    .Parameters.AddWithValue("@ConfigType", "DELETE PASSCODE")
                End With
                Try
                    cmdPasscode.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 14 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 14")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' Here _warrantySet is the existence flag for "ENABLE WARRANTY". The value comes
            ' from _warrantyEnabled.
            If _warrantySet = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdWarranty As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdWarranty
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _warrantyEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE WARRANTY")
                End With
                Try
                    cmdWarranty.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 15 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 15")
                    Exit Sub
                End Try
            End Using

            sql = String.Empty
            ' _multiUnitFlag is the existence flag for "ENABLE MULTIUNIT". This is the sixteenth
            ' and last statement of the transaction.
            If _multiUnitFlag = True Then
                sql += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sql += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmdMultiUnit As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand
                With cmdMultiUnit
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    If _multiUnitEnabled = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE MULTIUNIT")
                End With
                Try
                    cmdMultiUnit.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        transaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "General Settings 16 RB")
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "General Settings 16")
                    Exit Sub
                End Try
            End Using

            ' Commit is reached only when all sixteen statements succeeded. CommitMode.Immediate
            ' makes SQL Server Compact flush the changes to the database file before Commit
            ' returns, instead of leaving them to a deferred flush.
            transaction.Commit(SqlServerCe.CommitMode.Immediate)
            ' The success path closes the connection just as each failure path does, before the
            ' dashboard reload runs.
            If _connection.State = ConnectionState.Open Then _connection.Close()

            ' The existence flags are set only after a successful commit. After a failure they
            ' keep their old values, which matches the rolled-back table: rows that would have
            ' been inserted don't exist, so the next attempt inserts them again. After success
            ' every key row exists, so later saves in this session take the UPDATE branch.
            _inventoryValuationSet = True
            _inventoryIdentifierSet = True
            _defaultUomSet = True
            _virtualAssistantSet = True
            _batchExpiryFlag = True
            _salePriceCatalogSet = True
            _manufacturingSet = True
            _quickItemAddSet = True
            _enquiryFlag = True
            _isOption30 = True
            _confirmationFlag = True
            _imeiFlag = True
            _deletePasscodeSet = True
            _warrantySet = True
            _multiUnitFlag = True
            ' The dashboard re-reads its settings and rebuilds only after the commit, so it sees
            ' the values just saved. Both calls go through the My.Forms default instance of
            ' DashboardForm, which Visual Basic creates on first access if it doesn't exist yet.
            My.Forms.DashboardForm.LoadSettings()
            My.Forms.DashboardForm.InitializeDashboard()
        End If

    End Sub

End Class
