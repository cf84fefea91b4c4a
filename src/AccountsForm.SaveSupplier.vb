' Saves a supplier from the form's fields into a SQL Server Compact database and keeps the
' supplier's opening-balance row in AccountRegister in line with it. SaveSupplier chooses insert
' or update from _supplierId, then checks rights and asks for confirmation. It normalizes and
' validates the fields and calls SupplierNameExists to look for a duplicate name. It then writes
' both tables inside one transaction on the shared _connection. SupplierNameExists opens and
' closes that same connection itself, so it runs before the transaction opens it. After a
' successful save the form's _supplierId, _supplierName and _openingBalance are updated, so the
' next save of the same supplier takes the update path.
Imports System.Data.SqlServerCe

Partial Public Class AccountsForm
    Inherits Form

    ''' <summary>
    ''' Public flags set to True after a successful insert or update; nothing here resets them to
    ''' False, so once set they stay True for the life of the form instance.
    ''' </summary>
    Public SupplierAdded, SupplierUpdated As Boolean

#Region "Save Button Actions"
    ''' <summary>
    ''' Runs every step in one pass: guards, confirmation, cleanup of the fields, required-field and
    ''' format checks, the duplicate-name check, then the transactional writes. Any failed check
    ''' leaves the method through Exit Sub before the database is touched.
    ''' </summary>
    Private Sub SaveSupplier(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' When _accountActive is True the save is refused outright, before any rights check or
        ' validation.
        If _accountActive Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' An empty _supplierId means the form holds a supplier that has not been saved yet, so
        ' this run inserts. Any other value is the Id of the row to update. The same test picks
        ' the SQL, the identity read and the account-register path further down.
        If _supplierId = String.Empty Then
            ' Both AccessControl checks must be True for the add to be blocked with the limit
            ' message; otherwise the add goes on to the rights check.
            If AccessControl.IsAdminMode AndAlso AccessControl.IsCashier() Then
                MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                If Not UserRights.IsAllowed("supplier", "Add") Then
                    MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Confirmation dialogs appear only when the dashboard's ConfirmActions setting is
                ' on; with it off, the save goes ahead without asking.
                If My.Forms.DashboardForm.ConfirmActions Then
                    If MessageBox.Show(String.Format("Are you sure to save new supplier '{0}'?", Trim(CompanyNameTextBox.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If
        Else
            If Not UserRights.IsAllowed("supplier", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                ' The prompt shows _supplierName, the name stored at load or at the last save, not
                ' the text now in the box. A rename therefore asks about the old name.
                If MessageBox.Show(String.Format("Are you sure to update supplier '{0}'?", _supplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' Cleaned values are written back into the controls, so the user sees them and every later
        ' read of the controls in this method gets the cleaned text.
        CompanyNameTextBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameTextBox.Text))
        CityTextBox.Text = AppUtilities.ToTitleCase(Trim(CityTextBox.Text))
        ' Every "And" in the title-cased result becomes "and", so a state typed as "jammu and
        ' kashmir" ends up with a lowercase "and" before it is matched against the list items
        ' below.
        StateComboBox.Text = AppUtilities.ToTitleCase(Trim(StateComboBox.Text)).Replace("And", "and")
        TaxStateComboBox.Text = AppUtilities.ToTitleCase(Trim(TaxStateComboBox.Text)).Replace("And", "and")
        ContactPersonTextBox.Text = AppUtilities.ToTitleCase(Trim(ContactPersonTextBox.Text))
        PanTextBox.Text = Trim(PanTextBox.Text).ToUpper
        GstinTextBox.Text = Trim(GstinTextBox.Text).ToUpper

        ' A value that ends in a dot loses its dots; for example, "125." becomes "125" before it
        ' is stored and parsed.
        If Trim(OpeningBalanceTextBox.Text).EndsWith(".") Then
            OpeningBalanceTextBox.Text = Trim(OpeningBalanceTextBox.Text).Replace(".", "")
        End If

        ' Company name, city, state, tax state and contact number are required. If any one is
        ' blank, this branch only updates the error icons, and the save code, which lives in the
        ' Else branch, is not reached.
        If Trim(CompanyNameTextBox.Text) = "" OrElse Trim(CityTextBox.Text) = "" OrElse Trim(StateComboBox.Text) = "" OrElse Trim(TaxStateComboBox.Text) = "" OrElse Trim(ContactNumberTextBox.Text) = "" Then
            If Trim(CompanyNameTextBox.Text) = "" Then
                NameErrorIcon.Visible = True
            Else
                NameErrorIcon.Visible = False
            End If

            If Trim(CityTextBox.Text) = "" Then
                ErrorCity.Visible = True
            Else
                ErrorCity.Visible = False
            End If

            If Trim(StateComboBox.Text) = "" Then
                ErrorState.Visible = True
            Else
                ErrorState.Visible = False
            End If

            If Trim(TaxStateComboBox.Text) = "" Then
                GstStateErrorIcon.Visible = True
            Else
                GstStateErrorIcon.Visible = False
            End If

            If Trim(ContactNumberTextBox.Text) = "" Then
                ContactNumberErrorIcon.Visible = True
            Else
                ContactNumberErrorIcon.Visible = False
            End If

            ' With ConfirmActions off, no message is shown, but the method still ends without
            ' saving because this branch contains no save code.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            NameErrorIcon.Visible = False
            GstStateErrorIcon.Visible = False
            ContactNumberErrorIcon.Visible = False

            ' Only numbers whose numeric value is at least 6000000000 go through the mobile-format
            ' check. For example, "9876543210" is checked, while "0221234567" (value 221234567) is
            ' stored without the check. Because this uses And rather than AndAlso, Val runs even
            ' on a blank box.
            If Trim(ContactNumberTextBox.Text) <> "" And Val(Trim(ContactNumberTextBox.Text)) >= 6000000000 Then
                If AppUtilities.IsValidMobileNumber(Trim(ContactNumberTextBox.Text)) = False Then
                    ContactNumberErrorIcon.Visible = True
                    MessageBox.Show("Invalid Mobile Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ContactNumberTextBox.Focus()
                    Exit Sub
                Else
                    ContactNumberErrorIcon.Visible = False
                End If
            End If

            ' OrElse stops at the first true test, so the GSTIN prompt appears only when the box
            ' is not blank and IsValidGstin returns False. Any answer other than No lets the save
            ' continue.
            If Trim(GstinTextBox.Text) = "" OrElse AppUtilities.IsValidGstin(Trim(GstinTextBox.Text)) OrElse MessageBox.Show("GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
                Dim companyName As String = Trim(CompanyNameTextBox.Text)
                Dim address As String = Trim(AddressTextBox.Text)
                Dim city As String = Trim(CityTextBox.Text)
                Dim country As String = Trim(CountryTextBox.Text)
                Dim state As String = Trim(StateComboBox.Text)
                Dim email As String = Trim(EmailTextBox.Text)
                Dim phone As String = Trim(TxtPhone.Text)
                Dim bankName As String = Trim(CmbBank.Text)
                Dim bankIfsc As String = Trim(TxtIfsc.Text)
                Dim bankAcNo As String = Trim(TxtBankAc.Text)
                Dim pinCode As String = Trim(PinTextBox.Text)
                Dim pan As String = Trim(PanTextBox.Text)
                Dim gstin As String = Trim(GstinTextBox.Text)
                Dim taxState As String = Trim(TaxStateComboBox.Text)
                Dim openingBalance As String = Trim(OpeningBalanceTextBox.Text)
                Dim balanceType As String = String.Empty
                Dim status As String = "ACTIVE"
                Dim remarks = Trim(TxtRemarks.Text)

                ' balanceType stays empty when neither radio button is checked. In that case
                ' openingBalance keeps the typed text, even if it is blank.
                If CreditRadioButton.Checked Then
                    balanceType = "Cr"
                    If openingBalance = "" Then
                        openingBalance = "0"
                    Else
                        openingBalance = openingBalance
                    End If
                End If

                If DebitRadioButton.Checked Then
                    balanceType = "Dr"
                    If openingBalance = "" Then
                        openingBalance = "0"
                    End If
                End If

                Dim contactPerson As String = Trim(ContactPersonTextBox.Text)
                Dim contactNo As String = Trim(ContactNumberTextBox.Text)

                ' SupplierNameExists opens and closes _connection on its own, so it has to run
                ' here, while the connection is still closed, before the transaction below opens
                ' it.
                If SupplierNameExists(companyName) Then
                    NameErrorIcon.Visible = True
                    MessageBox.Show("Supplier Name Already Exist!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    CompanyNameTextBox.Focus()
                    Exit Sub
                Else
                    NameErrorIcon.Visible = False
                End If

                If Trim(StateComboBox.Text) <> "" Then
                    ' FindStringExact returns -1 when the typed text matches no list item, so a
                    ' state typed freely into the combo box must equal one of its entries.
                    If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                        MessageBox.Show("Invalid State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        StateComboBox.Focus()
                        Exit Sub
                    End If
                End If

                ' The tax state gets the same list-membership check as the state, and here the
                ' error icon is also set or cleared.
                If Trim(TaxStateComboBox.Text) <> "" Then
                    If TaxStateComboBox.FindStringExact(TaxStateComboBox.Text) < 0 Then
                        GstStateErrorIcon.Visible = True
                        MessageBox.Show("Invalid Tax State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        TaxStateComboBox.Focus()
                        Exit Sub
                    Else
                        GstStateErrorIcon.Visible = False
                    End If
                End If

                Dim query As String = String.Empty
                ' The update writes UpdatedBy and UpdatedOn from the @CreatedBy and @CreatedOn
                ' values and leaves Status alone. The insert sets Status to ACTIVE along with
                ' CreatedBy and CreatedOn.
                If _supplierId <> String.Empty Then
                    query += "Update SupplierRegister set CompanyName = @CompanyName, Address = @Address, City = @City, State = @State, PinCode = @PinCode, Country = @Country, Email = @Email, Pan = @Pan, Gstin = @Gstin, TaxState = @TaxState, OpeningBalance = @OpeningBalance, OpBalType = @OpBalType, ContactPerson = @ContactPerson, ContactNo = @ContactNo, Phone = @Phone, BankName = @BankName, BankIFSC = @BankIFSC, BankAcNo = @BankAcNo, Remarks = @Remarks, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn where Id = @Id"
                Else
                    query += "INSERT INTO SupplierRegister (CompanyName, Address, City, State, PinCode, Country, Email, Pan, Gstin, TaxState, OpeningBalance, OpBalType, ContactPerson, ContactNo, Phone, BankName, BankIFSC, BankAcNo, Remarks, Status, CreatedBy, CreatedOn) "
                    query += "VALUES (@CompanyName, @Address, @City, @State, @PinCode, @Country, @Email, @Pan, @Gstin, @TaxState, @OpeningBalance, @OpBalType, @ContactPerson, @ContactNo, @Phone, @BankName, @BankIFSC, @BankAcNo, @Remarks, @Status, @CreatedBy, @CreatedOn)"
                End If

                ' The supplier write and the account-register write both go through this one
                ' transaction on _connection, so a failure in either can be rolled back together.
                _connection.Open()
                Dim transaction = _connection.BeginTransaction
                Dim savedId As String
                Dim newId As Integer

                Using sqlCon As New SqlCeConnection(_connectionString)
                    sqlCon.Open()

                    Using command As New SqlCeCommand
                        command.Transaction = transaction
                        command.Connection = _connection
                        command.CommandType = CommandType.Text
                        command.CommandText = query

                        ' Both statements draw their values from this one parameter list; each
                        ' statement uses only the names it contains.
                        command.Parameters.AddWithValue("@Id", _supplierId)
                        command.Parameters.AddWithValue("@CompanyName", companyName)
                        command.Parameters.AddWithValue("@Address", address)
                        command.Parameters.AddWithValue("@City", city)
                        command.Parameters.AddWithValue("@State", state)
                        command.Parameters.AddWithValue("@PinCode", pinCode)
                        command.Parameters.AddWithValue("@Country", country)
                        command.Parameters.AddWithValue("@Email", email)
                        command.Parameters.AddWithValue("@Pan", pan)
                        command.Parameters.AddWithValue("@Gstin", gstin)
                        command.Parameters.AddWithValue("@TaxState", taxState)
                        command.Parameters.AddWithValue("@OpeningBalance", openingBalance)
                        command.Parameters.AddWithValue("@OpBalType", balanceType)
                        command.Parameters.AddWithValue("@Status", status)
                        command.Parameters.AddWithValue("@ContactPerson", contactPerson)
                        command.Parameters.AddWithValue("@ContactNo", contactNo)
                        command.Parameters.AddWithValue("@Phone", phone)
                        command.Parameters.AddWithValue("@BankName", bankName)
                        command.Parameters.AddWithValue("@BankIFSC", bankIfsc)
                        command.Parameters.AddWithValue("@BankAcNo", bankAcNo)
                        command.Parameters.AddWithValue("@Remarks", remarks)
                        command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        ' Defaults.CompanyName fills the created-by and updated-by column, and the
                        ' timestamp is the current local time.
                        command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        Try
                            command.ExecuteNonQuery()
                            If _supplierId = String.Empty Then
                                ' @@IDENTITY is read on the same connection and transaction right
                                ' after the insert, so it returns the Id generated for the new
                                ' SupplierRegister row. That Id becomes savedId.
                                command.CommandText = "Select @@IDENTITY"
                                newId = Convert.ToInt32(command.ExecuteScalar)
                            End If
                        Catch ex As Exception
                            ' If the rollback itself fails, that error is logged and shown first.
                            ' The code then still closes the connection, shows the message again
                            ' and logs the original error.
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Save 1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Save 1")
                            Exit Sub
                        End Try
                    End Using
                End Using

                ' savedId is the new identity for an insert or the existing Id for an update. It
                ' is used as both AccountId and TranId in the register row.
                If _supplierId = String.Empty Then
                    savedId = newId.ToString
                Else
                    savedId = _supplierId
                End If

                'Account Register Start

                If Val(Trim(OpeningBalanceTextBox.Text)) > 0 Then
                    ' This path runs when the typed balance parses to more than zero. A new
                    ' supplier always gets an insert. An existing supplier gets an update when
                    ' _openingBalance was above zero, and an insert otherwise.
                    Dim accountType = "SUPPLIER"
                    Dim description = "Opening Balance"
                    Dim crAmount As String = String.Empty
                    Dim drAmount As String = String.Empty

                    ' Any balance not marked Credit is written as a debit, including when neither
                    ' radio button is checked.
                    If CreditRadioButton.Checked Then
                        crAmount = Trim(OpeningBalanceTextBox.Text)
                    Else
                        drAmount = Trim(OpeningBalanceTextBox.Text)
                    End If

                    query = String.Empty
                    If _supplierId = String.Empty Then
                        query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                    Else
                        ' _openingBalance holds the balance recorded at the last successful save,
                        ' so a value above zero means an OPENING BALANCE row for this supplier is
                        ' expected to exist and can be updated in place.
                        If _openingBalance > 0 Then
                            query += "UPDATE AccountRegister Set CrAmt = @CrAmt, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                            query += "WHERE AccountType = @AccountType And AccountId = @AccountId And TranType = @TranType And TranId = @TranId"
                        Else
                            query += "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                            query += "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                        End If
                    End If

                    Using command As New SqlCeCommand
                        command.Transaction = transaction
                        command.Connection = _connection
                        command.CommandType = CommandType.Text
                        command.CommandText = query

                        command.Parameters.AddWithValue("@AccountType", accountType)
                        command.Parameters.AddWithValue("@AccountId", savedId)
                        ' TranDate is today's date with the time part removed, while CreatedOn
                        ' below keeps the full timestamp.
                        command.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                        command.Parameters.AddWithValue("@Description", description)

                        ' An empty side is written as database NULL, so only one amount column
                        ' carries a value. For example, Credit with 500 gives CrAmt "500" and
                        ' DrAmt NULL.
                        If crAmount = String.Empty Then
                            command.Parameters.AddWithValue("@CrAmt", DBNull.Value)
                        Else
                            command.Parameters.AddWithValue("@CrAmt", crAmount)
                        End If

                        If drAmount = String.Empty Then
                            command.Parameters.AddWithValue("@DrAmt", DBNull.Value)
                        Else
                            command.Parameters.AddWithValue("@DrAmt", drAmount)
                        End If

                        command.Parameters.AddWithValue("@TranType", "OPENING BALANCE")
                        ' TranId repeats the supplier Id. The update's WHERE clause matches on
                        ' AccountType, AccountId, TranType and TranId together.
                        command.Parameters.AddWithValue("@TranId", savedId)
                        command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

                        Try
                            command.ExecuteNonQuery()
                        Catch ex As Exception
                            ' Unlike the first block, a failed rollback here leaves the method
                            ' right after its message, without closing the connection or logging
                            ' the original error.
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Save 2 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Save 2")
                            Exit Sub
                        End Try
                    End Using
                Else
                    ' A blank, zero, negative or non-numeric balance (Val gives 0 for text that is
                    ' not a number) deletes any OPENING BALANCE row for this supplier, so clearing
                    ' the balance also removes its register entry.
                    Dim supplierType = "SUPPLIER"

                    query = String.Empty
                    query += "Delete from AccountRegister WHERE AccountType = @AccountType And AccountId = @AccountId And TranType = @TranType"

                    Using command As New SqlCeCommand

                        command.Transaction = transaction
                        command.Connection = _connection
                        command.CommandType = CommandType.Text
                        command.CommandText = query

                        command.Parameters.AddWithValue("@AccountType", supplierType)
                        command.Parameters.AddWithValue("@AccountId", savedId)
                        command.Parameters.AddWithValue("@TranType", "OPENING BALANCE")

                        Try
                            command.ExecuteNonQuery()
                        Catch ex As Exception
                            ' The failure handling matches the account-register block above: a
                            ' failed rollback logs, shows a message and leaves the method.
                            Try
                                transaction.Rollback()
                            Catch ex1 As Exception
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Supplier Save 3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Supplier Save 3")
                            Exit Sub
                        End Try
                    End Using
                End If

                ' Immediate commit mode writes the transaction to the database file before Commit
                ' returns. The connection is then closed, so later calls that open it find it
                ' closed.
                transaction.Commit(CommitMode.Immediate)
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If

                ' When the box is blank, _openingBalance keeps its previous value. Otherwise it
                ' takes the parsed amount, which decides between update and insert on the next
                ' save.
                If Trim(OpeningBalanceTextBox.Text) <> "" Then
                    _openingBalance = Val(OpeningBalanceTextBox.Text)
                End If

                ' After an insert, the new Id and name are stored on the form, so a second click
                ' on Save updates this row instead of inserting a duplicate. The extended tabs are
                ' also enabled.
                If _supplierId = String.Empty Then
                    SupplierAdded = True
                    _supplierId = savedId
                    _supplierName = companyName
                    EnableExtendedTabs()
                    AccountStatusLabel.Text = status
                    AccountStatusLabel.ForeColor = Color.Green

                    MessageBox.Show(String.Format("Supplier '{0}' Added Successfully", companyName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("Supplier '{0}' added successfully", companyName), "User", "Supplier Save")
                Else
                    SupplierUpdated = True
                    MessageBox.Show(String.Format("'{0}' Profile Updated Successfully", companyName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    DatabaseLogging.LogEvent(String.Format("'{0}' profile updated successfully", companyName), "User", "Supplier Save")
                End If

                ' Close does not end this method, so the focus and balance refresh below still
                ' run.
                If _closeAfterSave Then
                    Me.Close()
                End If

                CompanyNameTextBox.Focus()
                ' The shown balance is reloaded for the saved supplier, whose Id is now always
                ' set.
                ShowBalance(_supplierId)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True if any non-deleted SupplierRegister row already has this exact CompanyName.
    ''' When a supplier is loaded, its own row is excluded, so saving a supplier under its current
    ''' name is not treated as a duplicate. It opens _connection itself, so the connection must be
    ''' closed when this is called, and it closes the connection again on both return paths.
    ''' </summary>
    Public Function SupplierNameExists(name As String) As Boolean
        _connection.Open()

        Dim query As String, command As SqlCeCommand
        If _supplierId <> String.Empty Then
            query = "select CompanyName from SupplierRegister where CompanyName = @CompanyName and Deleted = 0 and Not Id = @Id"
        Else
            query = "select CompanyName from SupplierRegister where CompanyName = @CompanyName and Deleted = 0"
        End If

        command = New SqlCeCommand(query, _connection)
        ' The Id parameter is added even for the insert-mode query, which does not reference it.
        command.Parameters.AddWithValue("Id", _supplierId)
        command.Parameters.AddWithValue("CompanyName", name)
        Dim reader As SqlCeDataReader = command.ExecuteReader()

        ' Only the first row matters, and a single Read is enough to know whether a match exists.
        If reader.Read Then
            reader.Close()
            _connection.Close()
            Return True
        Else
            reader.Close()
            _connection.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs whenever the Accounts tab is entered.
    ''' </summary>
    Private Sub AccountsTab_Enter(sender As Object, e As EventArgs) Handles AccountsTab.Enter
        ' The ledger is rebuilt on every entry, so it reflects any save or adjustment made since
        ' the tab was last shown.
        RefreshLedger()
    End Sub

    ''' <summary>
    ''' Opens the form's default SupplierAdjustmentForm instance with this form as owner. A click
    ''' while it is already visible does nothing.
    ''' </summary>
    Private Sub ShowLinkedWindow(sender As Object, e As EventArgs) Handles AdjustmentsButton.Click
        If Not My.Forms.SupplierAdjustmentForm.Visible Then
            My.Forms.SupplierAdjustmentForm.Show(Me)
        End If
    End Sub
#End Region

End Class
