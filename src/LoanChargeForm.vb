' Adds or edits one charge row in LoanAcRegister for a single loan account. The caller sets
' LoanId, LoanAccountNo and LoanAccountName before showing the form. On load, bank names are
' appended to the pay-mode list and, when LoanId is set, the existing row is read into the
' controls. Saving checks the amount, the user's rights and an optional confirmation, then runs an
' INSERT or UPDATE inside a transaction on the shared connection and closes with DialogResult OK.
' The amount box accepts only digits and one decimal point with at most two decimals.
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Public Class LoanChargeForm
    ''' <summary>
    ''' One connection object is shared by bind_Control and SaveButton_Click, and each of them opens
    ''' and closes it around its own work.
    ''' </summary>
    Dim compconn As String = BillingData.GetConnectionString()
    Dim connctn As New SqlCeConnection(compconn)
    ''' <summary>
    ''' An empty value means a new charge is added. Any other value is the Id of the LoanAcRegister
    ''' row to edit.
    ''' </summary>
    Friend LoanId As String = String.Empty
    ''' <summary>
    ''' Stored as LoanAcId and shown in the confirmation and success messages.
    ''' </summary>
    Friend LoanAccountNo As String = String.Empty
    Friend LoanAccountName As String = String.Empty
    Private Sub LoanChargeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set the form icon to show on the title bar
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        'Code to check global lock
        If (UserRights.IsAllowed("global_date_lock", "View")) Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        ' Setting index 0 needs at least one item already in each combo from the designer, because
        ' load_ledger has not added bank names yet.
        LoanReceivedInCombo.SelectedIndex = 0
        ChargeTypeCombo.SelectedIndex = 0
        load_ledger()
        Me.Text = "Loan Charges" & " - " & LoanAccountName
        CurrencyLabel.Text = Defaults.CurrencySymbol
        'Bind controls in edit scenario
        If (Not LoanId = String.Empty) Then
            bind_Control()
        End If
    End Sub
    Private Sub load_ledger()
        ' Column 0 of each bank lookup row is appended after the fixed pay modes, then the
        ' selection goes back to the first item.
        Dim bankdt As DataTable = BillingData.LoadLookupTable("bank")
        For ik As Integer = 0 To bankdt.Rows.Count - 1
            LoanReceivedInCombo.Items.Add(bankdt.Rows(ik).Item(0).ToString)
        Next
        LoanReceivedInCombo.SelectedIndex = 0
    End Sub
#Region "Bind Ledger Amount Detail"
    ''' <summary>
    ''' Columns that are null leave their control unchanged. If a stored TranType or PayMode has no
    ''' exact match, FindStringExact returns -1 and the selection is cleared.
    ''' </summary>
    Private Sub bind_Control()
        connctn.Open()
        Dim qry As String = "Select * from LoanAcRegister where Id = @Id"
        Dim cmd = New SqlCeCommand(qry, connctn)
        cmd.Parameters.AddWithValue("Id", LoanId)
        Dim dr = cmd.ExecuteReader
        If (dr.Read) Then
            If (Not dr("TranDate") Is DBNull.Value) Then
                DatePicker.Value = CDate(dr("TranDate"))
            End If
            If (Not dr("TotalAmt") Is DBNull.Value) Then
                AmountTextBox.Text = AppUtilities.FormatAmount(CDec(dr("TotalAmt")))
            End If
            If Not dr("TranType") Is DBNull.Value Then
                ChargeTypeCombo.SelectedIndex = ChargeTypeCombo.FindStringExact(dr("TranType"))
            End If
            If Not dr("PayMode") Is DBNull.Value Then
                LoanReceivedInCombo.SelectedIndex = LoanReceivedInCombo.FindStringExact(dr("PayMode"))
            End If
        End If
        dr.Close()
        connctn.Close()
        DatePicker.Focus()
    End Sub
#End Region
#Region "Save and Update Loan Charges"
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' In admin mode the form closes without saving anything.
        If (AccessControl.IsAdminMode) Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'Check for blank transaction
        If Trim(AmountTextBox.Text) = "" Then
            If Trim(AmountTextBox.Text) = "" Then
                ErrorAmountPicture.Visible = True
                AmountTextBox.Focus()
            Else
                ErrorAmountPicture.Visible = False
            End If
            If (My.Forms.DashboardForm.ConfirmActions) Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ErrorAmountPicture.Visible = False
            ' A new charge needs the Add right and an edit needs the Update right. Answering No to
            ' the optional confirmation exits before the database is touched.
            If (LoanId = String.Empty) Then
                'Code to check if user is allowed to Add
                If Not (UserRights.IsAllowed("loan_account", "Add")) Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If (My.Forms.DashboardForm.ConfirmActions) Then
                    Dim answer As DialogResult = MessageBox.Show(String.Format("Are you sure to add loan charge for loan account '{0}' ?", LoanAccountNo), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer = System.Windows.Forms.DialogResult.No Then Exit Sub
                End If
            Else
                'Code to check if user is allowed to Update
                If Not (UserRights.IsAllowed("loan_account", "Update")) Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If (My.Forms.DashboardForm.ConfirmActions) Then
                    Dim answer As DialogResult = MessageBox.Show(String.Format("Are you sure to update loan charge for loan account '{0}' ?", LoanAccountNo), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If answer = System.Windows.Forms.DialogResult.No Then Exit Sub
                End If
            End If
            ' Maps the chosen pay mode to the stored PayMode text. Only "Card Payment" changes, to
            ' "Card". Fixed modes and bank names pass through as they are, for example "Cash"
            ' stays "Cash".
            Dim tranModeMst As String = String.Empty
            Select Case LoanReceivedInCombo.SelectedItem
                Case "Cash"
                    tranModeMst = "Cash"
                Case "Cheque"
                    tranModeMst = "Cheque"
                Case "Card Payment"
                    tranModeMst = "Card"
                Case "Mobile Wallet"
                    tranModeMst = "Mobile Wallet"
                Case "Demand Draft"
                    tranModeMst = "Demand Draft"
                Case "Bank Transfer"
                    tranModeMst = "Bank Transfer"
                Case Else
                    tranModeMst = LoanReceivedInCombo.SelectedItem.ToString
            End Select
            ' The transaction wraps the single command so that a failed execute can be rolled back
            ' before the connection is closed.
            connctn.Open()
            Dim trans As SqlCeTransaction
            trans = connctn.BeginTransaction
            Dim cmdtext As String = String.Empty
            ' The UPDATE writes the same creator parameters into UpdatedBy/UpdatedOn. It leaves
            ' LoanAcId, LoanAcName and InterestAmt as they were.
            If (LoanId = String.Empty) Then
                cmdtext = cmdtext & "INSERT INTO LoanAcRegister (LoanAcId, LoanAcName, TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, PayMode, CreatedBy, CreatedOn) "
                cmdtext = cmdtext & "VALUES (@LoanAcId, @LoanAcName, @TranDate, @TranType, @PrincipalAmt, @InterestAmt, @TotalAmt, @PayMode, @CreatedBy, @CreatedOn)"
            Else
                cmdtext = cmdtext & "UPDATE LoanAcRegister SET TranType = @TranType, TranDate = @TranDate, PrincipalAmt = @PrincipalAmt, TotalAmt = @TotalAmt, PayMode = @PayMode, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If
            Using command As New SqlCeCommand()
                command.Transaction = trans
                command.Connection = connctn
                command.CommandType = CommandType.Text
                command.CommandText = cmdtext
                With command
                    ' One parameter set is supplied for both statements, whichever of INSERT or
                    ' UPDATE is used.
                    .Parameters.AddWithValue("@Id", LoanId)
                    .Parameters.AddWithValue("@LoanAcId", LoanAccountNo)
                    .Parameters.AddWithValue("@LoanAcName", LoanAccountNo)
                    ' Only the date part is stored, so the time of day is always midnight.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", ChargeTypeCombo.SelectedItem)
                    ' Principal and interest are written as zero, and the whole charge goes into
                    ' TotalAmt.
                    .Parameters.AddWithValue("@PrincipalAmt", 0)
                    .Parameters.AddWithValue("@InterestAmt", 0)
                    ' Val reads the leading number of the text, so "12.50" becomes 12.5.
                    .Parameters.AddWithValue("@TotalAmt", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@PayMode", tranModeMst)
                    ' The creator or updater is recorded as the company name from Defaults, not as
                    ' the logged-in user.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With
                ' On failure the transaction is rolled back, the connection closed and the error
                ' shown and logged. If the rollback itself throws, that exception is logged
                ' instead and the method exits.
                Try
                    command.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        If connctn.State = ConnectionState.Open Then connctn.Close()
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "LCharge 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If connctn.State = ConnectionState.Open Then connctn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "LCharge 1 Save")
                    Exit Sub
                End Try
            End Using
            ' The commit is reached only after ExecuteNonQuery succeeds. Immediate mode flushes
            ' the change to the database file at once.
            trans.Commit(CommitMode.Immediate)
            If connctn.State = ConnectionState.Open Then connctn.Close()
            ' Lets a caller that used ShowDialog know that a row was saved.
            DialogResult = DialogResult.OK
            If (LoanId = String.Empty) Then
                MessageBox.Show(String.Format("Loan Account '{0}' Charge Added Successfully!!", LoanAccountNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("Loan Account '{0}' Charge Updated Successfully!!", LoanAccountNo), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Me.Close()
        End If
    End Sub
#End Region
#Region "Shortcut keys in form operations"
    ''' <summary>
    ''' Keys typed in child controls reach this handler only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub LoanChargeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        ' Ctrl+S goes through the same checks and confirmations as clicking Save.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
#End Region
#Region "Validate Amount Textbox for numeric"
    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Allows digits, control keys such as Backspace, and the decimal point.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        ' Blocks a second decimal point.
        If (AmountTextBox.Text.Contains(".") And CStr(e.KeyChar) = ".") Then
            e.Handled = True
        End If
        ' Counts the characters from the point to the end of the text. "12.5" gives 4 - 2 = 2, so
        ' a digit is allowed. "12.50" gives 5 - 2 = 3, so further digits are rejected.
        If (AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar)) Then
            If AmountTextBox.Text.Length - (AmountTextBox.Text.IndexOf(".")) = 3 Then e.Handled = True
        End If
    End Sub
#End Region
    Private Sub ChargeTypeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ChargeTypeCombo.SelectedIndexChanged
    End Sub
End Class
