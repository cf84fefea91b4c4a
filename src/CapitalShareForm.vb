''' <summary>
''' A Windows Forms dialog that adds or edits one share entry for a capital account in the
''' CapitalAcRegister table. The caller sets _capitalAccountId and optionally _shareRecordId before
''' showing it. On load the form fills the share-type list and, when a record id is set, reads that
''' row into the controls. Saving validates the amount, checks rights and confirmation, then runs an
''' INSERT or UPDATE inside a transaction on the shared connection and returns DialogResult.OK. Key
''' handlers give Escape and Ctrl+S shortcuts and restrict the amount box to a decimal number.
''' </summary>
Public Class CapitalShareForm
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection object serves both LoadShareRecord and SaveButton_Click; each opens it and
    ''' closes it again.
    ''' </summary>
    Dim _connection As SqlServerCe.SqlCeConnection = New SqlServerCe.SqlCeConnection(_connectionString)
    ''' <summary>
    ''' An empty value means add mode; any other value is the Id of the row to load and update.
    ''' </summary>
    Friend _shareRecordId As String = String.Empty
    Friend _capitalAccountId As String = String.Empty
    Private Sub CapitalShareForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users holding the View right on global_date_lock cannot change the transaction date.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        ShareTypeComboBox.SelectedIndex = 0
        ' Types must be in the list before LoadShareRecord runs, because it selects the stored
        ' type by exact text match.
        LoadShareTypes()
        CurrencyLabel.Text = Defaults.CurrencySymbol
        If _shareRecordId <> String.Empty Then
            LoadShareRecord()
        End If
    End Sub
    Private Sub LoadShareTypes()
        ' Each lookup row contributes its first column as one item, appended after any items
        ' already in the combo box.
        Dim lddt As DataTable = BillingData.LoadLookupTable("bank")
        For i = 0 To lddt.Rows.Count - 1
            ShareTypeComboBox.Items.Add(lddt.Rows(i)(0).ToString())
        Next
        ShareTypeComboBox.SelectedIndex = 0
    End Sub
    Private Sub LoadShareRecord()
        _connection.Open()
        Dim query = "Select * from CapitalAcRegister where Id = @Id"
        Dim command As New SqlServerCe.SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", _shareRecordId)
        Dim dtrdr As SqlServerCe.SqlCeDataReader = command.ExecuteReader()
        If dtrdr.Read() Then

            If dtrdr("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = dtrdr("TranDate")
            End If

            If dtrdr("Amount") IsNot DBNull.Value Then
                AmountTextBox.Text = AppUtilities.FormatAmount(dtrdr("Amount"))
            End If

            If dtrdr("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = dtrdr("Remarks").ToString()
            End If

            ' Types are saved with a " Share" suffix (see the @TranType parameter), so the suffix
            ' is stripped to match a list item; a stored value such as "Cash Share" becomes
            ' "Cash". If no item matches, FindStringExact returns -1 and the selection is cleared.
            If dtrdr("TranType") IsNot DBNull.Value Then
                Dim storedType As String = dtrdr("TranType").ToString()
                If storedType.EndsWith(" Share") Then
                    storedType = storedType.Substring(0, storedType.Length - " Share".Length)
                End If
                ShareTypeComboBox.SelectedIndex = ShareTypeComboBox.FindStringExact(storedType)
            End If

        End If
        dtrdr.Close()
        _connection.Close()
        DatePicker.Focus()
    End Sub
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' In admin mode the form closes and only shows a notice; nothing is written.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' With a blank amount the error icon is shown and nothing is saved; the warning box
        ' appears only when ConfirmActions is on, and the save code lives entirely in the Else
        ' branch.
        If Trim(AmountTextBox.Text) = "" Then
            If (String.IsNullOrWhiteSpace(AmountTextBox.Text)) Then
                ErrorPictureBox.Visible = True
                AmountTextBox.Focus()
            Else
                ErrorPictureBox.Visible = False
            End If
            If (My.Forms.DashboardForm.ConfirmActions) Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ErrorPictureBox.Visible = False
            ' The same empty-id test that chose add or edit on load picks the required right here:
            ' Add for a new row, Update for an existing one.
            If _shareRecordId = String.Empty Then
                ' Add functionality
                Dim canAdd As Boolean = UserRights.IsAllowed("capital_account", "Add")
                If canAdd = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    ' The Yes/No prompt is shown only when ConfirmActions is on; otherwise the
                    ' save proceeds straight away.
                    If (My.Forms.DashboardForm.ConfirmActions) Then
                        Dim k As Integer = MessageBox.Show(String.Format("Are you sure to add share to this account '{0}' ?", _capitalAccountId), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If k = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' update functionalitiy
                Dim canUpdate As Boolean = UserRights.IsAllowed("capital_account", "Update")
                If canUpdate = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    If (My.Forms.DashboardForm.ConfirmActions) Then
                        Dim k As Integer = MessageBox.Show(String.Format("Are you sure to update share of this account '{0}' ?", _capitalAccountId), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If k = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            _connection.Open()
            Dim cmdtrx1 As SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
            Dim sql As String = String.Empty
            If _shareRecordId = String.Empty Then
                sql &= "INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode, Remarks, CreatedBy, CreatedOn) "
                sql &= "VALUES (@CapitalAcId, @CapitalAcName, @TranDate, @TranType, @Amount, @PayMode, @Remarks, @CreatedBy, @CreatedOn)"
            Else
                ' The update reuses the @CreatedBy and @CreatedOn values for UpdatedBy and
                ' UpdatedOn, and leaves the account and pay mode columns unchanged.
                sql &= "UPDATE CapitalAcRegister SET TranType = @TranType, TranDate = @TranDate, Amount = @Amount, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If
            Using cmd As SqlServerCe.SqlCeCommand = New SqlServerCe.SqlCeCommand()
                cmd.Transaction = cmdtrx1
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                With cmd
                    ' The same parameter set is bound for both statements; each statement uses
                    ' only the names it references.
                    .Parameters.AddWithValue("@Id", _shareRecordId)
                    .Parameters.AddWithValue("@CapitalAcId", _capitalAccountId)
                    .Parameters.AddWithValue("@CapitalAcName", _capitalAccountId)
                    ' Only the date part is kept, so a value picked at 14:35 is stored as midnight
                    ' of that day.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date()
                    ' The suffix added here is the one LoadShareRecord strips when reading the row
                    ' back.
                    .Parameters.AddWithValue("@TranType", ShareTypeComboBox.SelectedItem & " Share")
                    ' Val reads the leading numeric part of the text, so "12.50" is stored as
                    ' 12.5.
                    .Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@Remarks", RemarksTextBox.Text)
                    .Parameters.AddWithValue("@PayMode", System.DBNull.Value)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cmdtrx1.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "CShare 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "CShare 1 Save")
                    Exit Sub
                End Try
            End Using
            ' Immediate mode makes SQL Server Compact flush the committed change to the database
            ' file before returning.
            cmdtrx1.Commit(SqlServerCe.CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            ' Setting OK lets the calling form tell that a row was written and refresh its data.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            If _shareRecordId = String.Empty Then
                MessageBox.Show(String.Format(ShareTypeComboBox.SelectedItem & " Share Amount Saved Successfully!!", _capitalAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("Share Amount Updated Successfully!!", _capitalAccountId), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Escape closes the dialog without saving; Ctrl+S runs the same path as clicking Save.
    ''' </summary>
    Private Sub CapitalShareForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            Me.SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and the decimal point get through.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        ' A second decimal point is refused.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' Blocks a third decimal digit when the point is already in the text. For example,
            ' "12.50" has length 5 and the point at index 2, so p = 3 and a digit typed after the
            ' point is refused.
            ' "12.5" gives p = 2 and is accepted.
            Dim p As Integer = AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")
            ' The caret test still lets digits be typed before the point, so with the caret at
            ' index 0 in "12.50" typing 3 gives "312.50".
            If p = 3 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
