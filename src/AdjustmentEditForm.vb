' Edits one existing account adjustment and its matching ledger entry. On load the form takes the
' document number left by the dashboard, clears it, and fills the controls from that
' AccountAdjustments row; with no number it closes at once. Saving checks the account state, the
' user's rights and the amount, then runs two UPDATEs inside one transaction on the shared
' connection field: first AccountAdjustments by Id, then AccountRegister by TranId and TranType.
' It commits only when both succeed, then refreshes the customer account, dashboard and adjustment
' list forms.
Imports System.Data.SqlServerCe

Public Class AdjustmentEditForm

    Dim con_str As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection object serves both fetchdata and SaveButton_Click; each opens it and closes
    ''' it again before returning on its normal path.
    ''' </summary>
    Dim con As New SqlCeConnection(con_str)
    ''' <summary>
    ''' Key of the adjustment being edited, set once during Load; the same value matches
    ''' AccountAdjustments.Id and AccountRegister.TranId.
    ''' </summary>
    Dim id As String = String.Empty

#Region "Form Events"

    Private Sub AdjustmentEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'Lock Checking
        If UserRights.IsAllowed("global_date_lock", "View") Then DatePicker.Enabled = False

        'Focus Box
        DebitNoteRadio.Focus()

        'Sign
        CurrencySignLabel.Text = Defaults.CurrencySymbol

        'Fetching transaction id
        If DashboardForm.DocumentNumber <> String.Empty Then
            id = DashboardForm.DocumentNumber
            ' Clearing the dashboard's value after copying it stops a later open of this form from
            ' picking up the same document.
            DashboardForm.DocumentNumber = String.Empty
            fetchdata()
        Else
            'Focus Box
            AccountAdjustmentForm.Focus()
            ' With no document number there is nothing to edit, so the form closes during Load.
            Me.Close()
        End If

    End Sub

    Private Sub AdjustmentEditForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+S goes through the button's click so the save runs every validation and
            ' confirmation step.
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress

        ' Only digits, control keys such as Backspace, and the dot get through; other keys are
        ' swallowed before the later checks.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' A second decimal point is refused, so the text holds at most one dot.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Limits typing to two decimal places. For "12.34" the dot is at index 2 and the length is
        ' 5, so 5 - 2 = 3 and a digit typed after the dot is refused. For "12.3" the result is 2,
        ' so the digit is accepted. Digits typed before the dot are not limited.
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            '' Entered a digit after a decimal point.
            '' Reject this if in the decimal places.
            If AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
                '' This is in the decimal places.
                '' See if we already have 2 decimal places.
                If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then e.Handled = True
            End If
        End If

    End Sub

    Private Sub DebitNoteRadio_CheckedChanged(sender As Object, e As EventArgs) Handles DebitNoteRadio.CheckedChanged

        If DebitNoteRadio.Checked Then TypeMessageLabel.Text = "Will add a debit of the amount entered to the customer account. i.e. If 100 is entered then the account will be in debit by 100."

    End Sub

    Private Sub CreditNoteRadio_CheckedChanged(sender As Object, e As EventArgs) Handles CreditNoteRadio.CheckedChanged

        If CreditNoteRadio.Checked Then TypeMessageLabel.Text = "Will add a credit of the amount entered to the customer account. i.e. If 100 is entered then the account will be in credit by 100."

    End Sub

    Private Sub DatePicker_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown

        ' Home, End, Up and Down are swallowed, so these keys do not change the picked date.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then e.Handled = True

    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' An account the customer form marks as disabled cannot have its adjustments changed.
        If CustomerAccountForm.IsAccountDisabled Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Checking user access
        If Not (UserRights.IsAllowed("customer_account_adj", "Update")) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ''Validate mandatory objects
        If Trim(AmountTextBox.Text) = "" Then
            ErrorAmtPictureBox.Visible = True
            If DashboardForm.ConfirmActions = True Then MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            'Focus
            AmountTextBox.Focus()
            Exit Sub
        Else : ErrorAmtPictureBox.Visible = False
        End If

        ' The Yes/No prompt appears only when the dashboard's ConfirmActions setting is on;
        ' otherwise the save goes ahead directly.
        If DashboardForm.ConfirmActions = True Then

            Dim confirm As DialogResult = MessageBox.Show("Are you sure to update adjustment for customer '" + CustomerAccountForm._clientName + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If confirm = DialogResult.No Then Exit Sub

        End If
        Dim type As String = String.Empty
        Dim amt As String = Trim(AmountTextBox.Text)
        Dim [rem] As String = Trim(RemarksTextBox.Text)

        ' Any state other than Credit Note checked is saved as a debit note.
        If CreditNoteRadio.Checked Then type = "Credit Note" Else type = "Debit Note"

        'Updating data in database
        con.Open()
        ' Both UPDATEs run on this transaction, so a failure in either one can be rolled back
        ' before anything is committed.
        Dim trans = con.BeginTransaction
        Dim Qry As String = String.Empty
        Qry = "UPDATE AccountAdjustments SET AdjDate = @AdjDate, AdjType = @AdjType, AdjAmt = @AdjAmt, Remarks = @Remarks," & _
            "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using sqlcmd As New SqlCeCommand()
            With sqlcmd
                .Transaction = trans
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = Qry
                .Parameters.AddWithValue("@Id", id)
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@AdjType", type)
                .Parameters.AddWithValue("@AdjAmt", amt)
                .Parameters.AddWithValue("@Remarks", [rem])
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception
                ' On a failed update the transaction is rolled back. If the rollback itself
                ' throws, that error is logged and the method returns.
                Try
                    trans.Rollback()
                Catch ex2 As Exception
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Client Edit Adj RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If con.State = ConnectionState.Open Then con.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Edit Adj Save")
                Exit Sub
            End Try
        End Using
        Qry = String.Empty
        ' The ledger row is found by the adjustment's own Id together with TranType "Adjustments",
        ' so the register entry stays in step with the adjustment.
        Qry = "UPDATE AccountRegister SET TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, DrAmt = @DrAmt," & _
        "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @TranId and TranType = @TranType"
        Using sqlcmd As New SqlCeCommand()
            With sqlcmd
                .Transaction = trans
                .Connection = con
                .CommandType = CommandType.Text
                .CommandText = Qry
                .Parameters.AddWithValue("@Description", type)
                ' The amount goes to exactly one side of the ledger row. A debit of 100 stores
                ' DrAmt 100 and CrAmt NULL; a credit of 100 stores the reverse.
                If DebitNoteRadio.Checked Then
                    .Parameters.AddWithValue("@DrAmt", amt)
                    .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    .Parameters.AddWithValue("@CrAmt", amt)
                End If
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@TranType", "Adjustments")
                .Parameters.AddWithValue("@TranId", id)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString().Substring(0, 250), "Error", "Client Edit Adj 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If con.State = ConnectionState.Open Then con.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Edit Adj 2 Save")
                Exit Sub
            End Try
        End Using
        ' The commit happens only after both updates succeed. CommitMode.Immediate flushes the
        ' changes to the database file before the call returns.
        trans.Commit(CommitMode.Immediate)
        If con.State = ConnectionState.Open Then con.Close()
        ' This flag tells the customer account form that its data changed.
        CustomerAccountForm.isEdited = True
        MessageBox.Show(String.Format("Adjustment Updated Successfully", type), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The log text fills its {1} slot with the client name.
        DatabaseLogging.LogEvent(String.Format("Adjustment updated successfully in '{1}' client account", type, CustomerAccountForm._clientName), "User", "Client Adj Update")
        'Refresh bal info & ledger values
        CustomerAccountForm.LoadAccountHistory()
        CustomerAccountForm.RefreshBalance(CustomerAccountForm._clientId2)
        DashboardForm.RefreshClientBalances()
        AccountAdjustmentForm.RefreshRecentAdjustments()

        'Focus Box
        AccountAdjustmentForm.Focus()
        Me.Close()
    End Sub

#End Region

#Region "User Defined Functions"

    Private Sub fetchdata()
        con.Open()

        ' Reads the single adjustment row selected by id.
        Dim id1 As String = "Select * from AccountAdjustments WHERE Id = @Id"
        Dim cmd2 As New SqlCeCommand(id1, con)
        cmd2.Parameters.AddWithValue("Id", id)
        Dim rdr2 As SqlCeDataReader = cmd2.ExecuteReader
        If rdr2.Read() Then
            ' A NULL column leaves its control at the designer default.
            If Not rdr2("AdjDate") Is DBNull.Value Then DatePicker.Value = rdr2("AdjDate")
            ' The stored amount is converted to Decimal through its string form, then formatted
            ' for display.
            If Not rdr2("AdjAmt") Is DBNull.Value Then AmountTextBox.Text = AppUtilities.FormatAmount(CDec(rdr2("AdjAmt").ToString))
            If Not rdr2("AdjType") Is DBNull.Value Then
                ' Any AdjType other than "Credit Note", including NULL, selects the debit radio.
                ' Its CheckedChanged handler then shows the matching explanation text.
                If rdr2("AdjType") = "Credit Note" Then
                    CreditNoteRadio.Checked = True
                Else
                    DebitNoteRadio.Checked = True
                End If
            Else : DebitNoteRadio.Checked = True
            End If
            If Not rdr2("Remarks") Is DBNull.Value Then RemarksTextBox.Text = rdr2("Remarks").ToString()
        End If
        ' The reader is closed before the connection so the connection can be reused by the save.
        rdr2.Close()

        con.Close()
    End Sub

#End Region

End Class
