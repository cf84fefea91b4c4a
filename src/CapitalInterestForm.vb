''' <summary>
''' Form that adds or edits one capital interest entry in the CapitalAcRegister table of a local SQL
''' Server Compact database. The caller sets RecordId (left empty for a new entry) and
''' CapitalAccountId before the form loads, and an existing row then fills the date, amount and
''' remarks controls. Saving checks the amount, the user's permission and an optional confirmation,
''' then runs an insert or update inside a transaction on the shared connection, sets DialogResult
''' to OK and closes. Key handlers add Escape to close, Ctrl+S to save, and limit amount typing to
''' digits with one point.
''' </summary>
Public Class CapitalInterestForm

    ''' <summary>
    ''' One connection object per form instance, shared by loadDetails and the save handler; each of
    ''' them opens it and closes it again before returning normally.
    ''' </summary>
    Dim constring As String = GetConnectionString()
    Dim sqlconPub As New SqlServerCe.SqlCeConnection(constring)

    ''' <summary>
    ''' Empty means add mode; otherwise it holds the Id of the row to edit, which switches both
    ''' loading and saving to that row.
    ''' </summary>
    Friend RecordId As String = String.Empty
    Friend CapitalAccountId As String = String.Empty

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' When IsAllowed returns True for this check, the date cannot be changed and keeps its
        ' default or loaded value.
        If IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If

        DatePicker.Focus()
        CurrencyLabel.Text = CurrencySymbol

        ' Only edit mode reads from the database; a new entry starts with blank controls.
        If RecordId <> String.Empty Then
            loadDetails()

        End If

    End Sub

    ''' <summary>
    ''' Reads the single row whose Id equals RecordId. Each column is checked for DBNull, so a null
    ''' column leaves its control unchanged, and if no row matches, all controls keep their
    ''' defaults.
    ''' </summary>
    Private Sub loadDetails()
        sqlconPub.Open()
        Dim sqlsel As String = "Select * from CapitalAcRegister where Id = @Id"
        Dim command As New SqlServerCe.SqlCeCommand(sqlsel, sqlconPub)
        command.Parameters.AddWithValue("Id", RecordId)
        Dim reader As SqlServerCe.SqlCeDataReader = command.ExecuteReader

        If reader.Read Then
            If reader("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = reader("TranDate")
            End If

            If reader("Amount") IsNot DBNull.Value Then
                AmountTextBox.Text = FormatAmount(CDec(reader("Amount")))
            End If

            If reader("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString
            End If

        End If
        reader.Close()
        sqlconPub.Close()
        DatePicker.Focus()

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' In this mode the form closes and a notice is shown, and nothing is written.
        If IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        ' A blank amount never reaches the database: the error icon is shown and focus returns to
        ' the box. The alert below appears only when ConfirmActions is on; otherwise the handler
        ' simply ends.
        If Trim(AmountTextBox.Text) = "" Then
            If Trim(AmountTextBox.Text) = "" Then
                AmountErrorPicture.Visible = True
                AmountTextBox.Focus()
            Else
                AmountErrorPicture.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            AmountErrorPicture.Visible = False
            ' New entries need Add permission and existing ones Update permission; answering No to
            ' the optional prompt exits before the connection is opened.
            If RecordId = String.Empty Then
                If IsAllowed("capital_account", "Add") = False Then
                    MessageBox.Show(AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show($"Are you sure to add capital interest to this account '{CapitalAccountId}' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If IsAllowed("capital_account", "Update") = False Then
                    MessageBox.Show(AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                Else
                    If My.Forms.DashboardForm.ConfirmActions Then
                        If MessageBox.Show($"Are you sure to update capital interest of this account '{CapitalAccountId}' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' The write runs in a transaction so a failed statement can be rolled back before the
            ' connection is closed.
            sqlconPub.Open()
            Dim scoSav As SqlServerCe.SqlCeTransaction
            scoSav = sqlconPub.BeginTransaction()

            Dim sqlsel As String = String.Empty

            ' The insert fills every column, while the update changes only date, amount and
            ' remarks and reuses the @CreatedBy and @CreatedOn values for UpdatedBy and UpdatedOn.
            If RecordId = String.Empty Then
                sqlsel = sqlsel & "INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode, Remarks, CreatedBy, CreatedOn) "
                sqlsel = sqlsel & "VALUES (@CapitalAcId, @CapitalAcName, @TranDate, @TranType, @Amount, @PayMode, @Remarks, @CreatedBy, @CreatedOn)"
            Else
                sqlsel = sqlsel & "UPDATE CapitalAcRegister SET TranDate = @TranDate, Amount = @Amount, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If
            Using cmdsave As New SqlServerCe.SqlCeCommand
                With cmdsave
                    .Transaction = scoSav
                    .Connection = sqlconPub
                    .CommandType = CommandType.Text
                    .CommandText = sqlsel
                    ' Both statements share one parameter set; CapitalAcName receives the same
                    ' value as CapitalAcId.
                    .Parameters.AddWithValue("@Id", RecordId)
                    .Parameters.AddWithValue("@CapitalAcId", CapitalAccountId)
                    .Parameters.AddWithValue("@CapitalAcName", CapitalAccountId)
                    ' Only the date part is stored, so a picked value of 14:30 on a day is saved
                    ' as midnight of that day.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", "Capital Interest")
                    ' Val reads the leading numeric text as a Double, so "12.50" is saved as 12.5.
                    .Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@Remarks", RemarksTextBox.Text)
                    .Parameters.AddWithValue("@PayMode", DBNull.Value)
                    .Parameters.AddWithValue("@CreatedBy", CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    ' On failure a rollback is tried; if the rollback itself throws, only its
                    ' exception is logged and the save error is not. Either way the connection is
                    ' closed and the handler exits without setting DialogResult.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception

                        Try
                            scoSav.Rollback()
                        Catch ex1 As Exception
                            LogEvent(ex1.ToString.Substring(0, 250), "Error", "CInt 1 RB")
                            If sqlconPub.State = ConnectionState.Open Then sqlconPub.Close()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlconPub.State = ConnectionState.Open Then sqlconPub.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        LogEvent(ex.ToString.Substring(0, 250), "Error", "CInt 1 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            ' Immediate mode flushes the committed changes to the database file before returning.
            scoSav.Commit(SqlServerCe.CommitMode.Immediate)

            If sqlconPub.State = ConnectionState.Open Then
                sqlconPub.Close()
            End If

            ' Signals success to the caller; it is set before the message so the result is in
            ' place when the form closes.
            DialogResult = DialogResult.OK

            If RecordId = String.Empty Then
                MessageBox.Show($"Capital Interest Amount Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show($"Capital Interest Amount Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Me.Close()
        End If

    End Sub

    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

        ' Modifiers must equal Control exactly, so Ctrl+Shift+S does not save; PerformClick runs
        ' the full save checks.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Control characters such as Backspace pass, and the next check blocks a second decimal
        ' point.
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' The SelectionStart test still lets digits be typed before the point, so with the caret
        ' after the 1 in "12.34" a 5 gives "152.34".
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' Two decimal places at most. For "12.34", length 5 minus point index 2 gives 3, so a
            ' further digit after the point is blocked.
            If (AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
                e.Handled = True
            End If
        End If
    End Sub

End Class
