' Saves the customer profile form, either creating a new customer or updating the one loaded in
' the form, depending on whether _clientId2 is empty. A click first passes account-state and
' permission gates, then field validation and optional confirmations, and only then opens a shared
' SQL Server Compact transaction. Inside that transaction a new customer takes an ID from the
' AppSettings sequence and bumps it, the ClientRegister row is inserted or updated, and the
' opening-balance entry in AccountRegister is inserted, updated or deleted. Every database failure
' rolls back and leaves the method; on commit the form reloads the customer and records the saved
' balance and mobile number for later saves.
Imports System.Data.SqlServerCe

Partial Public Class CustomerAccountForm
    Inherits Form

    'Saving Client Profile Information
    Private Sub SaveCustomerProfile(sender As Object, e As EventArgs) Handles ProfileSaveButton.Click
        ' A disabled account blocks both creating and updating, before any permission or field
        ' check runs.
        If IsAccountDisabled = True Then
            MessageBox.Show("Oops!! Account needs to be enabled first to execute this command!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An empty _clientId2 means the form holds a customer not yet saved, so this click
        ' inserts; any other value is the ID of the row to update. The same test picks the Add or
        ' Update right here and the insert or update path further down.
        If _clientId2 = String.Empty Then
            ' This limit applies only to creating customers; updating an existing one skips it.
            If AccessControl.IsAdminMode = True AndAlso AccessControl.IsViewer = True Then
                MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If UserRights.IsAllowed("customer", "Add") = False Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        Else
            If UserRights.IsAllowed("customer", "Update") = False Then MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        End If

        ' A value ending in a dot has its trailing dots removed, so "150." becomes "150" before the
        ' balance is parsed.
        If Trim(OpeningBalanceBox.Text).EndsWith(".") = True Then OpeningBalanceBox.Text = Trim(OpeningBalanceBox.Text).TrimEnd("."c)

        ' Name, address, contact and state are the required fields. Each empty one shows its error
        ' image, and filled ones have theirs hidden, so the user sees every missing field at once
        ' rather than one at a time.
        If Trim(NameTextBox.Text) = "" OrElse Trim(AddressTextBox.Text) = "" OrElse Trim(ContactTextBox.Text) = "" OrElse Trim(StateComboBox.Text) = "" Then
            If Trim(NameTextBox.Text) = "" Then
                NameErrorImage.Visible = True
            Else
                NameErrorImage.Visible = False
            End If
            If Trim(AddressTextBox.Text) = "" Then
                AddressErrorImage.Visible = True
            Else
                AddressErrorImage.Visible = False
            End If
            If Trim(ContactTextBox.Text) = "" Then
                MobileErrorImage.Visible = True
            Else
                MobileErrorImage.Visible = False
            End If
            If Trim(StateComboBox.Text) = "" Then
                StateErrorPicture.Visible = True
            Else
                StateErrorPicture.Visible = False
            End If

            ' The message appears only when confirmations are switched on, but the save stops
            ' either way, because all the saving code sits in the Else branch; with confirmations
            ' off the user is left with just the error images.
            If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
        Else

            ' All required fields are filled, so every error image is cleared before the format
            ' checks below may set one again.
            NameErrorImage.Visible = False
            AddressErrorImage.Visible = False
            MobileErrorImage.Visible = False
            StateErrorPicture.Visible = False

            ' Typed text must match an item in the state list exactly; FindStringExact returns -1
            ' when nothing matches, which stops the save with the state field focused.
            If Trim(StateComboBox.Text) <> "" Then
                If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                    StateErrorPicture.Visible = True
                    MessageBox.Show("Invalid State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : StateComboBox.Focus() : Exit Sub
                Else
                    StateErrorPicture.Visible = False
                End If
            End If

            ' Val reads the leading digits as a number, so only contact values at or above this
            ' threshold go through the mobile format check. For example, "9876543210" gives
            ' 9876543210 and is checked, while "0221234567" gives 221234567 and skips the check.
            ' Smaller values are saved as typed.
            If Trim(ContactTextBox.Text) <> "" And Val(Trim(ContactTextBox.Text)) >= 6000000000 Then
                If AppUtilities.IsValidMobileNumber(Trim(ContactTextBox.Text)) = False Then
                    MobileErrorImage.Visible = True
                    MessageBox.Show("Invalid Contact Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : ContactTextBox.Focus() : Exit Sub
                Else
                    MobileErrorImage.Visible = False
                End If
            End If

            If Trim(GstinTextBox.Text) <> "" Then
                ' An invalid GSTIN does not block the save on its own; it only stops if the user
                ' answers No to the prompt.
                If AppUtilities.IsValidGstin(Trim(GstinTextBox.Text)) = False Then If MessageBox.Show("GSTIN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If

            If Trim(PanTextBox.Text) <> "" Then
                ' The PAN is handled the same way: it is a warning the user can override, not a
                ' hard rule.
                If AppUtilities.IsValidPan(Trim(PanTextBox.Text)) = False Then If MessageBox.Show("PAN entered by you is not valid. Do you wish to continue anyway?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            End If

            ' With credit allowed, the limit must be above zero. Val of an empty or non-numeric
            ' box is 0, so a blank limit is rejected too.
            If CreditYesRadioButton.Checked = True And Val(CreditLimitTextBox.Text) <= 0 Then MessageBox.Show("Enter valid credit limit for the customer!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning) : CreditLimitTextBox.Focus() : Exit Sub

            If _clientId2 = String.Empty Then
                If My.Forms.DashboardForm.ConfirmActions = True Then If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                ' When this check returns True the contact number is treated as taken by another
                ' customer and the save stops. The new-customer call passes "SAVE" with no ID.
                If DatabaseChecks.IsMobileNoUnique(Trim(ContactTextBox.Text), "CLIENT", "SAVE", "") = True Then
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ContactTextBox.Focus()
                    Exit Sub
                End If
            Else
                If My.Forms.DashboardForm.ConfirmActions = True Then If MessageBox.Show("Are you sure to update customer profile information?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                ' The update call passes "UPDATE" with the customer's own ID alongside the number.
                If DatabaseChecks.IsMobileNoUnique(Trim(ContactTextBox.Text), "CLIENT", "UPDATE", _clientId2) = True Then
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ContactTextBox.Focus()
                    Exit Sub
                End If
            End If

            TrimFormFields()

            Dim imageByteArr As Byte()

            ' The picture is written into memory as a bitmap and its bytes go into the ProfilePic
            ' parameter; with no picture the array stays Nothing.
            If ProfileImage.BackgroundImage IsNot Nothing Then
                Dim ms As New System.IO.MemoryStream
                ProfileImage.BackgroundImage.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                imageByteArr = ms.GetBuffer
            Else
                imageByteArr = Nothing
            End If

            Dim newClientId As String = String.Empty
            Dim ClientId As String = String.Empty
            Dim fullName As String = String.Empty
            Dim address As String = String.Empty
            Dim emailId As String = String.Empty
            Dim city As String = String.Empty
            Dim state As String = String.Empty
            Dim country As String = String.Empty
            Dim pinCode As String = String.Empty
            Dim mobileNo As String = String.Empty
            Dim phone As String = String.Empty
            Dim pan As String = String.Empty
            Dim gstin As String = String.Empty
            Dim contactPerson As String = String.Empty
            Dim contactNo As String = String.Empty
            Dim documentType As String = String.Empty
            Dim documentNo As String = String.Empty
            Dim remarks As String = String.Empty
            Dim creditAllowed As Boolean = False
            Dim creditLimit As String = String.Empty
            ' The balance text is read after the trailing dot was stripped above, so "150."
            ' arrives here as "150".
            Dim openingBalance As String = Trim(OpeningBalanceBox.Text)
            Dim balanceType As String = String.Empty
            Dim gstVerified As Boolean = False
            Dim gstType As String = GstTypeComboBox.SelectedItem

            ' GST counts as verified only when the verified marker image is showing on the form.
            If GstVerifiedImage.Visible = True Then gstVerified = True

            ' The chosen radio button sets Cr or Dr. In either case a blank balance becomes "0",
            ' so the stored opening balance is never empty when one of them is checked.
            If CreditRadio.Checked = True Then
                balanceType = "Cr"
                If openingBalance = "" Then openingBalance = "0" Else openingBalance = openingBalance
            End If
            If DebitRadio.Checked = True Then
                balanceType = "Dr"
                If openingBalance = "" Then openingBalance = "0"
            End If

            ' DBNull.Value.ToString returns an empty string, so each blank optional field below is
            ' passed as empty text rather than as a database NULL.
            If String.IsNullOrWhiteSpace(NameTextBox.Text) = True Then fullName = DBNull.Value.ToString Else fullName = Trim(NameTextBox.Text)
            If String.IsNullOrWhiteSpace(AddressTextBox.Text) = True Then address = DBNull.Value.ToString Else address = Trim(AddressTextBox.Text)
            If String.IsNullOrWhiteSpace(EmailTextBox.Text) = True Then emailId = DBNull.Value.ToString Else emailId = Trim(EmailTextBox.Text)
            If String.IsNullOrWhiteSpace(ContactTextBox.Text) = True Then mobileNo = DBNull.Value.ToString Else mobileNo = Trim(ContactTextBox.Text)
            If String.IsNullOrWhiteSpace(PhoneBox.Text) = True Then phone = DBNull.Value.ToString Else phone = Trim(PhoneBox.Text)
            If String.IsNullOrWhiteSpace(CityTextBox.Text) = True Then city = DBNull.Value.ToString Else city = Trim(CityTextBox.Text)
            If String.IsNullOrWhiteSpace(StateComboBox.Text) = True Then state = DBNull.Value.ToString Else state = Trim(StateComboBox.Text)
            If String.IsNullOrWhiteSpace(PincodeTextBox.Text) = True Then pinCode = DBNull.Value.ToString Else pinCode = Trim(PincodeTextBox.Text)
            If String.IsNullOrWhiteSpace(GstinTextBox.Text) = True Then gstin = DBNull.Value.ToString Else gstin = Trim(GstinTextBox.Text)
            If String.IsNullOrWhiteSpace(PanTextBox.Text) = True Then pan = DBNull.Value.ToString Else pan = Trim(PanTextBox.Text)
            If String.IsNullOrWhiteSpace(CountryTextBox.Text) = True Then country = DBNull.Value.ToString Else country = Trim(CountryTextBox.Text)
            If String.IsNullOrWhiteSpace(DocumentTypeComboBox.Text) = True Then documentType = DBNull.Value.ToString Else documentType = Trim(DocumentTypeComboBox.Text)
            If String.IsNullOrWhiteSpace(DocumentNumberTextBox.Text) = True Then documentNo = DBNull.Value.ToString Else documentNo = Trim(DocumentNumberTextBox.Text)
            If String.IsNullOrWhiteSpace(RemarksTextBox.Text) = True Then remarks = DBNull.Value.ToString Else remarks = Trim(RemarksTextBox.Text)

            ' The credit flag follows the Yes radio button only; any other state is stored as
            ' False.
            If CreditYesRadioButton.Checked = True Then creditAllowed = True Else creditAllowed = False
            If String.IsNullOrWhiteSpace(CreditLimitTextBox.Text) = True Then creditLimit = DBNull.Value.ToString Else creditLimit = Trim(CreditLimitTextBox.Text)
            Dim query As String = String.Empty

            ' One connection and one transaction carry the sequence read and bump, the
            ' ClientRegister write and the AccountRegister change, so they are committed or rolled
            ' back together.
            _connection.Open()
            Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

            ' Only a new customer needs an ID, so only this path reads and advances the sequence
            ' in AppSettings.
            If _clientId2 = String.Empty Then
                Using settingsCmd As New SqlCeCommand
                    settingsCmd.Transaction = transaction
                    settingsCmd.Connection = _connection
                    settingsCmd.CommandType = CommandType.Text
                    settingsCmd.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
                    Using reader As SqlCeDataReader = settingsCmd.ExecuteReader

                        ' Only the first row of AppSettings is read.
                        If reader.Read Then
                            ' The test passes only when both columns have a value.
                            ' The error branch is reached when either is NULL. If ClientSeq is
                            ' 41, the new ID is built from 41 and ClientSeq is stored back as 42.
                            If reader.Item("ClientSeq") IsNot DBNull.Value AndAlso reader.Item("ClientIDFormat") IsNot DBNull.Value Then
                                ' The new ID is built from the current sequence value and the
                                ' stored format, with the current time passed in; the incremented
                                ' value is kept to be written back below.
                                newClientId = TemplateFormatter.ExpandTemplate(reader.Item("ClientSeq"), reader.Item("ClientIDFormat"), False, Now)
                                ClientId = CInt(reader.Item("ClientSeq")) + 1
                            Else
                                ' A missing settings row and settings with either value NULL both
                                ' end the save with the transaction rolled back and nothing
                                ' written.
                                reader.Close()
                                Try : transaction.Rollback() : transaction.Dispose() : settingsCmd.Dispose() : Catch ex As Exception : transaction.Dispose() : settingsCmd.Dispose() : DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End Try
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                transaction.Dispose() : settingsCmd.Dispose() : MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1") : Exit Sub
                            End If
                        Else
                            reader.Close()
                            Try : transaction.Rollback() : transaction.Dispose() : settingsCmd.Dispose() : Catch ex As Exception : transaction.Dispose() : settingsCmd.Dispose() : DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            transaction.Dispose() : settingsCmd.Dispose() : MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2") : Exit Sub
                        End If
                    End Using
                End Using

                ' No WHERE clause is used, so every AppSettings row gets the new sequence value.
                query = String.Empty : query = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
                Using seqCmd As New SqlCeCommand
                    seqCmd.Transaction = transaction
                    seqCmd.Connection = _connection
                    seqCmd.CommandType = CommandType.Text
                    seqCmd.CommandText = query
                    seqCmd.Parameters.AddWithValue("@ClientSeq", ClientId)
                    ' If the update fails, the transaction is rolled back. If that rollback throws
                    ' as well, the inner handler logs it and leaves; otherwise the connection is
                    ' closed, the failure is logged under a tag naming this step, and the save
                    ' ends. The ClientRegister and AccountRegister steps below handle failure the
                    ' same way.
                    Try : seqCmd.ExecuteNonQuery() : Catch ex As Exception : Try : transaction.Rollback() : transaction.Dispose() : seqCmd.Dispose() : Catch ex1 As Exception : transaction.Dispose() : seqCmd.Dispose() : DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        transaction.Dispose() : seqCmd.Dispose() : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 3") : Exit Sub
                    End Try
                End Using
            End If

            query = String.Empty
            ' The update keeps RegDate, Status and the Created columns as they were; the
            ' @CreatedBy and @CreatedOn values fill the Updated columns instead.
            If _clientId2 <> String.Empty Then
                query &= "UPDATE ClientRegister set FullName = @FullName, Address = @Address, EmailId = @EmailId, MobileNo = @MobileNo, Phone = @Phone, City = @City, State = @State, Country = @Country, PinCode = @PinCode, PAN = @PAN, GSTIN = @GSTIN, ContactPerson = @ContactPerson, ContactNo = @ContactNo, DocumentType = @DocumentType, DocumentNo = @DocumentNo, ProfilePic = @ProfilePic, "
                query &= "CreditAllowed = @CreditAllowed, CreditLimit = @CreditLimit, PriceCategory = @PriceCategory, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn, Remarks = @Remarks, OpeningBalance = @OpeningBalance, OpBalType = @OpBalType, DoB = @DoB, AnnivDate = @AnnivDate, GSTType = @GSTType, GSTVerified = @GSTVerified where ClientId = @ClientId"
            Else
                ' A new row is always inserted with Status ACTIVE and today's date as RegDate.
                query &= "INSERT INTO ClientRegister (ClientId, RegDate, FullName, Address, EmailId, MobileNo, Phone, City, State, Country, PinCode, PAN, GSTIN, ContactPerson, ContactNo, DocumentType, DocumentNo, ProfilePic, CreditAllowed, CreditLimit, Remarks, OpeningBalance, OpBalType, DoB, AnnivDate, Status, PriceCategory, GSTType, GSTVerified, CreatedBy, CreatedOn) "
                query &= "VALUES (@ClientId, @RegDate, @FullName, @Address, @EmailId, @MobileNo, @Phone, @City, @State, @Country, @PinCode, @PAN, @GSTIN, @ContactPerson, @ContactNo, @DocumentType, @DocumentNo, @ProfilePic, @CreditAllowed, @CreditLimit, @Remarks, @OpeningBalance, @OpBalType, @DoB, @AnnivDate, @Status, @PriceCategory, @GSTType, @GSTVerified, @CreatedBy, @CreatedOn)"
            End If

            Dim recordId As Integer

            Using clientCmd As New SqlCeCommand
                With clientCmd
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = query
                    ' An update targets the loaded customer's ID, and an insert uses the ID built
                    ' from the sequence. @Status is added only for the insert, because the update
                    ' statement does not use it.
                    If _clientId2 <> String.Empty Then
                        .Parameters.AddWithValue("@ClientId", _clientId2)
                    Else
                        .Parameters.AddWithValue("@ClientId", newClientId)
                        .Parameters.AddWithValue("@Status", "ACTIVE")
                    End If
                    .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@FullName", fullName)
                    .Parameters.AddWithValue("@Address", address)
                    .Parameters.AddWithValue("@EmailId", emailId)
                    .Parameters.AddWithValue("@MobileNo", mobileNo)
                    .Parameters.AddWithValue("@Phone", phone)
                    .Parameters.AddWithValue("@City", city)
                    .Parameters.AddWithValue("@State", state)
                    .Parameters.AddWithValue("@Country", country)
                    .Parameters.AddWithValue("@PinCode", pinCode)
                    .Parameters.AddWithValue("@PAN", pan)
                    .Parameters.AddWithValue("@GSTIN", gstin)
                    .Parameters.AddWithValue("@ContactPerson", contactPerson)
                    .Parameters.AddWithValue("@ContactNo", contactNo)
                    .Parameters.AddWithValue("@DocumentType", documentType)
                    .Parameters.AddWithValue("@DocumentNo", documentNo)
                    ' Birthday and anniversary are stored only when their check boxes are ticked,
                    ' with the time of day removed; otherwise the column is set to NULL.
                    If DobCheckBox.Checked = True Then .Parameters.Add("@DoB", SqlDbType.DateTime).Value = DobPicker.Value.Date Else .Parameters.AddWithValue("@DoB", DBNull.Value)
                    If AnniversaryCheckBox.Checked = True Then .Parameters.Add("@AnnivDate", SqlDbType.DateTime).Value = AnniversaryPicker.Value.Date Else .Parameters.AddWithValue("@AnnivDate", DBNull.Value)
                    .Parameters.AddWithValue("@GSTType", gstType)
                    .Parameters.AddWithValue("@GSTVerified", gstVerified)
                    .Parameters.AddWithValue("@OpeningBalance", openingBalance)
                    .Parameters.AddWithValue("@OpBalType", balanceType)
                    .Parameters.AddWithValue("@CreditAllowed", creditAllowed)
                    .Parameters.AddWithValue("@CreditLimit", creditLimit)
                    .Parameters.AddWithValue("@Remarks", remarks)
                    .Parameters.AddWithValue("@ProfilePic", imageByteArr)
                    ' The price category is stored as the selected index in text form: the second
                    ' item saves "1", and no selection saves "-1".
                    .Parameters.AddWithValue("@PriceCategory", PriceCategoryComboBox.SelectedIndex.ToString)
                    ' The company name from Defaults is written as the creator, and as the updater
                    ' on updates.
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    clientCmd.ExecuteNonQuery()

                    ' For an insert, @@IDENTITY returns the identity value generated by the last
                    ' insert on this connection, here the new ClientRegister row. For an update
                    ' the ID comes from _clientId. Either way, recordId becomes the TranId of the
                    ' opening-balance entry.
                    If _clientId2 = String.Empty Then
                        clientCmd.CommandText = "Select @@IDENTITY" : recordId = Convert.ToInt32(clientCmd.ExecuteScalar)
                    Else : recordId = CInt(_clientId) : End If
                Catch ex As Exception
                    Try : transaction.Rollback() : transaction.Dispose() : clientCmd.Dispose() : Catch ex1 As Exception : transaction.Dispose() : clientCmd.Dispose() : DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    transaction.Dispose() : clientCmd.Dispose() : DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 4") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
                End Try
            End Using

            Dim accountId As String = String.Empty
            ' The ledger entry is keyed by the customer ID: the newly built one for an insert, the
            ' loaded one for an update.
            If _clientId2 = String.Empty Then accountId = newClientId Else accountId = _clientId2

            ' Val gives 0 for a blank box, "0", or text that does not start with a number, and
            ' each of those goes to the delete branch below. Any positive amount writes an entry.
            If Val(Trim(OpeningBalanceBox.Text)) > 0 Then
                Dim accountType As String = "CLIENT"
                Dim description As String = "Opening Balance"
                Dim crAmount As String = String.Empty
                Dim drAmount As String = String.Empty
                ' The amount goes into exactly one column, credit or debit. The other stays empty
                ' and is sent as NULL below.
                If CreditRadio.Checked = True Then crAmount = Trim(OpeningBalanceBox.Text) Else drAmount = Trim(OpeningBalanceBox.Text)

                query = String.Empty

                ' A new customer has no entry yet, so one is inserted. An existing customer whose
                ' last saved balance was above zero already has one, which is updated in place.
                ' For example, an earlier balance of 200 changed to 500 updates the entry, while
                ' an earlier balance of 0 changed to 500 inserts one.
                If _clientId2 = String.Empty Then
                    query &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    query &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                ElseIf _openingBalance > 0 Then
                    ' The update changes only the amounts and the Updated columns; it finds the
                    ' entry by account type, customer ID, OPENING BALANCE and the record ID used
                    ' as TranId.
                    query &= "UPDATE AccountRegister Set CrAmt = @CrAmt, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                    query &= "WHERE AccountType = @AccountType And AccountId = @AccountId And TranType = @TranType And TranId = @TranId"
                Else
                    query &= "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                    query &= "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                End If

                Using accountCmd As New SqlCeCommand
                    With accountCmd
                        .Transaction = transaction
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = query
                        .Parameters.AddWithValue("@AccountType", accountType)
                        .Parameters.AddWithValue("@AccountId", accountId)
                        .Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                        .Parameters.AddWithValue("@Description", description)
                        If crAmount = String.Empty Then .Parameters.AddWithValue("@CrAmt", DBNull.Value) Else .Parameters.AddWithValue("@CrAmt", crAmount)
                        If drAmount = String.Empty Then .Parameters.AddWithValue("@DrAmt", DBNull.Value) Else .Parameters.AddWithValue("@DrAmt", drAmount)
                        .Parameters.AddWithValue("@TranType", "OPENING BALANCE")
                        .Parameters.AddWithValue("@TranId", recordId.ToString)
                        .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    ' A failure here rolls back the transaction, so the ClientRegister write and
                    ' any sequence bump are undone with it.
                    Try : accountCmd.ExecuteNonQuery() : Catch ex As Exception : Try : transaction.Rollback() : Catch ex1 As Exception : DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 5 RB") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 5") : Exit Sub
                    End Try
                End Using
            Else
                Dim accountType As String = "CLIENT"
                ' A zero or blank balance removes every opening-balance entry for this customer,
                ' whatever its TranId, so changing a balance to 0 clears the ledger entry instead
                ' of storing a zero amount.
                query = String.Empty : query &= "Delete from AccountRegister WHERE AccountType = @AccountType And AccountId = @AccountId And TranType = @TranType"
                Using accountCmd As New SqlCeCommand
                    accountCmd.Transaction = transaction
                    accountCmd.Connection = _connection
                    accountCmd.CommandType = CommandType.Text
                    accountCmd.CommandText = query
                    With accountCmd
                        .Parameters.AddWithValue("@AccountType", accountType)
                        .Parameters.AddWithValue("@AccountId", accountId)
                        .Parameters.AddWithValue("@TranType", "OPENING BALANCE")
                    End With
                    Try : accountCmd.ExecuteNonQuery() : Catch ex As Exception : Try : transaction.Rollback() : Catch ex1 As Exception : DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 6 RB") : MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub : End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) : DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 6") : Exit Sub
                    End Try
                End Using
            End If

            ' CommitMode.Immediate makes SQL Server Compact flush the commit to the database file
            ' at once instead of deferring it.
            transaction.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then _connection.Close()

            ' Keeps the saved balance so the next save on this form can choose between updating
            ' the existing ledger entry and inserting a new one. A blank box leaves the earlier
            ' value unchanged.
            If Trim(OpeningBalanceBox.Text) <> "" Then _openingBalance = Val(OpeningBalanceBox.Text)

            transaction.Dispose()

            ' The mobile number as saved, which the payment forms read for their SMS.
            _mobileNo = Trim(ContactTextBox.Text)

            ' After an insert, the form takes on the new ID, so later clicks on the same form run
            ' the update path. It then reloads the record, retitles the window and reveals the
            ' tabs that need a saved customer.
            If _clientId2 = String.Empty Then
                CustomerAdded = True : _clientId2 = newClientId : LoadClient(_clientId2)
                Text = _clientName + " (ID : " + _clientId2 + ") - Customer Information"
                ShowOptionalTabs()
                DatabaseLogging.LogEvent(String.Format("New client '{0}' successfully added", fullName), "User", "Client Profile Save")
                MessageBox.Show(String.Format("New Customer '{0}' Added Successfully", fullName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' After an update, the flag records that the customer changed, and the record is
                ' reloaded so the form shows what was stored.
                Edited = True : LoadClient(_clientId2)
                Text = _clientName + " (ID : " + _clientId2 + ") - Customer Information"
                DatabaseLogging.LogEvent(String.Format("'{0}' profile updated successfully", fullName), "User", "Client Profile Save")
                MessageBox.Show(String.Format("'{0}' Profile Updated Successfully", fullName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

End Class
