' Edits an existing supplier account adjustment: on load it takes an id handed over by
' DashboardForm, reads that row from AccountAdjustments and fills the controls. On save it checks
' account state, rights and the amount, then rewrites both the AccountAdjustments row and its
' matching AccountRegister entry inside one transaction. After the save it refreshes the ledger,
' balance and adjustment list on the other forms and closes. The single connection field is opened
' and closed around each load or save, so those calls must not overlap.
Imports System.Data.SqlServerCe

Public Class SupplierAdjustmentEditForm

    Private connectionstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Created with the form and shared by LoadCurrentInfo and SaveAdjust; each opens it and must
    ''' leave it closed, since opening an already open connection throws.
    ''' </summary>
    Private sqlconn As New SqlCeConnection(connectionstring)
    ''' <summary>
    ''' Key of the adjustment row, reused as TranId to find the paired AccountRegister entry with
    ''' TranType "Adjustments".
    ''' </summary>
    Private currentid As String = String.Empty

    Private Sub frmsuppacadjustedit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Users holding the "View" right on global_date_lock get a read-only date picker.
        If UserRights.IsAllowed("global_date_lock", "View") Then
            DatePicker.Enabled = False
        End If

        DebitNoteRadio.Focus()

        CurrencyLabel.Text = Defaults.CurrencySymbol

        ' The id is taken once from DashboardForm and cleared, so a later open does not reload the
        ' same entry. With no id, the form closes without loading anything.
        If DashboardForm.DocumentNumber <> String.Empty Then

            currentid = DashboardForm.DocumentNumber
            DashboardForm.DocumentNumber = String.Empty

            LoadCurrentInfo()

        Else

            SupplierAdjustmentForm.Focus()
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Fills the controls from the row whose Id is currentid. Any NULL column leaves its control at
    ''' its designer default. If no row matches, nothing is filled.
    ''' </summary>
    Private Sub LoadCurrentInfo()

        sqlconn.Open()

        Dim qry As String = "Select * from AccountAdjustments WHERE Id = @Id"

        Dim cmd As New SqlCeCommand(qry, sqlconn)

        cmd.Parameters.AddWithValue("Id", currentid)

        Dim reader As SqlCeDataReader = cmd.ExecuteReader

        If reader.Read Then

            If reader("AdjDate") IsNot DBNull.Value Then
                DatePicker.Value = reader("AdjDate")
            End If

            If reader("AdjAmt") IsNot DBNull.Value Then
                ' The stored amount is turned to text and passed through AppUtilities.FormatAmount
                ' before display.
                AmountBox.Text = AppUtilities.FormatAmount(((reader("AdjAmt")).ToString))
            End If

            If reader("AdjType") IsNot DBNull.Value Then
                ' Only the exact text "Credit Note" selects credit; any other value, and NULL
                ' below, falls back to debit.
                If reader("AdjType") = "Credit Note" Then
                    CreditNoteRadio.Checked = True
                Else
                    DebitNoteRadio.Checked = True
                End If
            Else
                DebitNoteRadio.Checked = True
            End If

            If reader("Remarks") IsNot DBNull.Value Then
                RemarksBox.Text = (reader("Remarks")).ToString
            End If

        End If

        reader.Close()

        sqlconn.Close()


    End Sub

    ''' <summary>
    ''' Runs the checks first, each exiting early: account flag, update right, a non-blank amount,
    ''' then an optional confirmation. After that it writes two updates in one transaction, commits,
    ''' and refreshes the dependent forms. Ctrl+S reaches here too, through PerformClick.
    ''' </summary>
    Private Sub SaveAdjust(sender As Object, e As EventArgs) Handles SaveButton.Click

        If AccountsForm._accountActive Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Not UserRights.IsAllowed("supplier_account_adj", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(AmountBox.Text) = "" Then

            AmountErrorIcon.Visible = True

            ' ConfirmActions decides whether warnings and the confirmation prompt are shown; the
            ' error icon and focus change happen either way.
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            AmountBox.Focus()
            Exit Sub

        End If

        AmountErrorIcon.Visible = False

        If DashboardForm.ConfirmActions Then
            If MessageBox.Show("Are you sure to update adjustment for supplier '" & AccountsForm._supplierName & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim adjtype As String = String.Empty
        ' The amount goes to the database as trimmed text, exactly as typed, for example "100.50".
        Dim adjamt As String = Trim(AmountBox.Text)
        Dim remark As String = Trim(RemarksBox.Text)

        If CreditNoteRadio.Checked Then
            adjtype = "Credit Note"
        Else
            adjtype = "Debit Note"
        End If

        sqlconn.Open()

        ' Both UPDATEs share this transaction, so the adjustment row and its register line change
        ' together or not at all.
        Dim transaction As SqlCeTransaction = sqlconn.BeginTransaction()

        Dim qry As String = String.Empty

        qry += "UPDATE AccountAdjustments SET AdjDate = @AdjDate, AdjType = @AdjType, AdjAmt = @AdjAmt, Remarks = @Remarks,"
        qry += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using cmd As New SqlCeCommand With {
                .Transaction = transaction,
                .Connection = sqlconn,
                .CommandType = CommandType.Text,
                .CommandText = qry
                }

            With cmd
                .Parameters.AddWithValue("@Id", currentid)
                .Parameters.Add("@AdjDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@AdjType", adjtype)
                .Parameters.AddWithValue("@AdjAmt", adjamt)
                .Parameters.AddWithValue("@Remarks", remark)
                ' The same @CreatedBy and @CreatedOn names feed the UpdatedBy and UpdatedOn
                ' columns.
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try

                cmd.ExecuteNonQuery()

            Catch ex As Exception

                ' On failure the transaction is rolled back and the connection closed, so a later
                ' save can open it again; the message and log entry follow.
                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Edit Adj RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Edit Adj Save")
                Exit Sub

            End Try

        End Using

        qry = String.Empty

        qry += "UPDATE AccountRegister SET TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, DrAmt = @DrAmt,"
        qry += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @TranId and TranType = @TranType"

        Using cmd As New SqlCeCommand With {
                .Transaction = transaction,
                .Connection = sqlconn,
                .CommandType = CommandType.Text,
                .CommandText = qry
                }

            With cmd
                .Parameters.AddWithValue("@Description", adjtype)
                ' Debit puts the amount in DrAmt and leaves CrAmt NULL; credit does the reverse.
                ' For 100 as a debit, DrAmt is "100" and CrAmt is NULL.
                If DebitNoteRadio.Checked Then
                    .Parameters.AddWithValue("@DrAmt", adjamt)
                    .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                Else
                    .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    .Parameters.AddWithValue("@CrAmt", adjamt)
                End If
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@TranType", "Adjustments")
                .Parameters.AddWithValue("@TranId", currentid)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try

                cmd.ExecuteNonQuery()

            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Edit Adj 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If sqlconn.State = ConnectionState.Open Then sqlconn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Edit Adj 2 Save")
                Exit Sub

            End Try

        End Using

        ' Reached only when both updates succeeded. Immediate mode writes the commit to the
        ' database file before returning.
        transaction.Commit(CommitMode.Immediate)

        If sqlconn.State = ConnectionState.Open Then sqlconn.Close()

        ' Marks the accounts form for refresh, then reloads its ledger, balance and the adjustment
        ' list so they show the edited values.
        AccountsForm._refreshRequired = True
        MessageBox.Show(String.Format("Adjustment Updated Successfully", adjtype), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        DatabaseLogging.LogEvent(String.Format("Adjustment updated successfully in '{1}' supplier account", adjtype, AccountsForm._supplierName), "User", "Supp Adj Update")

        AccountsForm.RefreshLedger()
        AccountsForm.ShowBalance(AccountsForm._supplierId)
        SupplierAdjustmentForm.LoadAdjustments()
        SupplierAdjustmentForm.Focus()

        Me.Close()

    End Sub

    Private Sub FormKeyDownHandler(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True

        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+S goes through the Save button, so it passes every check in SaveAdjust.
            SaveButton.PerformClick()
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Allows digits, control keys such as Backspace, and one decimal point. Once a point exists, a
    ''' digit typed to the right of it is refused when two decimals are already there.
    ''' </summary>
    Private Sub numbersonly(sender As Object, e As KeyPressEventArgs) Handles AmountBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso
            Not Char.IsControl(e.KeyChar) AndAlso
            Not e.KeyChar = "." Then
            e.Handled = True
        End If

        If (AmountBox.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        If AmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AmountBox.SelectionStart > AmountBox.Text.IndexOf(".") Then
                ' Example: in "12.34" the point is at index 2 and the length is 5, so 5 - 2 = 3
                ' and the digit is blocked; in "12.3", 4 - 2 = 2, so it is allowed.
                If (AmountBox.Text.Length - AmountBox.Text.IndexOf(".")) = 3 Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Both radio handlers fire when the selection switches; checking Checked lets only the newly
    ''' selected one set the explanation text.
    ''' </summary>
    Private Sub rbplusminus_CheckedChanged(sender As Object, e As EventArgs) Handles DebitNoteRadio.CheckedChanged

        If DebitNoteRadio.Checked Then
            TypeMessageLabel.Text = "Will add a debit of the amount entered to the account. i.e. If 100 is entered then the supplier account will be in debit by 100."
        End If

    End Sub

    Private Sub rbcreditnote_CheckedChanged(sender As Object, e As EventArgs) Handles CreditNoteRadio.CheckedChanged

        If CreditNoteRadio.Checked Then
            TypeMessageLabel.Text = "Will add a credit of the amount entered to the account. i.e. If 100 is entered then the supplier account will be in credit by 100."
        End If

    End Sub

    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' Home, End, Up and Down are swallowed so these keys do not change the date in the picker.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

End Class
