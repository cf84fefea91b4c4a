' Windows form for recording outgoing payments on two tabs, one for suppliers and one for staff.
' Each payment is saved as a PaymentRegister row plus a matching AccountRegister row inside one
' SQL Server Compact transaction. Load fills the supplier, staff and payment-mode lists. Picking a
' supplier reads its details and shows its balance, and through the balance label's VisibleChanged
' event it loads that supplier's unpaid purchase bills, whose remaining balance is kept in balamt
' for the save to mark the bill PAID or PARTIAL. Every database step shares the single ConnSr
' connection. The Print buttons save first, then rebuild the one-row TmpPaymentReceipt table and
' open the print preview form.
Imports System.Data.SqlServerCe

Public Class PaymentOutForm
    Dim conpath As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Single connection shared by every method in the form. Each method opens it and closes it
    ''' after its own work. SqlCeConnection.Open throws on a connection that is already open, so a
    ''' method that calls Open must never run while another still holds it open.
    ''' </summary>
    Dim ConnSr As New SqlCeConnection(conpath)
    ''' <summary>
    ''' Supplier details cached by cmbsupplier_SelectedIndexChanged and read by save to build the
    ''' confirmation text. add_new_supplier clears them after a successful save.
    ''' </summary>
    Dim compnm As String = String.Empty
    Dim suppcity As String = String.Empty
    Dim suppstat As String = String.Empty
    Dim suppcontct As String = String.Empty

    ''' <summary>
    ''' Staff details cached by cmbstaff_SelectedIndexChanged. staffempid becomes the AccountId of
    ''' the saved staff payment, and the other three only fill the confirmation text.
    ''' </summary>
    Dim staffempid As String = String.Empty
    Dim staffempnm As String = String.Empty
    Dim staffdesig As String = String.Empty
    Dim staffdept As String = String.Empty
    ''' <summary>
    ''' Unpaid remainder of the bill picked in BillComboBox. set_bills_pay sets it as TotalAmount
    ''' minus payments already linked to that bill, set_supli_blnc resets it to 0, and save compares
    ''' it with the entered amount to choose PAID or PARTIAL.
    ''' </summary>
    Dim balamt As Decimal = 0

    ''' <summary>
    ''' The lists must be filled before the two payment-mode indexes are set to 0. bank_det is what
    ''' puts items into those combo boxes, and setting index 0 on an empty list throws. Setting the
    ''' index also raises the mode handlers, so the reference box starts in the state that fits the
    ''' first mode.
    ''' </summary>
    Private Sub frmsupplierpaymentout_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' A user holding the global_date_lock View right gets both date pickers disabled, so those
        ' users cannot pick another date for either payment.
        If UserRights.IsAllowed("global_date_lock", "View") = True Then
            Me.DatePicker.Enabled = False
            Me.StaffDatePicker.Enabled = False
        End If
        comp_supp()
        emp_details()
        bank_det()
        Me.PaymentModeComboBox.SelectedIndex = 0
        Me.StaffPaymentModeComboBox.SelectedIndex = 0

        Me.SignAmountLabel.Text = Defaults.CurrencySymbol
        Me.StaffSignLabel.Text = Defaults.CurrencySymbol
        Me.DatePicker.Focus()
    End Sub

#Region "Supplier Payment Out"

    ''' <summary>
    ''' Binds SupplierComboBox to all non-deleted suppliers, newest Id first, showing CompanyName
    ''' and carrying Id as the selected value used by every later supplier query.
    ''' </summary>
    Private Sub comp_supp()
        Dim adap As New SqlCeDataAdapter
        Dim adapsup As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing

        sql = "SELECT Id, CompanyName FROM SupplierRegister where Deleted = 0 order by Id desc"

        ConnSr.Open()
        adapsup = New SqlCeCommand(sql, ConnSr)
        adap.SelectCommand = adapsup
        adap.Fill(ds)
        adap.Dispose()
        adapsup.Dispose()
        ConnSr.Close()
        ' The selection handler is detached while binding, because assigning DataSource and
        ' resetting the index raise SelectedIndexChanged and would otherwise look up a supplier
        ' nobody chose. Index -1 with empty text leaves the form with no supplier selected.
        RemoveHandler SupplierComboBox.SelectedIndexChanged, AddressOf cmbsupplier_SelectedIndexChanged
        Me.SupplierComboBox.DataSource = ds.Tables(0)
        Me.SupplierComboBox.ValueMember = "Id"
        Me.SupplierComboBox.DisplayMember = "CompanyName"
        Me.SupplierComboBox.SelectedIndex = -1
        Me.SupplierComboBox.Text = ""
        AddHandler SupplierComboBox.SelectedIndexChanged, AddressOf cmbsupplier_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Binds StaffComboBox to active, non-deleted employees, newest first, showing "Name (EmpId)"
    ''' as one text and carrying EmpId as the value.
    ''' </summary>
    Private Sub emp_details()
        Dim adap As New SqlCeDataAdapter
        Dim adapemp As SqlCeCommand
        Dim ds As New DataSet
        Dim sql As String = Nothing

        sql = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where Status = 'ACTIVE' and Deleted = 0 order by id desc"

        ConnSr.Open()
        adapemp = New SqlCeCommand(sql, ConnSr)
        adap.SelectCommand = adapemp
        adap.Fill(ds)
        adap.Dispose()
        adapemp.Dispose()
        ConnSr.Close()
        ' A placeholder row with EmpId "0" and text "Select" is inserted at index 0. staff_save
        ' and cmbstaff_SelectedIndexChanged treat index 0 as no staff chosen, so this row must
        ' stay first.
        Dim RowAdp0 As DataRow = ds.Tables(0).NewRow()
        RowAdp0("EmpId") = "0"
        RowAdp0("EmpName") = "Select"
        ds.Tables(0).Rows.InsertAt(RowAdp0, 0)
        Me.StaffComboBox.DataSource = ds.Tables(0)
        Me.StaffComboBox.ValueMember = "EmpId"
        Me.StaffComboBox.DisplayMember = "EmpName"
        Me.StaffComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills both payment-mode lists identically: first the first column of every row of the bank
    ''' lookup table, then five fixed modes. A lookup entry matching none of the named cases in the
    ''' mode handlers and save methods is treated by their Case Else branches as a bank payment
    ''' stored under its own text.
    ''' </summary>
    Private Sub bank_det()
        Dim dstbnk As DataTable
        dstbnk = BillingData.LoadLookupTable("bank")
        ' BeginUpdate and EndUpdate keep both lists from repainting while items are added one at a
        ' time.
        Me.PaymentModeComboBox.BeginUpdate()
        Me.StaffPaymentModeComboBox.BeginUpdate()
        For i As Integer = 0 To dstbnk.Rows.Count - 1
            Me.PaymentModeComboBox.Items.Add(dstbnk.Rows(i)(0).ToString())
            Me.StaffPaymentModeComboBox.Items.Add(dstbnk.Rows(i)(0).ToString())
        Next
        Me.PaymentModeComboBox.Items.Add("Cheque")
        Me.PaymentModeComboBox.Items.Add("Card Payment")
        Me.PaymentModeComboBox.Items.Add("Mobile Wallet")
        Me.PaymentModeComboBox.Items.Add("Demand Draft")
        Me.PaymentModeComboBox.Items.Add("Bank Transfer")
        Me.StaffPaymentModeComboBox.Items.Add("Cheque")
        Me.StaffPaymentModeComboBox.Items.Add("Card Payment")
        Me.StaffPaymentModeComboBox.Items.Add("Mobile Wallet")
        Me.StaffPaymentModeComboBox.Items.Add("Demand Draft")
        Me.StaffPaymentModeComboBox.Items.Add("Bank Transfer")
        Me.PaymentModeComboBox.EndUpdate()
        Me.StaffPaymentModeComboBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Looks up the chosen supplier by Id, caches its name, contact, city and state for the
    ''' confirmation text, and shows its balance. Empty combo text means no supplier, so the balance
    ''' label and mobile box are cleared and nothing is queried.
    ''' </summary>
    Private Sub cmbsupplier_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SupplierComboBox.SelectedIndexChanged
        If Me.SupplierComboBox.Text = "" Then
            Me.SupplierInfoLabel.Visible = False
            Me.MobileTextBox.Text = ""
            Return
        End If
        ' Hiding the label first matters. SupplierInfoLabel.VisibleChanged runs set_supli_blnc, so
        ' hiding clears the bill list and balamt. The later show in show_supplier_blnc makes the
        ' label visible again, which raises VisibleChanged once more and loads this supplier's
        ' bills. Without the hide, an already visible label would raise no event and the previous
        ' supplier's bills would stay listed.
        Me.SupplierInfoLabel.Visible = False
        ConnSr.Open()
        Dim str As String = "Select Id, CompanyName, ContactNo, City, State from SupplierRegister where Id = @Id"
        Dim cmd As New SqlCeCommand(str, ConnSr)
        cmd.Parameters.AddWithValue("Id", Me.SupplierComboBox.SelectedValue)

        Dim dr2 As SqlCeDataReader = cmd.ExecuteReader()

        If dr2.Read() Then
            If dr2("CompanyName") IsNot DBNull.Value Then
                compnm = dr2("CompanyName").ToString()
            End If

            If dr2("ContactNo") IsNot DBNull.Value Then
                suppcontct = dr2("ContactNo").ToString()
                Me.MobileTextBox.Text = suppcontct
            End If

            If dr2("City") IsNot DBNull.Value Then
                suppcity = dr2("City").ToString()
            Else
                suppcity = String.Empty
            End If

            If dr2("State") IsNot DBNull.Value Then
                suppstat = dr2("State").ToString()
            Else
                suppstat = String.Empty
            End If

            ' Called while ConnSr is still open and dr2 is still reading. The chain it starts
            ' through the label ends in show_supp_bill, whose adapter Fill uses the open
            ' connection without calling Open.
            show_supplier_blnc(CStr(Me.SupplierComboBox.SelectedValue))
        End If
        dr2.Close()
        ConnSr.Close()
    End Sub

    ''' <summary>
    ''' Shows the supplier balance with its sign flipped. For example, a GetAccountBalance result of
    ''' -1500 appears as "1500.00" after the currency symbol. Making the label visible is also what
    ''' triggers the bill list reload.
    ''' </summary>
    Private Sub show_supplier_blnc(ByVal supp_id As String)
        Me.SupplierInfoLabel.Text = "A/c Balance :" & "     " & Defaults.CurrencySymbol & " " & Format((BillingData.GetAccountBalance(supp_id, "SUPPLIER") * (-1)), "0.00")
        Me.SupplierInfoLabel.Visible = True
    End Sub

#End Region

#Region "payment save and print supplier"

    ''' <summary>
    ''' Both supplier buttons run the same save. The argument only decides whether a voucher is
    ''' printed or a success message is shown after the commit.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        save("Save")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        save("Print")
    End Sub

    ''' <summary>
    ''' Validates the input, asks for confirmation, then writes the payment inside one transaction.
    ''' The transaction holds a PaymentRegister row, an AccountRegister credit row pointing back at
    ''' it, and, when a bill is picked, a status update on that bill. A failing statement triggers a
    ''' rollback, an error box and a log entry holding the first 250 characters of the exception
    ''' text, and the method returns before any later step.
    ''' </summary>
    Private Sub save(ByVal param As String)
        If UserRights.IsAllowed("supplier_payment", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' With the supplier or the amount missing, the matching error pictures are shown and
        ' nothing is saved. The warning box itself appears only when DashboardForm.ConfirmActions
        ' is true; otherwise the method simply ends after this If.
        If Trim(Me.SupplierComboBox.Text) = "" OrElse Trim(Me.AmountTextBox.Text) = "" Then
            If Trim(Me.SupplierComboBox.Text) = "" Then
                Me.ErrorSupplierPicture.Visible = True
            Else
                Me.ErrorSupplierPicture.Visible = False
            End If
            If Trim(Me.AmountTextBox.Text) = "" Then
                Me.ErrorAmountPicture.Visible = True
            Else
                Me.ErrorAmountPicture.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        Else
            Me.ErrorSupplierPicture.Visible = False
            Me.ErrorAmountPicture.Visible = False
            Dim msgging As String = String.Empty
            Dim accType As String
            Dim accId As String
            Dim ptref As String
            Dim ptdesc As String
            Dim remark As String
            Dim amnt As String
            Dim payMod As String

            ' Builds the confirmation text. Cash and Mobile Wallet read "paid in '<mode>'", and
            ' every other mode reads "paid through an'<mode>'". The amount is the trimmed text
            ' exactly as typed.
            Select Case Me.PaymentModeComboBox.SelectedItem
                Case "Cash"
                    msgging = msgging & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(Me.AmountTextBox.Text) & "' paid in '" & Me.PaymentModeComboBox.SelectedItem & "' to supplier mentioned below :" & Environment.NewLine & Environment.NewLine
                Case "Mobile Wallet"
                    msgging = msgging & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(Me.AmountTextBox.Text) & "' paid in '" & Me.PaymentModeComboBox.SelectedItem & "' to supplier mentioned below :" & Environment.NewLine & Environment.NewLine
                Case Else
                    msgging = msgging & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(Me.AmountTextBox.Text) & "' paid through an'" & Me.PaymentModeComboBox.SelectedItem & "' to supplier mentioned below :" & Environment.NewLine & Environment.NewLine
            End Select

            ' Example: supplier 12 named ABC Traders with city Pune and state Maharashtra gives
            ' "ABC Traders (Supplier Id : 12)" and then "Pune (Maharashtra)". With no city, only
            ' the state line appears.
            msgging = msgging & compnm & " (Supplier Id : " & Me.SupplierComboBox.SelectedValue & ")" & Environment.NewLine
            If suppcity = String.Empty Then
                msgging = msgging & suppstat & Environment.NewLine
            Else
                msgging = msgging & suppcity & " (" & suppstat & ")" & Environment.NewLine
            End If

            ' The Yes/No confirmation is asked only when ConfirmActions is on. With it off, the
            ' payment is saved straight away.
            If My.Forms.DashboardForm.ConfirmActions Then
                Dim dialResult As Global.System.Windows.Forms.DialogResult = MessageBox.Show(msgging, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dialResult = Global.System.Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If
            accType = "SUPPLIER"
            accId = CStr(Me.SupplierComboBox.SelectedValue)
            ptref = Trim(Me.TransactionIdTextBox.Text)
            ptdesc = String.Empty
            remark = Trim(Me.RemarksTextBox.Text)
            amnt = Trim(Me.AmountTextBox.Text)
            payMod = String.Empty

            ' When DatabaseChecks.IsPartyAvailable returns True for this supplier, the save stops
            ' with this message before any row is written or the connection is opened.
            If DatabaseChecks.IsPartyAvailable(accId, "SUPPLIER") = True Then
                MessageBox.Show("Oops!! Supplier account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Maps the chosen mode to the stored PaymentMode and Description, appending the
            ' reference when one was typed. Example: Cheque with reference 004512 gives
            ' PaymentMode "Cheque" and Description "Cheque Payment (Cheque No. : 004512)". Card
            ' Payment is stored as "Card". A lookup bank name falls to Case Else and is stored as
            ' itself with Description "Bank Payment".
            Select Case Me.PaymentModeComboBox.SelectedItem
                Case "Cash"
                    ptdesc = "Cash Payment"
                    payMod = "Cash"
                Case "Cheque"
                    payMod = "Cheque"
                    ptdesc = "Cheque Payment"
                    If Trim(Me.TransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Cheque No. : " & ptref & ")"
                    End If
                Case "Card Payment"
                    payMod = "Card"
                    ptdesc = "Card Payment"
                    If Trim(Me.TransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Ending with " & ptref & ")"
                    End If
                Case "Mobile Wallet"
                    payMod = "Mobile Wallet"
                    ptdesc = "Mobile Wallet Payment"
                    If Trim(Me.TransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Txn. ID : " & ptref & ")"
                    End If
                Case "Demand Draft"
                    payMod = "Demand Draft"
                    ptdesc = "Demand Draft Payment"
                    If Trim(Me.TransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (DD No. : " & ptref & ")"
                    End If
                Case "Bank Transfer"
                    payMod = "Bank Transfer"
                    ptdesc = "Bank Transfer Payment"
                    If Trim(Me.TransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Txn. ID : " & ptref & ")"
                    End If
                Case Else
                    payMod = Me.PaymentModeComboBox.SelectedItem.ToString
                    ptdesc = "Bank Payment"
                    If Trim(Me.TransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Txn. ID : " & ptref & ")"
                    End If
            End Select

            ' The connection opened here stays open for every statement of the transaction. It is
            ' closed after the commit or in the failure branches.
            ConnSr.Open()
            Dim trans As SqlCeTransaction = ConnSr.BeginTransaction()
            Dim cmdText As String = String.Empty
            Dim inserted_id_pymnt As Integer

            cmdText = String.Empty
            cmdText = cmdText & "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, PaymentMode, PaymentRef, Description, Amount, Remarks, PBillId, CreatedBy, CreatedOn) "
            cmdText = cmdText & "VALUES (@TranDate, @AccountType, @AccountId, @PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @PBillId, @CreatedBy, @CreatedOn)"

            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = trans
                    .Connection = ConnSr
                    .CommandType = CommandType.Text
                    .CommandText = cmdText
                    ' Only the date part of the picker is stored as TranDate, while CreatedOn
                    ' below keeps the full current time.
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Me.DatePicker.Value.Date
                    .Parameters.AddWithValue("@AccountType", accType)
                    .Parameters.AddWithValue("@AccountId", accId)
                    .Parameters.AddWithValue("@PaymentMode", payMod)
                    .Parameters.AddWithValue("@PaymentRef", ptref)
                    .Parameters.AddWithValue("@Description", ptdesc)
                    .Parameters.AddWithValue("@Amount", amnt)
                    .Parameters.AddWithValue("@Remarks", remark)
                    ' Index 0 is the "Select" placeholder, so PBillId is stored as NULL and this
                    ' payment is not counted by set_bills_pay for any bill. A real bill stores its
                    ' Id, and later balance checks subtract this payment from that bill.
                    If Me.BillComboBox.SelectedIndex > 0 Then
                        .Parameters.AddWithValue("@PBillId", Me.BillComboBox.SelectedValue)
                    Else
                        .Parameters.AddWithValue("@PBillId", DBNull.Value)
                    End If
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()

                    ' Reusing the same command on the same connection and transaction, @@IDENTITY
                    ' returns the Id just generated for the PaymentRegister row. That Id becomes
                    ' TranId in AccountRegister and is the key the voucher is printed from.
                    cmd.CommandText = "Select @@IDENTITY"
                    inserted_id_pymnt = Convert.ToInt32(cmd.ExecuteScalar())
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Payment out RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If ConnSr.State = ConnectionState.Open Then
                        ConnSr.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Payment out Save")
                    Return
                End Try
            End Using

            ' Records the payment in the supplier's account as a credit (CrAmt). TranType is
            ' "Purchase Payment" when the payment is tied to a bill and "Payments" otherwise.
            ' Staff payments further down use DrAmt instead.
            cmdText = String.Empty
            cmdText = cmdText & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            cmdText = cmdText & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            Using cmd As New SqlCeCommand()
                With cmd
                    .Transaction = trans
                    .Connection = ConnSr
                    .CommandType = CommandType.Text
                    .CommandText = cmdText
                    .Parameters.AddWithValue("@AccountType", accType)
                    .Parameters.AddWithValue("@AccountId", accId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Me.DatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", ptdesc)
                    .Parameters.AddWithValue("@CrAmt", amnt)
                    If Me.BillComboBox.SelectedIndex > 0 Then
                        .Parameters.AddWithValue("@TranType", "Purchase Payment")
                    Else
                        .Parameters.AddWithValue("@TranType", "Payments")
                    End If
                    .Parameters.AddWithValue("@TranId", inserted_id_pymnt.ToString())
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Payment out 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If ConnSr.State = ConnectionState.Open Then
                        ConnSr.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Payment out 2 Save")
                    Return
                End Try
            End Using

            ' With a bill picked, its status follows the remaining balance computed when the bill
            ' was chosen. Example: a total of 10000 with 6000 already paid gives balamt 4000.
            ' Paying 4000 or more marks the bill PAID, while paying 2500 marks it PARTIAL. Val
            ' reads the leading number of the amount text.
            If Me.BillComboBox.SelectedIndex > 0 Then
                If Me.balamt <= Val(amnt) Then
                    cmdText = String.Empty
                    cmdText = cmdText & "UPDATE ProductPurchases SET Status = @Status WHERE Id = @Id"
                    Using cmd As New SqlCeCommand()
                        cmd.Transaction = trans
                        cmd.Connection = ConnSr
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = cmdText
                        With cmd
                            .Parameters.AddWithValue("Status", "PAID")
                            .Parameters.AddWithValue("@Id", Me.BillComboBox.SelectedValue)
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex1 As Exception
                            Try
                                trans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Supp Payment out 3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return
                            End Try
                            If ConnSr.State = ConnectionState.Open Then
                                ConnSr.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Payment out 3")
                            Return

                        End Try
                    End Using
                Else
                    cmdText = String.Empty
                    cmdText = cmdText & "UPDATE ProductPurchases SET Status = @Status WHERE Id = @Id"
                    Using cmd As New SqlCeCommand()
                        cmd.Transaction = trans
                        cmd.Connection = ConnSr
                        cmd.CommandType = CommandType.Text
                        cmd.CommandText = cmdText
                        With cmd
                            .Parameters.AddWithValue("Status", "PARTIAL")
                            .Parameters.AddWithValue("@Id", Me.BillComboBox.SelectedValue)
                        End With

                        Try
                            cmd.ExecuteNonQuery()
                        Catch ex1 As Exception
                            Try
                                trans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Supp Payment out 3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return
                            End Try
                            If ConnSr.State = ConnectionState.Open Then
                                ConnSr.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supp Payment out 3")
                            Return

                        End Try
                    End Using
                End If
            End If

            ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
            ' database file before Commit returns.
            trans.Commit(CommitMode.Immediate)
            If ConnSr.State = ConnectionState.Open Then
                ConnSr.Close()
            End If

            ' Resetting the form after the commit hides SupplierInfoLabel, and its VisibleChanged
            ' handler then empties the bill list and zeroes balamt. inserted_id_pymnt was captured
            ' earlier, so the reset does not affect printing.
            add_new_supplier()

            DatabaseLogging.LogEvent(String.Format("'{0}' payment added successfully", ptdesc), "User", "Supplier Payment Save")

            ' The voucher is rendered from the saved database row rather than from the form
            ' fields, which have just been cleared.
            If param = "Print" Then
                Me.Cursor = Cursors.WaitCursor
                print_rcpt(CStr(inserted_id_pymnt))
                Me.Cursor = Cursors.Default
            Else
                MessageBox.Show(String.Format("'{0}' Payment Added Successfully", ptdesc), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the supplier payment voucher. It reads the company header, reads the saved payment
    ''' joined to its supplier, and converts the amount to words. It then replaces the contents of
    ''' TmpPaymentReceipt with one row inside a transaction and opens the preview as a "Supplier
    ''' Payment Voucher".
    ''' </summary>
    Private Sub print_rcpt(ByVal invid As String)
        Dim trndt As Date
        Dim amnt As Decimal
        Dim cmpnm As String = String.Empty
        Dim cmpadd As String = String.Empty
        Dim payrcptno As String = String.Empty
        Dim amtword As String = String.Empty
        Dim paydet As String = String.Empty
        Dim empnm As String = String.Empty
        Dim paybecdesc As String = String.Empty

        ConnSr.Open()
        Dim str As String
        Dim dr As SqlCeDataReader

        str = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
        dr = New SqlCeCommand(str, ConnSr).ExecuteReader()

        If dr.Read Then
            If dr("CompanyName") IsNot DBNull.Value Then
                cmpnm = dr("CompanyName").ToString()
            End If
            If dr("Address") IsNot DBNull.Value Then
                cmpadd = dr("Address").ToString()
            End If
        End If
        dr.Close()
        ' The header comes from HeaderPrintSetup. When that name is empty or still the placeholder
        ' text "company name here ...", both name and address are taken from CompanySetup instead.
        If cmpnm = "" OrElse cmpnm = "company name here ..." Then
            str = "Select CompanyName, Address from CompanySetup"
            dr = New SqlCeCommand(str, ConnSr).ExecuteReader()

            If dr.Read Then
                If dr("CompanyName") IsNot DBNull.Value Then
                    cmpnm = dr("CompanyName").ToString()
                End If
                If dr("Address") IsNot DBNull.Value Then
                    cmpadd = dr("Address").ToString()
                End If
            End If
            dr.Close()
        End If

        ' Only a SUPPLIER payment with this Id and an existing supplier row matches. If none does,
        ' the receipt fields keep their initial values, with the amount at 0.
        str = "Select S.CompanyName, P.TranDate, P.Amount, P.PaymentMode, P.Remarks from PaymentRegister P, SupplierRegister S where P.AccountId = S.Id and P.AccountType = 'SUPPLIER' and P.Id = @Id"

        Dim cmd1 As New SqlCeCommand(str, ConnSr)
        cmd1.Parameters.AddWithValue("Id", invid)

        dr = cmd1.ExecuteReader()

        If dr.Read Then
            If dr("CompanyName") IsNot DBNull.Value Then
                empnm = dr("CompanyName").ToString()
            End If
            If dr("TranDate") IsNot DBNull.Value Then
                trndt = CDate(dr("TranDate"))
            End If
            If dr("Amount") IsNot DBNull.Value Then
                amnt = CDec(dr("Amount"))
            Else
                amnt = 0
            End If
            If dr("PaymentMode") IsNot DBNull.Value Then
                paybecdesc = dr("PaymentMode").ToString()
            End If
            If dr("Remarks") IsNot DBNull.Value Then
                paydet = dr("Remarks").ToString()
            End If
        End If
        dr.Close()

        ' Whole amounts go to the integer overload of ConvertAmountToWords. Example: 2500.00
        ' equals its Convert.ToInt32 result 2500, so 2500 is passed. For 2500.75, Convert.ToInt32
        ' rounds to 2501, which differs, so the decimal overload gets the exact value.
        If amnt = Convert.ToInt32(amnt) Then
            amtword = AppUtilities.ConvertAmountToWords(Convert.ToInt32(amnt))
        Else
            amtword = AppUtilities.ConvertAmountToWords(amnt)
        End If

        ' Deleting every TmpPaymentReceipt row and inserting one row in the same transaction
        ' leaves the table holding only this voucher after the commit.
        Dim trancn As SqlCeTransaction = ConnSr.BeginTransaction()
        Dim cmdText As String = String.Empty

        cmdText = cmdText & "Delete from TmpPaymentReceipt"

        Using cmd2 As New SqlCeCommand()
            With cmd2
                .Transaction = trancn
                .Connection = ConnSr
                .CommandType = CommandType.Text
                .CommandText = cmdText
            End With

            Try
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trancn.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Out Print 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If ConnSr.State = ConnectionState.Open Then
                    ConnSr.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Out Print 1 RB")
                Return
            End Try
        End Using

        ' Description joins mode and remarks. Mode "Cheque" with remarks "March stock" gives
        ' "Cheque (March stock)", and with no remarks it is just "Cheque". PaymentDetails keeps
        ' the bare mode.
        If paydet = String.Empty Then
            paydet = paybecdesc
        Else
            paydet = paybecdesc & " (" & paydet & ")"
        End If

        cmdText = "INSERT INTO TmpPaymentReceipt (CompanyName, Address, ReceiptNo, TranDate, AmtWords, Amount, Description, PaymentDetails, FullName) "
        cmdText = cmdText & "VALUES (@CompanyName, @Address, @ReceiptNo, @TranDate, @AmtWords, @Amount, @Description, @PaymentDetails, @FullName)"

        Using cmd2 As New SqlCeCommand()
            cmd2.Transaction = trancn
            cmd2.Connection = ConnSr
            cmd2.CommandType = CommandType.Text
            cmd2.CommandText = cmdText
            With cmd2
                .Parameters.AddWithValue("@CompanyName", cmpnm)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = trndt
                .Parameters.AddWithValue("@Address", cmpadd)
                ' ReceiptNo is written as the empty string held by payrcptno, which this method
                ' never assigns.
                .Parameters.AddWithValue("@ReceiptNo", payrcptno)
                .Parameters.AddWithValue("@AmtWords", amtword)
                .Parameters.AddWithValue("@Amount", amnt)
                .Parameters.AddWithValue("@Description", paydet)
                .Parameters.AddWithValue("@PaymentDetails", paybecdesc)
                .Parameters.AddWithValue("@FullName", empnm)
            End With

            Try
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trancn.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Out Print 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If ConnSr.State = ConnectionState.Open Then
                    ConnSr.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Out Print 2")
                Return
            End Try
        End Using

        trancn.Commit(CommitMode.Immediate)
        If ConnSr.State = ConnectionState.Open Then
            ConnSr.Close()
        End If

        ' The preview is opened only when it is not already showing, with an empty _recordId and
        ' the document type set. A preview that is already open is left as it is.
        If Not My.Forms.PrintPreviewForm.Visible Then
            My.Forms.PrintPreviewForm._recordId = String.Empty
            My.Forms.PrintPreviewForm._documentType = "Supplier Payment Voucher"
            My.Forms.PrintPreviewForm.Show(Me)
            My.Forms.PrintPreviewForm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns the supplier tab to its empty state after a save. Setting PaymentModeComboBox to
    ''' index 0 raises its handler only when the index actually changes, and that handler clears the
    ''' reference box. The date goes back to the current date.
    ''' </summary>
    Private Sub add_new_supplier()
        Me.SupplierComboBox.SelectedIndex = -1
        Me.SupplierComboBox.Text = ""
        Me.DatePicker.Value = Now
        Me.PaymentModeComboBox.SelectedIndex = 0
        Me.AmountTextBox.Text = ""
        Me.RemarksTextBox.Text = ""
        compnm = String.Empty
        suppcity = String.Empty
        suppstat = String.Empty
        suppcontct = String.Empty
        Me.SupplierInfoLabel.Visible = False
        Me.BalanceLabel.Visible = False
        Me.DatePicker.Focus()
    End Sub

#End Region

#Region "Validations Supplier"

    ''' <summary>
    ''' Allows only digits, control keys such as Backspace, and a single decimal point, with at most
    ''' two digits after the point. Example: with "12.34" and the caret after the point, the length
    ''' of 5 minus the point index of 2 is 3, so a further digit is refused. With "12.3" the result
    ''' is 2 and the digit is accepted. Digits typed before the point are never refused by the last
    ''' check.
    ''' </summary>
    Private Sub txtamt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If Me.AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If Me.AmountTextBox.SelectionStart > Me.AmountTextBox.Text.IndexOf(".") Then
                If Me.AmountTextBox.Text.Length - Me.AmountTextBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form without saving anything typed.
    ''' </summary>
    Private Sub frmsupplierpaymentout_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Relabels and resets the reference box for the chosen mode. Cash disables and clears it, and
    ''' every other mode enables it with a 20-character limit. Clearing on each change keeps a
    ''' reference typed for one mode from being saved under another.
    ''' </summary>
    Private Sub cmbpaymode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged
        Select Case Me.PaymentModeComboBox.SelectedItem
            Case "Cash"
                Me.TransactionIdLabel.Text = "Transaction ID"
                Me.TransactionIdTextBox.Enabled = False
                Me.TransactionIdTextBox.Text = ""
            Case "Cheque"
                Me.TransactionIdLabel.Text = "Cheque No."
                Me.TransactionIdTextBox.Enabled = True
                Me.TransactionIdTextBox.MaxLength = 20
                Me.TransactionIdTextBox.Text = ""
            Case "Card Payment"
                Me.TransactionIdLabel.Text = "Card Last 5 Digit"
                Me.TransactionIdTextBox.MaxLength = 20
                Me.TransactionIdTextBox.Enabled = True
                Me.TransactionIdTextBox.Text = ""
            Case "Mobile Wallet"
                Me.TransactionIdLabel.Text = "Transaction ID"
                Me.TransactionIdTextBox.MaxLength = 20
                Me.TransactionIdTextBox.Enabled = True
                Me.TransactionIdTextBox.Text = ""
            Case "Demand Draft"
                Me.TransactionIdLabel.Text = "Demand Draft No."
                Me.TransactionIdTextBox.MaxLength = 20
                Me.TransactionIdTextBox.Enabled = True
                Me.TransactionIdTextBox.Text = ""
            Case "Bank Transfer"
                Me.TransactionIdLabel.Text = "Transaction ID"
                Me.TransactionIdTextBox.MaxLength = 20
                Me.TransactionIdTextBox.Enabled = True
                Me.TransactionIdTextBox.Text = ""
            Case Else
                Me.TransactionIdLabel.Text = "Txn. ID"
                Me.TransactionIdTextBox.Enabled = True
                Me.TransactionIdTextBox.MaxLength = 20
                Me.TransactionIdTextBox.Text = ""
        End Select
    End Sub

#End Region

#Region "payment out staff"

    ''' <summary>
    ''' Looks up the chosen employee by EmpId and caches the id, name, designation and department
    ''' for staff_save, then shows the account balance. Index 0 is the Select placeholder, so it
    ''' only hides the balance.
    ''' </summary>
    Private Sub cmbstaff_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StaffComboBox.SelectedIndexChanged
        If Me.StaffComboBox.SelectedIndex = 0 Then
            Me.StaffInfoLabel.Visible = False
            Return
        End If
        ConnSr.Open()
        Dim str As String = "Select EmpId, EmpName, Designation, Department from EmployeeRegister where EmpId = @Id"
        Dim cmd As New SqlCeCommand(str, ConnSr)
        cmd.Parameters.AddWithValue("Id", Me.StaffComboBox.SelectedValue)

        Dim dr2 As SqlCeDataReader = cmd.ExecuteReader()

        If dr2.Read() Then
            staffempid = CStr(Me.StaffComboBox.SelectedValue)

            If dr2("EmpName") IsNot DBNull.Value Then
                staffempnm = dr2("EmpName").ToString()
            End If

            If dr2("Designation") IsNot DBNull.Value Then
                staffdesig = dr2("Designation").ToString()
            Else
                staffdesig = String.Empty
            End If

            If dr2("Department") IsNot DBNull.Value Then
                staffdept = dr2("Department").ToString()
            Else
                staffdept = String.Empty
            End If

            show_staff_blnc(CStr(Me.StaffComboBox.SelectedValue))
        Else
            staffempnm = String.Empty
            staffdesig = String.Empty
            staffdept = String.Empty
        End If
        dr2.Close()
        ConnSr.Close()
    End Sub

    ''' <summary>
    ''' Unlike the supplier label, the employee balance is shown with the sign that
    ''' GetAccountBalance returns.
    ''' </summary>
    Private Sub show_staff_blnc(ByVal staffid As String)
        Me.StaffInfoLabel.Text = "A/c Balance :" & "     " & Defaults.CurrencySymbol & " " & Format(BillingData.GetAccountBalance(staffid, "EMPLOYEE"), "0.00")
        Me.StaffInfoLabel.Visible = True
    End Sub

    ''' <summary>
    ''' Resets the staff tab after a save. Index 0 selects the Select placeholder, which hides the
    ''' balance through cmbstaff_SelectedIndexChanged when the index changes. Clearing the advance
    ''' box keeps the next payment from being flagged by accident.
    ''' </summary>
    Private Sub add_new_staff()
        Me.StaffComboBox.SelectedIndex = 0
        Me.StaffDatePicker.Value = Now
        Me.StaffPaymentModeComboBox.SelectedIndex = 0
        Me.StaffAmountTextBox.Text = ""
        Me.StaffRemarksTextBox.Text = ""
        Me.StaffInfoLabel.Visible = False
        Me.StaffDatePicker.Focus()
        Me.AdvanceCheckBox.Checked = False
    End Sub

    ''' <summary>
    ''' Same input rules as AmountTextBox: digits, control keys, one decimal point and at most two
    ''' decimals after it.
    ''' </summary>
    Private Sub txtstaffamount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles StaffAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Return
        End If
        If Me.StaffAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.StaffAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If Me.StaffAmountTextBox.SelectionStart > Me.StaffAmountTextBox.Text.IndexOf(".") Then
                If Me.StaffAmountTextBox.Text.Length - Me.StaffAmountTextBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same relabelling as on the supplier tab, but the limits differ: Cheque allows 10 characters,
    ''' Card Payment 5, and the rest 20.
    ''' </summary>
    Private Sub cmbstaffpaymode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StaffPaymentModeComboBox.SelectedIndexChanged
        Select Case Me.StaffPaymentModeComboBox.SelectedItem
            Case "Cash"
                Me.StaffTransactionIdLabel.Text = "Txn. ID"
                Me.StaffTransactionIdTextBox.Enabled = False
                Me.StaffTransactionIdTextBox.Text = ""
            Case "Cheque"
                Me.StaffTransactionIdLabel.Text = "Cheque No."
                Me.StaffTransactionIdTextBox.Enabled = True
                Me.StaffTransactionIdTextBox.MaxLength = 10
                Me.StaffTransactionIdTextBox.Text = ""
            Case "Card Payment"
                Me.StaffTransactionIdLabel.Text = "Last 5 Digit"
                Me.StaffTransactionIdTextBox.MaxLength = 5
                Me.StaffTransactionIdTextBox.Enabled = True
                Me.StaffTransactionIdTextBox.Text = ""
            Case "Mobile Wallet"
                Me.StaffTransactionIdLabel.Text = "Txn. ID"
                Me.StaffTransactionIdTextBox.MaxLength = 20
                Me.StaffTransactionIdTextBox.Enabled = True
                Me.StaffTransactionIdTextBox.Text = ""
            Case "Demand Draft"
                Me.StaffTransactionIdLabel.Text = "D.D. No."
                Me.StaffTransactionIdTextBox.MaxLength = 20
                Me.StaffTransactionIdTextBox.Enabled = True
                Me.StaffTransactionIdTextBox.Text = ""
            Case "Bank Transfer"
                Me.StaffTransactionIdLabel.Text = "Txn. ID"
                Me.StaffTransactionIdTextBox.MaxLength = 20
                Me.StaffTransactionIdTextBox.Enabled = True
                Me.StaffTransactionIdTextBox.Text = ""
            Case Else
                Me.StaffTransactionIdLabel.Text = "Txn. ID"
                Me.StaffTransactionIdTextBox.Enabled = True
                Me.StaffTransactionIdTextBox.MaxLength = 20
                Me.StaffTransactionIdTextBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Both staff buttons run staff_save. The argument only decides between printing the voucher
    ''' and showing a success message.
    ''' </summary>
    Private Sub btnstaffsave_Click(sender As Object, e As EventArgs) Handles StaffSaveButton.Click
        staff_save("Save")
    End Sub

    Private Sub btnstaffprint_Click(sender As Object, e As EventArgs) Handles StaffPrintButton.Click
        staff_save("Print")
    End Sub

    ''' <summary>
    ''' Mirrors save for employees, with no bill handling. One transaction writes a PaymentRegister
    ''' row flagged with IsAdvance and an AccountRegister debit row. The account Id is staffempid as
    ''' cached by the staff lookup, not the combo value read at save time.
    ''' </summary>
    Private Sub staff_save(ByVal param As String)
        If UserRights.IsAllowed("staff_payment", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Index 0 is the Select placeholder and counts as missing staff. As in save, nothing is
        ' written when a field is missing, and the warning shows only with ConfirmActions on.
        If Me.StaffComboBox.SelectedIndex = 0 OrElse Trim(Me.StaffAmountTextBox.Text) = "" Then
            If Me.StaffComboBox.SelectedIndex = 0 Then
                Me.ErrorStaffPicture.Visible = True
            Else
                Me.ErrorStaffPicture.Visible = False
            End If

            If Trim(Me.StaffAmountTextBox.Text) = "" Then
                Me.ErrorStaffAmountPicture.Visible = True
            Else
                Me.ErrorStaffAmountPicture.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        Else
            Me.ErrorStaffPicture.Visible = False
            Me.ErrorStaffAmountPicture.Visible = False

            Dim msgging As String = String.Empty
            Dim accType As String
            Dim accId As String
            Dim ptref As String
            Dim ptdesc As String
            Dim remark As String
            Dim amnt As String
            Dim payMod As String
            Dim advpt As Boolean

            Select Case Me.StaffPaymentModeComboBox.SelectedItem
                Case "Cash"
                    msgging = msgging & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(Me.StaffAmountTextBox.Text) & "' paid in '" & Me.StaffPaymentModeComboBox.SelectedItem & "' to staff mentioned below :" & Environment.NewLine & Environment.NewLine
                Case "Mobile Wallet"
                    msgging = msgging & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(Me.StaffAmountTextBox.Text) & "' paid in '" & Me.StaffPaymentModeComboBox.SelectedItem & "' to staff mentioned below :" & Environment.NewLine & Environment.NewLine
                Case Else
                    msgging = msgging & "Are you sure to save payment of '" & Defaults.CurrencySymbol & " " & Trim(Me.StaffAmountTextBox.Text) & "' paid through an'" & Me.StaffPaymentModeComboBox.SelectedItem & "' to staff mentioned below :" & Environment.NewLine & Environment.NewLine
            End Select

            ' The name, designation and department come from the fields cached at selection time.
            ' The Id comes from the combo box's current value.
            msgging = msgging & staffempnm & " (Staff Id : " & Me.StaffComboBox.SelectedValue & ")" & Environment.NewLine
            msgging = msgging & "Designation : " & staffdesig & Environment.NewLine
            msgging = msgging & "Department : " & staffdept

            If My.Forms.DashboardForm.ConfirmActions Then
                Dim dialResult As Global.System.Windows.Forms.DialogResult = MessageBox.Show(msgging, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dialResult = Global.System.Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If
            accType = "EMPLOYEE"
            accId = staffempid
            ptref = Trim(Me.StaffTransactionIdTextBox.Text)
            ptdesc = String.Empty
            remark = Trim(Me.StaffRemarksTextBox.Text)
            amnt = Trim(Me.StaffAmountTextBox.Text)
            payMod = String.Empty
            advpt = False

            ' The advance flag is stored in PaymentRegister.IsAdvance. An advance with blank
            ' remarks is saved with the remark "Salary advance", while typed remarks are kept as
            ' entered.
            If Me.AdvanceCheckBox.Checked Then
                advpt = True
            End If

            If advpt = True And Trim(Me.StaffRemarksTextBox.Text) = "" Then
                remark = "Salary advance"
            End If

            Select Case Me.StaffPaymentModeComboBox.SelectedItem
                Case "Cash"
                    ptdesc = "Cash Payment"
                    payMod = "Cash"
                Case "Cheque"
                    payMod = "Cheque"
                    ptdesc = "Cheque Payment"
                    If Trim(Me.StaffTransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Cheque No. : " & ptref & ")"
                    End If
                Case "Card Payment"
                    payMod = "Card"
                    ptdesc = "Card Payment"
                    If Trim(Me.StaffTransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Ending with " & ptref & ")"
                    End If
                Case "Mobile Wallet"
                    payMod = "Mobile Wallet"
                    ptdesc = "Mobile Wallet Payment"
                    If Trim(Me.StaffTransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Txn. ID : " & ptref & ")"
                    End If
                Case "Demand Draft"
                    payMod = "Demand Draft"
                    ptdesc = "Demand Draft Payment"
                    If Trim(Me.StaffTransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (DD No. : " & ptref & ")"
                    End If
                Case "Bank Transfer"
                    payMod = "Bank Transfer"
                    ptdesc = "Bank Transfer Payment"
                    If Trim(Me.StaffTransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Txn. ID : " & ptref & ")"
                    End If
                Case Else
                    payMod = Me.StaffPaymentModeComboBox.SelectedItem.ToString
                    ptdesc = "Bank Payment"
                    If Trim(Me.StaffTransactionIdTextBox.Text) <> "" Then
                        ptdesc = ptdesc & " (Txn. ID : " & ptref & ")"
                    End If
            End Select

            ' As in save, the connection opened here stays open across both inserts until the
            ' commit or a failure branch closes it.
            ConnSr.Open()
            Dim trans As SqlCeTransaction = ConnSr.BeginTransaction()
            Dim cmdText As String = String.Empty
            Dim inserted_id_pymnt As Integer

            cmdText = String.Empty
            cmdText = cmdText & "INSERT INTO PaymentRegister (TranDate, AccountType, AccountId, PaymentMode, PaymentRef, Description, Amount, Remarks, CreatedBy, CreatedOn, IsAdvance) "
            cmdText = cmdText & "VALUES (@TranDate, @AccountType, @AccountId, @PaymentMode, @PaymentRef, @Description, @Amount, @Remarks, @CreatedBy, @CreatedOn, @IsAdvance)"

            Using cmd As New SqlCeCommand()
                cmd.Transaction = trans
                cmd.Connection = ConnSr
                cmd.CommandType = CommandType.Text
                cmd.CommandText = cmdText
                With cmd
                    cmd.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Me.StaffDatePicker.Value.Date
                    .Parameters.AddWithValue("@AccountType", accType)
                    .Parameters.AddWithValue("@AccountId", accId)
                    .Parameters.AddWithValue("@PaymentMode", payMod)
                    .Parameters.AddWithValue("@PaymentRef", ptref)
                    .Parameters.AddWithValue("@Description", ptdesc)
                    .Parameters.AddWithValue("@IsAdvance", advpt)
                    .Parameters.AddWithValue("@Amount", amnt)
                    .Parameters.AddWithValue("@Remarks", remark)
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()

                    cmd.CommandText = "Select @@IDENTITY"
                    ' The new PaymentRegister Id read here links the AccountRegister row and is
                    ' the key staffprint_rcpt reads the voucher from.
                    inserted_id_pymnt = Convert.ToInt32(cmd.ExecuteScalar())
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Payment Out RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If ConnSr.State = ConnectionState.Open Then
                        ConnSr.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment Out")
                    Return
                End Try
            End Using

            ' Staff payments land in the employee account as a debit (DrAmt) with TranType always
            ' "Payments", whereas supplier payments are credits.
            cmdText = String.Empty
            cmdText = cmdText & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
            cmdText = cmdText & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
            Using cmd As New SqlCeCommand()
                cmd.Transaction = trans
                cmd.Connection = ConnSr
                cmd.CommandType = CommandType.Text
                cmd.CommandText = cmdText
                With cmd
                    .Parameters.AddWithValue("@AccountType", accType)
                    .Parameters.AddWithValue("@AccountId", accId)
                    .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Me.StaffDatePicker.Value.Date
                    .Parameters.AddWithValue("@Description", ptdesc)
                    .Parameters.AddWithValue("@DrAmt", amnt)
                    .Parameters.AddWithValue("@TranType", "Payments")
                    .Parameters.AddWithValue("@TranId", inserted_id_pymnt.ToString())
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        trans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Payment Out 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If ConnSr.State = ConnectionState.Open Then
                        ConnSr.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Payment 2 Out")
                    Return
                End Try
            End Using

            ' Commit flushes both rows at once. After this point, a later failure in printing
            ' cannot undo the payment.
            trans.Commit(CommitMode.Immediate)
            If ConnSr.State = ConnectionState.Open Then
                ConnSr.Close()
            End If

            add_new_staff()

            DatabaseLogging.LogEvent(String.Format("'{0}' payment added successfully", ptdesc), "User", "Staff Payment Out")

            If param = "Print" Then
                Me.Cursor = Cursors.WaitCursor
                staffprint_rcpt(CStr(inserted_id_pymnt))
                Me.Cursor = Cursors.Default
            Else
                MessageBox.Show(String.Format("'{0}' Payment Added Successfully", ptdesc), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same voucher build as print_rcpt, but joined to EmployeeRegister on EmpId. FullName is
    ''' written as "Name (EmpId)" and the document type is "Staff Payment Voucher".
    ''' </summary>
    Private Sub staffprint_rcpt(ByVal invid As String)
        Dim trndt As Date
        Dim amnt As Decimal
        Dim cmpnm As String = String.Empty
        Dim cmpadd As String = String.Empty
        Dim payrcptno As String = String.Empty
        Dim amtword As String = String.Empty
        Dim paydet As String = String.Empty
        Dim empnm As String = String.Empty
        Dim paybecdesc As String = String.Empty

        ConnSr.Open()
        Dim str As String
        Dim dr As SqlCeDataReader

        str = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
        dr = New SqlCeCommand(str, ConnSr).ExecuteReader()

        If dr.Read Then
            If dr("CompanyName") IsNot DBNull.Value Then
                cmpnm = dr("CompanyName").ToString()
            End If
            If dr("Address") IsNot DBNull.Value Then
                cmpadd = dr("Address").ToString()
            End If
        End If
        dr.Close()
        If cmpnm = "" OrElse cmpnm = "company name here ..." Then
            str = "Select CompanyName, Address from CompanySetup"
            dr = New SqlCeCommand(str, ConnSr).ExecuteReader()

            If dr.Read Then
                If dr("CompanyName") IsNot DBNull.Value Then
                    cmpnm = dr("CompanyName").ToString()
                End If
                If dr("Address") IsNot DBNull.Value Then
                    cmpadd = dr("Address").ToString()
                End If
            End If
            dr.Close()
        End If

        ' Only an EMPLOYEE payment whose AccountId matches an EmpId is found. Otherwise the
        ' receipt keeps empty text and an amount of 0.
        str = "Select E.EmpId, E.EmpName, P.TranDate, P.Amount, P.PaymentMode, P.Remarks from PaymentRegister P, EmployeeRegister E where P.AccountId = E.EmpId and P.AccountType = 'EMPLOYEE' and P.Id = @Id"

        Dim cmd1 As New SqlCeCommand(str, ConnSr)
        cmd1.Parameters.AddWithValue("Id", invid)

        dr = cmd1.ExecuteReader()

        If dr.Read Then
            If dr("EmpName") IsNot DBNull.Value Then
                empnm = dr("EmpName").ToString() & " (" & dr("EmpId").ToString() & ")"
            End If
            If dr("TranDate") IsNot DBNull.Value Then
                trndt = CDate(dr("TranDate"))
            End If
            If dr("Amount") IsNot DBNull.Value Then
                amnt = CDec(dr("Amount"))
            Else
                amnt = 0
            End If
            If dr("PaymentMode") IsNot DBNull.Value Then
                paybecdesc = dr("PaymentMode").ToString()
            End If
            If dr("Remarks") IsNot DBNull.Value Then
                paydet = dr("Remarks").ToString()
            End If
        End If
        dr.Close()

        ' Same rule as the supplier voucher: a whole amount such as 800.00 is passed as the
        ' integer 800, and a fractional one as the decimal.
        If amnt = Convert.ToInt32(amnt) Then
            amtword = AppUtilities.ConvertAmountToWords(Convert.ToInt32(amnt))
        Else
            amtword = AppUtilities.ConvertAmountToWords(amnt)
        End If

        ' The delete and the insert share this transaction, so TmpPaymentReceipt ends up holding
        ' only this staff voucher after the commit.
        Dim trancn As SqlCeTransaction = ConnSr.BeginTransaction()
        Dim cmdText As String = String.Empty

        cmdText = cmdText & "Delete from TmpPaymentReceipt"

        Using cmd2 As New SqlCeCommand()
            With cmd2
                .Transaction = trancn
                .Connection = ConnSr
                .CommandType = CommandType.Text
                .CommandText = cmdText
            End With

            Try
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trancn.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Out Print 1 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If ConnSr.State = ConnectionState.Open Then
                    ConnSr.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Out Print 1 RB")
                Return
            End Try
        End Using

        If paydet = String.Empty Then
            paydet = paybecdesc
        Else
            paydet = paybecdesc & " (" & paydet & ")"
        End If

        cmdText = "INSERT INTO TmpPaymentReceipt (CompanyName, Address, ReceiptNo, TranDate, AmtWords, Amount, Description, PaymentDetails, FullName) "
        cmdText = cmdText & "VALUES (@CompanyName, @Address, @ReceiptNo, @TranDate, @AmtWords, @Amount, @Description, @PaymentDetails, @FullName)"

        Using cmd2 As New SqlCeCommand()
            cmd2.Transaction = trancn
            cmd2.Connection = ConnSr
            cmd2.CommandType = CommandType.Text
            cmd2.CommandText = cmdText
            With cmd2
                .Parameters.AddWithValue("@CompanyName", cmpnm)
                .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = trndt
                .Parameters.AddWithValue("@Address", cmpadd)
                .Parameters.AddWithValue("@ReceiptNo", payrcptno)
                .Parameters.AddWithValue("@AmtWords", amtword)
                .Parameters.AddWithValue("@Amount", amnt)
                .Parameters.AddWithValue("@Description", paydet)
                .Parameters.AddWithValue("@PaymentDetails", paybecdesc)
                .Parameters.AddWithValue("@FullName", empnm)
            End With

            Try
                cmd2.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trancn.Rollback()
                Catch ex1 As Exception
                    DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Staff Out Print 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If ConnSr.State = ConnectionState.Open Then
                    ConnSr.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Staff Out Print 2")
                Return
            End Try
        End Using

        trancn.Commit(CommitMode.Immediate)
        If ConnSr.State = ConnectionState.Open Then
            ConnSr.Close()
        End If

        If Not My.Forms.PrintPreviewForm.Visible Then
            My.Forms.PrintPreviewForm._recordId = String.Empty
            My.Forms.PrintPreviewForm._documentType = "Staff Payment Voucher"
            My.Forms.PrintPreviewForm.Show(Me)
            My.Forms.PrintPreviewForm.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Marks Home, End, Up and Down as handled so the supplier date picker does not act on them.
    ''' Any other key passes through.
    ''' </summary>
    Private Sub dtpdate_KeyDown(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same key suppression for the staff date picker.
    ''' </summary>
    Private Sub dtpstaffdate_KeyDown(sender As Object, e As KeyEventArgs) Handles StaffDatePicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Supplier Bills"

    ''' <summary>
    ''' Every show or hide of the supplier balance label lands here, and that is what keeps the bill
    ''' list in step with the selected supplier.
    ''' </summary>
    Private Sub lblsuppinfo_VisibleChanged(sender As Object, e As EventArgs) Handles SupplierInfoLabel.VisibleChanged
        set_supli_blnc()
    End Sub

    ''' <summary>
    ''' A visible label means a supplier was just loaded, so its unpaid bills are fetched. A hidden
    ''' label means no supplier: the remarks and balamt are cleared, and the bill list is rebuilt as
    ''' a plain one-item list holding "Select". The handler is detached meanwhile so the reset does
    ''' not query a bill.
    ''' </summary>
    Private Sub set_supli_blnc()
        If Me.SupplierInfoLabel.Visible Then
            show_supp_bill(CStr(Me.SupplierComboBox.SelectedValue))
            Return
        End If
        Me.RemarksTextBox.Text = ""
        balamt = 0
        RemoveHandler Me.BillComboBox.SelectedIndexChanged, AddressOf cmbbill_SelectedIndexChanged
        ' DataSource must be cleared before Items.Clear, because the item collection cannot be
        ' changed while the list is data-bound.
        Me.BillComboBox.DataSource = Nothing
        Me.BillComboBox.Items.Clear()
        Me.BillComboBox.Items.Add("Select")
        Me.BillComboBox.SelectedIndex = 0
        AddHandler Me.BillComboBox.SelectedIndexChanged, AddressOf cmbbill_SelectedIndexChanged
    End Sub

    Private Sub cmbbill_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BillComboBox.SelectedIndexChanged
        set_bills_pay()
    End Sub

    ''' <summary>
    ''' Computes how much of the chosen bill is still unpaid and shows it. Index 0 is the
    ''' placeholder and only hides the balance.
    ''' </summary>
    Private Sub set_bills_pay()
        Me.RemarksTextBox.Text = ""
        If Me.BillComboBox.SelectedIndex = 0 Then
            Me.BalanceLabel.Visible = False
            Me.RemarksTextBox.Text = ""
            Return
        End If

        Dim paid As Decimal = 0
        Dim billamn As Decimal = 0

        ConnSr.Open()
        ' Sums the non-deleted payments already linked to this bill. SUM over no rows returns
        ' NULL, which leaves paid at 0.
        Dim str As String = "Select Sum(Amount) as Expr1, Count(Id) as Expr2 from PaymentRegister where PBillId = @Id and Deleted = 0"
        Dim cmd As New SqlCeCommand(str, ConnSr)
        cmd.Parameters.AddWithValue("Id", Me.BillComboBox.SelectedValue)
        Dim dr As SqlCeDataReader = cmd.ExecuteReader()

        If dr.Read() Then
            If dr("Expr1") IsNot DBNull.Value Then
                paid = CDec(dr("Expr1"))
            End If
        End If
        dr.Close()

        str = "Select TotalAmount from ProductPurchases where Id = @Id and Deleted = 0"
        Dim cmd1 As New SqlCeCommand(str, ConnSr)
        cmd1.Parameters.AddWithValue("Id", Me.BillComboBox.SelectedValue)
        dr = cmd1.ExecuteReader()

        If dr.Read() Then
            If dr("TotalAmount") IsNot DBNull.Value Then
                billamn = CDec(dr("TotalAmount"))
            End If
        End If

        dr.Close()
        ConnSr.Close()

        ' Example: a TotalAmount of 10000 with 6000 already paid gives balamt 4000. A bill with
        ' nothing left, 0 or less, is refused and the selection is reset to index 0, which
        ' re-enters this method through the handler and hides the balance.
        Me.balamt = billamn - paid

        If Me.balamt <= 0 Then
            Me.BalanceLabel.Visible = False
            MessageBox.Show("Selected bill is already paid!! Please select another bill.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.BillComboBox.SelectedIndex = 0
            Return
        Else
            ' The en-IN N2 format uses Indian digit grouping, so 125000 shows as 1,25,000.00. The
            ' remarks are then prefilled with the bill's display text as a reference, replacing
            ' anything typed there.
            Me.BalanceLabel.Text = "Balance : " & Defaults.CurrencySymbol & " " & Me.balamt.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
            Me.BalanceLabel.Visible = True
            Me.RemarksTextBox.Text = "Purchase Bill Payment (Ref.: " & Me.BillComboBox.GetItemText(Me.BillComboBox.SelectedItem) & ")"
            Me.PaymentModeComboBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Loads the supplier's purchase bills whose status is not PAID and that are not deleted,
    ''' newest first, so PARTIAL bills stay selectable. The adapter uses ConnSr as it finds it. When
    ''' the caller has it open, Fill leaves it open; when it is closed, Fill opens and closes it
    ''' itself.
    ''' </summary>
    Private Sub show_supp_bill(ByVal supp_id As String)
        RemoveHandler Me.BillComboBox.SelectedIndexChanged, AddressOf cmbbill_SelectedIndexChanged
        Me.BillComboBox.DataSource = Nothing
        Me.BillComboBox.Items.Clear()

        Dim adap As New SqlCeDataAdapter
        Dim adapbill As SqlCeCommand
        Dim tbl As New DataTable()
        Dim sql As String = Nothing

        sql = "SELECT Id, PurchaseId FROM ProductPurchases WHERE NOT Status = 'PAID' and Deleted = 0 and SupplierId = @SupplierId order by Id desc"

        adapbill = New SqlCeCommand(sql, ConnSr)
        adapbill.Parameters.AddWithValue("SupplierId", supp_id)
        adap.SelectCommand = adapbill
        adap.Fill(tbl)
        adap.Dispose()
        adapbill.Dispose()

        ' The placeholder row with Id "0" and text "Select" at index 0 is what save and
        ' set_bills_pay recognise as no bill chosen.
        Dim RowBillAdp As DataRow = tbl.NewRow()
        RowBillAdp("Id") = "0"
        RowBillAdp("PurchaseId") = "Select"
        tbl.Rows.InsertAt(RowBillAdp, 0)

        Me.BillComboBox.DataSource = tbl
        Me.BillComboBox.ValueMember = "Id"
        Me.BillComboBox.DisplayMember = "PurchaseId"
        ' The handler stays detached while the index is set to 0, so showing the list does not run
        ' set_bills_pay or touch balamt.
        RemoveHandler Me.BillComboBox.SelectedIndexChanged, AddressOf cmbbill_SelectedIndexChanged
        Me.BillComboBox.SelectedIndex = 0
        AddHandler Me.BillComboBox.SelectedIndexChanged, AddressOf cmbbill_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Entering either tab moves focus to its date picker, the first field of that tab.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles SupplierTabPage.Enter
        Me.DatePicker.Focus()
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles StaffTabPage.Enter
        Me.StaffDatePicker.Focus()
    End Sub

    ''' <summary>
    ''' Catches the supplier text being cleared by typing or deleting, which need not change
    ''' SelectedIndex. It hides the balance, and with it the bill list, and clears the mobile
    ''' number.
    ''' </summary>
    Private Sub cmbsupplier_TextChanged(sender As Object, e As EventArgs) Handles SupplierComboBox.TextChanged
        If Me.SupplierComboBox.Text = "" Then
            Me.SupplierInfoLabel.Visible = False
            Me.MobileTextBox.Text = ""
        End If
    End Sub

#End Region

End Class
