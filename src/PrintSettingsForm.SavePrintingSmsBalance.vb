' Saves the form's print options to the AppSettings table and to AppConfig key/value rows, and
' also handles the form's input filters, links to related forms, shortcut keys and a delayed SMS
' balance fetch. SaveSettings2 copies control values into form fields, opens the shared
' _connection and runs one AppSettings update followed by one AppConfig write per key, all under a
' single transaction. Each key uses its own _has… flag to choose UPDATE or INSERT, and all of
' those flags are set True after the commit. A failing step rolls everything back, closes the
' connection, shows an error, logs and leaves the method. The SMS fetch is split across calls:
' FetchSmsBalance arms SmsTimer and resets _countValue, and OnSmsPollTick later starts
' SmsBackgroundWorker.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

#Region "Functions"
    ''' <summary>
    ''' Writes every setting in one transaction, so either all of the keys below are stored or none
    ''' are. The commit is the only path that closes the connection normally, refreshes the
    ''' existence flags and reloads the dashboard.
    ''' </summary>
    Private Sub SaveSettings2()
        ' While _isLoaded is False the method returns without touching the database, so nothing is
        ' written while the form is still being filled in.
        If _isLoaded Then
            ' The link label's visible text is what gets stored as PrintInvType, so the label must
            ' show exactly the value the rest of the program reads back.
            Dim _PrintInvType As String = DocPrintSizeLinkLabel.Text
            _documentSignatory = AuthTextBox.Text
            _watermarkText = WatermarkTextBox.Text
            ' The counter text boxes are stored as strings. An empty box becomes NULL further down
            ' rather than an empty string.
            _invoiceCountCounter = CashPrintCountTextBox.Text
            _invoiceClientCounter = ClientPrintCountTextBox.Text
            ' The connection is a shared form field and must be closed on entry, because ADO.NET's
            ' Open throws on a connection that is already open. Every exit path below closes it
            ' again.
            _connection.Open()
            Dim oTran As SqlCeTransaction
            ' Every command below sets Transaction to this object, so a later failure also rolls
            ' back the AppSettings update made here.
            oTran = _connection.BeginTransaction
            ' Has no WHERE clause, so the three columns are set on every row of AppSettings.
            Dim sqlInsert As String = "Update AppSettings SET PrintInvType = @PrintInvType, WatermarkText = @WatermarkText, DirectPrint = @DirectPrint"
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    .Parameters.AddWithValue("@PrintInvType", _PrintInvType)
                    .Parameters.AddWithValue("@WatermarkText", _watermarkText)
                    ' _directPrint is not read from a control in this method. It holds whatever
                    ' value was last assigned to the field elsewhere on the form.
                    .Parameters.AddWithValue("@DirectPrint", _directPrint)
                    Try
                        ' This is the first write in the transaction. If it fails, nothing has
                        ' been changed yet and the rollback only discards this statement.
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        ' Either way the connection is closed. A failed rollback is logged under the
                        ' "RB" tag and ends the save there. A successful rollback shows the message
                        ' and logs the original exception.
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 1")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Resetting to empty first makes the following += act as a plain assignment for this
            ' step's SQL.
            sqlInsert = String.Empty
            ' The flag decides between UPDATE and INSERT for the "PRINT PAYMENT RECEIPT" key. An
            ' UPDATE that matches no row raises no error, so if the flag is True while the row is
            ' missing, the save succeeds but nothing is stored for this key.
            If _hasPaymentReceiptConfig Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    ' Uses the same oTran as the AppSettings step, so a rollback here also undoes
                    ' that earlier update.
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    ' The boolean is stored as the text "YES" or "NO", which is how all the on/off
                    ' keys in this method are written.
                    If _printPaymentReceipt = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "PRINT PAYMENT RECEIPT")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' The rollback covers every statement run so far in this method, not
                            ' only the failed one.
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 2")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same UPDATE-or-INSERT choice, now for the "ENABLE ZPL BARCODE" key.
            If _hasZplBarcodeConfig Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    ' Stores the combo box's SelectedItem as it is, instead of a YES/NO pair, so
                    ' the stored value is whichever entry is selected in the list.
                    .Parameters.AddWithValue("@ConfigValue", BarcodeEngineComboBox.SelectedItem)
                    .Parameters.AddWithValue("@ConfigType", "ENABLE ZPL BARCODE")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 3")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same pattern, for the "PRINT POS INVOICE" key.
            If _hasPosInvoiceConfig Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    ' This boolean field is written with the same "YES"/"NO" mapping as the other
                    ' flags.
                    If print_pos_bill_inv_config_yes = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "PRINT POS INVOICE")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 4")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same pattern, for the "PRINT RESTRO TOKEN" key.
            If _hasRestroTokenConfig Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    If _printRestroToken = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "PRINT RESTRO TOKEN")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rolls back all earlier steps, as in the first step. The logging tags
                            ' used here are the same as in the POS invoice step.
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 4")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same pattern, for the "PRINT TA KOT" key.
            If _hasTaKotConfig Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    If _printTaKot = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "PRINT TA KOT")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 4")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same pattern, for the "MULTILANG ITEM NAME" key.
            If _hasMultilangConfig Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    If _multilangItemName = True Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "MULTILANG ITEM NAME")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 5")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' Stores the signatory text taken from AuthTextBox at the top of the method. An empty
            ' box is saved as an empty string here, unlike the counters, which are saved as NULL.
            If _documentSignatoryExists Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    .Parameters.AddWithValue("@ConfigValue", _documentSignatory)
                    .Parameters.AddWithValue("@ConfigType", "DOCUMENT SIGNATORY")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 6")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same pattern, for the "INVOICE COUNT COUNTER" key, whose value is taken from
            ' CashPrintCountTextBox.
            If _hasInvoiceCountCounter Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    ' An empty box is stored as NULL. For example, a cleared box gives
                    ' DBNull.Value, while "2" is stored as the text "2". The key-press filter
                    ' below only lets digits and control keys be typed.
                    If _invoiceCountCounter = String.Empty Then
                        .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ConfigValue", _invoiceCountCounter)
                    End If
                    .Parameters.AddWithValue("@ConfigType", "INVOICE COUNT COUNTER")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 7")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same pattern, for the "INVOICE COUNT CLIENT" key, whose value is taken from
            ' ClientPrintCountTextBox.
            If _hasInvoiceCountClient Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    ' Uses the same empty-to-NULL rule as the cash counter above.
                    If _invoiceClientCounter = String.Empty Then
                        .Parameters.AddWithValue("@ConfigValue", DBNull.Value)
                    Else
                        .Parameters.AddWithValue("@ConfigValue", _invoiceClientCounter)
                    End If
                    .Parameters.AddWithValue("@ConfigType", "INVOICE COUNT CLIENT")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 8")
                        Exit Sub
                    End Try
                End With
            End Using

            sqlInsert = String.Empty
            ' The same pattern, for the "INVOICE ITEM GROUP" key, whose value is the selected item
            ' of _cmbprintinggenitemgroup.
            If _hasInvoiceItemGroup Then
                sqlInsert += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                sqlInsert += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using sqlcmd As New SqlCeCommand
                With sqlcmd
                    .Transaction = oTran
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = sqlInsert
                    .Parameters.AddWithValue("@ConfigValue", _cmbprintinggenitemgroup.SelectedItem)
                    .Parameters.AddWithValue("@ConfigType", "INVOICE ITEM GROUP")
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            oTran.Rollback()
                        Catch exc As Exception
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            DatabaseLogging.LogEvent(exc.ToString.Substring(0, 250), "Error", "Printing Gen 9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Gen 9")
                        Exit Sub
                    End Try
                End With
            End Using

            ' This line is reached only if all ten writes succeeded. CommitMode.Immediate makes
            ' SQL Server Compact flush the changes to the database file during the commit, instead
            ' of deferring the flush.
            oTran.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            ' Every key now has a row, either updated or just inserted, so the next save takes the
            ' UPDATE branch for all of them. Without this, a second save in the same session would
            ' run INSERT again for keys that were first created by this save.
            _hasPaymentReceiptConfig = True
            _hasZplBarcodeConfig = True
            _hasPosInvoiceConfig = True
            _hasMultilangConfig = True
            _documentSignatoryExists = True
            _hasInvoiceCountCounter = True
            _hasInvoiceCountClient = True
            _hasInvoiceItemGroup = True
            _hasTaKotConfig = True
            _hasRestroTokenConfig = True
            ' Called only after a successful commit, so the dashboard never reloads after a failed
            ' or rolled-back save.
            DashboardForm.LoadSettings()
        End If
    End Sub
    ''' <summary>
    ''' These TextChanged handlers only set _hasPendingTaskFive. None of them writes anything to the
    ''' database.
    ''' </summary>
    Private Sub OnSettingTextChanged(sender As Object, e As EventArgs) Handles WatermarkTextBox.TextChanged
        _hasPendingTaskFive = True
    End Sub

    Private Sub OnAuthTextChanged(sender As Object, e As EventArgs) Handles AuthTextBox.TextChanged
        _hasPendingTaskFive = True
    End Sub
    Private Sub OnCashPrintCountChanged(sender As Object, e As EventArgs) Handles CashPrintCountTextBox.TextChanged
        _hasPendingTaskFive = True
    End Sub
    Private Sub OnClientPrintCountChanged(sender As Object, e As EventArgs) Handles ClientPrintCountTextBox.TextChanged
        _hasPendingTaskFive = True
    End Sub

    ''' <summary>
    ''' Blocks any typed character that is neither a number nor a control key, so Backspace still
    ''' works. Char.IsNumber also accepts Unicode numeric characters, not only 0 to 9.
    ''' </summary>
    Private Sub OnNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles CashPrintCountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same filter as the cash count box, for the client count box.
    ''' </summary>
    Private Sub OnNumericKeyPressSecond(sender As Object, e As KeyPressEventArgs) Handles ClientPrintCountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the form without blocking (modeless), owned by this form. The Visible check means a
    ''' second click does not call Show again on a form that is already open.
    ''' </summary>
    Private Sub ShowFirstLinkForm(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PosDocumentPrintToolLink.LinkClicked
        If Not PosManagerForm.Visible Then
            PosManagerForm.Show(Me)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same show-once pattern as the link above, for HeaderPrintSetupForm.
    ''' </summary>
    Private Sub ShowSecondLinkForm(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles A4A5DocumentPrintToolLink.LinkClicked
        If Not HeaderPrintSetupForm.Visible Then
            HeaderPrintSetupForm.Show(Me)
        End If
    End Sub
    ''' <summary>
    ''' Modifiers must be exactly Control, so Ctrl+Shift+F10 does not open the advanced settings.
    ''' Escape gives focus back to DashboardForm before this form closes.
    ''' </summary>
    Private Sub OnFormKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F10 Then
            If Not MiscConfigurationForm.Visible Then
                MiscConfigurationForm.Show(Me)
            End If
            ' Marks the key as handled so it is not processed further after opening the advanced
            ' form.
            e.Handled = True
        Else
            ' Escape is checked only when the Ctrl+F10 test failed, so the two shortcuts never
            ' both fire on one key press.
            If e.KeyCode = Keys.Escape Then
                DashboardForm.Focus()
                Me.Close()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and the "." character. The period check applies only after the
    ''' digit and control tests have rejected the key, so for example "a" is blocked while "." gets
    ''' through. Nothing here limits how many periods can be typed.
    ''' </summary>
    Private Sub OnDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles DecimalValueTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            If Not e.KeyChar = "." Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a new TcsRatesForm on every click and shows it modally, so this form is blocked
    ''' until that dialog is closed.
    ''' </summary>
    Private Sub ShowTcsRatesDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkManageTCS2.LinkClicked
        Dim _TcsRates As New TcsRatesForm
        _TcsRates.ShowDialog()
    End Sub

    ''' <summary>
    ''' Both branches apply the same Defaults.ShowMrp check, so admin mode does not change the
    ''' outcome. The registration dialog opens only when ShowMrp is True, and otherwise the
    ''' limited-version message is shown and the method returns.
    ''' </summary>
    Private Sub ShowPaidFeatureDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkResetGSPDataEWay2.LinkClicked
        If AccessControl.IsAdminMode Then
            If Not Defaults.ShowMrp Then
                MessageBox.Show("Oops!! It seems that you are trying to use paid feature." & Environment.NewLine & Environment.NewLine & _
                                "You are using limited version of this application which is available free of cost. However, you may activate license to use full version without any limitations.", "Limited Version Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            If Not Defaults.ShowMrp Then
                MessageBox.Show("Oops!! It seems that you are trying to use paid feature." & Environment.NewLine & Environment.NewLine & _
                                "You are using limited version of this application which is available free of cost. However, you may activate license to use full version without any limitations.", "Limited Version Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' A new registration form is created on each click and shown modally.
        Dim gspRegister As New EwayBillGspRegisterForm
        gspRegister.ShowDialog()
    End Sub

    Private Sub OnSmsBalanceLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles RefreshCreditLink.LinkClicked
        ' The link only starts the fetch sequence. The actual request runs later on
        ' SmsBackgroundWorker, after the timer has ticked a few times.
        FetchSmsBalance()
    End Sub

    ''' <summary>
    ''' Prepares the SMS balance display and arms SmsTimer. It does not fetch the balance itself. In
    ''' admin mode it hides the credit purchase controls and the refresh link, then returns without
    ''' fetching.
    ''' </summary>
    Private Sub FetchSmsBalance()
        If AccessControl.IsAdminMode Then
            CreditPurchaseCombo.Visible = False
            SmsBuyButton.Visible = False
            RefreshCreditLink.Visible = False
            Exit Sub
        End If
        ' Resets the purchase combo to its first entry, which requires the combo to hold at least
        ' one item.
        CreditPurchaseCombo.SelectedIndex = 0
        LoadNotificationSettings()
        ' The internet check runs after the combo reset and the settings load, so those two steps
        ' still happen when the connection is down.
        If Not AppUtilities.IsInternetAvailable() Then
            MessageBox.Show("Internet connection not available!! Unable to fetch sms balance.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A worker that is still busy from an earlier request blocks a new start. In that case the
        ' timer stays as it is and the user is asked to try again.
        If Not SmsBackgroundWorker.IsBusy Then
            ' Hides the balance label behind the loading image until the worker finishes.
            ' _isOption118 is set to True and _countValue is reset to 0 so that the tick handler
            ' counts from the start again.
            SmsTimer.Enabled = True
            SmsBalanceLabel.Visible = False
            SmsLoadingImage.Visible = True
            _isOption118 = True
            _countValue = 0
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Counts timer ticks and starts the worker once _countValue is above 3. Starting from 0, the
    ''' first four ticks raise it to 1, 2, 3 and 4, so the worker starts on the fifth tick. The
    ''' timer is then disabled, so RunWorkerAsync is called only once per arming.
    ''' </summary>
    Private Sub OnSmsPollTick(sender As Object, e As EventArgs) Handles SmsTimer.Tick
        If _countValue > 3 Then
            SmsBackgroundWorker.RunWorkerAsync()
            ' Disabling the timer right after the start stops later ticks from calling
            ' RunWorkerAsync again while the worker is still busy, which would throw.
            SmsTimer.Enabled = False
        End If
        ' The counter also increments on the tick that starts the worker. Since FetchSmsBalance
        ' resets it to 0 before re-arming the timer, this extra increment has no effect.
        _countValue += 1
    End Sub

#End Region

End Class
