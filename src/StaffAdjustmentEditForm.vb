' Edits one existing staff-account adjustment. On load it takes the document number passed through
' DashboardForm and reads that row from AccountAdjustments into the controls. On save it rewrites
' both the adjustment row and its matching AccountRegister entry inside a single transaction. It
' then flags StaffAccountForm as changed and refreshes the account and adjustment grids. Every
' method that uses the shared connection opens it and closes it again before returning normally.
Imports System.Data.SqlServerCe

Public Class StaffAdjustmentEditForm

    Dim connstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection per form instance; each method must leave it closed, because calling Open on
    ''' an already open connection throws.
    ''' </summary>
    Dim conn As New SqlCeConnection(connstring)
    ''' <summary>
    ''' Key of the adjustment being edited. It is set only in Load and used in both the read and the
    ''' two updates.
    ''' </summary>
    Dim AdjId As String = String.Empty

    Private Sub frmstaffacadjustedit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Users who hold the View right on "global_date_lock" get the date picker disabled, so the
        ' loaded date is saved unchanged.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If

        DebitNoteRadioButton.Focus()
        CurrencySignLabel.Text = Defaults.CurrencySymbol
        ' DocumentNumber acts as a one-time handoff from the dashboard. It is cleared right after
        ' being read so a later opening does not pick up the same id. When it is empty there is
        ' nothing to edit, so the form hands focus back to StaffAdjustmentForm and closes.
        If My.Forms.DashboardForm.DocumentNumber <> String.Empty Then
            AdjId = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            LoadAdjEntry()
        Else
            My.Forms.StaffAdjustmentForm.Focus()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reads at most one row. If no row matches, the controls keep their designer values, and each
    ''' null column leaves its control untouched.
    ''' </summary>
    Private Sub LoadAdjEntry()
        conn.Open()
        Dim sql = "Select * from AccountAdjustments WHERE Id = @Id"
        Dim cmd = New SqlCeCommand(sql, conn)
        cmd.Parameters.AddWithValue("Id", AdjId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        If reader.Read() Then
            If reader("AdjDate") IsNot DBNull.Value Then DatePicker.Value = CDate(reader("AdjDate"))
            ' The stored amount is turned into text, parsed as Decimal, then formatted by
            ' AppUtilities.FormatAmount for display.
            If reader("AdjAmt") IsNot DBNull.Value Then AmountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("AdjAmt").ToString()))
            If reader("AdjType") IsNot DBNull.Value Then
                ' Both "Credit Amount" and "Credit Note" select credit, and any other value or
                ' null selects debit. Because save writes only "Credit Note" or "Debit Note", a
                ' "Credit Amount" row is rewritten as "Credit Note".
                If reader("AdjType") = "Credit Amount" OrElse reader("AdjType") = "Credit Note" Then
                    CreditNoteRadioButton.Checked = True
                Else
                    DebitNoteRadioButton.Checked = True
                End If
            Else
                DebitNoteRadioButton.Checked = True
            End If
            If reader("Remarks") IsNot DBNull.Value Then RemarksTextBox.Text = reader("Remarks").ToString()

        End If
        reader.Close()
        conn.Close()
    End Sub
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' The guards run in order: disabled account, missing Update right, empty amount, then the
        ' optional confirmation. Each one exits before the connection is opened.
        If My.Forms.StaffAccountForm.AccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If UserRights.IsAllowed("staff_account_adj", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(AmountTextBox.Text) = "" Then
            AmountErrorPictureBox.Visible = True
            ' The error icon is shown in every case, but the message box appears only when the
            ' dashboard's ConfirmActions is on.
            If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AmountTextBox.Focus()
            Exit Sub
        Else
            AmountErrorPictureBox.Visible = False
        End If
        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to update adjustment for staff '" & My.Forms.StaffAccountForm.StaffName & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        Dim adjtype As String = String.Empty
        ' The amount is sent as trimmed text. The KeyPress filter below restricts typing to digits
        ' and at most one decimal point.
        Dim Amount As String = Trim(AmountTextBox.Text)
        Dim remarks As String = Trim(RemarksTextBox.Text)
        If CreditNoteRadioButton.Checked = True Then
            adjtype = "Credit Note"
        Else
            adjtype = "Debit Note"
        End If
        conn.Open()

        ' Both updates share this transaction, so the adjustment row and its register entry change
        ' together or not at all. A failure in either one rolls back and exits.
        Dim trans As SqlCeTransaction = conn.BeginTransaction()

        Dim sql = String.Empty
        sql += "UPDATE AccountAdjustments SET AdjDate = @AdjDate, AdjType = @AdjType, AdjAmt = @AdjAmt, Remarks = @Remarks,"
        sql += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using cmd As New SqlCeCommand
            cmd.Transaction = trans
            cmd.Connection = conn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            With cmd
                .Parameters.AddWithValue("@Id", AdjId)
                ' Only the date part is stored; any time of day is dropped.
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@AdjType", adjtype)
                .Parameters.AddWithValue("@AdjAmt", Amount)
                .Parameters.AddWithValue("@Remarks", remarks)
                ' UpdatedBy is filled with Defaults.CompanyName through the @CreatedBy parameter,
                ' and UpdatedOn with the current time.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    ' A failing rollback is logged under its own tag, separate from the save
                    ' failure, and then the method exits.
                    trans.Rollback()
                Catch ex1 As Exception
                    ' Only the first 250 characters of the exception text are logged.
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Edit Adj RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If conn.State = ConnectionState.Open Then conn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Edit Adj Save")
                Exit Sub
            End Try

        End Using
        sql = String.Empty
        ' The register row is located by TranId equal to the adjustment id together with TranType
        ' "Adjustments". The description is set to the adjustment type.
        sql += "UPDATE AccountRegister SET TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, DrAmt = @DrAmt,"
        sql += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @TranId and TranType = @TranType"
        Using cmd As New SqlCeCommand

            With cmd
                .Transaction = trans
                .Connection = conn
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@Description", adjtype)
                ' Exactly one amount column is filled and the other is set to null. For example, a
                ' debit of 100 stores DrAmt "100" and CrAmt null. This uses the same radio button
                ' check that chose adjtype, so the two tables agree.
                If DebitNoteRadioButton.Checked = True Then
                    .Parameters.AddWithValue("@DrAmt", Amount)
                    .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    .Parameters.AddWithValue("@CrAmt", Amount)
                End If
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@TranType", "Adjustments")
                .Parameters.AddWithValue("@TranId", AdjId)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Edit Adj 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If conn.State = ConnectionState.Open Then conn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Edit Adj 2 Save")
                    Exit Sub
                End Try
            End With

        End Using
        ' CommitMode.Immediate flushes the changes to the database file at commit time.
        trans.Commit(CommitMode.Immediate)
        If conn.State = ConnectionState.Open Then conn.Close()

        ' HasChanges tells StaffAccountForm that its data moved. The reload calls that follow
        ' refresh its grid, its account details and the adjustment list.
        My.Forms.StaffAccountForm.HasChanges = True
        MessageBox.Show(String.Format("Adjustment Updated Successfully", adjtype), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The log entry records the staff name taken from StaffAccountForm.
        DatabaseLogging.LogEvent(String.Format("Adjustment updated successfully in '{1}' staff account", adjtype, My.Forms.StaffAccountForm.StaffName), "User", "Staff Adj Update")
        My.Forms.StaffAccountForm.LoadGrid()
        My.Forms.StaffAccountForm.ReloadAccountDetails()
        My.Forms.StaffAdjustmentForm.RefreshGrid()
        My.Forms.StaffAdjustmentForm.Focus()

        Me.Close()
    End Sub

    Private Sub frmstaffacadjustedit_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
        ' Ctrl+S goes through PerformClick, so every save guard still applies.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    Private Sub txtamt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Blocks any character that is not a digit, a control key or a point.
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        ' A second decimal point is rejected.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Limits the amount to two decimals. With "12.34" and the caret after the point, length 5
        ' minus index 2 equals 3, so the digit is blocked. With the caret before the point, digits
        ' are still accepted.
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
                If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub rbreverse_CheckedChanged(sender As Object, e As EventArgs) Handles DebitNoteRadioButton.CheckedChanged
        If DebitNoteRadioButton.Checked = True Then
            ' Explains the debit effect to the user. The wording matches the DrAmt column that
            ' save fills.
            TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then the staff account will be in debit by 100."
        End If
    End Sub

    Private Sub rbcreditnote_CheckedChanged(sender As Object, e As EventArgs) Handles CreditNoteRadioButton.CheckedChanged
        If CreditNoteRadioButton.Checked = True Then
            ' Explains the credit effect to the user. The wording matches the CrAmt column that
            ' save fills.
            TypeMessageLabel.Text = "Will add a credit of the amount entered to the account. i.e. If 100 is entered then the staff account will be in credit by 100."
        End If
    End Sub

    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' Home, End, Up and Down are swallowed, so these keys cannot step the date inside the
        ' picker.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then e.Handled = True
    End Sub
End Class
