' Records or edits one entry in the OtherIncomeAcRegister table through a form. The caller sets
' _incomeId before showing the form. An empty value means a new row for _incomeAccountName.
' Otherwise the load handler fills the fields from the stored row, and saving issues an UPDATE.
' The pay mode list is filled from the bank lookup before any stored row is read, so a stored pay
' mode can be matched against it. Saving checks required fields, user rights and optional
' confirmation, then writes inside a transaction on the shared connection and closes the form with
' DialogResult OK.
Imports System.Data.SqlServerCe

Public Class AddOtherIncomeForm
    ''' <summary>
    ''' The connection is built once per form and shared by loaddata and the save handler, each of
    ''' which opens and closes it around its own work.
    ''' </summary>
    Dim db1 As String = BillingData.GetConnectionString()
    Dim con As New SqlCeConnection(db1)
    ''' <summary>
    ''' An empty value puts the form in add mode; any other value is the Id of the row to edit and
    ''' switches both loading and saving to that row.
    ''' </summary>
    Friend _incomeId As String = String.Empty
    Friend _incomeAccountName As String = String.Empty
    Friend _reservedText As String = String.Empty

    Private Sub AddOtherIncomeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A user who holds View on the global date lock gets a disabled date picker, so the
        ' transaction date can't be changed from this form.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If
        DatePicker.Focus()
        ' The list must be filled before loaddata runs, since a stored pay mode is looked up in
        ' it.
        loadbank()
        CurrencyLabel.Text = Defaults.CurrencySymbol
        If _incomeId <> String.Empty Then
            loaddata()
        End If
    End Sub
    Private Sub loadbank()
        Dim dt As DataTable
        dt = BillingData.LoadLookupTable("bank")
        For i = 0 To dt.Rows.Count - 1
            PaymodeComboBox.Items.Add(dt.Rows(i)(0).ToString())
        Next
        ' Index 0 needs at least one row from the lookup; that first entry becomes the default pay
        ' mode for a new record.
        PaymodeComboBox.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Reads the row whose Id equals _incomeId and copies each non-null column into its control; a
    ''' null column leaves the control as it was, and a missing row leaves the whole form as loaded.
    ''' </summary>
    Private Sub loaddata()
        con.Open()
        Dim sql = "Select * from OtherIncomeAcRegister where Id = @Id"
        Dim da As New SqlCeCommand(sql, con)
        da.Parameters.AddWithValue("Id", _incomeId)
        Dim sdr As SqlCeDataReader = da.ExecuteReader()
        If sdr.Read() Then
            If sdr("TranDate") IsNot DBNull.Value Then
                DatePicker.Value = sdr("TranDate")
            End If
            If sdr("RefNo") IsNot DBNull.Value Then
                RefNoTextBox.Text = sdr("RefNo").ToString()
            End If
            If sdr("CustomerName") IsNot DBNull.Value Then
                CustomerNameTextBox.Text = sdr("CustomerName").ToString()
            End If
            If sdr("ContactNo") IsNot DBNull.Value Then
                ContactNoTextBox.Text = sdr("ContactNo").ToString()
            End If
            If sdr("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = sdr("Remarks").ToString()
            End If
            If sdr("Amount") IsNot DBNull.Value Then
                AmountTextBox.Text = AppUtilities.FormatAmount(sdr("Amount"))
            End If
            If sdr("PayMode") IsNot DBNull.Value Then
                ' A stored value that is not in the list, such as a deleted bank, is added to it so
                ' the record keeps its pay mode.
                Dim modeIndex As Integer = PaymodeComboBox.FindStringExact(sdr("PayMode"))
                If modeIndex < 0 Then modeIndex = PaymodeComboBox.Items.Add(sdr("PayMode").ToString())
                PaymodeComboBox.SelectedIndex = modeIndex
            End If
        End If
        sdr.Close()
        con.Close()
        DatePicker.Focus()
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Both required fields are checked each time so each error icon is set or cleared on
            ' its own; when both are empty, focus ends on the customer name because it is set
            ' last.
            If Trim(AmountTextBox.Text) = "" Or Trim(CustomerNameTextBox.Text) = "" Then
                If Trim(AmountTextBox.Text) = "" Then
                    AmountErrorIcon.Visible = True
                    AmountTextBox.Focus()
                Else
                    AmountErrorIcon.Visible = False
                End If
                If Trim(CustomerNameTextBox.Text) = "" Then
                    CustomerErrorIcon.Visible = True
                    CustomerNameTextBox.Focus()
                Else
                    CustomerErrorIcon.Visible = False
                End If
                ' When confirmations are off, this branch ends without a message and without
                ' saving.
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                AmountErrorIcon.Visible = False
                CustomerErrorIcon.Visible = False


                ' Adding and updating need separate rights, and a denial in either case stops
                ' before any database work.
                If _incomeId = String.Empty Then
                    If UserRights.IsAllowed("other_income_account", "Add") = False Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If My.Forms.DashboardForm.ConfirmActions AndAlso MessageBox.Show(String.Format("Are you sure to add income for other income account '{0}' ?", _incomeAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                Else
                    If UserRights.IsAllowed("other_income_account", "Update") = False Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                    If My.Forms.DashboardForm.ConfirmActions AndAlso MessageBox.Show(String.Format("Are you sure to update income for income account '{0}' ?", _incomeAccountName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                Dim paymode As String = String.Empty
                ' Only "Card Payment" is stored in a different form, as "Card"; every other
                ' choice, including bank names from the lookup, is stored as its list text.
                Select Case PaymodeComboBox.SelectedItem
                    Case "Cash"
                        paymode = "Cash"
                    Case "Cheque"
                        paymode = "Cheque"
                    Case "Card Payment"
                        paymode = "Card"
                    Case "Mobile Wallet"
                        paymode = "Mobile Wallet"
                    Case "Demand Draft"
                        paymode = "Demand Draft"
                    Case "Bank Transfer"
                        paymode = "Bank Transfer"
                    Case Else
                        paymode = PaymodeComboBox.SelectedItem.ToString()
                End Select

                con.Open()
                Dim sqlTran As SqlCeTransaction = con.BeginTransaction()
                Dim sql = String.Empty
                If _incomeId = String.Empty Then
                    sql += "INSERT INTO OtherIncomeAcRegister (IncomeAcId, IncomeAcName, TranDate, RefNo, CustomerName, ContactNo, PayMode, Amount, Remarks, CreatedBy, CreatedOn) "
                    sql += "VALUES (@IncomeAcId, @IncomeAcName, @TranDate, @RefNo, @CustomerName, @ContactNo, @PayMode, @Amount, @Remarks, @CreatedBy, @CreatedOn)"

                Else
                    ' On update the audit columns UpdatedBy and UpdatedOn take the @CreatedBy and
                    ' @CreatedOn values, while IncomeAcId and IncomeAcName keep what was first
                    ' saved.
                    sql += "UPDATE OtherIncomeAcRegister SET TranDate = @TranDate, RefNo = @RefNo, CustomerName = @CustomerName, ContactNo = @ContactNo, PayMode = @PayMode, Amount = @Amount, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
                End If

                Using da As New SqlCeCommand()
                    da.Transaction = sqlTran
                    da.Connection = con
                    da.CommandType = CommandType.Text
                    da.CommandText = sql

                    ' One parameter set serves both statements: the insert doesn't reference @Id,
                    ' and the update doesn't reference @IncomeAcId or @IncomeAcName.
                    da.Parameters.AddWithValue("@Id", _incomeId)
                    ' Both the id column and the name column receive the account name held by the
                    ' form.
                    da.Parameters.AddWithValue("@IncomeAcId", _incomeAccountName)
                    da.Parameters.AddWithValue("@IncomeAcName", _incomeAccountName)
                    ' Taking .Date drops the time, so TranDate is stored as midnight of the chosen
                    ' day, while CreatedOn keeps the full current time.
                    da.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    da.Parameters.AddWithValue("@RefNo", Trim(RefNoTextBox.Text))
                    da.Parameters.AddWithValue("@CustomerName", Trim(CustomerNameTextBox.Text))
                    da.Parameters.AddWithValue("@ContactNo", Trim(ContactNoTextBox.Text))
                    da.Parameters.AddWithValue("@PayMode", paymode)
                    ' Val reads the leading number in the text, so "12.50" gives 12.5; the key
                    ' filter below keeps the text to digits and one point.
                    da.Parameters.AddWithValue("@Amount", Val(AmountTextBox.Text))
                    da.Parameters.AddWithValue("@Remarks", Trim(RemarksTextBox.Text))
                    da.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    da.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                    Try
                        da.ExecuteNonQuery()
                    Catch ex As Exception
                        ' If the rollback itself throws, the connection is closed, only the
                        ' rollback error is logged, and the method exits without logging the save
                        ' error.
                        Try
                            sqlTran.Rollback()
                        Catch ex1 As Exception
                            If con.State = ConnectionState.Open Then con.Close()
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "OIncome 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If con.State = ConnectionState.Open Then
                            con.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "OIncome 1 Save")
                        Exit Sub
                    End Try
                End Using

                ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
                ' database file before returning.
                sqlTran.Commit(CommitMode.Immediate)

                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
                ' Setting OK lets the calling form tell a saved entry from a cancelled one.
                Me.DialogResult = DialogResult.OK

                If _incomeId = String.Empty Then
                    MessageBox.Show(String.Format("New Income Added Successfully!!", _incomeAccountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(String.Format("Income Updated Successfully!!", _incomeAccountName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                Me.Close()
            End If
        End If
    End Sub

    Private Sub AddOtherIncomeForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without saving; Ctrl+S runs the same path as the Save button, including
        ' validation and confirmation.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub AmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and the point get through; any other key is
        ' dropped by marking it handled.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not e.KeyChar = "." Then
            e.Handled = True
        End If
        ' only allow one decimal point
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountTextBox.Text.Contains(".") Then
            ' allow two digits precision
            If (Char.IsNumber(e.KeyChar)) Then
                ' The check counts digits after the point in the whole text, and only a caret after
                ' the point with no selection is blocked. For "12.50", 5 - 2 = 3, so a third decimal
                ' is blocked.
                If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso AmountTextBox.SelectionLength = 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub ContactNoTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ContactNoTextBox.KeyPress
        ' The contact number accepts only digits and control keys, so plus signs, spaces and
        ' dashes can't be typed.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
