' Fills and checks the customer part of a sale order form from the ClientRegister table, creates a
' new customer account when a typed name and mobile number pair is unknown, and reloads a saved
' sale order with its line items into the grid. Leaving the mobile box looks the client up by
' number. Leaving the name box checks the name and number pair and may lead to
' CreateClientAccount, which reserves the next ClientSeq and inserts the row in one transaction.
' The methods share the form's _connection, but LoadClientByName neither opens nor closes it, so
' it relies on a caller such as SearchClientByName holding it open. LoadSaleOrder reads the order
' header, then the client's price category, then the particulars through a second connection, and
' finally binds ItemsTable to the grid.
Imports System.Data.SqlServerCe

Partial Public Class SaleOrderForm
    Inherits Form

    ''' <summary>
    ''' Connection string for the separate SqlCeConnection that LoadSaleOrder opens to fill the
    ''' particulars table; it must hold a usable value before LoadSaleOrder runs.
    ''' </summary>
    Private _CurrentConnectionStr As String

    ''' <summary>
    ''' Runs when the mobile box loses focus, and only for account clients. It fills the form from
    ''' the first non-deleted client with that number. A null GSTIN or address blanks its box,
    ''' other null columns keep their current text, and no match leaves the form unchanged.
    ''' </summary>
    Private Sub LoadClientByMobile(sender As Object, e As EventArgs) Handles MobileTextBox.Leave
        ' Guest orders skip the lookup entirely, so nothing on the form changes while the guest
        ' option is selected.
        If ClientRadioButton.Checked = True Then
            _connection.Open()

            Dim Squery As String
            Squery = "Select FullName, State, GSTIN, Address, PriceCategory from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim Scmd As New SqlCeCommand(Squery, _connection)
            ' The number is trimmed so that spaces typed around it still match the stored
            ' MobileNo.
            Scmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim Sdr As SqlCeDataReader
            Sdr = Scmd.ExecuteReader()
            ' Only the first row is read, so if several live clients share the number, the one the
            ' database returns first fills the form.
            If (Sdr.Read = True) Then
                If Not Sdr("FullName") Is DBNull.Value Then
                    ' ClientNameChanged is detached while the name is written, so filling the box
                    ' from the record does not run that handler; it is attached again straight
                    ' after.
                    RemoveHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged
                    ClientBox.Text = Sdr("FullName").ToString
                    AddHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged
                End If

                If Not Sdr("State") Is DBNull.Value Then
                    StateBox.Text = Sdr("State").ToString
                End If

                If Not Sdr("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = Sdr("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If Not Sdr("Address") Is DBNull.Value Then
                    AddressTextBox.Text = Sdr("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                ' The price category is read only when the dashboard's UsePriceCategory switch is
                ' on; otherwise _priceCategory keeps its previous value. Val turns a stored 2 into
                ' 2, and a null column resets it to 0.
                If My.Forms.DashboardForm.UsePriceCategory = True Then
                    If Not Sdr("PriceCategory") Is DBNull.Value Then
                        _priceCategory = Val(Sdr("PriceCategory"))
                    Else
                        _priceCategory = 0
                    End If
                End If
            End If
            ' The reader is closed before the connection, and both happen only inside the client
            ' branch, matching the Open at the top.
            Sdr.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the name box loses focus, for account clients with both a mobile number and a name
    ''' typed. A live record with this exact name and number does nothing. A number already held
    ''' under a different name raises a warning and returns focus to the name box. An unused number
    ''' leads to CreateClientAccount.
    ''' </summary>
    Private Sub ValidateNewClient(sender As Object, e As EventArgs) Handles ClientBox.Leave
        If ClientRadioButton.Checked = True And Trim(MobileTextBox.Text) <> "" And Trim(ClientBox.Text) <> "" Then
            ' The name is title-cased in the box before the lookup, so both the query and any
            ' account created from the box use that form.
            ClientBox.Text = AppUtilities.ToTitleCase(Trim(ClientBox.Text))

            _connection.Open()
            Dim SQuery As String
            SQuery = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim Scmd As New SqlCeCommand(SQuery, _connection)
            Scmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Scmd.Parameters.AddWithValue("FullName", Trim(ClientBox.Text))
            Dim Sdr As SqlCeDataReader
            Sdr = Scmd.ExecuteReader()
            ' No row means this exact name and number pair is unknown, so a second query checks
            ' whether the number alone is already taken.
            If Sdr.Read = False Then
                Sdr.Close()

                SQuery = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim Scmd1 As New SqlCeCommand(SQuery, _connection)
                Scmd1.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                Sdr = Scmd1.ExecuteReader()
                If Sdr.Read = True Then
                    ' The reader and connection are closed before the focus change and message
                    ' box, so the connection is not held open while the dialog waits.
                    Sdr.Close()
                    _connection.Close()

                    ClientBox.Focus()
                    MessageBox.Show("Contact number already associated with other client account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Exit Sub
                Else
                    Sdr.Close()
                    _connection.Close()

                    ' CreateClientAccount opens _connection itself, which is why it is closed
                    ' first; the "NAME" argument sends focus back to this box if the user
                    ' declines.
                    CreateClientAccount("NAME")

                    Exit Sub
                End If
            Else
                Sdr.Close()
                _connection.Close()

                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prefix search on the typed name. More than one live match opens SelectCustomerForm as a
    ''' picker, exactly one is loaded directly, and none leaves the form as ClearItemFields left it.
    ''' For example, a prefix that three live names start with sets SearchName and ShowPicker and
    ''' shows the picker.
    ''' </summary>
    Private Sub SearchClientByName()
        If Trim(ClientBox.Text) <> "" Then
            ClearItemFields()
            _connection.Open()

            Dim Squery As String
            Squery = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim Scmd As New SqlCeCommand(Squery, _connection)
            ' Appending % makes this a prefix match; any % or _ the user types also acts as a LIKE
            ' wildcard.
            Scmd.Parameters.AddWithValue("@SearchWord", (Trim(ClientBox.Text) & "%"))
            Dim Sdr As SqlCeDataReader
            Sdr = Scmd.ExecuteReader()
            If Sdr.Read = True Then
                If Not Sdr("Expr1") Is DBNull.Value Then
                    ' The count arrives as an object, so it is turned into text and then into an
                    ' integer before comparing.
                    If CInt(Sdr("Expr1").ToString) > 1 Then
                        SearchName = Trim(ClientBox.Text)
                        ShowPicker = True

                        ' The picker is shown modeless with this form as owner, so this method
                        ' goes on at once rather than waiting for a choice.
                        My.Forms.SelectCustomerForm.Show(Me)

                        Sdr.Close()
                        _connection.Close()

                        Exit Sub
                    ElseIf CInt(Sdr("Expr1").ToString) = 1 Then
                        ' LoadClientByName is called while _connection is still open, which it
                        ' needs because it never opens the connection itself.
                        LoadClientByName(Trim(ClientBox.Text))
                    End If
                End If
            Else
                Sdr.Close()
                _connection.Close()

                Exit Sub
            End If
            Sdr.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads a client by ClientId, matching on the id alone, so a row is found whatever its Deleted
    ''' flag. Unlike the mobile lookup it also overwrites the mobile box, blanking it when the
    ''' stored number is null. An empty id does nothing.
    ''' </summary>
    Friend Sub LoadClientById(ID As String)
        If ID <> "" Then
            _connection.Open()
            Dim SQuery As String
            SQuery = "select FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where ClientId = @Id"
            Dim Scmd As New SqlCeCommand(SQuery, _connection)
            Scmd.Parameters.AddWithValue("Id", ID)
            Dim Sdr As SqlCeDataReader
            Sdr = Scmd.ExecuteReader()
            If Sdr.Read = True Then
                If Not Sdr("FullName") Is DBNull.Value Then
                    RemoveHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged
                    ClientBox.Text = Sdr("FullName").ToString
                    AddHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged
                End If

                If Not Sdr("Address") Is DBNull.Value Then
                    AddressTextBox.Text = Sdr("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                If Not Sdr("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = Sdr("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If Not Sdr("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = Sdr("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If

                If Not Sdr("State") Is DBNull.Value Then
                    StateBox.Text = Sdr("State").ToString
                End If

                If My.Forms.DashboardForm.UsePriceCategory = True Then
                    If Not Sdr("PriceCategory") Is DBNull.Value Then
                        _priceCategory = Val(Sdr("PriceCategory"))
                    Else
                        _priceCategory = 0
                    End If
                End If
            End If

            ' Closing the reader and then the connection returns _connection to the closed state
            ' that the other methods expect when they call Open.
            Sdr.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the first live client whose full name equals Name exactly, then refreshes the price
    ''' level label. It runs on _connection without opening or closing it, so the caller must
    ''' already hold it open, as SearchClientByName does. Only the reader is closed here; closing
    ''' the connection is left to the caller.
    ''' </summary>
    Friend Sub LoadClientByName(Name As String)
        If Name <> "" Then
            Dim Squery As String
            Squery = "Select ClientId, FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where FullName = @Name and Deleted = 0"
            Dim Scmd As New SqlCeCommand(Squery, _connection)
            Scmd.Parameters.AddWithValue("Name", Name)
            Dim Sdr As SqlCeDataReader
            Sdr = Scmd.ExecuteReader()
            If Sdr.Read = True Then
                If Not Sdr("FullName") Is DBNull.Value Then
                    ClientBox.Text = Sdr("FullName").ToString
                End If

                If Not Sdr("Address") Is DBNull.Value Then
                    AddressTextBox.Text = Sdr("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                If Not Sdr("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = Sdr("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If Not Sdr("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = Sdr("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If

                If Not Sdr("State") Is DBNull.Value Then
                    StateBox.Text = Sdr("State").ToString
                End If

                If My.Forms.DashboardForm.UsePriceCategory = True Then
                    If Not Sdr("PriceCategory") Is DBNull.Value Then
                        _priceCategory = Val(Sdr("PriceCategory"))
                    Else
                        _priceCategory = 0
                    End If
                End If
            End If
            Sdr.Close()

            ' The label is refreshed even when no row matched, so it shows whatever _priceCategory
            ' currently holds.
            Call RefreshPriceLevelLabel()
        End If
    End Sub

    ''' <summary>
    ''' Creates a live customer row from the name and mobile boxes after checking the user's Add
    ''' right on customers and asking for confirmation. The argument e tells which box triggered the
    ''' call: "NAME" or "MOBILE" decides which box gets focus back when the user answers No. Reading
    ''' the sequence, bumping it and inserting the row all run in one transaction on _connection, so
    ''' a failure at a later step also rolls back the sequence change.
    ''' </summary>
    Private Sub CreateClientAccount(e As String)
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim Chc As DialogResult = MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Chc = Windows.Forms.DialogResult.No Then
            If e = "NAME" Then
                ClientBox.Focus()
            End If
            If e = "MOBILE" Then
                MobileTextBox.Focus()
                Exit Sub
            End If
        Else
            Dim ClientId As String = String.Empty
            Dim NewSeq As String = String.Empty
            Dim Squery As String = String.Empty

            _connection.Open()
            ' The transaction covers the settings read, the sequence update and the insert, and it
            ' is committed only after the insert succeeds.
            Dim Transaction = _connection.BeginTransaction()
            Using Scmd1 As New SqlCeCommand With {.Transaction = Transaction, .Connection = _connection, .CommandType = CommandType.Text}
                Scmd1.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
                Using Sdr1 As SqlCeDataReader = Scmd1.ExecuteReader()
                    If Sdr1.Read = True Then
                        If Sdr1("ClientSeq") IsNot DBNull.Value AndAlso Sdr1("ClientIDFormat") IsNot DBNull.Value Then
                            ' The new id is expanded from the current sequence value and the id
                            ' format, and the stored sequence is then moved one past it. With
                            ' ClientSeq 41, the id is built from 41 and 42 is written back, so the
                            ' next account starts from 42.
                            ClientId = TemplateFormatter.ExpandTemplate(Sdr1("ClientSeq"), Sdr1("ClientIDFormat"), False, Now)

                            NewSeq = CInt(Sdr1("ClientSeq")) + 1
                        Else
                            ' A null sequence or format means no id can be built, so the
                            ' transaction is rolled back and the connection closed before the
                            ' error is shown and logged.
                            Sdr1.Close()
                            Try : Transaction.Rollback()
                            Catch ex As Exception
                                Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")

                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try

                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If

                            MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Call DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                            Exit Sub
                        End If
                    Else
                        ' A missing AppSettings row is handled the same way as null settings.
                        Sdr1.Close()
                        Try : Transaction.Rollback()
                        Catch ex As Exception
                            Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB")

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Call DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")
                        Exit Sub
                    End If
                End Using
            End Using

            ' Update Final Tran Id in Settings
            Squery = String.Empty
            ' There is no WHERE clause, so the new sequence is written to every AppSettings row.
            Squery = "UPDATE AppSettings SET ClientSeq = @ClientSeq"

            Using Scmd As New SqlCeCommand With {.Transaction = Transaction, .Connection = _connection, .CommandType = CommandType.Text}
                Scmd.CommandText = Squery
                Scmd.Parameters.AddWithValue("@ClientSeq", NewSeq)

                Try
                    Scmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try : Transaction.Rollback()
                    Catch ex1 As Exception
                        Call DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 3")

                    Exit Sub
                End Try
            End Using

            Squery = String.Empty
            ' Only the id, registration date, name, mobile number, status, creator and creation
            ' time are set here. Status is fixed to ACTIVE, and CreatedBy takes
            ' Defaults.CompanyName.
            Squery += "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
            Squery += "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"

            Using Scmd As New SqlCeCommand With {.Transaction = Transaction, .Connection = _connection, .CommandType = CommandType.Text}
                Scmd.CommandText = Squery
                With Scmd
                    .Parameters.AddWithValue("@ClientId", ClientId)
                    .Parameters.AddWithValue("@Status", "ACTIVE")
                    ' RegDate takes today's date with the time zeroed, while CreatedOn keeps the
                    ' full current time.
                    .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@FullName", Trim(ClientBox.Text))
                    .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    Scmd.ExecuteNonQuery()

                    ' CommitMode.Immediate flushes the committed changes to the database file
                    ' before returning, after which the connection is closed.
                    Transaction.Commit(CommitMode.Immediate)

                    _connection.Close()

                    Exit Sub
                Catch ex As Exception
                    Try : Transaction.Rollback()
                    Catch ex1 As Exception
                        Call DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If

                    Call DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 4")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Returns the ClientId of the first live client with this exact name and mobile number, as a
    ''' string typed Object; no match or a null id gives an empty string. It opens and closes
    ''' _connection itself, so it must not be called while that connection is already open.
    ''' </summary>
    Public Function FindClientId(fullName As String, mobileNo As String) As Object
        Dim ReturnId As String = String.Empty
        Dim Squery As String
        _connection.Open()
        Squery = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim Scmd As New SqlCeCommand(Squery, _connection)
        Scmd.Parameters.AddWithValue("@MobileNo", mobileNo)
        Scmd.Parameters.AddWithValue("@FullName", fullName)
        Dim Sdr As SqlCeDataReader
        Sdr = Scmd.ExecuteReader()
        If Sdr.Read = True Then
            If Not Sdr("ClientId") Is DBNull.Value Then
                ReturnId = Sdr("ClientId").ToString
            Else
                ReturnId = String.Empty
            End If
        Else
            ReturnId = String.Empty
        End If

        Sdr.Close()
        _connection.Close()

        Return ReturnId
    End Function

    ''' <summary>
    ''' Fills the form from a saved sale order: header fields, client and tax settings, status, the
    ''' client's price category, then each non-deleted line item in Id order into ItemsTable and the
    ''' grid. An empty OrderId shows an error and closes the form. _connection stays open through
    ''' the header and price category reads, while the particulars come through a separate
    ''' connection built from _CurrentConnectionStr.
    ''' </summary>
    Private Sub LoadSaleOrder(OrderId As String)
        If OrderId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        Dim Squery As String
        Dim ParticularsTable As DataTable
        Dim Sdr As SqlCeDataReader

        Dim OrderType As String = String.Empty
        Dim OrderNo As String = String.Empty
        Dim ClientFetchName As String = String.Empty
        Dim ClientAccountId As String = String.Empty

        _connection.Open()

        Squery = "Select * from SaleOrderRegister where Id = @Id"
        Dim Scmd1 As New SqlCeCommand(Squery, _connection)
        Scmd1.Parameters.AddWithValue("Id", OrderId)
        Sdr = Scmd1.ExecuteReader()
        If Sdr.Read = True Then
            If Not Sdr("OrderType") Is DBNull.Value Then
                ' FindStringExact returns -1 when the stored type is not in the list, which leaves
                ' nothing selected; the box is then disabled so the type cannot be changed.
                ClientTypeBox.SelectedIndex = ClientTypeBox.FindStringExact(Sdr("OrderType"))
                ClientTypeBox.Enabled = False
                OrderType = Sdr("OrderType").ToString
            End If

            If Not Sdr("OrderNo") Is DBNull.Value Then
                OrderNo = Sdr("OrderNo").ToString
                ' _clientName receives the order number here, not a name.
                _clientName = OrderNo
            End If

            If Not Sdr("TranDate") Is DBNull.Value Then
                DatePicker.Value = CDate(Sdr("TranDate"))
                ' The latest selectable date is set from the order date and 365 through
                ' AppUtilities.AddDaysTo.
                DatePicker.MaxDate = AppUtilities.AddDaysTo(CDate(Sdr("TranDate")), 365)
            End If

            If Not Sdr("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = Sdr("MobileNo").ToString
            End If

            ' A saved AccountId marks an account client, and the name goes into ClientBox with
            ' ClientNameChanged detached. Without it the guest option is chosen, and the name goes
            ' into ClientTextBox instead.
            If Not Sdr("AccountId") Is DBNull.Value Then
                ClientAccountId = Sdr("AccountId").ToString
                ClientRadioButton.Checked = True
                If Not Sdr("ClientName") Is DBNull.Value Then
                    RemoveHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged
                    ClientBox.Text = Sdr("ClientName").ToString
                    AddHandler ClientBox.SelectedIndexChanged, AddressOf ClientNameChanged
                    ClientFetchName = Sdr("ClientName").ToString
                End If
            Else
                GuestRadioButton.Checked = True
                If Not Sdr("ClientName") Is DBNull.Value Then
                    ClientTextBox.Text = Sdr("ClientName").ToString
                    ClientFetchName = Sdr("ClientName").ToString
                End If
            End If

            If Not Sdr("State") Is DBNull.Value Then
                StateBox.Text = Sdr("State").ToString
            End If

            If Not Sdr("Address") Is DBNull.Value Then
                AddressTextBox.Text = Sdr("Address").ToString
            End If

            If Not Sdr("ClientGSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = Sdr("ClientGSTIN").ToString
            End If

            If Not Sdr("DeliveryTerms") Is DBNull.Value Then
                DeliveryTermsTextBox.Text = Sdr("DeliveryTerms").ToString
            End If

            If Not Sdr("Remarks") Is DBNull.Value Then
                RemarksTextBox.Text = Sdr("Remarks").ToString
            End If

            If Not Sdr("ValidTill") Is DBNull.Value Then
                ValidTillPicker.Value = Sdr("ValidTill")
            End If

            ' A non-null shipping amount ticks the shipping box and restores the amount; the
            ' shipping tax rate is restored only inside this case.
            If Not Sdr("ShippingAmt") Is DBNull.Value Then
                ShippingCheckBox.Checked = True

                ShippingAmountTextBox.Text = Sdr("ShippingAmt").ToString

                If Not Sdr("ShippingTaxRate") Is DBNull.Value Then
                    ShippingTaxBox.Text = Sdr("ShippingTaxRate").ToString
                End If
            End If

            If Not Sdr("DiscountAmt") Is DBNull.Value Then
                ' DiscountAllAmountTextBox_TextChanged is detached while the saved discount is written back, so restoring
                ' it does not run the price handler.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf DiscountAllAmountTextBox_TextChanged

                ApplyDiscountCheckBox.Checked = True

                DiscountAllAmountTextBox.Text = Sdr("DiscountAmt").ToString

                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf DiscountAllAmountTextBox_TextChanged
            End If

            If Not Sdr("DocReference") Is DBNull.Value Then
                ReferenceCheckBox.Checked = True
                ReferenceComboBox.SelectedItem = Sdr("DocReference").ToString
                If Not Sdr("DocReferenceNo") Is DBNull.Value Then
                    ReferenceTextBox.Text = Sdr("DocReferenceNo").ToString
                End If
            End If

            If Not Sdr("DocTaxMethod") Is DBNull.Value Then
                _docTaxMethod = Sdr("DocTaxMethod")
            End If

            If Not Sdr("ShippingCessRate") Is DBNull.Value Then
                _shippingCessRate = Sdr("ShippingCessRate").ToString
            End If
            ' When the column is null, the field keeps whatever value it already had; only an
            ' empty value falls back to Defaults.DefaultDiscount.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If

            ' Status is worked out only when ShowStatus is set. A closed order hides Save and
            ' Print. An open one is OVERDUE when ValidTill is before today and OPEN otherwise, so
            ' an order valid until today still shows OPEN. CBool and CDate read these columns
            ' without a null check, so they must hold values when this branch is reached.
            If CBool(Sdr("ShowStatus")) = True Then
                If CBool(Sdr("isClosed")) = True Then
                    _documentStatus = "CLOSED"

                    SaveButton.Visible = False
                    PrintButton.Visible = False
                Else
                    If CDate(Sdr("ValidTill")) < Now.Date Then
                        _documentStatus = "OVERDUE"
                    Else
                        _documentStatus = "OPEN"
                    End If
                End If

                SetStatusLabel(_documentStatus)
            End If

            ' A client named N with order number 17 and type T gives the title "N (Sale Order No.:
            ' 17, Type : T) - Sale Order Details".
            Me.Text = ClientFetchName & " (Sale Order No.: " & OrderNo & ", Type : " & OrderType & ") - Sale Order Details"
        End If

        Sdr.Close()

        ' The client's current price category is looked up only for account orders and only when
        ' price categories are in use; guest orders keep _priceCategory unchanged and skip the
        ' label refresh.
        If ClientAccountId <> String.Empty And My.Forms.DashboardForm.UsePriceCategory = True Then
            Squery = "Select PriceCategory from ClientRegister where ClientId = @ClientId"
            Dim Scmd4 As New SqlCeCommand(Squery, _connection)
            Scmd4.Parameters.AddWithValue("ClientId", ClientAccountId)
            Sdr = Scmd4.ExecuteReader()
            If Sdr.Read = True Then
                If Not Sdr("PriceCategory") Is DBNull.Value Then
                    _priceCategory = Val(Sdr("PriceCategory"))
                Else
                    _priceCategory = 0
                End If
            End If

            Sdr.Close()

            Call RefreshPriceLevelLabel()
        End If

        Squery = "SELECT * from SaleOrderParticulars where OrderTranId = @Id and Deleted = 0 Order By Id ASC"
        ParticularsTable = New DataTable
        ' The particulars are filled through a second connection from _CurrentConnectionStr. The
        ' data adapter opens and closes it itself, and the Using blocks dispose it.
        Using Scmd2 As New SqlCeConnection(_CurrentConnectionStr)
            Using Ccmd As New SqlCeCommand(Squery, Scmd2)
                Ccmd.Parameters.AddWithValue("@Id", OrderId)
                Using Sadp As New SqlCeDataAdapter(Ccmd)
                    Sadp.Fill(ParticularsTable)
                End Using
            End Using
        End Using

        ' _connection is closed only after the particulars have been read.
        _connection.Close()

        Dim Index As Integer = 1
        Dim ItemId As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim Unit As String = String.Empty
        Dim Qty As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim Amount As String = String.Empty
        Dim CGST As String = String.Empty
        Dim SGST As String = String.Empty
        Dim IGST As String = String.Empty
        Dim Discount As String = String.Empty
        Dim Description As String = String.Empty
        Dim DisplayDescription As String = String.Empty
        Dim UIMRP As String = String.Empty
        Dim Cess As String = String.Empty
        Dim UIUOM As String = String.Empty
        Dim UIQty As String = String.Empty
        ' Each row's values are reset and read again, so nothing carries over from the previous
        ' line.
        For Each Row As DataRow In ParticularsTable.Rows
            ItemId = String.Empty
            ItemName = String.Empty
            Unit = String.Empty
            Qty = String.Empty
            SalePrice = String.Empty
            Amount = String.Empty
            CGST = String.Empty
            SGST = String.Empty
            IGST = String.Empty
            Discount = String.Empty
            Description = String.Empty
            DisplayDescription = String.Empty
            UIMRP = String.Empty
            Cess = String.Empty
            UIUOM = String.Empty
            UIQty = String.Empty

            ItemId = Row("ItemId").ToString
            ItemName = Row("ItemName").ToString
            Unit = Row("Unit").ToString
            Qty = Row("Qty").ToString
            SalePrice = Row("SalePrice").ToString
            Discount = Row("Discount").ToString
            Amount = Row("Amount").ToString
            CGST = Row("CGSTRate").ToString
            SGST = Row("SGSTRate").ToString
            IGST = Row("IGSTRate").ToString
            Description = Row("Description").ToString
            UIMRP = Row("MRP").ToString
            Cess = Row("CessRate").ToString
            UIUOM = Row("UIUoM").ToString
            UIQty = Row("UIQty").ToString

            ' A null or empty display unit or quantity falls back to the stored Unit or Qty; a row
            ' with Unit KG and a null UIUoM shows KG.
            If Row("UIUoM") Is DBNull.Value Then
                UIUOM = Unit
            Else
                If Row("UIUoM").ToString = "" Then
                    UIUOM = Unit
                End If
            End If
            If Row("UIQty") Is DBNull.Value Then
                UIQty = Qty
            Else
                If Row("UIQty").ToString = "" Then
                    UIQty = Qty
                End If
            End If

            ' The grid text is the item name alone when there is no description. Otherwise the
            ' description is added on a new line when Defaults.ShowBarcode is on, or when
            ' AppUtilities.IsPrintDescEnabled returns True for the item.
            If Description = "" Then
                DisplayDescription = ItemName
            Else
                If Defaults.ShowBarcode = True Then
                    DisplayDescription = ItemName & Environment.NewLine & Description
                Else
                    If AppUtilities.IsPrintDescEnabled(ItemId) = False Then
                        DisplayDescription = ItemName
                    Else
                        DisplayDescription = ItemName & Environment.NewLine & Description
                    End If
                End If
            End If

            ' Index numbers the rows from 1 in Id order. CInt and CDec throw on a blank or
            ' non-numeric ItemId or SalePrice, while MRP passes through Val first, so a blank MRP
            ' becomes 0.
            ItemsTable.Rows.Add(Index, CInt(ItemId), ItemName, Unit, Qty, CDec(SalePrice), Amount, CGST, SGST, IGST, Discount, Description, DisplayDescription, CDec(Val(UIMRP)), Cess, UIUOM, UIQty)
            Index = Index + 1
        Next

        ItemsGrid.DataSource = ItemsTable
        ' Clearing the selection after binding leaves no row highlighted when the order opens.
        ItemsGrid.ClearSelection()

        ApplyTaxColumnLayout()
    End Sub

End Class
