' Records payments for the customer account currently open in CustomerAccountForm, shows up to 500
' of its recent payments, and lets a selected payment be edited, deleted or printed as a receipt.
' On load the form copies the client id and starts a BackgroundWorker that fills _dtGrid off the
' UI thread. It also takes a snapshot of the input boxes so that Closing can warn about unsaved
' text. A save takes the next receipt number from AppSettings, advances the counter, and inserts
' one PaymentRegister row and one linked AccountRegister credit row inside a single transaction; a
' delete removes the same pair. Most database work shares the Cn field, so each method that uses
' it opens it on entry and closes it before returning on its normal path.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.Text
Imports System.Threading
Imports DevExpress.Pdf
Imports DevExpress.XtraPdfViewer
Imports Microsoft.Reporting.WinForms

Public Class CustomerPaymentForm
    ''' <summary>
    ''' Connection string read once when the form is created. Loader_DoWork and PrintPaymentReceipt
    ''' open their own connections from it, separate from Cn.
    ''' </summary>
    Dim data As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection shared by save, delete, print and IsLinkedToLoan. Each of them opens it
    ''' itself, so it has to be closed before another of them starts. Calling Open on a connection
    ''' that is already open raises an exception.
    ''' </summary>
    Dim Cn As New SqlCeConnection(data)
    ''' <summary>
    ''' Result of the background query. Loader_DoWork replaces it with a new table on the worker
    ''' thread, and Loader_RunWorkerCompleted binds it to the grid on the UI thread once the worker
    ''' has finished.
    ''' </summary>
    Private _dtGrid As New DataTable
    ''' <summary>
    ''' Client id copied from CustomerAccountForm at load. The grid query, the SMS balance lookup
    ''' and the printed ledger balance all use this copy.
    ''' </summary>
    Dim _custname As String
    ''' <summary>
    ''' Snapshot of the reference, amount and remarks boxes, taken once at load and compared with
    ''' _StrB when the form closes.
    ''' </summary>
    Private _StrA As New StringBuilder
    ''' <summary>
    ''' Rebuilt from the same three boxes, in the same order, each time the form starts to close.
    ''' </summary>
    Private _StrB As New StringBuilder
    ''' <summary>
    ''' Id of the payment row last clicked in the grid, taken from hidden column 5. The Edit and
    ''' Delete menu items act on this value.
    ''' </summary>
    Private _KeyValue As String = String.Empty
    ''' <summary>
    ''' Order matters here. _custname must be set before RefreshRecentPayments because the worker
    ''' reads it for its query. getInitialData runs before the payment mode index is set, and the
    ''' mode change clears the reference box.
    ''' </summary>
    Private Sub CustomerPaymentForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' When the user holds the "View" right on global_date_lock, the date picker is locked, so
        ' the payment keeps whatever date the picker already holds.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            DatePicker.Enabled = False
        End If
        _custname = CustomerAccountForm._clientId2
        Me.Text = CustomerAccountForm._clientName + " (ID : " + CustomerAccountForm._clientId2 + ") - Customer Account Payment"
        ' Only starts the asynchronous load. The grid is filled later, when the worker completes,
        ' not by the time Load returns.
        RefreshRecentPayments()
        getInitialData()
        bankbindingdata()
        ' Index 0 is whatever entry is first in the list. Items.Add appends, so the bank names and
        ' the five fixed modes follow any entries the combo box already had. Setting the index
        ' raises SelectedIndexChanged, which sets the reference label and clears the reference
        ' box.
        PaymentModeComboBox.SelectedIndex = 0
        AmountCurrencyLabel.Text = Defaults.CurrencySymbol

    End Sub

    ''' <summary>
    ''' Records the starting text of the three boxes. Amount and remarks are trimmed; the
    ''' transaction id is not. It is called once, from Load.
    ''' </summary>
    Private Sub getInitialData()
        _StrA.Append(TransactionIdTextBox.Text)
        _StrA.Append(Trim(AmountTextBox.Text))
        _StrA.Append(Trim(RemarksTextBox.Text))
    End Sub

    Private Sub getCurrentData()
        ' Cleared first so that a repeated close attempt, for example after answering No, compares
        ' only the current text.
        _StrB.Clear()
        _StrB.Append(TransactionIdTextBox.Text)
        _StrB.Append(Trim(AmountTextBox.Text))
        _StrB.Append(Trim(RemarksTextBox.Text))
    End Sub
    ''' <summary>
    ''' Adds one entry per row of the "bank" lookup table, using the first column as text, then five
    ''' fixed modes. Bank names reach the Case Else branches both here in the mode handler and in
    ''' the save.
    ''' </summary>
    Private Sub bankbindingdata()
        Dim dt As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To dt.Rows.Count - 1
            PaymentModeComboBox.Items.Add(dt.Rows(i).Item(0).ToString)
        Next
        PaymentModeComboBox.Items.Add("Cheque")
        PaymentModeComboBox.Items.Add("Card Payment")
        PaymentModeComboBox.Items.Add("Mobile Wallet")
        PaymentModeComboBox.Items.Add("Demand Draft")
        PaymentModeComboBox.Items.Add("Bank Transfer")
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it uses its own connection and touches no controls. It returns
    ''' at most 500 rows for this client, highest Id first. Column order matters because the grid
    ''' code refers to column 3 (Amount) and column 5 (Id) by position.
    ''' </summary>
    Private Sub Loader_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Loader.DoWork
        Using conn As New SqlCeConnection(data)
            Using cmd As New SqlCeCommand("SELECT Top 500 TranDate, ReceiptNo, Description, Amount, Remarks, Id from PaymentRegister WHERE AccountType = @AccountType and AccountId = @AccountId Order BY Id DESC", conn)
                With cmd
                    .Parameters.AddWithValue("@AccountType", "CLIENT")
                    .Parameters.AddWithValue("@AccountId", _custname)
                End With
                Using da As New SqlCeDataAdapter(cmd)
                    _dtGrid = New DataTable
                    da.Fill(_dtGrid)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. On error it logs at most the first 250 characters of the
    ''' exception text, shows a message and leaves the grid as it was.
    ''' </summary>
    Private Sub Loader_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Loader.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            Dim errText As String = e.Error.ToString
            DatabaseLogging.LogEvent(If(errText.Length > 250, errText.Substring(0, 250), errText), "Error", "Client Payment Load")
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' An empty result shows the placeholder image instead of the grid.
        If _dtGrid.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            RecentPaymentsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            RecentPaymentsGrid.Visible = True
        End If
        ' The Amount column, position 3 in the query, is formatted with Indian English culture.
        ' Position 5 holds the Id; it is hidden but still read by the click handlers.
        RecentPaymentsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        RecentPaymentsGrid.RowTemplate.Height = 35
        RecentPaymentsGrid.DataSource = _dtGrid
        RecentPaymentsGrid.ClearSelection()
        RecentPaymentsGrid.Columns(5).Visible = False
    End Sub

    ''' <summary>
    ''' Requests a reload of the grid. If a load is already running, the request is dropped rather
    ''' than queued, so a change made during a load appears only at the next refresh.
    ''' </summary>
    Public Sub RefreshRecentPayments()
        If Loader.IsBusy = False Then
            Loader.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Adjusts the reference box to the chosen mode. Cash disables it; every other mode enables it
    ''' with its own label. Every branch clears any text already typed, and bank names from the
    ''' lookup table fall into Case Else.
    ''' </summary>
    Private Sub PaymentModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged
        Select Case PaymentModeComboBox.SelectedItem
            Case "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = False
                TransactionIdTextBox.Text = ""
            Case "Cheque"
                TransactionIdLabel.Text = "Cheque No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Guards run before any connection is opened, in this order: disabled account, "Add" right on
    ''' customer_payment, non-empty amount, optional confirmation, non-empty client id. Failing any
    ''' of them exits with nothing written.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If CustomerAccountForm.IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("customer_payment", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Here the amount is checked only for being non-empty. The KeyPress handler limits what
        ' can be typed into it.
        If Trim(AmountTextBox.Text) = "" Then
            ErrorAmountIcon.Visible = True
            ' The message box appears only when ConfirmActions is on. The error icon and the focus
            ' move happen either way.
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Payment amount is mandatory!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            AmountTextBox.Focus()
            Exit Sub
        Else
            ErrorAmountIcon.Visible = False
        End If

        If DashboardForm.ConfirmActions = True Then
            Dim DialogResult As DialogResult = MessageBox.Show("Are you sure to save payment for customer '" + CustomerAccountForm._clientName + "'?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If DialogResult = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        Dim AccountType As String = "CLIENT"
        Dim AccountId As String = CustomerAccountForm._clientId2
        Dim _receiptNo As String = String.Empty
        Dim _receiptSeq As Integer
        Dim paymentRef As String = Trim(TransactionIdTextBox.Text)
        Dim paymentDesc As String = String.Empty
        Dim payDesc As String = Trim(RemarksTextBox.Text)
        Dim amount As String = Trim(AmountTextBox.Text)
        Dim _paymentMode As String = String.Empty
        If CustomerAccountForm._clientId2 = "" Then
            MessageBox.Show("Invalid Customer Id!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Remarks left blank are stored as "Customer Dues".
        If payDesc.Length < 1 Then
            payDesc = "Customer Dues"
        End If

        ' Builds the stored mode and the description. For example, "Cheque" with reference 004512
        ' gives mode "Cheque" and description "Cheque Payment (Cheque No. : 004512)". With an
        ' empty reference the suffix is left off. "Card Payment" is stored as mode "Card".
        Select Case PaymentModeComboBox.SelectedItem
            Case "Cash"
                paymentDesc = "Cash Payment"
                _paymentMode = "Cash"
            Case "Cheque"
                _paymentMode = "Cheque"
                paymentDesc = "Cheque Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDesc = paymentDesc + " (Cheque No. : " + paymentRef + ")"
                End If
            Case "Card Payment"
                _paymentMode = "Card"
                paymentDesc = "Card Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDesc = paymentDesc + " (Ending with " + paymentRef + ")"
                End If
            Case "Mobile Wallet"
                _paymentMode = "Mobile Wallet"
                paymentDesc = "Mobile Wallet Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDesc = paymentDesc + " (Txn. ID : " + paymentRef + ")"
                End If
            Case "Demand Draft"
                _paymentMode = "Demand Draft"
                paymentDesc = "Demand Draft Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDesc = paymentDesc + " (DD No. : " + paymentRef + ")"
                End If
            Case "Bank Transfer"
                _paymentMode = "Bank Transfer"
                paymentDesc = "Bank Transfer Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDesc = paymentDesc + " (Txn. ID : " + paymentRef + ")"
                End If
            Case Else
                ' A bank name chosen from the lookup entries is stored as the mode itself, with
                ' the description "Bank Payment".
                _paymentMode = PaymentModeComboBox.SelectedItem.ToString
                paymentDesc = "Bank Payment"
                If Trim(TransactionIdTextBox.Text) <> "" Then
                    paymentDesc = paymentDesc + " (Txn. ID : " + paymentRef + ")"
                End If
        End Select

        ' The counter update and both inserts share this one transaction, so a failure in any of
        ' them rolls all of them back. From here on, every exit path rolls back cuTrans and closes
        ' Cn.
        Cn.Open()
        Dim cuTrans As SqlCeTransaction
        cuTrans = Cn.BeginTransaction()
        Dim query As String = String.Empty
        ' Defaults used when the settings columns are null: no monthly reset, and the current time
        ' as the reset date.
        Dim ReceiptResetMonthly As Boolean = False
        Dim ReceiptIDResetDate As DateTime = Now
        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = cuTrans
                .Connection = Cn
                .CommandType = CommandType.Text
                ' Only the first row returned from AppSettings is used.
                .CommandText = "Select ReceiptNoSeq, ReceiptNoFormat, ResetReceiptSeqMonthly, ReceiptIDResetDate from AppSettings"
                Using dr As SqlCeDataReader = .ExecuteReader()
                    If dr.Read Then
                        If Not IsDBNull(dr("ResetReceiptSeqMonthly")) Then
                            If CBool(dr("ResetReceiptSeqMonthly")) = True Then
                                ReceiptResetMonthly = True
                            Else
                                ReceiptResetMonthly = False
                            End If
                        End If
                        If Not IsDBNull(dr("ReceiptIDResetDate")) Then
                            ReceiptIDResetDate = dr("ReceiptIDResetDate")
                        End If
                        ' Numbering goes ahead only when both columns have a value. Otherwise
                        ' the save stops here.
                        If Not IsDBNull(dr("ReceiptNoSeq")) AndAlso Not IsDBNull(dr("ReceiptNoFormat")) Then
                            ' The receipt text is built from the sequence value as read. The
                            ' counter value to store back is computed separately from the same
                            ' inputs. Both calls get the monthly-reset flag and the reset date.
                            _receiptNo = TemplateFormatter.ExpandTemplate(dr("ReceiptNoSeq").ToString, dr("ReceiptNoFormat").ToString, ReceiptResetMonthly, ReceiptIDResetDate)
                            _receiptSeq = TemplateFormatter.IncrementCounter(dr("ReceiptNoSeq"), ReceiptResetMonthly, ReceiptIDResetDate)
                        Else
                            ' The reader is closed explicitly before the rollback because its
                            ' Using block has not ended yet.
                            dr.Close()
                            cuTrans.Rollback()
                            Cn.Close()
                            MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    Else
                        ' Having no settings row at all is treated the same as having null
                        ' numbering columns.
                        dr.Close()
                        cuTrans.Rollback()
                        Cn.Close()
                        MessageBox.Show("Incorrect Receipt Settings Found!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                End Using
            End With
        End Using
        query = String.Empty
        ' Under monthly reset, a returned sequence of 1 marks the first receipt of a new period.
        ' Only then is the reset date moved on, to one day after what GetLastDayOfMonth gives for
        ' today.
        If ReceiptResetMonthly = True And (_receiptSeq = "1") Then   'First Receipt gets generated Monthly
            query = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq, ReceiptIDResetDate = @ReceiptIDResetDate"
        Else
            query = "UPDATE AppSettings SET ReceiptNoSeq = @ReceiptNoSeq"
        End If
        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = cuTrans
                .Connection = Cn
                .CommandType = CommandType.Text
                .CommandText = query
                .Parameters.AddWithValue("@ReceiptIDResetDate", SqlDbType.DateTime).Value = AppUtilities.GetLastDayOfMonth(Now).AddDays(1)
                ' Stores the value returned by IncrementCounter, which the next save reads as its
                ' starting sequence.
                .Parameters.AddWithValue("@ReceiptNoSeq", _receiptSeq)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cuTrans.Rollback()
                    Catch ex_Rollback As Exception
                        DatabaseLogging.LogEvent(ex_Rollback.ToString.Substring(0, 250), "Error", "Client Payment 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Cn.State = ConnectionState.Open Then Cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment 1")
                    Exit Sub
                End Try
            End With
        End Using

        query = String.Empty
        ' The amount goes in as the trimmed text from the box, exactly as typed.
        query += "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, ReceiptNo, FullName, MobileNo, PaymentMode, PaymentRef, Description, Amount, Remarks, CreatedBy, CreatedOn) "
        query += "VALUES (@TranDate, @AccountType, @AccountId, @ReceiptNo, @FullName, @MobileNo, @PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @CreatedBy, @CreatedOn)"
        Dim lastId As Integer
        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = cuTrans
                .Connection = Cn
                .CommandType = CommandType.Text
                .CommandText = query

                ' .Date drops the time of day, so TranDate holds midnight of the chosen day, while
                ' CreatedOn keeps the actual time of the save.
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@FullName", CustomerAccountForm._clientName)
                .Parameters.AddWithValue("@Mobileno", CustomerAccountForm._mobileNo)
                .Parameters.AddWithValue("@AccountType", AccountType)
                .Parameters.AddWithValue("@AccountId", AccountId)
                .Parameters.AddWithValue("@ReceiptNo", _receiptNo)
                .Parameters.AddWithValue("@PaymentMode", _paymentMode)
                .Parameters.AddWithValue("@PaymentRef", paymentRef)
                .Parameters.AddWithValue("@Description", paymentDesc)
                .Parameters.AddWithValue("@Amount", amount)
                .Parameters.AddWithValue("@Remarks", payDesc)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                Try
                    .ExecuteNonQuery()
                    ' Reuses the same command, still on cuTrans and Cn, to read the identity value
                    ' the insert just generated. lastId then links the ledger row and selects the
                    ' row to print.
                    .CommandText = "Select @@IDENTITY"
                    lastId = Convert.ToInt32(.ExecuteScalar())
                Catch ex As Exception
                    Try
                        cuTrans.Rollback()
                    Catch ex_Rollback As Exception
                        DatabaseLogging.LogEvent(ex_Rollback.ToString.Substring(0, 250), "Error", "Client Payment RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Cn.State = ConnectionState.Open Then Cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment Save")
                    Exit Sub
                End Try
            End With
        End Using

        query = String.Empty
        ' Ledger credit row with the same amount, TranType "Payments" and TranId set to the new
        ' PaymentRegister Id. DeleteMenuItem_Click finds this row again by that pair.
        query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
        query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
        Using cmd As New SqlCeCommand()
            With cmd
                .Transaction = cuTrans
                .Connection = Cn
                .CommandType = CommandType.Text
                .CommandText = query

                .Parameters.AddWithValue("@AccountType", AccountType)
                .Parameters.AddWithValue("@AccountId", AccountId)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = DatePicker.Value.Date
                .Parameters.AddWithValue("@Description", paymentDesc)
                .Parameters.AddWithValue("@CrAmt", amount)
                .Parameters.AddWithValue("@TranType", "Payments")
                .Parameters.AddWithValue("@TranId", lastId.ToString)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cuTrans.Rollback()
                    Catch ex_Rollback As Exception
                        DatabaseLogging.LogEvent(ex_Rollback.ToString.Substring(0, 250), "Error", "Client Payment 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Cn.State = ConnectionState.Open Then Cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment 2 Save")
                    Exit Sub
                End Try
            End With
        End Using

        ' CommitMode.Immediate writes the commit to the database file before returning, rather
        ' than leaving it to a later flush.
        cuTrans.Commit(CommitMode.Immediate)
        If Cn.State = ConnectionState.Open Then Cn.Close()

        ' Once committed, the inputs are reset for the next entry, the grid reload starts and the
        ' account form is flagged as edited.
        ResetControls()
        RefreshRecentPayments()
        CustomerAccountForm.isEdited = True
        ' SMS is sent only when SMS is enabled, the install is licensed and auto-send is on for
        ' "Payment Received".
        If DashboardForm.SmsEnabled = True Then
            If DashboardForm.IsLicensed = True Then
                If BillingData.IsSmsAutoSend("Payment Received") = True Then
                    Dim _customerMobile As String = CustomerAccountForm._mobileNo
                    Dim _customerName As String = CustomerAccountForm._clientName
                    Dim _amountText As String = "Rs " + AppUtilities.FormatAmount(CDec(amount)) + "/-"
                    ' The lambda uses locals copied from CustomerAccountForm before the thread
                    ' starts. The account balance in the message is computed inside the lambda, on
                    ' the new thread, after the commit. The amount text is the formatted amount
                    ' with the currency text around it.
                    Dim sendcustPaymentSms = New Thread(Sub() SmsService.ProcessSmsEvent(Defaults.VendorCode, "Payment Received", _customerMobile, _customerName, _amountText, "", "CLIENT", _custname, _receiptNo, BillingData.GetAccountBalance(_custname, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")), String.Empty, String.Empty))
                    sendcustPaymentSms.Start()
                End If
            End If
        End If
        MessageBox.Show(String.Format("'{0}' Payment Added Successfully", paymentDesc), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("'{0}' payment added successfully in '{1}' account", paymentDesc, CustomerAccountForm._clientName), "User", "Client Payment Save")
        ' Parent forms are refreshed so that the history, the balance and the dashboard summary
        ' reflect the new payment.
        CustomerAccountForm.LoadAccountHistory()
        CustomerAccountForm.RefreshBalance(AccountId)
        DashboardForm.RefreshInvoiceSummary()
        ' Printing runs last and reads the payment back from the database by lastId instead of
        ' using the values still in memory.
        If DashboardForm.AskUserToPrintReceipt Then
            PrintReceipt(CStr(lastId), AccountId)
        End If
    End Sub

    'Code - Start - Company Name Reprint Code

    Private Sub PrintReceipt(ByVal _lastId As String, ByVal _accountId As String)
        ' Collects header and payment data for one receipt and stages it as the only row of
        ' TmpPaymentReceipt. It then prints directly for Point of Sale or opens PrintPreviewForm
        ' otherwise. _lastId selects the PaymentRegister row; _accountId is only passed on to the
        ' preview form.
        Dim CompanyNm As String = String.Empty
        Dim Address As String = String.Empty
        Dim TranDate As Date
        Dim ReceiptNo As String = String.Empty
        Dim _fullname As String = String.Empty
        Dim _description As String = String.Empty
        Dim _amount As Decimal = Nothing
        Dim _amtWords As String = String.Empty
        Dim _remarks As String = String.Empty
        ' Cn must be closed on entry; SaveButton_Click has closed it before calling here.
        Cn.Open()
        Dim Prints As String = String.Empty
        Dim cmd As SqlCeCommand
        Dim dr As SqlCeDataReader
        ' The header source depends on BusinessType. Point of Sale reads PoSSettings. Any other
        ' type reads HeaderPrintSetup, and falls back to CompanySetup when the name is blank or
        ' still equals the text "company name here ...".
        If DashboardForm.BusinessType = "Point of Sale" Then
            Prints = "Select CompanyName as CompanyName, CompanyAddress as Address from PoSSettings"
            cmd = New SqlCeCommand(Prints, Cn)
            dr = cmd.ExecuteReader
            If dr.Read() Then
                If Not IsDBNull(dr("CompanyName")) Then
                    CompanyNm = dr("CompanyName").ToString
                End If
                If Not IsDBNull(dr("Address")) Then
                    Address = dr("Address").ToString
                End If
            End If
            dr.Close()
        Else
            Prints = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
            cmd = New SqlCeCommand(Prints, Cn)
            dr = cmd.ExecuteReader
            If dr.Read() Then
                If Not IsDBNull(dr("CompanyName")) Then
                    CompanyNm = dr("CompanyName").ToString
                End If
                If Not IsDBNull(dr("Address")) Then
                    Address = dr("Address").ToString
                End If
            End If
            dr.Close()
            If CompanyNm = "" OrElse CompanyNm = "company name here ..." Then
                Prints = "Select CompanyName, Address from CompanySetup"
                cmd = New SqlCeCommand(Prints, Cn)
                dr = cmd.ExecuteReader
                If dr.Read() Then
                    If Not IsDBNull(dr("CompanyName")) Then
                        CompanyNm = dr("CompanyName").ToString
                    End If
                    If Not IsDBNull(dr("Address")) Then
                        Address = dr("Address").ToString
                    End If
                End If
                dr.Close()
            End If
        End If
        ' Reads the saved payment back. If no row matches, the text fields stay empty, the amount
        ' stays 0 and TranDate keeps the default Date value.
        Prints = "Select FullName, TranDate, ReceiptNo, Description, Amount, Remarks from PaymentRegister where Id = @Id"
        cmd = New SqlCeCommand(Prints, Cn)
        cmd.Parameters.AddWithValue("Id", _lastId)
        dr = cmd.ExecuteReader
        If dr.Read() Then
            If Not IsDBNull(dr("TranDate")) Then
                TranDate = dr("TranDate")
            End If
            If Not IsDBNull(dr("FullName")) Then
                _fullname = dr("FullName").ToString
            End If
            If Not IsDBNull(dr("ReceiptNo")) Then
                ReceiptNo = dr("ReceiptNo").ToString
            End If
            If Not IsDBNull(dr("Description")) Then
                _description = dr("Description").ToString
            End If
            If Not IsDBNull(dr("Amount")) Then
                _amount = dr("Amount")
            Else
                _amount = 0
            End If
            If Not IsDBNull(dr("Remarks")) Then
                _remarks = dr("Remarks").ToString
            End If
        End If
        dr.Close()

        ' Whole amounts go to the word converter as an integer, others as the full Decimal. For
        ' example, 1500.00 equals Convert.ToInt32 of itself (1500), so the integer path is taken.
        ' For 1500.50, Convert.ToInt32 rounds to 1500, which is not equal, so the Decimal overload
        ' gets 1500.50.
        If _amount = Convert.ToInt32(_amount) Then
            _amtWords = AppUtilities.ConvertAmountToWords(Convert.ToInt32(_amount))
        Else
            _amtWords = AppUtilities.ConvertAmountToWords(_amount)
        End If

        ' The staging table is cleared and refilled in one transaction, so the report sees exactly
        ' one row: this receipt.
        Dim cuTrans As SqlCeTransaction
        cuTrans = Cn.BeginTransaction()
        Dim query As String = String.Empty
        query += "Delete from TmpPaymentReceipt"
        Using cmd1 As New SqlCeCommand()
            With cmd1
                .Transaction = cuTrans
                .Connection = Cn
                .CommandType = CommandType.Text
                .CommandText = query
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cuTrans.Rollback()
                    Catch ex_Rollback As Exception
                        DatabaseLogging.LogEvent(ex_Rollback.ToString.Substring(0, 250), "Error", "Payment Save Print 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Cn.State = ConnectionState.Open Then Cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Payment Save Print 1 RB")
                    Exit Sub
                End Try
            End With
        End Using

        ' Remarks are written to the Description column and the payment description to
        ' PaymentDetails.
        query = "INSERT INTO TmpPaymentReceipt (CompanyName, Address, ReceiptNo, TranDate, AmtWords, Amount, Description, PaymentDetails, FullName) "
        query += "VALUES (@CompanyName, @Address, @ReceiptNo, @TranDate, @AmtWords, @Amount, @Description, @PaymentDetails, @FullName)"

        Using cmd2 As New SqlCeCommand()
            With cmd2
                .Transaction = cuTrans
                .Connection = Cn
                .CommandType = CommandType.Text
                .CommandText = query

                .Parameters.AddWithValue("@CompanyName", CompanyNm)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = TranDate
                .Parameters.AddWithValue("@Address", Address)
                .Parameters.AddWithValue("@ReceiptNo", ReceiptNo)
                .Parameters.AddWithValue("@AmtWords", _amtWords)
                .Parameters.AddWithValue("@Amount", _amount)
                .Parameters.AddWithValue("@Description", _remarks)
                .Parameters.AddWithValue("@PaymentDetails", _description)
                .Parameters.AddWithValue("@FullName", _fullname)

                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        cuTrans.Rollback()
                    Catch ex_Rollback As Exception
                        DatabaseLogging.LogEvent(ex_Rollback.ToString.Substring(0, 250), "Error", "Payment Save Print 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Cn.State = ConnectionState.Open Then Cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Payment Save Print 2")
                    Exit Sub
                End Try
            End With
        End Using
        ' The commit comes before printing because PrintPaymentReceipt reads TmpPaymentReceipt
        ' through a separate connection.
        cuTrans.Commit(CommitMode.Immediate)
        If Cn.State = ConnectionState.Open Then Cn.Close()

        ' Point of Sale prints at once under a wait cursor. Other types open the preview with the
        ' account id and document type "Payment Receipt"; if the preview form is already visible,
        ' nothing new is shown.
        If DashboardForm.BusinessType = "Point of Sale" Then
            Cursor = Cursors.WaitCursor
            PrintPaymentReceipt()
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.WaitCursor
            If Not PrintPreviewForm.Visible Then
                PrintPreviewForm._recordId = _accountId
                PrintPreviewForm._documentType = "Payment Receipt"
                PrintPreviewForm.Show(Me)
            End If
            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Renders the staged TmpPaymentReceipt row to PDF with a local RDLC report and sends it to the
    ''' printer without a print dialog.
    ''' </summary>
    Private Sub PrintPaymentReceipt()
        Dim dt As New DataTable
        Dim rptdoc As New LocalReport
        Dim _printType As String = String.Empty
        Cn.Open()
        ' A missing settings row and a null PrintInvType both fall back to the 72 mm name.
        Dim ssql As String = "Select PrintInvType from AppSettings"
        Dim cmd As New SqlCeCommand(ssql, Cn)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()
        If dr.Read() Then
            If Not IsDBNull(dr("PrintInvType")) Then
                _printType = dr("PrintInvType").ToString
            Else
                _printType = "PoS Receipt (72 mm)"
            End If
        Else
            _printType = "PoS Receipt (72 mm)"
        End If
        dr.Close()
        Cn.Close()
        ' Reads the staged row through a fresh connection, after Cn has been closed above.
        Dim select_Reader As String = "Select * from TmpPaymentReceipt"
        Using connection As New SqlCeConnection(data)
            Using Command As New SqlCeCommand(select_Reader, connection)
                Using adapter As New SqlCeDataAdapter(Command)
                    dt = New DataTable
                    adapter.Fill(dt)
                End Using
            End Using
        End Using
        Dim pdfStream As System.IO.MemoryStream = Nothing
        Dim _pdfViewer As PdfViewer = Nothing
        Try
            ' "Receipt" is the dataset name the report binds its data to.
            rptdoc.DataSources.Add(New ReportDataSource("Receipt", dt))

            ' Any print type containing "58" selects the narrow layout. Everything else, including
            ' the default, uses the 72 mm layout.
            If _printType.Contains("58") Then
                rptdoc.ReportEmbeddedResource = "ZalvoVia.rptpaymentreceiptpos58mm.rdlc"
            Else
                rptdoc.ReportEmbeddedResource = "ZalvoVia.rptpaymentreceiptpos72mm.rdlc"
            End If

            ' Sets three parameters: the font family, the client's balance behind the currency
            ' symbol, and UseBoldFont as text under the name ShowBranding. The balance uses N2 in
            ' Indian English, so 125000.5 shows as "1,25,000.50".
            Dim p3 As New ReportParameter("ItemFontName", Defaults.FontFamily)
            Dim p1 As New ReportParameter("LedgerAc", Defaults.CurrencySymbol + " " + BillingData.GetAccountBalance(_custname, "CLIENT").ToString("N2", CultureInfo.GetCultureInfo("en-IN")))
            Dim p0 As New ReportParameter("ShowBranding", CStr(Defaults.UseBoldFont))
            Dim p As ReportParameter() = New ReportParameter() {p0, p1, p3}
            rptdoc.SetParameters(p)

            ' The rendered bytes are wrapped in a MemoryStream and loaded into a PdfViewer created
            ' in code only to print.
            Dim ibytes1 As Byte() = rptdoc.Render("PDF")
            pdfStream = New System.IO.MemoryStream(ibytes1)
            ibytes1 = Nothing
            _pdfViewer = New PdfViewer
            _pdfViewer.LoadDocument(pdfStream)
            Dim _dotprintSetting As New System.Drawing.Printing.PrinterSettings
            ' An empty printer name leaves PrinterSettings on the system default printer.
            If DashboardForm.InvoicePrinterName <> String.Empty Then
                _dotprintSetting.PrinterName = DashboardForm.InvoicePrinterName
            End If
            Dim _PDFprintSetting As New PdfPrinterSettings(_dotprintSetting)
            _PDFprintSetting.PageOrientation = PdfPrintPageOrientation.Portrait
            ' An empty PrintScale prints at actual size. Otherwise Val reads the leading number,
            ' so "90" gives 90 and non-numeric text gives 0.
            If DashboardForm.PrintScale = String.Empty Then
                _PDFprintSetting.ScaleMode = PdfPrintScaleMode.ActualSize
            Else
                _PDFprintSetting.ScaleMode = PdfPrintScaleMode.CustomScale
                _PDFprintSetting.Scale = Val(DashboardForm.PrintScale)
            End If
            _pdfViewer.ShowPrintStatusDialog = False
            _pdfViewer.Print(_PDFprintSetting)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim errText As String = ex.ToString
            DatabaseLogging.LogEvent(If(errText.Length > 250, errText.Substring(0, 250), errText), "Error", "Payment Receipt Print")
        Finally
            ' Releases the report, the viewer and the stream whether or not printing succeeded.
            ' The latter two may not exist if an error came early.
            rptdoc.Dispose()
            If _pdfViewer IsNot Nothing Then _pdfViewer.Dispose()
            If pdfStream IsNot Nothing Then pdfStream.Dispose()
        End Try
    End Sub

    'Code - End - Company Name Reprint Code

    Private Sub ResetControls()
        ' Returns the form to a blank entry. Selecting index 0 also runs the mode handler again.
        PaymentModeComboBox.SelectedIndex = 0
        TransactionIdTextBox.Text = ""
        AmountTextBox.Text = ""
        RemarksTextBox.Text = ""
        AmountTextBox.Focus()
    End Sub

    Private Sub DatePicker_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            AmountTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus through the fields: reference, then amount, then remarks, then save.
    ''' Setting e.Handled keeps the key from reaching the control.
    ''' </summary>
    Private Sub TransactionIdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TransactionIdTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            AmountTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub AmountTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AmountTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            RemarksTextBox.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub RemarksTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RemarksTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the remarks box submits through the same path as clicking Save, so all the
            ' save guards still apply.
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Filters keys typed into the amount box. Digits, control keys such as Backspace, and a dot
    ''' pass; anything else is dropped. Pasted text does not go through KeyPress.
    ''' </summary>
    Private Sub AmountTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        ' A second dot is refused if the text already contains one. The check looks at the whole
        ' text, so a dot that is selected and about to be replaced still counts.
        If AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' allows only two numbers after the decimal place
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
            ' For example, "12.34" has its dot at index 2 and a length of 5, so iLen is 3 and a
            ' third decimal digit is refused while the caret is right of the dot. With "12.3",
            ' iLen is 2 and one more digit is allowed. Digits typed left of the dot are never
            ' limited.
            Dim iLen As Integer = AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".")
            If iLen = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Form-level shortcuts. Esc closes the form, which runs the unsaved-text check in Closing.
    ''' Ctrl+S runs the save, and PageDown moves focus to the grid.
    ''' </summary>
    Private Sub CustomerPaymentForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            RecentPaymentsGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Compares the current box text with the load snapshot. Answering No cancels the close.
    ''' Otherwise focus goes back to CustomerAccountForm and the three fields are set to Nothing, so
    ''' nothing may use them after this point.
    ''' </summary>
    Private Sub CustomerPaymentForm_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        getCurrentData()
        If AppUtilities.AreStringBuildersDifferent(_StrA, _StrB) = True Then
            If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Me.Focus()
                Exit Sub
            End If
        End If
        CustomerAccountForm.Focus()
        _dtGrid = Nothing
        _StrB = Nothing
        _StrA = Nothing
    End Sub

    Private Sub CustomerPaymentForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Releases the form and its controls once it has closed.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' A single click on a data row opens TransactionMenu near the mouse pointer and remembers that
    ''' row's Id. Header clicks have row index -1 and are ignored. The subtractions turn the screen
    ''' mouse position into a point relative to the form.
    ''' </summary>
    Private Sub RecentPaymentsGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RecentPaymentsGrid.CellClick
        If e.RowIndex >= 0 Then
            Dim x As Integer = MousePosition.X - Me.Location.X - 5
            Dim y As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim p As New Point(x, y)
            Me.TransactionMenu.Show(Me, p)
            _KeyValue = RecentPaymentsGrid.Rows(e.RowIndex).Cells(5).Value.ToString
        End If
    End Sub
    Private Sub RecentPaymentsGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RecentPaymentsGrid.CellDoubleClick
        ' A double-click passes the row's Id through DashboardForm.DocumentNumber and opens
        ' EditPaymentForm, only if that form is not already visible.
        If e.RowIndex >= 0 Then
            If EditPaymentForm.Visible = False Then
                ' The update form receives the payment Id through DashboardForm.DocumentNumber.
                DashboardForm.DocumentNumber = RecentPaymentsGrid.Rows(e.RowIndex).Cells(5).Value.ToString
                EditPaymentForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub EditMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditMenuItem.Click
        ' This function checks whether This Payment is Tagged with Loan Account or Not! This Update Operation Should be performed from the Customer Profile --> Loan Account
        If IsLinkedToLoan(_KeyValue) = True Then
            MessageBox.Show("Oops!! This payment is linked with loan account and cannot be modified here!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Passes the remembered Id the same way a double-click does. Nothing happens if the edit
        ' form is already open.
        If EditPaymentForm.Visible = False Then
            DashboardForm.DocumentNumber = _KeyValue
            EditPaymentForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when a PaymentRegister row with this Id has a non-null LoanTranId. An
    ''' unknown Id or a null LoanTranId both give False. It opens and closes Cn itself, so Cn must
    ''' be closed when it is called.
    ''' </summary>
    Public Function IsLinkedToLoan(ByVal Id As String) As Boolean
        Cn.Open()
        Dim _query As String = "Select Id from PaymentRegister WHERE NOT LoanTranId IS NULL and Id = @Id"
        Dim _Cmd As New SqlCeCommand(_query, Cn)
        _Cmd.Parameters.AddWithValue("Id", Id)
        Dim _dr As SqlCeDataReader = _Cmd.ExecuteReader
        If _dr.Read Then
            _dr.Close()
            Cn.Close()
            Return True
        Else
            _dr.Close()
            Cn.Close()
            Return False
        End If
    End Function

    Private Sub DeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        ' This function checks whether This Payment is Tagged with Loan Account or Not! This Update Operation Should be performed from the Customer Profile --> Loan Account
        If IsLinkedToLoan(_KeyValue) = True Then
            MessageBox.Show("Oops!! This payment is linked with loan account and cannot be modified here!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The remaining guards run in this order: disabled account, "Delete" right, confirmation
        ' with No as the default button, and the passcode if one is set.
        If CustomerAccountForm.IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If UserRights.IsAllowed("customer_payment", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If DashboardForm.ConfirmActions = True Then
            Dim DialogResult As DialogResult = MessageBox.Show("Are you sure to delete selected payment entry?" + Environment.NewLine + Environment.NewLine + "Warning : You won't be able to undo this change.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If DialogResult = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        ' A non-empty ApprovalCode requires PasscodeForm to return OK. Any other result cancels
        ' the delete.
        If DashboardForm.ApprovalCode = String.Empty Then
        Else
            Dim obj As New PasscodeForm()
            If obj.ShowDialog = Windows.Forms.DialogResult.OK Then
            Else
                Exit Sub
            End If
        End If

        ' ReturnTranId is read before the transaction begins because it decides which ledger row
        ' type is deleted below.
        Cn.Open()
        Dim _returnTranId As String = String.Empty
        Dim _query1 As String = "Select ReturnTranId from PaymentRegister where Id = @Id"
        Dim _Cmd1 As New SqlCeCommand(_query1, Cn)
        _Cmd1.Parameters.AddWithValue("Id", _KeyValue)
        Dim _dr As SqlCeDataReader = _Cmd1.ExecuteReader
        If _dr.Read Then
            If Not IsDBNull(_dr("ReturnTranId")) Then
                _returnTranId = _dr("ReturnTranId").ToString
            End If
        End If
        _dr.Close()

        Dim Trans As SqlCeTransaction
        Trans = Cn.BeginTransaction
        Dim Que As String = String.Empty
        ' Both deletes run in one transaction, so the payment row and its ledger row go together
        ' or not at all.
        Que = "Delete from PaymentRegister WHERE Id = @Id"
        Using Cm As New SqlCeCommand()
            With Cm
                .Transaction = Trans
                .Connection = Cn
                .CommandType = CommandType.Text
                .CommandText = Que
                .Parameters.AddWithValue("@Id", _KeyValue)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Trans.Rollback()
                    Catch ex_Rollback As Exception
                        DatabaseLogging.LogEvent(ex_Rollback.ToString.Substring(0, 250), "Error", "Client Payment Del RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Cn.State = ConnectionState.Open Then Cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment Del")
                    Exit Sub
                End Try
            End With
        End Using

        Que = String.Empty
        ' A payment without a ReturnTranId removes the "Payments" ledger row that SaveButton_Click
        ' inserted. One with a ReturnTranId removes a "Sale Returns" row instead. Both match
        ' TranId to the payment Id, so payment 42 removes AccountRegister rows whose TranId is
        ' "42".
        If _returnTranId = String.Empty Then
            Que = "Delete from AccountRegister WHERE TranId = @TranId and TranType = 'Payments'"
        Else
            Que = "Delete from AccountRegister WHERE TranId = @TranId and TranType = 'Sale Returns'"
        End If
        Using Cm As New SqlCeCommand()
            With Cm
                .Transaction = Trans
                .Connection = Cn
                .CommandType = CommandType.Text
                .CommandText = Que
                .Parameters.AddWithValue("@TranId", _KeyValue)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        Trans.Rollback()
                    Catch ex_Rollback As Exception
                        DatabaseLogging.LogEvent(ex_Rollback.ToString.Substring(0, 250), "Error", "Client Payment Del 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Cn.State = ConnectionState.Open Then Cn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Payment Del 2")
                    Exit Sub
                End Try
            End With
        End Using
        Trans.Commit(CommitMode.Immediate)
        If Cn.State = ConnectionState.Open Then Cn.Close()
        ' After the commit, the parent account history, the balance, the dashboard summary and
        ' this grid are all refreshed.
        CustomerAccountForm.isEdited = True
        MessageBox.Show(String.Format("Selected Payment Deleted Successfully", ""), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent(String.Format("ID : '{0}' payment deleted successfully in '{1}' client account", _KeyValue, CustomerAccountForm._clientName), "User", "Client Payment Delete")
        CustomerAccountForm.LoadAccountHistory()
        CustomerAccountForm.RefreshBalance(CustomerAccountForm._clientId2)
        DashboardForm.RefreshInvoiceSummary()
        RefreshRecentPayments()
    End Sub

    ''' <summary>
    ''' Swallows Home, End, Up and Down on the date picker so that these keys cannot change the
    ''' date.
    ''' </summary>
    Private Sub DatePicker_NavigationKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
