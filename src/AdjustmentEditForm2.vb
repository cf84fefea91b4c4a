' Edits one existing account adjustment row in a SQL Server Compact database. On load, the form
' reads the row whose Id is in _adjustmentId into the date picker, amount box, debit/credit radios
' and remarks, and closes at once if no Id was set. Saving checks that an amount was entered, may
' ask for confirmation, then writes every field back inside a transaction, flags the accounts form
' for refresh and closes. Key handlers limit amount entry to a decimal with at most two places and
' map Escape and Ctrl+S to close and save.
Imports System.Data.SqlServerCe

Public Class AdjustmentEditForm2
    'System Configs
    Dim conString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Load and save share this one connection object, and each opens and closes it around its own
    ''' work.
    ''' </summary>
    Dim conObj As New SqlCeConnection(conString)

    ''' <summary>
    ''' The caller sets this before showing the form; if it is still empty, the Load handler closes
    ''' the form without loading anything.
    ''' </summary>
    Friend _adjustmentId As String = String.Empty

    Private Sub frmbank_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A user who holds the View permission on the date lock right cannot change the adjustment
        ' date.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If
        DebitRadio.Focus()
        SignLabel.Text = Defaults.CurrencySymbol
        If _adjustmentId <> String.Empty Then
            packadjdetails()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub packadjdetails()
        conObj.Open()
        Dim selsql As String = "Select * from AccountAdjustments WHERE Id = @Id"

        Dim sqlcmd As New SqlCeCommand(selsql, conObj)
        sqlcmd.Parameters.AddWithValue("Id", _adjustmentId)
        Dim sdr As SqlCeDataReader = sqlcmd.ExecuteReader
        ' If no row has this Id, the controls keep the values they already had.
        If sdr.Read Then
            If Not sdr.Item("AdjDate") Is DBNull.Value Then DatePicker.Value = sdr.Item("AdjDate")
            If Not sdr.Item("AdjAmt") Is DBNull.Value Then AmountTextBox.Text = AppUtilities.FormatAmount(CDec(sdr.Item("AdjAmt").ToString()))
            If Not sdr.Item("AdjType") Is DBNull.Value Then
                ' Any type other than "Credit Amount", and a null type, selects debit. The save
                ' writes the same two strings, so the radios and the stored values stay in step.
                If sdr.Item("AdjType") = "Credit Amount" Then
                    CreditNoteRadio.Checked = True
                Else
                    DebitRadio.Checked = True
                End If
            Else
                DebitRadio.Checked = True
            End If
            If Not sdr.Item("Remarks") Is DBNull.Value Then RemarksTextBox.Text = sdr.Item("Remarks").ToString()
        End If
        sdr.Close()
        conObj.Close()
    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' An amount made only of spaces counts as empty.
        If Trim(AmountTextBox.Text) = "" Then
            ErrorAmountPicture.Visible = True
            ' ConfirmActions controls both this alert and the confirmation below. When it is off,
            ' the save goes ahead with no dialogs.
            If My.Forms.DashboardForm.ConfirmActions Then MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AmountTextBox.Focus()
            Exit Sub
        Else
            ErrorAmountPicture.Visible = False
        End If
        If My.Forms.DashboardForm.ConfirmActions Then
            Dim result As Integer = MessageBox.Show("Are you sure to update adjustment??", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.No Then Exit Sub
        End If

        Dim adtype As String = String.Empty
        Dim adamt As String = Trim(AmountTextBox.Text)
        Dim adremarks As String = Trim(RemarksTextBox.Text)
        If CreditNoteRadio.Checked Then
            adtype = "Credit Amount"
        Else
            adtype = "Debit Amount"
        End If

        conObj.Open()
        Dim tr As SqlCeTransaction = conObj.BeginTransaction
        Dim UpdtSql As String = String.Empty
        UpdtSql &= "UPDATE AccountAdjustments SET AdjDate = @AdjDate, AdjType = @AdjType, AdjAmt = @AdjAmt, Remarks = @Remarks,"
        UpdtSql &= "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using updtDpcmd As New SqlCeCommand
            updtDpcmd.Transaction = tr
            updtDpcmd.Connection = conObj
            updtDpcmd.CommandType = CommandType.Text
            updtDpcmd.CommandText = UpdtSql
            With updtDpcmd
                .Parameters.AddWithValue("@Id", _adjustmentId)
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@AdjType", adtype)
                ' The amount is passed as the trimmed text from the box, such as "12.50", not as a
                ' decimal value.
                .Parameters.AddWithValue("@AdjAmt", adamt)
                .Parameters.AddWithValue("@Remarks", adremarks)
                ' UpdatedBy is filled with the company name from Defaults, and UpdatedOn with the
                ' current local time.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
            End With
            Try
                updtDpcmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the update fails, the transaction is rolled back. If the rollback also
                ' throws, only that second error is logged and the method returns.
                Try
                    tr.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Edit Adj RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Exit Sub
                End Try
                If conObj.State = ConnectionState.Open Then conObj.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Edit Adj Save")
                Exit Sub
            End Try
        End Using
        ' CommitMode.Immediate writes the change to the database file before the call returns.
        tr.Commit(CommitMode.Immediate)
        If conObj.State = ConnectionState.Open Then conObj.Close()
        ' Tells the accounts form to reload its data.
        My.Forms.AccountsForm._refreshRequired = True

        MessageBox.Show(String.Format("Adjustment Updated Successfully", adtype), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("Adjustment updated successfully in '{1}' account", adtype, _adjustmentId), "User", "Adj Update")
        Me.Close()
    End Sub

    Private Sub frmbank_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' PerformClick sends Ctrl+S through the same validation and confirmation as a mouse
            ' click.
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Digits, control keys and "." are accepted, and a second "." is rejected. For example, with
    ''' "12.34" and the caret after the point, length 5 minus point index 2 is 3, so another digit
    ''' is blocked. With the caret before the point, digits are still accepted.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." Then
        Else
            e.Handled = True
        End If
        ' only allow one decimal
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        'only allow 2 digits after decimal
        If AmountTextBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) Then
            If (AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".")) Then
                If (AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub deftype2_CheckedChanged(sender As Object, e As EventArgs) Handles DebitRadio.CheckedChanged
        ' Both radios raise CheckedChanged when one is chosen, so only the newly checked one sets
        ' the explanation.
        If DebitRadio.Checked Then
            TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then the account will be in debit by 100."
        End If
    End Sub

    Private Sub deftype1_CheckedChanged(sender As Object, e As EventArgs) Handles CreditNoteRadio.CheckedChanged
        If CreditNoteRadio.Checked Then
            TypeMessageLabel.Text = "Will add a credit of the amount entered to the account. i.e. If 100 is entered then the account will be in credit by 100."
        End If
    End Sub

    Private Sub dtp_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' Home, End, Up and Down are swallowed, so these keys cannot step or jump the date.
        If e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
