' Edits one existing supplier payment, found by the id that DashboardForm.DocumentNumber passes
' in. On load, fetchdetails copies the PaymentRegister row into the controls. It also fills fields
' that record which linked document the payment belongs to: a bill, a return, an order or an
' indirect expense. The save handler uses those fields to pick the AccountRegister transaction
' type and the credit or debit side. It then updates both registers inside one SQL Server Compact
' transaction, so either both change or neither does. Each method opens and closes the shared
' connection consuc itself. After the commit, the accounts and payment list forms are refreshed.
Imports System.Data.SqlServerCe

Public Class PaymentEditForm2
#Region "Variable Declarations"
    Dim constring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' A single connection is shared by fetchdetails and the save handler. Each opens it at its
    ''' start and closes it when done, so it is not held open between calls.
    ''' </summary>
    Dim consuc As New SqlCeConnection(constring)
    ''' <summary>
    ''' Id of the payment being edited. It matches PaymentRegister.Id and also
    ''' AccountRegister.TranId, which is how the ledger row is found on save.
    ''' </summary>
    Dim accid As String = String.Empty
    ''' <summary>
    ''' Set True by fetchdetails when any of the four link columns is non-null. When it stays False,
    ''' the save is treated as a general payment.
    ''' </summary>
    Dim updateable As Boolean = False
    ''' <summary>
    ''' Link ids read from the row. The last non-empty one in the save handler's checks decides the
    ''' payment kind.
    ''' </summary>
    Dim pbillid As String = String.Empty
    Dim preturnid As String = String.Empty
    Dim porderid As String = String.Empty
    Dim indirectid As String = String.Empty
#End Region

#Region "Form Load Events"
    Private Sub frmsupppaymentedit_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Title Bar Icon
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)


        ' Lock Back Date Entry
        If UserRights.IsAllowed("global_date_lock", "View") Then
            ' Holding the global date lock right disables the picker, so the date loaded from the
            ' row can't be changed.
            DatePicker.Enabled = False
        End If

        'Load Combo
        loadcombo()

        'Default Selection
        PaymentModeComboBox.SelectedIndex = 0
        ' Index 0 is the first bank name from the lookup table if there is one, otherwise
        ' "Cheque".
        CurrencyLabel.Text = Defaults.CurrencySymbol

        'Fetch Payment Details
        If DashboardForm.DocumentNumber <> String.Empty Then
            accid = DashboardForm.DocumentNumber
            ' The handoff value is cleared once taken, so a later form open won't pick up the same
            ' id.
            DashboardForm.DocumentNumber = String.Empty
            fetchdetails()
        Else
            ' With no id passed in, there is nothing to edit, so focus returns to the payment list
            ' and the form closes.
            PaymentForm3.Focus()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Lookup rows come first, using only the first column of each, then the fixed modes. Any bank
    ''' name that is not a case label in the save handler falls into its Case Else. That branch
    ''' stores the name itself as the mode.
    ''' </summary>
    Private Sub loadcombo()
        Dim dtb As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dtb.Rows.Count - 1
            PaymentModeComboBox.Items.Add(dtb.Rows(i)(0).ToString())
        Next
        PaymentModeComboBox.Items.Add("Cheque")
        PaymentModeComboBox.Items.Add("Card Payment")
        PaymentModeComboBox.Items.Add("Mobile Wallet")
        PaymentModeComboBox.Items.Add("Demand Draft")
        PaymentModeComboBox.Items.Add("Bank Transfer")
    End Sub

    ''' <summary>
    ''' Reads at most one row by Id. Each column is applied only when non-null, so the controls keep
    ''' their defaults for missing values. If no row matches, nothing is changed.
    ''' </summary>
    Private Sub fetchdetails()
        consuc.Open()
        Dim selqry As String = "Select * from PaymentRegister WHERE Id = @Id"
        Dim cmd As New SqlCeCommand(selqry, consuc)
        cmd.Parameters.AddWithValue("Id", accid)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            If Not dr("TranDate") Is DBNull.Value Then
                DatePicker.Value = CDate(dr("TranDate"))
            End If
            If Not dr("Amount") Is DBNull.Value Then
                AmountTextBox.Text = AppUtilities.FormatAmount(CDec(dr("Amount").ToString()))
            End If
            ' The mode goes first: choosing it clears the reference.
            If Not dr("PaymentMode") Is DBNull.Value Then
                ' Stored mode "Card" is mapped back to the list text "Card Payment". This reverses
                ' the mapping the save handler applies.
                PaymentModeComboBox.SelectedItem = If(dr("PaymentMode").ToString() = "Card", "Card Payment", dr("PaymentMode").ToString())
            End If
            If Not dr("PaymentRef") Is DBNull.Value Then
                TransactionIdTextBox.Text = dr("PaymentRef").ToString()
            End If
            If Not dr("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = dr("Remarks").ToString()
            End If
            ' Each link column that is present records its id and marks the payment as tied to a
            ' document. More than one can be set; the save handler resolves that by precedence.
            If Not dr("PBillId") Is DBNull.Value Then
                pbillid = dr("PBillId").ToString()
                updateable = True
            End If
            If Not dr("PReturnId") Is DBNull.Value Then
                preturnid = dr("PReturnId").ToString()
                updateable = True
            End If
            If Not dr("POrderId") Is DBNull.Value Then
                porderid = dr("POrderId").ToString()
                updateable = True
            End If
            If Not dr("IndirectExpId") Is DBNull.Value Then
                indirectid = dr("IndirectExpId").ToString()
                updateable = True
            End If
        End If
        dr.Close()
        consuc.Close()
    End Sub
#End Region

#Region "Update Click Events"
    ''' <summary>
    ''' Runs the checks in this order: account state, update right, non-empty amount, then optional
    ''' confirmation. The first failing check exits before any database work.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        'Block Disabled Account
        If AccountsForm._accountActive Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Check if User is Authorized to Proceed
        If UserRights.IsAllowed("supplier_payment", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Validate Payment Amount Entry
        If Trim(AmountTextBox.Text) = "" Then
            ' The error icon always shows. The message box appears only when confirmations are
            ' switched on.
            AmountErrorIcon.Visible = True
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            AmountTextBox.Focus()
            Exit Sub
        End If

        'Reset Error Symbol
        AmountErrorIcon.Visible = False

        'Asks Confirmation Permission to Proceed
        If DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to update payment for supplier '" & AccountsForm._supplierName & "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' These values are shared by both updates. The amount stays as the trimmed text from the
        ' box.
        Dim refNo, desc, remarks, amount, ptype As String
        refNo = Trim(TransactionIdTextBox.Text)
        desc = String.Empty
        remarks = Trim(RemarksTextBox.Text)
        amount = Trim(AmountTextBox.Text)
        ptype = String.Empty

        ' Maps the list text to the stored mode and builds the description. A reference is
        ' appended only when one was entered. For example, Cheque with reference 123456 gives
        ' "Cheque Payment (Cheque No. : 123456)". "Card Payment" is stored as "Card".
        Select Case PaymentModeComboBox.SelectedItem
            Case "Cash"
                desc = "Cash Payment"
                ptype = "Cash"
            Case "Cheque"
                ptype = "Cheque"
                desc = "Cheque Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    desc += " (Cheque No. : " & refNo & ")"
                End If
            Case "Card Payment"
                ptype = "Card"
                desc = "Card Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    desc += " (Ending with " & refNo & ")"
                End If
            Case "Mobile Wallet"
                ptype = "Mobile Wallet"
                desc = "Mobile Wallet Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    desc += " (Txn. ID : " & refNo & ")"
                End If
            Case "Demand Draft"
                ptype = "Demand Draft"
                desc = "Demand Draft Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    desc += " (DD No. : " & refNo & ")"
                End If
            Case "Bank Transfer"
                ptype = "Bank Transfer"
                desc = "Bank Transfer Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    desc += " (Txn. ID : " & refNo & ")"
                End If
            Case Else
                ' Bank names from the lookup table are stored as the mode itself, with the generic
                ' description "Bank Payment".
                ptype = PaymentModeComboBox.SelectedItem.ToString()
                desc = "Bank Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    desc += " (Txn. ID : " & refNo & ")"
                End If
        End Select

        'Open Connection
        consuc.Open()
        ' Both UPDATE commands run on this transaction. Nothing is kept unless the commit further
        ' down is reached.
        Dim bcktr As SqlCeTransaction = consuc.BeginTransaction()

        'Block 1 - PaymentRegister
        Dim insqry As String = String.Empty

        ' UpdatedBy and UpdatedOn take the @CreatedBy and @CreatedOn parameters. These carry the
        ' company name and the current time.
        insqry += "UPDATE PaymentRegister SET TranDate = @TranDate, PaymentMode = @PaymentMode, PaymentRef = @PaymentRef, Description = @Description, Amount = @Amount, "
        insqry += "Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"
        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = bcktr
                .Connection = consuc
                .CommandType = CommandType.Text
                .CommandText = insqry
            End With

            With cmd
                .Parameters.AddWithValue("@Id", accid)
                .Parameters.AddWithValue("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@PaymentMode", ptype)
                .Parameters.AddWithValue("@PaymentRef", refNo)
                .Parameters.AddWithValue("@Description", desc)
                .Parameters.AddWithValue("@Amount", amount)
                .Parameters.AddWithValue("@Remarks", remarks)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' A failed register update is rolled back, so no partial change remains. The
                ' connection is then closed and the exception text is logged, cut to its first 250
                ' characters.
                Try
                    bcktr.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Edit Payment RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If consuc.State = ConnectionState.Open Then consuc.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Edit Payment Save")
                Exit Sub
            End Try
        End Using

        'BLOCK 2 - Account Register     
        Dim paymentKind As String = String.Empty
        ' Chooses the ledger kind. Within the updateable branch, later checks overwrite earlier
        ' ones. So indirect expense beats return, return beats order, and order beats bill. For
        ' example, pbillid and preturnid both set gives "PURCHASE RETURN PAYMENT".
        If updateable = False Then paymentKind = "GENERAL PAYMENT"

        If updateable = True Then
            If pbillid <> String.Empty Then paymentKind = "PURCHASE PAYMENT"
            If porderid <> String.Empty Then paymentKind = "PURCHASE ORDER PAYMENT"
            If preturnid <> String.Empty Then paymentKind = "PURCHASE RETURN PAYMENT"
            If indirectid <> String.Empty Then paymentKind = "INDIRECT EXPENSE PAYMENT"
        End If

        insqry = String.Empty

        ' Both branches build the same statement. It matches the ledger row by payment id together
        ' with the transaction type chosen below.
        If paymentKind = "PURCHASE RETURN PAYMENT" Then
            insqry += "UPDATE AccountRegister SET TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, DrAmt = @DrAmt,"
            insqry += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @TranId and TranType = @TranType"
        Else
            insqry += "UPDATE AccountRegister SET TranDate = @TranDate, Description = @Description, CrAmt = @CrAmt, DrAmt = @DrAmt, "
            insqry += "UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE TranId = @TranId and TranType = @TranType"
        End If

        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = bcktr
                .Connection = consuc
                .CommandType = CommandType.Text
                .CommandText = insqry
            End With

            With cmd
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", desc)
                ' TranType sits in the WHERE clause, so it must equal the type the ledger row
                ' already has, or no row is updated. Return payments put the amount in DrAmt;
                ' every other kind uses CrAmt. The opposite column is set to null.
                Select Case paymentKind
                    Case "GENERAL PAYMENT"
                        .Parameters.AddWithValue("@TranType", "Payments")
                        .Parameters.AddWithValue("@CrAmt", amount)
                        .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    Case "PURCHASE PAYMENT"
                        .Parameters.AddWithValue("@TranType", "Purchase Payment")
                        .Parameters.AddWithValue("@CrAmt", amount)
                        .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    Case "PURCHASE ORDER PAYMENT"
                        .Parameters.AddWithValue("@TranType", "PO Payment")
                        .Parameters.AddWithValue("@CrAmt", amount)
                        .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    Case "PURCHASE RETURN PAYMENT"
                        .Parameters.AddWithValue("@TranType", "PR Payment")
                        .Parameters.AddWithValue("@DrAmt", amount)
                        .Parameters.AddWithValue("@CrAmt", DBNull.Value)
                    Case "INDIRECT EXPENSE PAYMENT"
                        .Parameters.AddWithValue("@TranType", "Indirect Exp Payment")
                        .Parameters.AddWithValue("@CrAmt", amount)
                        .Parameters.AddWithValue("@DrAmt", DBNull.Value)
                    ' Reached when a link column holds a non-null but empty value. That marks the
                    ' payment updateable while leaving every id blank, so paymentKind stays empty.
                    Case Else
                        If consuc.State = ConnectionState.Open Then consuc.Close()
                        MessageBox.Show("Something Wrong Happened!! Unrecognized payment found", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                End Select
                .Parameters.AddWithValue("@TranId", accid)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
            End With

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    bcktr.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Edit Payment 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If consuc.State = ConnectionState.Open Then consuc.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supp Edit Payment 2 Save")
                Exit Sub
            End Try
        End Using


        ' Both updates succeeded, so they are committed together. Immediate mode flushes the
        ' commit before returning.
        bcktr.Commit(CommitMode.Immediate)
        If consuc.State = ConnectionState.Open Then consuc.Close()
        ' Flags the accounts form for refresh. Its ledger and supplier data are then reloaded
        ' directly, and so is the payment list, before focus goes back there.
        AccountsForm._refreshRequired = True
        MessageBox.Show($"'{desc}' Payment Updated Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent($"'{desc}' payment updated successfully in '{AccountsForm._supplierName}' account", "User", "Supp Payment Update")
        AccountsForm.RefreshLedger()
        AccountsForm.LoadSupplier(AccountsForm._supplierId)
        PaymentForm3.RefreshPayments()
        PaymentForm3.Focus()
        Me.Close()

    End Sub
#End Region

#Region "Keydown Events"
    ''' <summary>
    ''' Escape closes the form. Ctrl+S runs the same path as clicking Save, including all of its
    ''' checks.
    ''' </summary>
    Private Sub frmsupplierpaymentedit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf (e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control) Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Lets through only digits, control keys and a single decimal point. It also limits typing to
    ''' two decimal places.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If (Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> ".") Then
            e.Handled = True
        End If
        If (AmountTextBox.Text.Contains(".") And e.KeyChar = ".") Then
            e.Handled = True
        End If
        ' Rejects a digit typed after the point once two decimals exist. For example, with "12.34"
        ' the length 5 minus point index 2 equals 3, so the key is dropped. Digits typed before
        ' the point are still allowed.
        If (AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") AndAlso (AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Option Select Events"
    ''' <summary>
    ''' Sets the reference label and its length limit for the chosen mode. Cash disables the box.
    ''' Every branch clears the reference text, which is why fetchdetails sets the mode before
    ''' filling the reference.
    ''' </summary>
    Private Sub cmbpaymode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged
        Select Case PaymentModeComboBox.SelectedItem
            Case "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = False
                TransactionIdTextBox.Text = ""
            Case "Cheque"
                TransactionIdLabel.Text = "Cheque No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Text = ""
            Case "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Text = ""
        End Select
    End Sub
#End Region

#Region "Miscellaneous Events"
    ''' <summary>
    ''' Swallows Home, End, Up and Down, so these keys can't step the date value.
    ''' </summary>
    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If (e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.[End] OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub
#End Region
End Class
