' Implements a dialog that adds or edits a single "Loan Top Up" row in LoanAcRegister for one loan
' account. The caller fills the Friend fields before showing it, and an empty record id selects
' insert mode while any other value selects edit mode. On load it fills the pay-mode combo,
' applies the date lock and, in edit mode, reads the stored row into the controls. Saving checks
' rights, asks for confirmation, then writes the row through one transaction on the form's shared
' connection.
Imports System.Data.SqlServerCe

Public Class TopUpForm

    Dim cs As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' A single connection is shared by bindData and the save handler, and each opens and closes it
    ''' around its own work.
    ''' </summary>
    Dim cn As New SqlCeConnection(cs)
    ''' <summary>
    ''' Empty means a new top-up is inserted. Otherwise this holds the Id of the LoanAcRegister row
    ''' to load and update.
    ''' </summary>
    Friend _recordId As String = String.Empty
    Friend _loanAccountId As String = String.Empty
    Friend _loanAccountName As String = String.Empty

    Private Sub frmloantopup_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' When the user holds "View" on global_date_lock, the date cannot be changed and keeps
        ' today's value or the one loaded from the record.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If

        DatePicker.Focus()

        ' This runs before loadbank, and loadbank sets the index to 0 again after appending the
        ' bank names.
        LoanReceivedInCombo.SelectedIndex = 0

        Me.Text = "Loan Top Up - " & _loanAccountName

        loadbank()

        CurrencyLabel.Text = Defaults.CurrencySymbol

        If _recordId <> String.Empty Then
            ' This runs after loadbank, so a stored bank name can be matched in the combo.
            bindData()
        End If

    End Sub

    Private Sub loadbank()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For count As Integer = 0 To dt.Rows.Count - 1 Step 1
            ' Only the first column of each lookup row is used, and it is appended after any items
            ' the combo already holds.
            LoanReceivedInCombo.Items.Add(dt.Rows(count).Item(0).ToString)
        Next
        LoanReceivedInCombo.SelectedIndex = 0
    End Sub

    Private Sub bindData()
        cn.Open()

        Dim sql As String = "Select * from LoanAcRegister where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sql, cn)

        cmd.Parameters.AddWithValue("Id", _recordId)

        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        If dr.Read Then
            If Not dr.Item("TranDate") Is DBNull.Value Then DatePicker.Value = CDate(dr.Item("TranDate"))
            If Not dr.Item("TotalAmt") Is DBNull.Value Then AmountTextBox.Text = AppUtilities.FormatAmount(CDec(dr.Item("TotalAmt")))
            ' FindStringExact returns -1 when the stored pay mode is not in the list, which leaves
            ' the combo with no selection.
            If Not dr.Item("PayMode") Is DBNull.Value Then LoanReceivedInCombo.SelectedIndex = LoanReceivedInCombo.FindStringExact(CStr(dr.Item("PayMode")))
        End If
        dr.Close()

        cn.Close()

        DatePicker.Focus()

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' When IsAdminMode is true, the form closes and shows the message without touching the
        ' database.
        If AccessControl.IsAdminMode Then 'Sub for checking lite version
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Trim(AmountTextBox.Text) = "" Then

            '########################  Validation ############################

            If Trim(AmountTextBox.Text) = "" Then

                ErrorAmtPicture.Visible = True

                AmountTextBox.Focus()

            Else

                ErrorAmtPicture.Visible = False

            End If

            '########################  Validation ############################

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Else

            ErrorAmtPicture.Visible = False

            ' The rights check and confirmation differ by mode: "Add" is needed for a new row and
            ' "Update" for an existing one.
            If _recordId = String.Empty Then

                If UserRights.IsAllowed("loan_account", "Add") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If


                If My.Forms.DashboardForm.ConfirmActions Then

                    If MessageBox.Show($"Are you sure to add loan top-up for loan account '{_loanAccountId}' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                End If

            Else

                If UserRights.IsAllowed("loan_account", "Update") = False Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If My.Forms.DashboardForm.ConfirmActions Then

                    If MessageBox.Show($"Are you sure to update loan top-up for loan account '{_loanAccountId}' ?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                End If

            End If

            ' Pay Mode Selection
            Dim PayMode As String = String.Empty

            ' Only "Card Payment" is stored under a different value, "Card". Every other entry,
            ' including bank names, is stored as shown.
            Select Case LoanReceivedInCombo.SelectedItem
                Case "Cash"
                    PayMode = "Cash"
                Case "Cheque"
                    PayMode = "Cheque"
                Case "Card Payment"
                    PayMode = "Card"
                Case "Mobile Wallet"
                    PayMode = "Mobile Wallet"
                Case "Demand Draft"
                    PayMode = "Demand Draft"
                Case "Bank Transfer"
                    PayMode = "Bank Transfer"
                Case Else
                    PayMode = LoanReceivedInCombo.SelectedItem.ToString()
            End Select

            cn.Open()

            ' The single write runs inside this transaction so it can be rolled back if
            ' ExecuteNonQuery fails.
            Dim tns As SqlCeTransaction = cn.BeginTransaction

            Dim bq As String = String.Empty

            If _recordId = String.Empty Then
                bq += "INSERT INTO LoanAcRegister (LoanAcId, LoanAcName, TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, PayMode, CreatedBy, CreatedOn) "
                bq += "VALUES (@LoanAcId, @LoanAcName, @TranDate, @TranType, @PrincipalAmt, @InterestAmt, @TotalAmt, @PayMode, @CreatedBy, @CreatedOn)"
            Else
                ' An update changes only the date, amounts, pay mode and audit fields. The account
                ' id, account name, type and InterestAmt keep their inserted values, and UpdatedBy
                ' and UpdatedOn reuse the @CreatedBy and @CreatedOn parameters.
                bq += "UPDATE LoanAcRegister SET TranDate = @TranDate, PrincipalAmt = @PrincipalAmt, TotalAmt = @TotalAmt, PayMode = @PayMode, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
            End If

            Using _sqlCom As New SqlCeCommand()

                _sqlCom.Transaction = tns
                _sqlCom.Connection = cn
                _sqlCom.CommandType = CommandType.Text
                _sqlCom.CommandText = bq
                With _sqlCom

                    .Parameters.AddWithValue("@Id", _recordId)
                    .Parameters.AddWithValue("@LoanAcId", _loanAccountId)
                    .Parameters.AddWithValue("@LoanAcName", _loanAccountName)
                    ' .Date drops the time part, so every top-up is stored at midnight of the
                    ' chosen day.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                    .Parameters.AddWithValue("@TranType", "Loan Top Up")
                    ' Val reads the leading numeric part of the text, for example "1500.5" gives
                    ' 1500.5. Principal and total are the same value because interest is fixed at
                    ' 0.
                    .Parameters.AddWithValue("@PrincipalAmt", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@InterestAmt", 0)
                    .Parameters.AddWithValue("@TotalAmt", Val(AmountTextBox.Text))
                    .Parameters.AddWithValue("@PayMode", PayMode)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        _sqlCom.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' If the rollback itself fails, the handler logs it and returns
                            ' without closing the connection.
                            tns.Rollback()
                        Catch exx As Exception
                            DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Topup 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cn.State = ConnectionState.Open Then
                            cn.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Topup 1 Save")
                        Exit Sub
                    End Try
                End With
            End Using

            ' CommitMode.Immediate flushes the change to the database file before the method
            ' continues.
            tns.Commit(CommitMode.Immediate)

            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

            ' Setting the result to OK tells a caller that used ShowDialog that a row was saved.
            Me.DialogResult = DialogResult.OK

            If _recordId = String.Empty Then
                MessageBox.Show($"Loan Account '{_loanAccountId}' Top Up Added Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show($"Loan Account '{_loanAccountId}' Top Up Updated Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Me.Close()

        End If

    End Sub

    Private Sub frmloantopup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If

    End Sub

    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Only digits, control keys such as Backspace, and "." get through, so letters and signs
        ' never reach the box by typing.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' A second decimal point is refused, so "12." followed by "." stays "12.".
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If Me.AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' A dot at three characters from the end means two digits already follow it, so any
            ' further digit typed after the dot is refused. For example, "12.34" has length 5 and its dot at index 2,
            ' giving 3.
            If Me.AmountTextBox.Text.Length - Me.AmountTextBox.Text.IndexOf(".") = 3 AndAlso Me.AmountTextBox.SelectionStart > Me.AmountTextBox.Text.IndexOf(".") Then
                e.Handled = True
            End If
        End If

    End Sub
End Class
