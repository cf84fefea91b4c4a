' Writes the billing options chosen on the print settings form to the local SQL Server Compact
' database, and handles the toggle buttons that feed those options. Click handlers flip Boolean
' fields, swap the checkbox icon and set _hasPendingTaskTwo, and SaveSettings later reads those
' fields together with the combo boxes. A save opens _connection, starts one transaction, runs one
' AppSettings update and then ten AppConfig writes keyed by ConfigType, each choosing UPDATE or
' INSERT from its own existence flag. If any statement fails, the code rolls back, closes the
' connection, logs, shows an error and returns. Only a full run commits, marks every config row as
' existing and has the dashboard reload its settings.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits Form


    ''' <summary>
    ''' Does nothing until _isLoaded is True, so nothing is written back before that flag is set.
    ''' All eleven statements share transaction ber, so a failure part way rolls back the earlier
    ''' ones as well. The existence flags at the end change only after the commit succeeds.
    ''' </summary>
    Private Sub SaveSettings()

        If _isLoaded = True Then

            ' Combo box selections are copied into fields before any database work, so the values
            ' written are the ones showing at save time. _saleLinking takes SelectedIndex, the
            ' position in the list, while the other fields take the selected item itself.
            _sameSerialAction = BillingSameSerialActionComboBox.SelectedItem
            _creditLimitAction = BillingCreditLimitActionComboBox.SelectedItem
            _billingInvoiceType = BillingDocTypeComboBox.SelectedItem
            _invoiceMechanism = EngineComboBox.SelectedItem
            _saleLinking = SaleLinkingComboBox.SelectedIndex
            _productSearchBy = BillingItemSearchComboBox.SelectedItem

            ' Empty selections fall back to fixed defaults so that no column or config value is
            ' written blank: Nothing for the same-serial action, Warn for the credit limit, GST
            ' for the document type, General for the engine, Item Tag for the item search and 0
            ' for the linking index.
            If _sameSerialAction = String.Empty Then
                _sameSerialAction = "Nothing"
            End If

            If _creditLimitAction = String.Empty Then
                _creditLimitAction = "Warn"
            End If

            If _billingInvoiceType = "" Then
                _billingInvoiceType = "GST"
            End If

            If _invoiceMechanism = "" Then
                _invoiceMechanism = "General"
            End If

            If _productSearchBy = "" Then
                _productSearchBy = "Item Tag"
            End If

            If _saleLinking = "" Then
                _saleLinking = "0"
            End If

            ' The connection is opened here and closed on every exit path below, either after an
            ' error or after the commit.
            _connection.Open()

            Dim ber As SqlCeTransaction
            ' One transaction covers the AppSettings update and all ten AppConfig writes, and
            ' every command below is bound to it through .Transaction.
            ber = _connection.BeginTransaction()

            ' The UPDATE has no WHERE clause, so it writes the same eleven values into every row
            ' of AppSettings.
            Dim bed As String = "Update AppSettings SET QuickAdd = @QuickAdd, QtyDecimalAllowed = @QtyDecimalAllowed, InvoiceType = @InvoiceType, InvoiceTypeOptional = @InvoiceTypeOptional, RoundoffTotal = @RoundoffTotal, SalePriceTaxExclude = @SalePriceTaxExclude, ProductSearchBy = @ProductSearchBy, SaleLinking = @SaleLinking, CanChangeLinking = @CanChangeLinking, CreditLimitAction = @CreditLimitAction, SameSerialAction = @SameSerialAction"

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed
                    ' AddWithValue infers each parameter's type from the field's current value, so
                    ' Boolean fields such as _quickAdd go in as Boolean parameters and the combo
                    ' box fields as text.
                    .Parameters.AddWithValue("@QuickAdd", _quickAdd)
                    .Parameters.AddWithValue("@QtyDecimalAllowed", _qtyDecimalAllowed)
                    ' InvoiceType comes from BillingDocTypeComboBox through _billingInvoiceType, and
                    ' ProductSearchBy from BillingItemSearchComboBox through _productSearchBy. The
                    ' field names do not match the columns they fill.
                    .Parameters.AddWithValue("@InvoiceType", _billingInvoiceType)
                    ' _invoiceTypeOptional, _salePriceTaxExclude and _canChangeLinking are not
                    ' changed by any handler or combo box read in this file, so they are written
                    ' exactly as they stand when SaveSettings runs.
                    .Parameters.AddWithValue("@InvoiceTypeOptional", _invoiceTypeOptional)
                    .Parameters.AddWithValue("@RoundoffTotal", _roundoffTotal)
                    .Parameters.AddWithValue("@SalePriceTaxExclude", _salePriceTaxExclude)
                    .Parameters.AddWithValue("@ProductSearchBy", _productSearchBy)
                    .Parameters.AddWithValue("@SaleLinking", _saleLinking)
                    .Parameters.AddWithValue("@CanChangeLinking", _canChangeLinking)
                    .Parameters.AddWithValue("@CreditLimitAction", _creditLimitAction)
                    .Parameters.AddWithValue("@SameSerialAction", _sameSerialAction)

                    ' If the statement throws, the transaction is rolled back before anything is
                    ' reported, so nothing from this save reaches the database.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        ' A failed rollback has its own path: the connection is closed, the
                        ' rollback exception is logged instead of the original one, the user is
                        ' told to retry, and the method returns.
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            ' LogEvent gets the first 250 characters of the exception text, a
                            ' level and a label naming the step. The RB suffix marks a failed
                            ' rollback rather than a failed statement.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        ' After a good rollback the connection is closed and the user is told to
                        ' retry. Exit Sub then skips every later statement, the commit, the
                        ' existence-flag updates and the dashboard reload. The command is still
                        ' disposed, because leaving the Using block disposes it.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 1")
                        Exit Sub
                    End Try

                End With

            End Using

            ' bed is cleared before it is built again, so it holds only the text of the next
            ' statement.
            bed = String.Empty

            ' _invoiceMechanismExists tells whether an INVOICE MECHANISM row is already in
            ' AppConfig. True gives an UPDATE keyed on ConfigType, and False gives an INSERT that
            ' adds the row on the first save.
            If _invoiceMechanismExists = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed
                    ' Unlike the later options, this value is the engine text taken from
                    ' EngineComboBox rather than YES or NO.
                    .Parameters.AddWithValue("@ConfigValue", _invoiceMechanism)
                    .Parameters.AddWithValue("@ConfigType", "INVOICE MECHANISM")

                    ' Failures here log under the label Billing Settings 2. The AppSettings update
                    ' has already run inside the same transaction, so the rollback undoes it too.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 2")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' For each option below, one field picks UPDATE or INSERT and a different field holds
            ' the value. Here _showImageExists picks the statement and _isOption43 gives YES or
            ' NO. The two must not be swapped.
            If _showImageExists = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    ' The toggle's Boolean is stored as the text YES or NO in ConfigValue, not as
                    ' a bit.
                    If _isOption43 = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "SHOW IMAGE DURING INVOICE")

                    ' A failure at this third statement also rolls back the AppSettings update and
                    ' the INVOICE MECHANISM write.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 3")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _salePriceChangeExists being True means the SALE PRICE CHANGE row exists and gets UPDATE.
            If _salePriceChangeExists = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    ' _isOption46 is the field that ToggleSalePriceChange flips, so an unchecked
                    ' button stores NO.
                    If _isOption46 = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "SALE PRICE CHANGE")

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 4")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _isOption47 picks the statement for SHOW SERIAL NUMBER. Example: on a first save
            ' with _isOption47 False and _isOption48 True, this INSERTs ConfigValue YES with
            ' ConfigType SHOW SERIAL NUMBER. The commit then sets _isOption47 True, so a later
            ' save with the box unchecked runs UPDATE AppConfig SET ConfigValue = NO WHERE
            ' ConfigType = SHOW SERIAL NUMBER.
            If _isOption47 = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    ' _isOption48 is the field that ToggleShowSerial flips.
                    If _isOption48 = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "SHOW SERIAL NUMBER")

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 5")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _autosaveDelTermsExists picks the statement here and _autosaveDelTerms supplies the
            ' YES or NO value.
            If _autosaveDelTermsExists = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    If _autosaveDelTerms = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "AUTOSAVE DEL TERMS")

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 6")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _priceFromPurchaseExists picks the statement and _fourthToggleOn holds the PRICE FROM PURCHASE
            ' value.
            If _priceFromPurchaseExists = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    ' The value of _fourthToggleOn as held at save time is written as YES or NO.
                    ' No handler in this file changes it.
                    If _fourthToggleOn = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "PRICE FROM PURCHASE")

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 7")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _isOption56 picks the statement and _fifthToggleOn holds the LAST PURCHASE PRICE
            ' value.
            If _isOption56 = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    If _fifthToggleOn = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "LAST PURCHASE PRICE")

                    ' Failures of the LAST PURCHASE PRICE write log under the label Billing
                    ' Settings 8.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 8")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _isOption61 picks the statement and _lastFiveSalePrices holds the LAST 5 SALE TRAN value.
            If _isOption61 = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    If _lastFiveSalePrices = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "LAST 5 SALE TRAN")

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            ' Log entries from the LAST 5 SALE TRAN step carry the label Billing
                            ' Settings 7, the same label the PRICE FROM PURCHASE step uses.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 7")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _lastFivePurchaseExists picks the statement and _lastFivePurchasePrices holds the LAST 5 PURCHASE TRAN
            ' value.
            If _lastFivePurchaseExists = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    If _lastFivePurchasePrices = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "LAST 5 PURCHASE TRAN")

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            ' Log entries from the LAST 5 PURCHASE TRAN step carry the label
                            ' Billing Settings 8, the same label the LAST PURCHASE PRICE step
                            ' uses.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 8")
                        Exit Sub
                    End Try

                End With

            End Using

            bed = String.Empty

            ' _availableSerialsExists picks the statement and _eighthToggleOn holds the SHOW AVAILABLE SERIALS
            ' value.
            If _availableSerialsExists = True Then
                bed = bed + "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                bed = bed + "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If

            Using cmd As New SqlCeCommand()

                With cmd

                    .Transaction = ber
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = bed

                    ' _eighthToggleOn feeds the tenth and last AppConfig statement. A failure here
                    ' still rolls back all ten earlier statements.
                    If _eighthToggleOn = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If

                    .Parameters.AddWithValue("@ConfigType", "SHOW AVAILABLE SERIALS")

                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ber.Rollback()
                        Catch ex1 As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Billing Settings 9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Billing Settings 9")
                        Exit Sub
                    End Try

                End With

            End Using

            ' The commit is reached only when all eleven statements have succeeded.
            ' CommitMode.Immediate has SQL Server Compact flush the changes to the database file
            ' at commit time instead of leaving them to its deferred flush.
            ber.Commit(CommitMode.Immediate)

            ' The connection is closed once the work is committed, and the next save opens it
            ' again.
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If

            ' After the commit every AppConfig row exists, whether it was just updated or just
            ' inserted. All ten existence flags are therefore set True, so the next save from this
            ' form uses UPDATE for each. A flag left False would run INSERT again for a ConfigType
            ' that already has a row.
            _invoiceMechanismExists = True
            _showImageExists = True
            _salePriceChangeExists = True
            _isOption47 = True
            _autosaveDelTermsExists = True
            _priceFromPurchaseExists = True
            _isOption56 = True
            _isOption61 = True
            _lastFivePurchaseExists = True
            _availableSerialsExists = True

            ' Called only after a successful commit, so the DashboardForm default instance loads
            ' settings once the new values are stored. A failed save returns earlier and never
            ' reaches this call.
            My.Forms.DashboardForm.LoadSettings()

        End If

    End Sub

    ''' <summary>
    ''' A change to the engine selection only marks the form as changed here. The selected engine is
    ''' read from EngineComboBox when SaveSettings runs.
    ''' </summary>
    Private Sub HandleSettingChanged(sender As Object, e As EventArgs) _
        Handles EngineComboBox.SelectedIndexChanged

        ' Every handler in this file sets _hasPendingTaskTwo, and none of them clears it.
        _hasPendingTaskTwo = True

    End Sub

    ''' <summary>
    ''' Each toggle handler below follows one pattern: flip the Boolean field, show the checked or
    ''' unchecked icon that matches the new value, and set _hasPendingTaskTwo. The icon follows the
    ''' new value, so the button image and the field stay in step as long as they start matched.
    ''' </summary>
    Private Sub ToggleQuickAdd(sender As Object, e As EventArgs) Handles QuickBillingCheckButton.Click

        ' Select Case on a Boolean has exactly two arms: True turns the option off and False turns
        ' it on.
        Select Case _quickAdd
            Case True
                _quickAdd = False
                QuickBillingCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _quickAdd = True
                QuickBillingCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select

        ' _quickAdd goes into the QuickAdd column of AppSettings on the next save.
        _hasPendingTaskTwo = True

    End Sub

    Private Sub ToggleShowImage(sender As Object, e As EventArgs) Handles ItemImageCheckButton.Click

        ' _isOption43 becomes the YES or NO stored under SHOW IMAGE DURING INVOICE, while
        ' _showImageExists decides UPDATE or INSERT.
        Select Case _isOption43
            Case True
                _isOption43 = False
                ItemImageCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _isOption43 = True
                ItemImageCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select

        _hasPendingTaskTwo = True

    End Sub

    Private Sub ToggleQtyDecimalAllowed(sender As Object, e As EventArgs) Handles AllowDecimalCheckButton.Click

        ' _qtyDecimalAllowed goes into the QtyDecimalAllowed column of AppSettings on the next
        ' save.
        Select Case _qtyDecimalAllowed
            Case True
                _qtyDecimalAllowed = False
                AllowDecimalCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _qtyDecimalAllowed = True
                AllowDecimalCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select

        _hasPendingTaskTwo = True

    End Sub

    Private Sub ToggleSalePriceChange(sender As Object, e As EventArgs) Handles BillingSalePriceChangeButton.Click

        ' _isOption46 becomes the YES or NO stored under SALE PRICE CHANGE.
        Select Case _isOption46
            Case True
                _isOption46 = False
                BillingSalePriceChangeButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _isOption46 = True
                BillingSalePriceChangeButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select

        _hasPendingTaskTwo = True

    End Sub

    Private Sub ToggleShowSerial(sender As Object, e As EventArgs) Handles SerialCheckButton.Click

        ' _isOption48 becomes the value of the SHOW SERIAL NUMBER row, whose choice between UPDATE
        ' and INSERT comes from _isOption47.
        Select Case _isOption48
            Case True
                _isOption48 = False
                SerialCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _isOption48 = True
                SerialCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select

        _hasPendingTaskTwo = True

    End Sub

    Private Sub ToggleRoundoffTotal(sender As Object, e As EventArgs) Handles BillingRoundOffTotalButton.Click

        ' _roundoffTotal goes into the RoundoffTotal column of AppSettings on the next save.
        Select Case _roundoffTotal
            Case True
                _roundoffTotal = False
                BillingRoundOffTotalButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
            Case False
                _roundoffTotal = True
                BillingRoundOffTotalButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End Select

        _hasPendingTaskTwo = True

    End Sub

End Class
