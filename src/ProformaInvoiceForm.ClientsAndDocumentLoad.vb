' Looks up, validates and creates clients for a proforma invoice form, and reloads a saved
' proforma invoice into it, all through the shared SqlCe connection sqlcon that most querying
' methods open and close around their own work. Leaving the mobile or client-name box reads
' ClientRegister and fills the address, state, GSTIN and price-category fields. When the name and
' mobile pair is new, the form offers to create an account numbered from a sequence in AppSettings
' inside one transaction. Several partial name matches hand the search to SelectCustomerForm
' through the friend search fields. LoadProformaInvoice fills the header controls, the status
' badge and the item grid from PerformaInvoiceRegister and PerformaInvParticulars.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors

Partial Public Class ProformaInvoiceForm
    Inherits Form

    ''' <summary>
    ''' Invoice number of the proforma loaded by LoadProformaInvoice; it stays unset for a document
    ''' that was never loaded.
    ''' </summary>
    Dim PerformaSeq As String
    ''' <summary>
    ''' Prefix text typed in the client box; CheckClientMatches sets it just before
    ''' SelectCustomerForm is shown when more than one client name starts with it.
    ''' </summary>
    Friend ClientSearchString As String
    ''' <summary>
    ''' Set to True together with ClientSearchString when the choice among several matching clients
    ''' is handed to SelectCustomerForm.
    ''' </summary>
    Friend ClientSearch As Boolean
    ''' <summary>
    ''' Price level of the current client, read from ClientRegister only while
    ''' DashboardForm.UsePriceCategory is on; a NULL column gives 0, and with the option off the
    ''' previous value is kept.
    ''' </summary>
    Dim PriceCategory As Integer
    ''' <summary>
    ''' Holds "OPEN", "OVERDUE" or "CLOSED" as worked out by LoadProformaInvoice, and is passed to
    ''' ShowStatusBadge.
    ''' </summary>
    Dim InvoiceClosedStatus As String

    ''' <summary>
    ''' Fills the client fields from the first non-deleted client whose mobile number equals the
    ''' trimmed text. It only runs for registered clients, not guests, and leaves the fields
    ''' unchanged when no row matches.
    ''' </summary>
    Private Sub LoadClientFromMobile(sender As Object, e As EventArgs) Handles MobileTextBox.Leave

        If ClientRadioButton.Checked = True Then

            sqlcon.Open()

            Dim SqlStr As String = "Select FullName, State, GSTIN, Address, PriceCategory from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim Cmd As New SqlCeCommand(SqlStr, sqlcon)
            Cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim Dr As SqlCeDataReader
            Dr = Cmd.ExecuteReader()

            If Dr.Read = True Then
                If IsDBNull(Dr.Item("FullName")) = False Then
                    ' The handler is detached while the name is written so that setting the text
                    ' does not fire ClientSelectionChanged and start a second lookup. It is
                    ' attached again right after.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                    ClientComboBox.Text = Dr.Item("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                End If
                ' State is only overwritten when present, unlike GSTIN and Address, which are
                ' blanked on NULL so that values from an earlier client do not linger.
                If IsDBNull(Dr.Item("State")) = False Then
                    StateComboBox.Text = Dr.Item("State").ToString
                End If
                If IsDBNull(Dr.Item("GSTIN")) = False Then
                    ClientGstinTextBox.Text = Dr.Item("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If IsDBNull(Dr.Item("Address")) = False Then
                    AddressTextBox.Text = Dr.Item("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                If DashboardForm.UsePriceCategory = True Then
                    If IsDBNull(Dr.Item("PriceCategory")) = False Then
                        PriceCategory = Val(Dr.Item("PriceCategory"))
                    Else
                        PriceCategory = 0
                    End If
                End If

            End If
            Dr.Close()
            sqlcon.Close()

        End If

    End Sub
    ''' <summary>
    ''' Runs when the name box loses focus, and only when both name and mobile are filled for a
    ''' registered client. An exact name and mobile match means the client exists and nothing more
    ''' happens. A mobile number held by a different name blocks the entry with a warning. Otherwise
    ''' the user is offered a new account.
    ''' </summary>
    Private Sub ValidateNewClient(sender As Object, e As EventArgs) Handles ClientComboBox.Leave

        If ClientRadioButton.Checked = True And Trim(MobileTextBox.Text) <> "" And Trim(ClientComboBox.Text) <> "" Then

            ' The name is passed through AppUtilities.ToTitleCase and trimmed before the lookup,
            ' so the query and any new account both use this normalised text, not the raw input.
            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))

            sqlcon.Open()

            Dim SqlStr As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim Cmd As New SqlCeCommand(SqlStr, sqlcon)
            Cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Cmd.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
            Dim Dr As SqlCeDataReader
            Dr = Cmd.ExecuteReader()

            ' No row for this exact pair; the reader is closed before the second query runs on the
            ' same connection.
            If Dr.Read = False Then

                Dr.Close()

                SqlStr = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim Cmd2 As New SqlCeCommand(SqlStr, sqlcon)
                Cmd2.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                Dr = Cmd2.ExecuteReader

                ' The mobile number belongs to another non-deleted client. Focus goes back to the
                ' name box and the connection is closed before the message box shows, so no new
                ' account is made.
                If Dr.Read Then
                    Dr.Close()
                    sqlcon.Close()
                    ClientComboBox.Focus()
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                ' The connection must be closed here, because CreateClientAccount opens sqlcon
                ' itself.
                Dr.Close()
                sqlcon.Close()

                'Create New Customer
                CreateClientAccount("NAME")

            Else

                Dr.Close()
                sqlcon.Close()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Counts non-deleted clients whose name starts with the typed text, for example "Ravi" plus
    ''' "%". The item fields are cleared first. More than one match opens SelectCustomerForm.
    ''' Exactly one match loads by exact name, so if the only match is "Ravindra" the exact lookup
    ''' for "Ravi" finds no row and only the price label is refreshed. Zero matches do nothing more.
    ''' </summary>
    Private Sub CheckClientMatches()

        If Trim(ClientComboBox.Text) = "" Then
            Exit Sub
        End If

        ClearItemFields()

        sqlcon.Open()

        Dim SqlStr As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
        Dim Cmd As New SqlCeCommand(SqlStr, sqlcon)
        ' The trailing "%" makes this a prefix match in the LIKE clause. The text is passed as a
        ' parameter, so only a "%" or "_" inside it acts as a wildcard.
        Cmd.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) & "%")
        Dim Dr As SqlCeDataReader
        Dr = Cmd.ExecuteReader()

        If Dr.Read = True Then
            If IsDBNull(Dr.Item("Expr1")) = False Then
                If CInt(Dr.Item("Expr1").ToString) > 1 Then

                    ClientSearchString = Trim(ClientComboBox.Text)
                    ClientSearch = True
                    ' The selection form is shown modelessly with this form as owner. The reader
                    ' and connection are closed right after, and this method does not wait for a
                    ' choice.
                    SelectCustomerForm.Show(Me)

                    Dr.Close()
                    sqlcon.Close()
                    Exit Sub

                ElseIf CInt(Dr.Item("Expr1").ToString) = 1 Then

                    ' Runs while sqlcon is still open and this reader is still active, because
                    ' LoadClientByName neither opens nor closes the connection.
                    LoadClientByName(Trim(ClientComboBox.Text))

                End If
            End If
        Else

            Dr.Close()
            sqlcon.Close()

            Exit Sub

        End If
        Dr.Close()
        sqlcon.Close()


    End Sub

    ''' <summary>
    ''' Loads one client by ClientId into the form fields, opening and closing sqlcon itself. The
    ''' query does not filter on Deleted, so a deleted client can still be loaded by id, for example
    ''' one linked to an older document. An empty id does nothing.
    ''' </summary>
    Friend Sub LoadClientById(ItemId As String)

        ' The parameter is named ItemId but is compared with ClientRegister.ClientId.
        If ItemId <> "" Then

            sqlcon.Open()

            Dim SqlStr As String = "select FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where ClientId = @Id"
            Dim Cmd As New SqlCeCommand(SqlStr, sqlcon)
            Cmd.Parameters.AddWithValue("Id", ItemId)
            Dim Dr As SqlCeDataReader
            Dr = Cmd.ExecuteReader()

            If Dr.Read = True Then
                If IsDBNull(Dr.Item("FullName")) = False Then
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                    ClientComboBox.Text = Dr.Item("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                End If
                If IsDBNull(Dr.Item("Address")) = False Then
                    AddressTextBox.Text = Dr.Item("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                If IsDBNull(Dr.Item("GSTIN")) = False Then
                    ClientGstinTextBox.Text = Dr.Item("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If IsDBNull(Dr.Item("MobileNo")) = False Then
                    MobileTextBox.Text = Dr.Item("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If
                If IsDBNull(Dr.Item("State")) = False Then
                    StateComboBox.Text = Dr.Item("State").ToString
                End If

                If DashboardForm.UsePriceCategory = True Then
                    If IsDBNull(Dr.Item("PriceCategory")) = False Then
                        PriceCategory = Val(Dr.Item("PriceCategory"))
                    Else
                        PriceCategory = 0
                    End If
                End If

            End If
            Dr.Close()
            sqlcon.Close()

        End If

    End Sub
    ''' <summary>
    ''' Loads the first non-deleted client with exactly this name, then refreshes the price-level
    ''' label. The caller must already have sqlcon open, because it is neither opened nor closed
    ''' here. Unlike the other loaders, the name is written without detaching
    ''' ClientSelectionChanged.
    ''' </summary>
    Friend Sub LoadClientByName(Name As String)

        If Name <> "" Then

            Dim SqlStr As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where FullName = @Name and Deleted = 0"
            Dim Cmd As New SqlCeCommand(SqlStr, sqlcon)
            Cmd.Parameters.AddWithValue("Name", Name)
            Dim Dr As SqlCeDataReader
            Dr = Cmd.ExecuteReader()

            If Dr.Read = True Then
                If IsDBNull(Dr.Item("FullName")) = False Then
                    ClientComboBox.Text = Dr.Item("FullName").ToString
                End If
                If IsDBNull(Dr.Item("Address")) = False Then
                    AddressTextBox.Text = Dr.Item("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                If IsDBNull(Dr.Item("GSTIN")) = False Then
                    ClientGstinTextBox.Text = Dr.Item("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If IsDBNull(Dr.Item("MobileNo")) = False Then
                    MobileTextBox.Text = Dr.Item("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If
                If IsDBNull(Dr.Item("State")) = False Then
                    StateComboBox.Text = Dr.Item("State").ToString
                End If

                If DashboardForm.UsePriceCategory = True Then
                    If IsDBNull(Dr.Item("PriceCategory")) = False Then
                        PriceCategory = Val(Dr.Item("PriceCategory"))
                    Else
                        PriceCategory = 0
                    End If
                End If

            End If
            Dr.Close()

            ' Called whether or not a row matched, so the label always shows the current
            ' PriceCategory, which may still be the previous client's value.
            UpdatePriceLevelLabel()

        End If

    End Sub

    ''' <summary>
    ''' Creates a ClientRegister row from the typed name and mobile only; address, state and GSTIN
    ''' are not stored. Method is "NAME" or "MOBILE" and only decides which box gets focus when the
    ''' user declines. The new id and the sequence update share one transaction, so a failure at any
    ''' step rolls both back.
    ''' </summary>
    Private Sub CreateClientAccount(Method As String)

        If UserRights.IsAllowed("proforma_invoice", "Customer") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' On No, "NAME" focuses the name box and then falls through to the end of the method.
        ' "MOBILE" focuses the mobile box and exits. Either way nothing is written.
        If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            If Method = "NAME" Then
                ClientComboBox.Focus()
            End If
            If Method = "MOBILE" Then
                MobileTextBox.Focus()
                Exit Sub
            End If
        Else

            Dim NewClientId As String = String.Empty
            Dim NewClientSeq As String = String.Empty
            Dim StringQuery As String = String.Empty

            sqlcon.Open()

            Dim Trn As SqlCeTransaction
            Trn = sqlcon.BeginTransaction()

            ' The command is bound to the transaction so that the settings read and the later
            ' writes use the same connection.
            Using Cmd As New SqlCeCommand()
                Cmd.Transaction = Trn
                Cmd.Connection = sqlcon

                Cmd.CommandType = CommandType.Text

                Cmd.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
                Using Dr As SqlCeDataReader = Cmd.ExecuteReader()

                    If Dr.Read = True Then

                        If IsDBNull(Dr.Item("ClientSeq")) = False AndAlso IsDBNull(Dr.Item("ClientIDFormat")) = False Then

                            ' The id is built from the current sequence value, and the stored
                            ' sequence becomes one higher. For example, a ClientSeq of 41 produces
                            ' an id from 41 through the ClientIDFormat template dated Now, and
                            ' AppSettings is updated to 42 for the next client.
                            NewClientId = TemplateFormatter.ExpandTemplate(Dr.Item("ClientSeq"), Dr.Item("ClientIDFormat"), False, Now)
                            NewClientSeq = CInt(Dr.Item("ClientSeq")) + 1

                            ' GoTo leaves both Using blocks, which disposes the reader and the
                            ' command before the update runs; the open transaction carries on.
                            GoTo Proceed

                        Else

                            ' A NULL sequence or format means no id can be formed, so the
                            ' transaction is rolled back and the connection closed before the user
                            ' is told.
                            Dr.Close()

                            Try

                                Trn.Rollback()

                            Catch ex As Exception

                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")

                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                Exit Sub

                            End Try

                            If sqlcon.State = ConnectionState.Open Then
                                sqlcon.Close()
                            End If

                            MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")

                            Exit Sub

                        End If

                    Else

                        ' An empty AppSettings table is handled the same way as NULL settings.
                        Dr.Close()

                        Try

                            Trn.Rollback()

                        Catch ex As Exception

                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub

                        End Try

                        If sqlcon.State = ConnectionState.Open Then
                            sqlcon.Close()
                        End If

                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")

                        Exit Sub

                    End If
                End Using
            End Using

Proceed:

            StringQuery = String.Empty

            StringQuery = "UPDATE AppSettings SET ClientSeq = @ClientSeq"

            Using Cmd As New SqlCeCommand()

                Cmd.Transaction = Trn
                Cmd.Connection = sqlcon

                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = StringQuery

                ' NewClientSeq is a String holding the incremented number; the parameter takes it
                ' as text.
                Cmd.Parameters.AddWithValue("@ClientSeq", NewClientSeq)

                ' A failed sequence update rolls back the transaction, so the sequence is not
                ' advanced without a client row being added.
                Try

                    Cmd.ExecuteNonQuery()

                Catch ex As Exception

                    Try

                        Trn.Rollback()

                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub

                    End Try

                    If sqlcon.State = ConnectionState.Open Then
                        sqlcon.Close()
                    End If

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 3")

                    Exit Sub

                End Try

            End Using

            StringQuery = String.Empty

            StringQuery = StringQuery & "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
            StringQuery = StringQuery & "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"

            Using Cmd As New SqlCeCommand()

                Cmd.Transaction = Trn
                Cmd.Connection = sqlcon

                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = StringQuery

                With Cmd
                    .Parameters.AddWithValue("@ClientId", NewClientId)
                    .Parameters.AddWithValue("@Status", "ACTIVE")
                    ' RegDate keeps only the date part of Now, while CreatedOn keeps the full time
                    ' stamp.
                    .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                    .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try

                    Cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate flushes the sequence update and the new client row to
                    ' the database file at commit, rather than leaving the flush for later.
                    Trn.Commit(CommitMode.Immediate)
                    sqlcon.Close()

                Catch ex As Exception

                    Try

                        Trn.Rollback()

                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub

                    End Try

                    If sqlcon.State = ConnectionState.Open Then
                        sqlcon.Close()
                    End If

                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 4")

                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub

                End Try

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Returns the ClientId of the non-deleted client matching both name and mobile exactly, or an
    ''' empty string when there is no match or the id is NULL. It has no declared return type, so
    ''' the result comes back as an Object holding that String. It opens and closes sqlcon itself.
    ''' </summary>
    Function GetClientId(ClientName As String, ClientMobileNo As String)

        sqlcon.Open()

        Dim TempClientId As String
        TempClientId = String.Empty

        Dim SqlStr As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"

        Dim Cmd As New SqlCeCommand(SqlStr, sqlcon)
        Cmd.Parameters.AddWithValue("@MobileNo", ClientMobileNo)
        Cmd.Parameters.AddWithValue("@FullName", ClientName)
        Dim Dr As SqlCeDataReader
        Dr = Cmd.ExecuteReader()

        If Dr.Read Then

            If IsDBNull(Dr.Item("ClientId")) = False Then
                TempClientId = Dr.Item("ClientId").ToString
            Else
                TempClientId = String.Empty
            End If

        Else

            TempClientId = String.Empty

        End If

        Dr.Close()
        sqlcon.Close()

        Return TempClientId

    End Function

    ''' <summary>
    ''' Reloads a saved proforma invoice by Id: the header fields first, then the client's price
    ''' level, then the item rows into dtCloneTable and the grid. An empty id shows an error and
    ''' closes the form. An unknown id leaves the header untouched but still binds the grid.
    ''' </summary>
    Private Sub LoadProformaInvoice(TransactionId As String)

        If TransactionId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        sqlcon.Open()

        Dim Cmd As SqlCeCommand
        Dim Dr As SqlCeDataReader
        Dim SqlStr As String

        Dim InvoiceType As String = String.Empty
        Dim InvNumber As String = String.Empty
        Dim ClientName As String = String.Empty
        Dim AccountId As String = String.Empty

        SqlStr = "Select * from PerformaInvoiceRegister where Id = @Id"
        Cmd = New SqlCeCommand(SqlStr, sqlcon)
        Cmd.Parameters.AddWithValue("Id", TransactionId)
        Dr = Cmd.ExecuteReader()

        If Dr.Read = True Then

            If IsDBNull(Dr.Item("InvoiceType")) = False Then
                ' The type is shown but locked, so an existing document cannot change its invoice
                ' type.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(Dr.Item("InvoiceType"))
                TypeComboBox.Enabled = False
                InvoiceType = Dr.Item("InvoiceType").ToString
            End If

            If IsDBNull(Dr.Item("PerformaInvNo")) = False Then
                InvNumber = Dr.Item("PerformaInvNo").ToString
                PerformaSeq = InvNumber
            End If

            If IsDBNull(Dr.Item("TranDate")) = False Then
                DocumentDatePicker.Value = Dr.Item("TranDate")
                ' The latest selectable document date is set from the saved date through
                ' AppUtilities.AddDaysTo with 365.
                DocumentDatePicker.MaxDate = AppUtilities.AddDaysTo(Dr.Item("TranDate"), 365)
            End If

            If IsDBNull(Dr.Item("MobileNo")) = False Then
                MobileTextBox.Text = Dr.Item("MobileNo").ToString
            End If

            ' A stored AccountId marks a registered client, shown in the combo box with its
            ' selection handler detached. Without one, the document belongs to a guest, whose name
            ' goes into the plain ClientTextBox.
            If IsDBNull(Dr.Item("AccountId")) = False Then

                AccountId = Dr.Item("AccountId").ToString
                ClientRadioButton.Checked = True

                If IsDBNull(Dr.Item("ClientName")) = False Then
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                    ClientComboBox.Text = Dr.Item("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientSelectionChanged
                    ClientName = Dr.Item("ClientName").ToString
                End If

            Else

                GuestRadioButton.Checked = True
                If IsDBNull(Dr.Item("ClientName")) = False Then
                    ClientTextBox.Text = Dr.Item("ClientName").ToString
                    ClientName = Dr.Item("ClientName").ToString
                End If

            End If

            If IsDBNull(Dr.Item("State")) = False Then
                StateComboBox.Text = Dr.Item("State").ToString
            End If
            If IsDBNull(Dr.Item("Address")) = False Then
                AddressTextBox.Text = Dr.Item("Address").ToString
            End If

            If IsDBNull(Dr.Item("ClientGSTIN")) = False Then
                ClientGstinTextBox.Text = Dr.Item("ClientGSTIN").ToString
            End If

            If IsDBNull(Dr.Item("DeliveryTerms")) = False Then
                DeliveryTermsTextBox.Text = Dr.Item("DeliveryTerms").ToString
            End If

            If IsDBNull(Dr.Item("Remarks")) = False Then
                RemarksTextBox.Text = Dr.Item("Remarks").ToString
            End If

            If IsDBNull(Dr.Item("ValidTill")) = False Then
                ValidTillPicker.Value = Dr.Item("ValidTill")
            End If

            ' A stored shipping amount ticks the shipping box; the tax rate is only read when an
            ' amount exists.
            If IsDBNull(Dr.Item("ShippingAmt")) = False Then
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = Dr.Item("ShippingAmt").ToString
                If IsDBNull(Dr.Item("ShippingTaxRate")) = False Then
                    ShippingTaxComboBox.Text = Dr.Item("ShippingTaxRate").ToString
                End If
            End If

            If IsDBNull(Dr.Item("DiscountAmt")) = False Then
                ' ClearDiscountOnFocus is detached so that loading the saved discount is not
                ' treated as a user edit.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf ClearDiscountOnFocus
                DiscountAllAmountTextBox.Text = Dr.Item("DiscountAmt").ToString
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf ClearDiscountOnFocus
            End If

            If IsDBNull(Dr.Item("DocReference")) = False Then
                DocRefCheckBox.Checked = True
                DocRefComboBox.SelectedItem = Dr.Item("DocReference").ToString
                If IsDBNull(Dr.Item("DocReferenceNo")) = False Then
                    ReferenceTextBox.Text = Dr.Item("DocReferenceNo").ToString
                End If
            End If

            If IsDBNull(Dr.Item("DocTaxMethod")) = False Then
                _docTaxMethod = Dr.Item("DocTaxMethod")
            End If

            If IsDBNull(Dr.Item("ShippingCessRate")) = False Then
                _shippingCessRate = Dr.Item("ShippingCessRate").ToString
            End If

            ' When the document has no cess rate for shipping, Defaults.DefaultDiscount is used.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If

            ' The badge is only worked out when ShowStatus is set. A closed document hides Save
            ' and Print, so it cannot be changed or reprinted from here.
            If CBool(Dr.Item("ShowStatus")) Then

                If CBool(Dr.Item("isClosed")) Then

                    InvoiceClosedStatus = "CLOSED"
                    SaveButton.Visible = False
                    PrintButton.Visible = False

                Else

                    Dim ValidTillDate As DateTime = Dr.Item("ValidTill")
                    Dim TodayDate As DateTime = Now

                    ' Only the date part of today is compared. If ValidTill is the 10th and today
                    ' is the 11th, the result is OVERDUE; if ValidTill is today, it stays OPEN.
                    If ValidTillDate < TodayDate.Date Then
                        InvoiceClosedStatus = "OVERDUE"
                    Else
                        InvoiceClosedStatus = "OPEN"
                    End If

                End If

                ShowStatusBadge(InvoiceClosedStatus)

            End If

            Me.Text = ClientName & " (Proforma Invoice No.: " & InvNumber & ", Type : " & InvoiceType & ") - Proforma Invoice Details"

        End If
        Dr.Close()

        ' With price categories on, the level comes from the linked client record and not from the
        ' invoice, so it reflects the client's current level; a NULL column gives 0.
        If AccountId <> String.Empty And DashboardForm.UsePriceCategory = True Then
            SqlStr = "Select PriceCategory from ClientRegister where ClientId = @ClientId"
            Cmd = New SqlCeCommand(SqlStr, sqlcon)
            Cmd.Parameters.AddWithValue("ClientId", AccountId)
            Dr = Cmd.ExecuteReader()

            If Dr.Read = True Then

                If IsDBNull(Dr.Item("PriceCategory")) = False Then
                    PriceCategory = Val(Dr.Item("PriceCategory"))
                Else
                    PriceCategory = 0
                End If

            End If
            Dr.Close()
            UpdatePriceLevelLabel()
        End If

        SqlStr = "SELECT * from PerformaInvParticulars where PInvTranId = @Id and Deleted = 0 Order By Id ASC"

        Dim DtItems As New DataTable
        ' This Using declares a local connection named sqlcon that hides the shared field only
        ' inside the block. The data adapter opens and closes that local connection, while the
        ' field connection stays open until the next Close.
        Using sqlcon As New SqlCeConnection(consString)
            Using ItemCmd As New SqlCeCommand(SqlStr, sqlcon)
                ItemCmd.Parameters.AddWithValue("@Id", TransactionId)
                Using SDA As New SqlCeDataAdapter(ItemCmd)
                    SDA.Fill(DtItems)
                End Using
            End Using
        End Using

        ' Here sqlcon refers to the shared field again, which has stayed open since the header
        ' read.
        sqlcon.Close()

        Dim SrNum As Integer = 1
        Dim tItemId As String = String.Empty
        Dim tItemName As String = String.Empty
        Dim tUnit As String = String.Empty
        Dim tQty As String = String.Empty
        Dim tRate As String = String.Empty
        Dim tDiscount As String = String.Empty
        Dim tAmount As String = String.Empty
        Dim tCGST As String = String.Empty
        Dim tSGST As String = String.Empty
        Dim tIGST As String = String.Empty
        Dim tDescription As String = String.Empty
        Dim tTotalName As String = String.Empty
        Dim tMRP As String = String.Empty
        Dim TICess As String = String.Empty
        Dim tUnitUoM As String = String.Empty
        Dim tUnitQty As String = String.Empty

        ' Each non-deleted particular row, in Id order, becomes one grid row. SrNum numbers them
        ' 1, 2, 3 and so on, whatever their stored Ids are.
        For Each dr2 As DataRow In DtItems.Rows

            tItemId = String.Empty
            tItemName = String.Empty
            tUnit = String.Empty
            tQty = String.Empty
            tRate = String.Empty
            tDiscount = String.Empty
            tAmount = String.Empty
            tCGST = String.Empty
            tSGST = String.Empty
            tIGST = String.Empty
            tDescription = String.Empty
            tTotalName = String.Empty
            tMRP = String.Empty
            TICess = String.Empty
            tUnitUoM = String.Empty
            tUnitQty = String.Empty

            tItemId = dr2.Item("ItemId").ToString
            tItemName = dr2.Item("ItemName").ToString
            tUnit = dr2.Item("Unit").ToString
            tQty = dr2.Item("Qty").ToString
            tRate = dr2.Item("SalePrice").ToString
            tDiscount = dr2.Item("Discount").ToString
            tAmount = dr2.Item("Amount").ToString
            tCGST = dr2.Item("CGSTRate").ToString
            tSGST = dr2.Item("SGSTRate").ToString
            tIGST = dr2.Item("IGSTRate").ToString
            tDescription = dr2.Item("Description").ToString
            tMRP = dr2.Item("MRP").ToString
            TICess = dr2.Item("CessRate").ToString
            tUnitUoM = dr2.Item("UIUoM").ToString
            tUnitQty = dr2.Item("UIQty").ToString

            ' A missing or empty display unit or display quantity falls back to the base Unit or
            ' Qty. For example, Unit "Box" with an empty UIUoM shows "Box".
            If dr2.Item("UIUoM") Is DBNull.Value Then
                tUnitUoM = tUnit
            ElseIf dr2.Item("UIUoM").ToString = "" Then
                tUnitUoM = tUnit
            End If

            If dr2.Item("UIQty") Is DBNull.Value Then
                tUnitQty = tQty
            ElseIf dr2.Item("UIQty").ToString = "" Then
                tUnitQty = tQty
            End If

            ' The description is added on a new line under the item name when there is one and
            ' either Defaults.ShowBarcode is on or AppUtilities.IsPrintDescEnabled returns True
            ' for the item. Otherwise only the name is shown.
            If tDescription = "" Then
                tTotalName = tItemName
            Else
                If Defaults.ShowBarcode = True Then
                    tTotalName = tItemName & Environment.NewLine & tDescription
                Else
                    If AppUtilities.IsPrintDescEnabled(tItemId) = False Then
                        tTotalName = tItemName
                    Else
                        tTotalName = tItemName & Environment.NewLine & tDescription
                    End If
                End If
            End If

            ' Rows are appended to whatever dtCloneTable already holds. Val turns an empty MRP
            ' into 0, so MRP is never NULL in the grid.
            dtCloneTable.Rows.Add(SrNum, CInt(tItemId), tItemName, tUnit, tQty, CDec(tRate), tAmount, tCGST, tSGST, tIGST, tDiscount, tDescription, tTotalName, CDec(Val(tMRP)), TICess, tUnitUoM, tUnitQty)
            SrNum = SrNum + 1

        Next

        ' The grid is bound only after all rows are added. ApplyGstColumns then runs on the bound
        ' grid.
        ItemsGrid.DataSource = dtCloneTable
        ItemsGrid.ClearSelection()

        ApplyGstColumns()

    End Sub

    ''' <summary>
    ''' Maps "OPEN", "OVERDUE" and "CLOSED" to green, orange and red badges with white text. The
    ''' label is hidden first, so any other value leaves it hidden.
    ''' </summary>
    Private Sub ShowStatusBadge(Method As String)

        DocumentStatusLabel.Visible = False

        Select Case Method

            Case "OPEN"

                DocumentStatusLabel.Visible = True

                DocumentStatusLabel.Text = "OPEN"
                DocumentStatusLabel.BackColor = Color.Green
                DocumentStatusLabel.ForeColor = Color.White

            Case "OVERDUE"

                DocumentStatusLabel.Visible = True

                DocumentStatusLabel.Text = "OVERDUE"
                DocumentStatusLabel.BackColor = Color.Orange
                DocumentStatusLabel.ForeColor = Color.White

            Case "CLOSED"

                DocumentStatusLabel.Visible = True

                DocumentStatusLabel.Text = "CLOSED"
                DocumentStatusLabel.BackColor = Color.Red
                DocumentStatusLabel.ForeColor = Color.White

        End Select

    End Sub

    ''' <summary>
    ''' The description warning is hidden as soon as the item box gets focus.
    ''' </summary>
    Private Sub HideWarningLabel(sender As Object, e As EventArgs) Handles ItemTextBox.GotFocus

        DescriptionLabel.Visible = False

    End Sub


End Class
