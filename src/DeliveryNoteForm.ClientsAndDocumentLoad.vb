' Loads, validates and creates customer records for the delivery note form, and reopens a saved
' delivery note into its header fields and item grid. Every database step shares the form's single
' _connection, and each method opens and closes it itself, with one exception: LoadClientByName
' expects it to be open already. The customer lookups run when the mobile or name field loses
' focus, and they fill the name, state, GSTIN, address and price level. ValidateNewClient can then
' hand off to CreateClientAccount. That method reserves the next ID from AppSettings and inserts
' the row inside one transaction. The remaining handlers manage the description placeholder label
' and filter keystrokes in the quantity and mobile boxes.
Imports System.Data.SqlServerCe

Partial Public Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form

#Region "Global Variables Declaration"

    ''' <summary>
    ''' Set to True by SearchClientsByName just before SelectCustomerForm is shown with this form as
    ''' owner, when more than one customer matches the typed name.
    ''' </summary>
    Friend SearchAddClient As Boolean
#End Region

#Region "Procedures and Functions"

    ''' <summary>
    ''' When the mobile box loses focus in registered-client mode, fills the customer fields from
    ''' the active ClientRegister row with that trimmed number. Guest mode does nothing here.
    ''' </summary>
    Private Sub LoadClientByMobile(sender As Object, e As EventArgs) Handles MobileTextBox.Leave

        Dim sqlStr As String
        Dim cmd As SqlCeCommand
        Dim rslt As SqlCeDataReader

        If ClientRadio.Checked = True Then

            _connection.Open()

            sqlStr = "Select FullName, State, GSTIN, Address, PriceCategory from ClientRegister where MobileNo = @MobileNo and Deleted = 0"

            cmd = New SqlCeCommand(sqlStr, _connection)
            cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))

            rslt = cmd.ExecuteReader

            ' Only the first matching row is read. When nothing matches, the fields keep whatever
            ' the user typed, so a new number can fall through to ValidateNewClient and account
            ' creation.
            If rslt.Read Then

                If rslt("FullName") IsNot DBNull.Value Then

                    ' Detaching ClientChanged while the name is written stops that handler from
                    ' reacting to this programmatic change. It is reattached right after, so later
                    ' user picks still trigger it.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged
                    ClientComboBox.Text = rslt("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged

                End If

                If rslt("State") IsNot DBNull.Value Then

                    StateComboBox.Text = rslt("State").ToString

                End If

                ' GSTIN and address are blanked when null so a previous customer's values do not
                ' linger. Name and state are left as they were when null.
                If rslt("GSTIN") IsNot DBNull.Value Then

                    ClientGstinTextBox.Text = rslt("GSTIN").ToString

                Else

                    ClientGstinTextBox.Text = ""

                End If

                If rslt("Address") IsNot DBNull.Value Then

                    AddressTextBox.Text = rslt("Address").ToString

                Else

                    AddressTextBox.Text = ""

                End If

                ' The price level changes only when price categories are enabled on the dashboard.
                ' Otherwise _priceLevel keeps its previous value.
                If My.Forms.DashboardForm.UsePriceCategory = True Then

                    If rslt("PriceCategory") IsNot DBNull.Value Then

                        ' Val reads the leading number, so a stored "2" gives 2 and a non-numeric
                        ' value gives 0.
                        _priceLevel = Val(rslt("PriceCategory"))

                    Else

                        _priceLevel = 0

                    End If

                End If

            End If

            rslt.Close()

            _connection.Close()

        End If

    End Sub
    ''' <summary>
    ''' Runs when the customer name loses focus in registered-client mode with both name and mobile
    ''' filled. It accepts an existing name and mobile pair, rejects a mobile already tied to
    ''' another name, and otherwise offers to create a new account.
    ''' </summary>
    Private Sub ValidateNewClient(sender As Object, e As EventArgs) Handles ClientComboBox.Leave

        Dim sqlStr As String
        Dim cmd As SqlCeCommand
        Dim rslt As SqlCeDataReader

        If ClientRadio.Checked = True And Trim(MobileTextBox.Text) <> "" And Trim(ClientComboBox.Text) <> "" Then

            ' The name is title-cased before the lookup, so the comparison and any new record both
            ' use the normalised form, for example "ravi kumar" becomes "Ravi Kumar".
            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))

            _connection.Open()

            sqlStr = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"

            cmd = New SqlCeCommand(sqlStr, _connection)
            cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            cmd.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
            rslt = cmd.ExecuteReader

            ' An exact name and mobile match is an existing customer, so nothing more is done.
            If rslt.Read Then
                'matched
                rslt.Close()
                _connection.Close()
            Else
                rslt.Close()

                'check number

                sqlStr = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"

                ' No exact pair exists, so the second check is whether the mobile alone belongs to
                ' some active customer.
                cmd = New SqlCeCommand(sqlStr, _connection)
                cmd.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))

                rslt = cmd.ExecuteReader

                ' The number is taken by a differently named customer, so focus returns to the
                ' name box and the warning explains why no account is created.
                If rslt.Read Then
                    'number matched
                    rslt.Close()
                    _connection.Close()
                    ClientComboBox.Focus()
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else

                    rslt.Close()
                    _connection.Close()

                    ' The mobile is unused, so a new account is offered. "NAME" tells
                    ' CreateClientAccount to refocus the name box if the user declines.
                    CreateClientAccount("NAME")

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Counts active customers whose name starts with the typed text. Several matches open the
    ''' picker form, and exactly one match loads that customer directly. Zero matches load nothing.
    ''' </summary>
    Private Sub SearchClientsByName()

        Dim sqlStr As String
        Dim cmd As SqlCeCommand
        Dim rslt As SqlCeDataReader
        Dim CountRslt As Integer

        If Trim(ClientComboBox.Text) <> "" Then

            ' The item entry inputs are cleared before any customer is loaded.
            ClearItemInputs()

            _connection.Open()

            sqlStr = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"

            cmd = New SqlCeCommand(sqlStr, _connection)
            ' The trailing % makes this a prefix search, for example "Ram" matches "Ramesh" and
            ' "Ram Traders".
            cmd.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) + "%")
            rslt = cmd.ExecuteReader

            If rslt.Read Then

                If rslt("Expr1") IsNot DBNull.Value Then

                    CountRslt = rslt("Expr1").ToString

                    ' With more than one match the choice is left to SelectCustomerForm, which
                    ' receives the search text through SearchName.
                    If CountRslt > 1 Then

                        SearchName = Trim(ClientComboBox.Text)
                        SearchAddClient = True
                        My.Forms.SelectCustomerForm.Show(Me)

                        rslt.Close()
                        _connection.Close()

                        Exit Sub

                    ElseIf CountRslt = 1 Then

                        ' With exactly one match, the connection opened above is still open.
                        ' LoadClientByName depends on that because it does not open the connection
                        ' itself.
                        LoadClientByName(Trim(ClientComboBox.Text))

                    End If

                End If

            Else

                ' COUNT always returns a row, so this branch only closes resources and leaves.
                rslt.Close()
                _connection.Close()

                Exit Sub

            End If

            rslt.Close()
            _connection.Close()

        End If

    End Sub
    ''' <summary>
    ''' Fills the customer fields, including the mobile, from the ClientRegister row with the given
    ''' ClientId. An empty Id returns before any database access.
    ''' </summary>
    Friend Sub LoadClientById(ByVal Id As String)

        Dim sqlStr As String
        Dim cmd As SqlCeCommand
        Dim rslt As SqlCeDataReader

        If Id = "" Then Exit Sub

        _connection.Open()

        ' The lookup uses ClientId alone, without the Deleted filter used by the name and mobile
        ' lookups.
        sqlStr = "select FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where ClientId = @Id"

        cmd = New SqlCeCommand(sqlStr, _connection)
        cmd.Parameters.AddWithValue("Id", Id)

        rslt = cmd.ExecuteReader

        If rslt.Read Then

            If rslt("FullName") IsNot DBNull.Value Then

                ClientComboBox.Text = rslt("FullName").ToString

            End If

            If rslt("Address") IsNot DBNull.Value Then

                AddressTextBox.Text = rslt("Address").ToString

            Else

                AddressTextBox.Text = ""

            End If

            If rslt("GSTIN") IsNot DBNull.Value Then

                ClientGstinTextBox.Text = rslt("GSTIN").ToString

            Else

                ClientGstinTextBox.Text = ""

            End If

            ' Unlike the mobile-based lookup, this overwrites the mobile box, because the ID is
            ' the key here and the number comes from the record.
            If rslt("MobileNo") IsNot DBNull.Value Then

                MobileTextBox.Text = rslt("MobileNo").ToString

            Else

                MobileTextBox.Text = ""

            End If

            If rslt("State") IsNot DBNull.Value Then

                StateComboBox.Text = rslt("State").ToString

            End If

            If My.Forms.DashboardForm.UsePriceCategory = True Then

                If rslt("PriceCategory") IsNot DBNull.Value Then

                    _priceLevel = Val(rslt("PriceCategory"))

                Else

                    _priceLevel = 0

                End If

            End If

        End If

        rslt.Close()
        _connection.Close()

    End Sub
    ''' <summary>
    ''' Fills the customer fields from the first active ClientRegister row with this exact name,
    ''' then refreshes the price level label. It runs on _connection without opening or closing it,
    ''' so the caller must have it open; SearchClientsByName does this.
    ''' </summary>
    Friend Sub LoadClientByName(ByVal FullName As String)

        Dim sqlStr As String
        Dim cmd As SqlCeCommand
        Dim rslt As SqlCeDataReader

        If FullName = "" Then Exit Sub

        ' When several active customers share the name, only the first row returned is used.
        sqlStr = "Select ClientId, FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where FullName = @Name and Deleted = 0"

        cmd = New SqlCeCommand(sqlStr, _connection)
        cmd.Parameters.AddWithValue("Name", FullName)

        rslt = cmd.ExecuteReader

        If rslt.Read Then

            If rslt("FullName") IsNot DBNull.Value Then

                ClientComboBox.Text = rslt("FullName").ToString

            End If

            If rslt("Address") IsNot DBNull.Value Then

                AddressTextBox.Text = rslt("Address").ToString

            Else

                AddressTextBox.Text = ""

            End If

            If rslt("GSTIN") IsNot DBNull.Value Then

                ClientGstinTextBox.Text = rslt("GSTIN").ToString

            Else

                ClientGstinTextBox.Text = ""

            End If

            If rslt("MobileNo") IsNot DBNull.Value Then

                MobileTextBox.Text = rslt("MobileNo").ToString

            Else

                MobileTextBox.Text = ""

            End If

            If rslt("State") IsNot DBNull.Value Then

                StateComboBox.Text = rslt("State").ToString

            End If

            If My.Forms.DashboardForm.UsePriceCategory = True Then

                If rslt("PriceCategory") IsNot DBNull.Value Then

                    _priceLevel = Val(rslt("PriceCategory"))

                Else

                    _priceLevel = 0

                End If

            End If

        End If

        ' Only the reader is closed. The connection stays open for the caller to close.
        rslt.Close()

        ' The label is refreshed even when no row matched, so it reflects the current _priceLevel.
        UpdatePriceLevelLabel()

    End Sub
    ''' <summary>
    ''' Creates a customer from the name and mobile boxes after a rights check and a confirmation.
    ''' The new ID is taken from AppSettings, the stored sequence is advanced, and the row is
    ''' inserted, all in one transaction. FocusField picks which box regains focus when the user
    ''' declines.
    ''' </summary>
    Private Sub CreateClientAccount(ByVal FocusField As String)

        ' Users without the customer Add right are stopped before any prompt or database work.
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

            ' On "No", focus goes back to the field that triggered creation: "NAME" for the name
            ' box, "MOBILE" for the mobile box.
            If FocusField = "NAME" Then

                ClientComboBox.Focus()

            End If

            If FocusField = "MOBILE" Then

                MobileTextBox.Focus()
                Exit Sub

            End If

            Exit Sub

        End If

        Dim ClientId As String = String.Empty
        Dim NewSeq As String = String.Empty

        Dim sqlStr As String = String.Empty

        ' *** Start Transaction ***
        _connection.Open()

        ' The sequence read, the sequence update and the insert share this transaction. A failure
        ' at any step rolls back the sequence increment with it, so no ID number is consumed
        ' without a customer row.
        Dim cmdTrans As SqlCeTransaction = _connection.BeginTransaction

        Using ClientCmd As New SqlCeCommand

            ClientCmd.Transaction = cmdTrans
            ClientCmd.Connection = _connection
            ClientCmd.CommandType = CommandType.Text
            ' AppSettings is read as a single row holding the next sequence and the ID format.
            ClientCmd.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"

            Using clntrslt As SqlCeDataReader = ClientCmd.ExecuteReader

                If clntrslt.Read Then

                    ' Both settings must be present. Otherwise the transaction is rolled back and
                    ' creation is abandoned with a settings error.
                    If Not clntrslt("ClientSeq") Is DBNull.Value AndAlso Not clntrslt("ClientIDFormat") Is DBNull.Value Then

                        ' ClientId is built by TemplateFormatter from the current sequence, the
                        ' format and the current time. NewSeq is the sequence plus one, for
                        ' example 41 becomes "42", ready to be written back.
                        ClientId = TemplateFormatter.ExpandTemplate(CStr(clntrslt("ClientSeq")), CStr(clntrslt("ClientIDFormat")), False, Now())
                        NewSeq = CStr(CInt(clntrslt("ClientSeq")) + 1)

                    Else

                        ' The open reader is closed before rolling back, because the command and
                        ' reader belong to the transaction.
                        clntrslt.Close()

                        Try
                            cmdTrans.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                        Exit Sub

                    End If

                Else

                    ' No AppSettings row at all is treated the same as missing settings.
                    clntrslt.Close()

                    Try
                        cmdTrans.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")
                    Exit Sub

                End If

            End Using

        End Using

        sqlStr = String.Empty

        ' The sequence is advanced before the insert. Both only become permanent at the commit
        ' after the insert.
        sqlStr = "UPDATE AppSettings SET ClientSeq = @ClientSeq"

        Using ClntUpdateCmd As New SqlCeCommand

            ClntUpdateCmd.Transaction = cmdTrans
            ClntUpdateCmd.Connection = _connection
            ClntUpdateCmd.CommandType = CommandType.Text
            ClntUpdateCmd.CommandText = sqlStr
            ClntUpdateCmd.Parameters.AddWithValue("@ClientSeq", NewSeq)

            Try

                ClntUpdateCmd.ExecuteNonQuery()

            Catch ex As Exception

                Try
                    cmdTrans.Rollback()
                Catch ex_ As Exception
                    DatabaseLogging.LogEvent(ex_.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 3")
                Exit Sub


            End Try

        End Using

        sqlStr = String.Empty
        ' Only identity, contact and audit columns are written. State, GSTIN and address on the
        ' form are not stored by this insert.
        sqlStr = sqlStr & "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
        sqlStr = sqlStr & "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"

        Using InsCmd As New SqlCeCommand

            InsCmd.Transaction = cmdTrans
            InsCmd.Connection = _connection
            InsCmd.CommandType = CommandType.Text
            InsCmd.CommandText = sqlStr

            With InsCmd

                .Parameters.AddWithValue("@ClientId", ClientId)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                ' RegDate holds the date only, while CreatedOn keeps the full current timestamp.
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now

            End With

            Try

                ' The commit follows the insert directly, with CommitMode.Immediate so the change
                ' is flushed when committing. An insert failure goes to the rollback below, which
                ' also undoes the sequence update.
                InsCmd.ExecuteNonQuery()

                ' *** Finalize Transaction *** 
                cmdTrans.Commit(CommitMode.Immediate)

                _connection.Close()

            Catch ex As Exception

                Try
                    cmdTrans.Rollback()
                Catch ex_ As Exception
                    DatabaseLogging.LogEvent(ex_.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If

                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 4")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End Try

        End Using

    End Sub
    ''' <summary>
    ''' Returns the ClientId of the active customer matching both name and mobile exactly, or an
    ''' empty string when none matches or the ID is null. It opens _connection itself, so the
    ''' connection must be closed when this is called.
    ''' </summary>
    Public Function FindClientId(ByVal Name As String, ByVal Mobile As String)

        _connection.Open()

        Dim ClientId As String = String.Empty

        Dim ClientCmd As SqlCeCommand
        Dim clntrslt As SqlCeDataReader
        Dim sqlStr As String

        sqlStr = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"

        ClientCmd = New SqlCeCommand(sqlStr, _connection)
        ClientCmd.Parameters.AddWithValue("@MobileNo", Mobile)
        ClientCmd.Parameters.AddWithValue("@FullName", Name)

        clntrslt = ClientCmd.ExecuteReader

        ' Only the first matching row is considered.
        If clntrslt.Read Then

            If clntrslt("ClientId") IsNot DBNull.Value Then

                ClientId = clntrslt("ClientId").ToString

            Else

                ClientId = String.Empty

            End If

        Else

            ClientId = String.Empty

        End If

        clntrslt.Close()

        _connection.Close()

        Return ClientId

    End Function
    ''' <summary>
    ''' Reopens a saved delivery note. It fills the header controls from DeliveryNoteRegister,
    ''' reloads the customer's price level when needed, then rebuilds _itemsTable from the note's
    ''' active particulars and binds it to the grid. An empty ID closes the form.
    ''' </summary>
    Private Sub LoadDeliveryNote(ByVal NoteHeadId As String)

        ' Without an ID there is nothing to load, so the user is told and the form closes.
        If NoteHeadId = "" Then

            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub

        End If

        Dim NoteType As String = String.Empty
        Dim NoteNo As String = String.Empty
        Dim ClientName As String = String.Empty
        Dim ClientId As String = String.Empty

        _connection.Open()

        Dim sqlStr As String
        Dim cmd As SqlCeCommand
        Dim rslt As SqlCeDataReader

        ' Only the first row with this Id is read to fill the header.
        sqlStr = "Select * from DeliveryNoteRegister where Id = @Id"

        cmd = New SqlCeCommand(sqlStr, _connection)
        cmd.Parameters.AddWithValue("Id", NoteHeadId)

        rslt = cmd.ExecuteReader

        If rslt.Read Then

            If rslt("NoteType") IsNot DBNull.Value Then

                ' The note type is selected by exact text and then locked, so a reopened note
                ' cannot change type. A type not in the list gives index -1, which leaves nothing
                ' selected.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(CStr(rslt("NoteType")))
                TypeComboBox.Enabled = False

                NoteType = rslt("NoteType").ToString

            End If

            If rslt("NoteNo") IsNot DBNull.Value Then

                NoteNo = rslt("NoteNo").ToString
                _clientType = NoteNo

            End If

            If rslt("TranDate") IsNot DBNull.Value Then

                ' The date shows the saved value, and MaxDate allows dates up to 365 days after it
                ' via AppUtilities.AddDaysTo.
                DatePicker.Value = CDate(rslt("TranDate"))
                DatePicker.MaxDate = AppUtilities.AddDaysTo(CDate(rslt("TranDate")), 365)

            End If

            If rslt("MobileNo") IsNot DBNull.Value Then

                MobileTextBox.Text = rslt("MobileNo").ToString

            End If

            ' A non-null AccountId marks a registered customer note. The name goes into the client
            ' combo with ClientChanged detached so no lookup fires.
            If rslt("AccountId") IsNot DBNull.Value Then

                ClientRadio.Checked = True
                ClientId = rslt("AccountId").ToString

                If rslt("ClientName") IsNot DBNull.Value Then

                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged
                    ClientComboBox.Text = rslt("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged
                    ClientName = rslt("ClientName").ToString

                End If

            Else

                ' Without an AccountId the note belongs to a guest, and the name goes into the
                ' free-text client box instead.
                GuestRadio.Checked = True

                If rslt("ClientName") IsNot DBNull.Value Then

                    ClientTextBox.Text = rslt("ClientName").ToString
                    ClientName = rslt("ClientName").ToString

                End If

            End If

            If rslt("State") IsNot DBNull.Value Then

                StateComboBox.Text = rslt("State").ToString

            End If

            If rslt("Address") IsNot DBNull.Value Then

                AddressTextBox.Text = rslt("Address").ToString

            End If

            If rslt("ClientGSTIN") IsNot DBNull.Value Then

                ClientGstinTextBox.Text = rslt("ClientGSTIN").ToString

            End If

            If rslt("DeliveryTerms") IsNot DBNull.Value Then

                DeliveryTermsTextBox.Text = rslt("DeliveryTerms").ToString

            End If

            If rslt("Remarks") IsNot DBNull.Value Then

                RemarksTextBox.Text = rslt("Remarks").ToString

            End If

            If rslt("ShippingDate") IsNot DBNull.Value Then

                ValidTillPicker.Value = CDate(rslt("ShippingDate"))

            End If

            ' A stored shipping amount switches shipping on. The tax rate is only filled when
            ' shipping exists.
            If rslt("ShippingAmt") IsNot DBNull.Value Then

                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = rslt("ShippingAmt").ToString

                If rslt("ShippingTaxRate") IsNot DBNull.Value Then

                    ShippingTaxComboBox.Text = rslt("ShippingTaxRate").ToString

                End If

            End If

            If rslt("DiscountAmt") IsNot DBNull.Value Then

                ' OnDiscountChanged is detached while the saved discount is written, so loading
                ' does not trigger it. It is reattached afterwards.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountTextBox.Text = rslt("DiscountAmt").ToString
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountChanged

            End If

            If rslt("DocReference") IsNot DBNull.Value Then

                ReferenceCheckBox.Checked = True
                ReferenceComboBox.SelectedItem = rslt("DocReference").ToString

                If rslt("DocReferenceNo") IsNot DBNull.Value Then
                    ReferenceTextBox.Text = rslt("DocReferenceNo").ToString
                End If

            End If

            ' The saved tax method replaces _taxMethod only when present. Otherwise the form's
            ' current value stays.
            If rslt("DocTaxMethod") IsNot DBNull.Value Then
                _taxMethod = CInt(rslt("DocTaxMethod"))
            End If

            If rslt("ShippingCessRate") IsNot DBNull.Value Then
                _shippingCessRate = rslt("ShippingCessRate").ToString
            End If

            ' A missing or empty cess rate falls back to Defaults.DefaultDiscount.
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                _shippingCessRate = Defaults.DefaultDiscount
            End If

            ' For example client "Asha", number "DN-12" and type "Outward" give "Asha (Delivery
            ' Note No.: DN-12, Type : Outward) - Delivery Note Details".
            Me.Text = ClientName + " (Delivery Note No.: " + NoteNo + ", Type : " + NoteType + ") - Delivery Note Details"


        End If

        rslt.Close()

        'check price category
        If ClientId <> String.Empty And My.Forms.DashboardForm.UsePriceCategory = True Then

            ' For a registered customer with price categories on, the price level is read from the
            ' customer record, not the note, and the label is refreshed. Guest notes keep the
            ' current level.
            sqlStr = "Select PriceCategory from ClientRegister where ClientId = @ClientId"

            cmd = New SqlCeCommand(sqlStr, _connection)
            cmd.Parameters.AddWithValue("ClientId", ClientId)

            rslt = cmd.ExecuteReader

            If rslt.Read Then

                If rslt("PriceCategory") IsNot DBNull.Value Then

                    _priceLevel = Val(rslt("PriceCategory"))

                Else

                    _priceLevel = 0

                End If

            End If

            rslt.Close()

            UpdatePriceLevelLabel()

        End If

        sqlStr = "SELECT * from DeliveryNoteParticulars where NoteTranId = @Id and Deleted = 0 Order By Id ASC"

        ' The particulars are read into a DataTable through a separate connection built from
        ' _connectionString. The shared _connection is closed only after the fill.
        Dim retitemdetails As New DataTable

        Using ConnectionDB As New SqlCeConnection(_connectionString)
            Using CommandDB As New SqlCeCommand(sqlStr, ConnectionDB)

                CommandDB.Parameters.AddWithValue("@Id", NoteHeadId)

                Using AdapterDB As New SqlCeDataAdapter(CommandDB)

                    AdapterDB.Fill(retitemdetails)

                End Using

            End Using

        End Using

        _connection.Close()

        ' cnt is the serial number shown in the grid, starting at 1 and increasing by one per row
        ' in ascending Id order.
        Dim cnt As Integer = 1

        Dim ItemId As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim Unit As String = String.Empty
        Dim Qty As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim Amount As String = String.Empty
        Dim Disc As String = String.Empty
        Dim CGSTRate As String = String.Empty
        Dim SGSTRate As String = String.Empty
        Dim IGSTRate As String = String.Empty
        Dim Description As String = String.Empty
        Dim Particulars As String = String.Empty
        Dim MRP As String = String.Empty
        Dim CessRate As String = String.Empty
        Dim UIUoM As String = String.Empty
        Dim UIQty As String = String.Empty

        For Each item As DataRow In retitemdetails.Rows

            ' Every field is reset per row so no value carries over from the previous item.
            ItemId = String.Empty
            ItemName = String.Empty
            Unit = String.Empty
            Qty = String.Empty
            SalePrice = String.Empty
            Amount = String.Empty
            Disc = String.Empty
            CGSTRate = String.Empty
            SGSTRate = String.Empty
            IGSTRate = String.Empty
            Description = String.Empty
            Particulars = String.Empty
            MRP = String.Empty
            CessRate = String.Empty
            UIUoM = String.Empty
            UIQty = String.Empty

            ItemId = item("ItemId").ToString
            ItemName = item("ItemName").ToString
            Unit = item("Unit").ToString
            Qty = item("Qty").ToString
            SalePrice = item("SalePrice").ToString
            Disc = item("Discount").ToString
            Amount = item("Amount").ToString
            CGSTRate = item("CGSTRate").ToString
            SGSTRate = item("SGSTRate").ToString
            IGSTRate = item("IGSTRate").ToString
            Description = item("Description").ToString
            MRP = item("MRP").ToString
            CessRate = item("CessRate").ToString
            UIUoM = item("UIUoM").ToString
            UIQty = item("UIQty").ToString

            ' Older rows without display unit or quantity fall back to the stock unit and
            ' quantity, whether the column is null or empty.
            If item("UIUoM") Is DBNull.Value Then
                UIUoM = Unit
            Else
                If item("UIUoM").ToString = "" Then UIUoM = Unit
            End If

            If item("UIQty") Is DBNull.Value Then
                UIQty = Qty
            Else
                If item("UIQty").ToString = "" Then UIQty = Qty
            End If


            ' Particulars is the grid's display text. The description is appended on a new line
            ' only when it is non-empty and printing descriptions is enabled for that item, for
            ' example "Bolt" plus "M8 zinc" gives "Bolt", newline, "M8 zinc".
            If Description = "" Then
                Particulars = ItemName
            Else
                If AppUtilities.IsPrintDescEnabled(ItemId) = False Then
                    Particulars = ItemName
                Else : Particulars = ItemName & Environment.NewLine & Description
                End If
            End If

            ' The values are added positionally, so their order must match the column order of
            ' _itemsTable. ItemId, SalePrice and MRP are converted to numbers; MRP goes through
            ' Val so an empty value becomes 0.
            _itemsTable.Rows.Add(cnt, CInt(ItemId), ItemName, Unit, Qty,
                                   CDec(SalePrice), Amount, CGSTRate, SGSTRate, IGSTRate,
                                   Disc, Description, Particulars, CDec(Val(MRP)), CessRate,
                                   UIUoM, UIQty)

            cnt += 1

        Next

        ' Selection is cleared after binding so no item row starts highlighted.
        FirstGrid.DataSource = _itemsTable
        FirstGrid.ClearSelection()

        ' The tax columns are adjusted only after the grid has data.
        ApplyTaxColumns()

    End Sub
    ''' <summary>
    ''' DescriptionLabel works as a placeholder over the description box and hides as soon as the
    ''' box gains focus.
    ''' </summary>
    Private Sub HideClientHint(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub
    ''' <summary>
    ''' On leaving, the placeholder comes back only when the box holds nothing but spaces.
    ''' </summary>
    Private Sub ToggleClientHint(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.LostFocus
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Clicking the placeholder hides it and moves focus into the box it covers.
    ''' </summary>
    Private Sub FocusClientHintInput(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Any typed or programmatic text hides the placeholder. Clearing the text does not bring it
    ''' back until focus leaves.
    ''' </summary>
    Private Sub HideHintOnTextChange(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.TextChanged
        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Filters quantity keystrokes. In decimal mode it accepts digits, control keys and one dot
    ''' with at most three decimal places; otherwise it accepts digits and control keys only.
    ''' </summary>
    Private Sub FilterQtyKeyPress(sender As Object, e As KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If
            If QtyTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            ' The remaining length after the dot decides the limit. For "12.345", length 6 minus
            ' dot index 2 is 4, so a fourth decimal digit is refused, while "12.34" gives 3 and is
            ' still allowed.
            If QtyTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".") = 4 Then
                e.Handled = True
                Exit Sub
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The mobile box accepts only digits and control keys such as Backspace.
    ''' </summary>
    Private Sub FilterNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

#End Region

End Class
