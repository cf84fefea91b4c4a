' Implements a dialog that adds or edits one row of the CapitalAcRegister table for a single
' capital account, and the caller sets the Friend fields before showing it. On load it fills the
' pay-mode list from the "bank" lookup table and, when an entry id is set, copies that stored row
' into the controls. The transaction type decides whether a pay mode is needed, both when enabling
' the combo box and when checking before a save. Saving checks the amount, the pay mode and the
' user's rights, then runs one INSERT or UPDATE inside a transaction on the shared connection,
' which is opened and closed around each use.
Imports System.Data.SqlServerCe

Public Class CapitalEntryForm
    ''' <summary>
    ''' LoadEntry and SaveButton_Click both use this connection; each opens it and closes it again,
    ''' so it is closed between calls.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    Dim _sqlConnection As New SqlCeConnection(_connectionString)

    ''' <summary>
    ''' Empty means a new entry, and any other value is the Id of the row to edit. It selects INSERT
    ''' or UPDATE, the Add or Update right checked, and the wording of the messages.
    ''' </summary>
    Friend _entryId As String = String.Empty
    ''' <summary>
    ''' Written to both CapitalAcId and CapitalAcName on insert and shown in the confirmation and
    ''' success messages; _accountTitle only sets the window caption.
    ''' </summary>
    Friend _accountName As String = String.Empty
    Friend _accountTitle As String = String.Empty

    Private Sub CapitalEntryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' When the user holds View on "global_date_lock", the date cannot be changed.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        PayModeComboBox.SelectedIndex = 0
        ' Changing the selection raises TransactionTypeComboBox_SelectedIndexChanged, so the
        ' pay-mode combo is enabled or disabled for the first type before any entry is loaded.
        TransactionTypeComboBox.SelectedIndex = 0
        Me.Text = "Capital Entry - " + _accountTitle
        LoadPayModes()
        CurrencyLabel.Text = Defaults.CurrencySymbol
        If _entryId <> String.Empty Then
            LoadEntry()
        End If
    End Sub

    ''' <summary>
    ''' Appends the first column of each lookup row after any items already in the list. Index 0 is
    ''' treated as "no pay mode": saving flags SelectedIndex &lt;= 0 as missing and stores NULL for
    ''' it.
    ''' </summary>
    Private Sub LoadPayModes()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt.Rows.Count - 1
            PayModeComboBox.Items.Add(dt.Rows(i)(0).ToString())
        Next
        PayModeComboBox.SelectedIndex = 0
    End Sub

    Private Sub LoadEntry()
        _sqlConnection.Open()
        Dim sql = "Select * from CapitalAcRegister where Id = @Id"
        Dim _Sqlcmd As New SqlCeCommand(sql, _sqlConnection)
        _Sqlcmd.Parameters.AddWithValue("Id", _entryId)
        Dim _Sqlreader As SqlCeDataReader = _Sqlcmd.ExecuteReader
        If _Sqlreader.Read Then
            ' Only non-null columns overwrite the controls, so null columns keep the defaults set
            ' in the Load handler.
            If _Sqlreader("TranDate") IsNot DBNull.Value Then DatePicker.Value = _Sqlreader("TranDate")
            If _Sqlreader("Amount") IsNot DBNull.Value Then AmountTextBox.Text = AppUtilities.FormatAmount(_Sqlreader("Amount"))
            If _Sqlreader("Remarks") IsNot DBNull.Value Then RemarksTextBox.Text = _Sqlreader("Remarks").ToString
            If _Sqlreader("TranType") IsNot DBNull.Value Then TransactionTypeComboBox.SelectedItem = _Sqlreader("TranType").ToString
            If _Sqlreader("PayMode") IsNot DBNull.Value Then
                ' FindStringExact returns -1 when the stored text is not in the list, which clears
                ' the selection; a later save then treats the pay mode as missing when the type
                ' needs one.
                PayModeComboBox.SelectedIndex = PayModeComboBox.FindStringExact(_Sqlreader("PayMode"))
            Else
                ' A stored NULL pay mode locks the combo, but picking a transaction type
                ' afterwards can enable it again through the SelectedIndexChanged handler.
                PayModeComboBox.Enabled = False
            End If
        End If

        ' The reader is closed before its connection, so the connection is free for a later save.
        _Sqlreader.Close()
        _sqlConnection.Close()
        DatePicker.Focus()
    End Sub

    Private Sub TransactionTypeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TransactionTypeComboBox.SelectedIndexChanged
        ' Only "Capital Introduced" and "Drawings" take a pay mode; an item not listed here leaves
        ' the Enabled state as it was. SaveButton_Click repeats the same mapping in its pMode
        ' check, so the two must be changed together.
        Select Case TransactionTypeComboBox.SelectedItem
            Case "Capital Introduced"
                PayModeComboBox.Enabled = True
            Case "Capital Interest"
                PayModeComboBox.Enabled = False
            Case "Drawings"
                PayModeComboBox.Enabled = True
            Case "Drawings Interest"
                PayModeComboBox.Enabled = False
            Case "Current Year Profit"
                PayModeComboBox.Enabled = False
            Case "Current Year Loss"
                PayModeComboBox.Enabled = False
        End Select
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' With an empty amount nothing is saved either way; the warning box and early exit only
        ' happen when ConfirmActions is on, and otherwise the method simply reaches its end.
        If Trim(AmountTextBox.Text) = "" Then
            If Trim(AmountTextBox.Text) = "" Then
                AmountErrorIcon.Visible = True
                AmountTextBox.Focus()
            Else
                AmountErrorIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            AmountErrorIcon.Visible = False

            Dim pMode As Boolean = False

            Select Case TransactionTypeComboBox.SelectedItem
                Case "Capital Introduced"
                    pMode = True
                Case "Capital Interest"
                    pMode = False
                Case "Drawings"
                    pMode = True
                Case "Drawings Interest"
                    pMode = False
                Case "Current Year Profit"
                    pMode = False
                Case "Current Year Loss"
                    pMode = False
            End Select

            ' A required pay mode left at index 0 or with no selection blocks the save, whether or
            ' not the warning is shown.
            If pMode = True And PayModeComboBox.SelectedIndex <= 0 Then
                PayModeErrorIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

            Else
                PayModeErrorIcon.Visible = False

                If _entryId = String.Empty Then
                    If Not UserRights.IsAllowed("capital_account", "Add") Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        If My.Forms.DashboardForm.ConfirmActions Then
                            ' Placeholder {1} is the transaction type and {0} the account name,
                            ' e.g. "Are you sure to add 'Drawings' entry to this account 'ABC'?";
                            ' answering No leaves the form open.
                            If MessageBox.Show(String.Format("Are you sure to add '{1}' entry to this account '{0}'?", _accountName, TransactionTypeComboBox.SelectedItem), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                        End If
                    End If
                Else
                    If Not UserRights.IsAllowed("capital_account", "Update") Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        If My.Forms.DashboardForm.ConfirmActions Then
                            If MessageBox.Show(String.Format("Are you sure to update '{1}' entry of this account '{0}'?", _accountName, TransactionTypeComboBox.SelectedItem), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                        End If
                    End If
                End If

                ' Stays empty when index 0 or nothing is selected and is then stored as NULL.
                ' "Card Payment" is saved as "Card"; every other item is saved as its own text.
                Dim tpm As String = String.Empty
                If PayModeComboBox.SelectedIndex > 0 Then
                    Select Case PayModeComboBox.SelectedItem
                        Case "Cash"
                            tpm = "Cash"
                        Case "Cheque"
                            tpm = "Cheque"
                        Case "Card Payment"
                            tpm = "Card"
                        Case "Mobile Wallet"
                            tpm = "Mobile Wallet"
                        Case "Demand Draft"
                            tpm = "Demand Draft"
                        Case "Bank Transfer"
                            tpm = "Bank Transfer"
                        Case Else
                            tpm = PayModeComboBox.SelectedItem.ToString
                    End Select
                End If

                _sqlConnection.Open()

                Dim sqlTrans = _sqlConnection.BeginTransaction
                Dim Sql As String = String.Empty

                If _entryId = String.Empty Then
                    Sql += "INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode, Remarks, CreatedBy, CreatedOn) "
                    Sql += "VALUES (@CapitalAcId, @CapitalAcName, @TranDate, @TranType, @Amount, @PayMode, @Remarks, @CreatedBy, @CreatedOn)"
                Else
                    ' The update keeps CapitalAcId, CapitalAcName and the Created columns as they
                    ' are, and writes the @CreatedBy and @CreatedOn values into UpdatedBy and
                    ' UpdatedOn.
                    Sql += "UPDATE CapitalAcRegister SET TranDate = @TranDate, TranType = @TranType, Amount = @Amount, PayMode = @PayMode, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
                End If


                Using cmd As New SqlCeCommand()
                    With cmd
                        .Transaction = sqlTrans
                        .Connection = _sqlConnection
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        ' Both statements receive the full parameter set; @Id is only referenced
                        ' by the UPDATE text.
                        .Parameters.AddWithValue("@Id", _entryId)
                        .Parameters.AddWithValue("@CapitalAcId", _accountName)
                        .Parameters.AddWithValue("@CapitalAcName", _accountName)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                        .Parameters.AddWithValue("@TranType", TransactionTypeComboBox.SelectedItem)
                        ' Val reads the leading numeric part of the text, e.g. "250.75" gives
                        ' 250.75; the KeyPress filter below keeps the text to digits and at most
                        ' one dot.
                        .Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                        .Parameters.AddWithValue("@Remarks", RemarksTextBox.Text)
                        If tpm = String.Empty Then
                            .Parameters.AddWithValue("@PayMode", DBNull.Value)
                        Else
                            .Parameters.AddWithValue("@PayMode", tpm)
                        End If
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' The transaction is rolled back before the connection is closed, so a
                            ' failed statement leaves no partial row.
                            sqlTrans.Rollback()
                        Catch ex_rb As Exception
                            DatabaseLogging.LogEvent(ex_rb.ToString.Substring(0, 250), "Error", "CAdd 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "CAdd 1 Save")
                        Exit Sub
                    End Try
                End Using
                ' CommitMode.Immediate writes the change to the database file at commit time
                ' rather than later.
                sqlTrans.Commit(CommitMode.Immediate)

                If _sqlConnection.State = ConnectionState.Open Then _sqlConnection.Close()

                ' Lets a caller that shows this form as a dialog see that a row was saved.
                Me.DialogResult = DialogResult.OK

                If _entryId = String.Empty Then
                    MessageBox.Show(String.Format("Capital Account '{0}' Entry Saved Successfully!!", _accountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(String.Format("Capital Account '{0}' Entry Updated Successfully!!", _accountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                Me.Close()

            End If
        End If
    End Sub

    Private Sub CapitalEntryForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        ' Modifiers must be exactly Control, so Ctrl+Shift+S does not trigger a save; PerformClick
        ' runs the same checks as the button.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Digits, control keys such as Backspace, and the dot are the only characters that can
        ' pass.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' A second dot is refused once the text already has one.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' This blocks a third decimal digit. For "12.34", length 5 minus dot index 2 gives 3,
            ' so a keypress after the dot is refused.
            If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
                e.Handled = True
            End If
        End If
    End Sub

End Class
