' Loads one alert row for a client account into the editing controls, lets the user change it and
' writes the changes back to AlertRegister. On load it takes the account and alert ids that
' DashboardForm hands over and clears them there, then ShowAlert reads the matching row. SaveAlert
' checks account state, update rights and required fields, runs an UPDATE inside a transaction,
' then refreshes the alert list on CustomerAccountForm and closes. The single connection field is
' shared and is opened and closed inside each method. Key handlers limit what can be typed, and
' Escape and Ctrl+S act on the whole form.
Imports System.Data.SqlServerCe

Public Class AlertEditForm
    Private connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by ShowAlert and SaveAlert, each of which opens it, so it has to be closed again
    ''' before the other method runs.
    ''' </summary>
    Private connection As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Both ids are set once in FormLoad and together key the SELECT and the UPDATE, so the save
    ''' writes back to the row that was loaded.
    ''' </summary>
    Private accountNo As String = String.Empty
    Private alertId As String = String.Empty

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' DashboardForm acts as a handoff: an empty SelectedId closes this form before any query runs.
    ''' </summary>
    Private Sub FormLoad() Handles MyBase.Load
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If My.Forms.DashboardForm.SelectedId = String.Empty Then
            Me.Close()
        Else
            accountNo = My.Forms.DashboardForm.SelectedId
            ' The handoff values are cleared once read, so a later open without a fresh selection
            ' closes at once instead of reusing stale ids.
            My.Forms.DashboardForm.SelectedId = String.Empty
            alertId = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            ShowAlert(alertId)
        End If
    End Sub

    Private Sub ShowAlert(ByVal id As String)
        Dim alertDate As String = String.Empty
        Dim amount As String = String.Empty
        connection.Open()
        ' AccountType is fixed to CLIENT here and in the UPDATE. If no row matches, the controls
        ' keep their designer defaults.
        Dim query As String = "Select * from AlertRegister where AccountId = @AccountId and Id = @Id and AccountType = @AccountType"
        Dim findCommand As New SqlCeCommand(query, connection)
        findCommand.Parameters.AddWithValue("Id", id)
        findCommand.Parameters.AddWithValue("AccountId", accountNo)
        findCommand.Parameters.AddWithValue("AccountType", "CLIENT")
        Dim reader As SqlCeDataReader
        reader = findCommand.ExecuteReader()
        If reader.Read Then
            If reader.Item("AlertDate") IsNot DBNull.Value Then
                AlertDatePicker.Value = CDate(reader.Item("AlertDate"))
            End If
            If reader.Item("Amount") IsNot DBNull.Value Then
                AmountTextBox.Text = reader.Item("Amount").ToString
            End If
            ' A null, empty or unlisted PayType falls back to index 0. For example, a stored value
            ' missing from the list makes FindStringExact return -1, and index 0 is then selected.
            If reader.Item("PayType") IsNot DBNull.Value Then
                If reader.Item("PayType").ToString = "" Then
                    PayTypeComboBox.SelectedIndex = 0
                Else
                    PayTypeComboBox.SelectedIndex = PayTypeComboBox.FindStringExact(reader.Item("PayType").ToString)
                    If PayTypeComboBox.SelectedIndex < 0 Then
                        PayTypeComboBox.SelectedIndex = 0
                    End If
                End If
            Else
                PayTypeComboBox.SelectedIndex = 0
            End If
            ' This runs after the pay type is set because setting SelectedIndex fires
            ' PayTypeChanged. For index 0 that handler clears the cheque text, so the stored
            ' cheque number is loaded afterwards and the label visibility follows whether a number
            ' exists.
            If reader.Item("ChequeNo") IsNot DBNull.Value Then
                If reader.Item("ChequeNo").ToString <> "" Then
                    ChequeNoTextBox.Text = reader.Item("ChequeNo").ToString
                    ChequeMandatoryLabel.Visible = True
                Else
                    ChequeNoTextBox.Text = ""
                    ChequeMandatoryLabel.Visible = False
                End If
            Else
                ChequeMandatoryLabel.Visible = False
            End If
            ' A null SendSMS leaves the box unchecked, the same as a false value.
            If reader.Item("SendSMS") IsNot DBNull.Value Then
                If CBool(reader.Item("SendSMS")) Then
                    SendSmsCheckBox.Checked = True
                Else
                    SendSmsCheckBox.Checked = False
                End If
            Else
                SendSmsCheckBox.Checked = False
            End If
        End If
        reader.Close()
        connection.Close()
        AlertDatePicker.Focus()
    End Sub

    ''' <summary>
    ''' The disabled-account and update-right guards run before validation. Either one shows a
    ''' message and stops without touching the database.
    ''' </summary>
    Private Sub SaveAlert() Handles SaveButton.Click
        If My.Forms.CustomerAccountForm.IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim canUpdate As Boolean = UserRights.IsAllowed("customer", "Update")
        If canUpdate = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim hasErrors As Boolean = False
        If Trim(AmountTextBox.Text) = "" Then
            hasErrors = True
            AmountErrorIcon.Visible = True
        Else
            AmountErrorIcon.Visible = False
        End If
        ' A cheque number is required only when the second pay type item is selected.
        If PayTypeComboBox.SelectedIndex = 1 And Trim(ChequeNoTextBox.Text) = "" Then
            hasErrors = True
            ChequeErrorIcon.Visible = True
        Else
            ChequeErrorIcon.Visible = False
        End If
        ' With errors and ConfirmActions off, no message appears and nothing is saved. Only the
        ' error icons show what is missing.
        If hasErrors Then
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' The Yes/No prompt appears only when ConfirmActions is on. Otherwise the update runs
            ' straight away.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                If MessageBox.Show("Are you sure to update alert?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
            Dim amount As String = Trim(AmountTextBox.Text)
            Dim payType As String = PayTypeComboBox.SelectedItem.ToString
            Dim chequeNo As String = Trim(ChequeNoTextBox.Text)
            Dim sendSms As Boolean = False
            If SendSmsCheckBox.Checked = True Then
                sendSms = True
            Else
                sendSms = False
            End If
            Dim query As String = String.Empty
            ' UpdatedBy and UpdatedOn take the @CreatedBy and @CreatedOn parameters. The parameter
            ' names are what bind the values, not the column names.
            query += "UPDATE AlertRegister SET AlertDate = @AlertDate, Amount = @Amount, PayType = @PayType, ChequeNo = @ChequeNo, SendSMS = @SendSMS, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
            query += "WHERE AccountType = @AccountType and AccountId = @AccountId and Id = @Id"
            connection.Open()
            Dim transaction As SqlCeTransaction
            transaction = connection.BeginTransaction
            Using updateCommand As New SqlCeCommand
                updateCommand.Transaction = transaction
                updateCommand.Connection = connection
                updateCommand.CommandType = CommandType.Text
                updateCommand.CommandText = query
                With updateCommand
                    .Parameters.AddWithValue("@Id", alertId)
                    ' .Date drops the time part, so only the calendar day is stored.
                    .Parameters.AddWithValue("@AlertDate", AlertDatePicker.Value.Date)
                    .Parameters.AddWithValue("@Amount", amount)
                    .Parameters.AddWithValue("@PayType", payType)
                    .Parameters.AddWithValue("@ChequeNo", chequeNo)
                    .Parameters.AddWithValue("@SendSMS", sendSms)
                    .Parameters.AddWithValue("@AccountId", accountNo)
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    ' A typed DateTime parameter carrying the local time of the save.
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        updateCommand.ExecuteNonQuery()
                        ' CommitMode.Immediate flushes the change to the database file before
                        ' Commit returns.
                        transaction.Commit(CommitMode.Immediate)
                        My.Forms.CustomerAccountForm.HasChanges = True
                        ' The connection is closed before the log entry, the message and the
                        ' refresh of CustomerAccountForm.
                        If connection.State = ConnectionState.Open Then
                            connection.Close()
                        End If
                        DatabaseLogging.LogEvent(String.Format("Alert successfully updated"), "User", "Member Dashboard Workout Save")
                        MessageBox.Show(String.Format("Alert Updated Successfully"), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        My.Forms.CustomerAccountForm.HasChanges = True
                        ' Reloads the alert list on the owning form so the edit shows there, then
                        ' returns focus to that form and closes this one.
                        My.Forms.CustomerAccountForm.LoadAlerts()
                        My.Forms.CustomerAccountForm.Focus()
                        Me.Close()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            If connection.State = ConnectionState.Open Then
                                connection.Close()
                            End If
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Member Dashboard Workout Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If connection.State = ConnectionState.Open Then
                            connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Member Dashboard Workout Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End With
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Escape returns focus to CustomerAccountForm and closes this form. Ctrl+S goes through
    ''' SaveButton, so every guard and validation in SaveAlert still applies.
    ''' </summary>
    Private Sub FormKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            My.Forms.CustomerAccountForm.Focus()
            Me.Close()
            e.Handled = True
        Else
            If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
                SaveButton.PerformClick()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the pay type without a cheque, so the cheque text is cleared and its mandatory
    ''' marker hidden.
    ''' </summary>
    Private Sub PayTypeChanged() Handles PayTypeComboBox.SelectedIndexChanged
        If PayTypeComboBox.SelectedIndex = 0 Then
            ChequeMandatoryLabel.Visible = False
            ChequeNoTextBox.Text = ""
        Else
            ChequeMandatoryLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys such as Backspace, and '.'. Char.IsNumber also accepts other
    ''' Unicode numeric characters.
    ''' </summary>
    Private Sub ChequeNoKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ChequeNoTextBox.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso (e.KeyChar <> ".") Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the amount to one '.' and at most two digits after it. For example, with "12.34" and
    ''' the caret after the point, the length 5 minus the point's index 2 gives 3, so a typed '5' is
    ''' rejected. With the caret before the point, digits are still accepted, giving "123.34".
    ''' </summary>
    Private Sub AmountKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso (e.KeyChar <> ".") Then
            e.Handled = True
            Exit Sub
        End If
        If AmountTextBox.Text.Contains(".") = True And e.KeyChar = "." Then e.Handled = True
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are marked handled, so the picker's date cannot be changed with these
    ''' keys.
    ''' </summary>
    Private Sub AlertDateKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles AlertDatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
