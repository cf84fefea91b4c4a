' Lets the user add or edit one "Drawing Interest" row in CapitalAcRegister for a capital account.
' The caller sets _recordId and _accountId before the form loads. An empty _recordId means a new
' row, and a set one means the load step fills the fields from that row. On save, the form checks
' the amount, the user's Add or Update right and an optional confirmation. It then runs one INSERT
' or UPDATE inside a transaction on the form's shared connection, commits, and closes with
' DialogResult OK.
Imports System.Data.SqlServerCe

Public Class DrawingInterestForm
    ''' <summary>
    ''' The connection string is read once, when the form is constructed, and cn is shared by
    ''' bind_data and the save handler, each of which opens and closes it.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim cn As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Must be set before Load fires, because formload decides between new-entry and edit mode by
    ''' checking it.
    ''' </summary>
    Friend _recordId As String = String.Empty
    ''' <summary>
    ''' Used as both CapitalAcId and CapitalAcName on insert, and shown in the confirmation prompts.
    ''' </summary>
    Friend _accountId As String = String.Empty
    Private Sub formload(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users holding View on global_date_lock cannot change the transaction date.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()

        CurrencyLabel.Text = Defaults.CurrencySymbol

        If _recordId <> String.Empty Then
            bind_data()
        End If
    End Sub
    ''' <summary>
    ''' Each column is copied only when it is not DBNull, so null columns leave the designer
    ''' defaults in place, and if no row matches the Id every field stays unchanged.
    ''' </summary>
    Private Sub bind_data()
        cn.Open()
        Dim SqlStr = "Select * from CapitalAcRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(SqlStr, cn)
        cmd.Parameters.AddWithValue("Id", _recordId)
        Dim DR As SqlCeDataReader
        DR = cmd.ExecuteReader
        If DR.Read Then
            If DR("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = CDate(DR("TranDate"))
            End If

            If DR("Amount") IsNot DBNull.Value Then
                AmountTextBox.Text = AppUtilities.FormatAmount(CDec(DR("Amount")))
            End If

            If DR("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = DR("Remarks").ToString
            End If
        End If
        DR.Close()
        cn.Close()
        DatePicker.Focus()
    End Sub
    Private Sub BTNSAVE(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' In this mode the form closes and nothing is written.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'validation 
        If Trim(AmountTextBox.Text) = "" Then
            If Trim(AmountTextBox.Text) = "" Then
                ErrorAmountPictureBox.Visible = True
                AmountTextBox.Focus()
            Else
                ErrorAmountPictureBox.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", _
                               "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Exit Sub
        Else
            ErrorAmountPictureBox.Visible = False
        End If

        ' The same empty-or-not test on _recordId later picks INSERT or UPDATE, so the right
        ' checked here matches the statement that runs.
        If _recordId = String.Empty Then
            If Not UserRights.IsAllowed("capital_account", "Add") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, _
                               "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Answering No returns before the connection is opened, so no transaction is left
            ' pending.
            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to add drawing interest to this account '" & _accountId & "' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            If Not UserRights.IsAllowed("capital_account", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, _
                               "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                If MessageBox.Show("Are you sure to update drawing interest of this account '" & _accountId & "' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' The connection opens only after every check has passed, so each earlier exit leaves it
        ' closed.
        cn.Open()
        Dim trans As SqlCeTransaction
        trans = cn.BeginTransaction
        Dim query As String = String.Empty
        If _recordId = String.Empty Then
            query = query & "INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode, Remarks, CreatedBy, CreatedOn) "
            query = query & "VALUES (@CapitalAcId, @CapitalAcName, @TranDate, @TranType, @Amount, @PayMode, @Remarks, @CreatedBy, @CreatedOn)"
        Else
            ' Only the date, amount, remarks and audit columns change, and the account, TranType
            ' and PayMode keep their inserted values.
            query = query & "UPDATE CapitalAcRegister SET TranDate = @TranDate, Amount = @Amount, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        End If

        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = trans
                .Connection = cn
                .CommandType = CommandType.Text
                .CommandText = query
                ' One parameter list serves both statements, so @CreatedBy and @CreatedOn fill
                ' UpdatedBy and UpdatedOn when updating.
                .Parameters.AddWithValue("@Id", _recordId)
                .Parameters.AddWithValue("@CapitalAcId", _accountId)
                .Parameters.AddWithValue("@CapitalAcName", _accountId)
                ' Stores midnight of the chosen day, because .Date drops the time portion.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@TranType", "Drawing Interest")
                ' Val reads the leading number, for example "12.50" gives 12.5; the key filter
                ' below keeps the text to digits and at most one dot.
                .Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                .Parameters.AddWithValue("@Remarks", RemarksTextBox.Text)
                .Parameters.AddWithValue("@PayMode", DBNull.Value)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' If the rollback itself throws, its error is logged and the transaction disposed;
                ' otherwise the connection closes and the first error is logged, each log keeping
                ' the first 250 characters.
                Try : trans.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), _
                               "Error", "CDInt 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    trans.Dispose()
                    If cn.State = ConnectionState.Open Then cn.Close()
                    Exit Sub
                End Try
                If cn.State = ConnectionState.Open Then cn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), _
                           "Error", "CDInt 1 Save")
                Exit Sub
            End Try

        End Using

        ' Reached only after ExecuteNonQuery succeeds; CommitMode.Immediate flushes the change to
        ' the database file at once.
        trans.Commit(CommitMode.Immediate)
        If cn.State = ConnectionState.Open Then cn.Close()

        ' Tells a caller using ShowDialog that a row was written.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        If _recordId = String.Empty Then
            MessageBox.Show("Drawing Interest Amount Saved Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Drawing Interest Amount Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Me.Close()
    End Sub

    Private Sub DrawingInterestForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+S goes through PerformClick, so it takes the same validation and rights path as
            ' clicking Save.
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and the dot get through.
        If Not Char.IsNumber(e.KeyChar) AndAlso (Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> CChar(".")) Then
            'INTERCEPT AND BLOCK INVALID ENTRIES.
            e.Handled = True
            Exit Sub
        End If
        If AmountTextBox.Text.Contains(".") Then   'If Text contains a dot, then...
            If e.KeyChar = CChar(".") Then  'If typed character is a dot, then ignore.
                'INTERCEPT AND BLOCK ONLY THE FIRST DOT INPUTTED BY USER,
                'AFTER TEXT ALREADY CONTAINS A DOT SOMEWHERE.
                e.Handled = True
            End If
        End If
        ' Digits typed before the dot are still accepted, so with "12.34" and the caret at 0,
        ' typing 9 gives "912.34".
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then  'If a dot has been already entered, and numbers are being entered...
            ' Blocks a third decimal digit: for "12.34" the length is 5 and the dot is at index 2,
            ' and 5 - 2 = 3, so the key is dropped when the caret is after the dot.
            If (AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then  'Permit only two digits next to dot.
                'INTERCEPT AND BLOCK ENTRY OF THIRD NUMBER.
                e.Handled = True
            End If
        End If
    End Sub
End Class
