' Handles the client side of a sale-return form: it finds an existing client by mobile number, by
' name prefix or by id and fills the client fields, and it creates a new client record inside a
' transaction when a name and mobile pair is new. It also switches the shipping fields on and off,
' filters keystrokes in the numeric boxes, manages the description hint label, maps keyboard
' shortcuts and reports to the owning search form on close. Every database method works through
' the form's single _connection. Each opens and closes it itself, except LoadClientByName, which
' expects it already open; SearchClientsByName calls it between its own Open and Close.
' ValidateNewClientName closes the connection before it calls CreateClientAccount, and each
' successful lookup ends with ShowClientBalance.
Imports System.Data.SqlServerCe

Partial Public Class SaleReturnForm
    Inherits Form

#Region "Variables"


    ''' <summary>
    ''' Set to True in SearchClientsByName just before SelectCustomerForm is shown for several
    ''' matches; nothing in this file sets it back to False.
    ''' </summary>
    Friend customersearch As Boolean

    ''' <summary>
    ''' When True, the next Enter on "cmbcess" only clears this flag instead of adding the item;
    ''' nothing in this file sets it to True.
    ''' </summary>
    Dim _cessListClosed As Boolean

#End Region

    ''' <summary>
    ''' A checked box shows the amount fields, and TypeComboBox decides the tax fields. Index 1 also
    ''' shows the tax combo and percent label and keeps the typed amount. Indexes 0 and 2 hide the
    ''' tax combo and clear the amount and tax text. Any other index changes no visibility. An
    ''' unchecked box hides and clears everything. Both branches end with RefreshTaxDisplay, so the
    ''' totals follow the new shipping state.
    ''' </summary>
    Private Sub ApplyModeVisibility(sender As Object, e As EventArgs) Handles ShippingCheckBox.CheckedChanged

        If ShippingCheckBox.Checked = True Then

            Select Case TypeComboBox.SelectedIndex
                Case 0
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorPicture.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True

                Case 1

                    ShippingCurrencyLabel.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxComboBox.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ' Only case 1 sets the currency symbol text; cases 0 and 2 leave the label's
                    ' existing text.
                    ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True

                Case 2
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingAmountTextBox.Visible = True
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    TaxPercentLabel.Visible = False
                    ShippingTaxErrorPicture.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountLabel.Visible = True

            End Select

            RefreshTaxDisplay()

        Else

            ' Clearing the amount text raises TextChanged, which sets _shippingCharge to Val("") =
            ' 0. That handler skips the refresh because the box is now unchecked, so the
            ' RefreshTaxDisplay call below is what updates the totals.
            ShippingAmountLabel.Visible = False
            ShippingAmountTextBox.Visible = False
            ShippingCurrencyLabel.Visible = False
            ShippingAmountTextBox.Text = ""
            ShippingTaxComboBox.Text = ""
            ShippingErrorIcon.Visible = False
            ShippingTaxErrorPicture.Visible = False
            TaxPercentLabel.Visible = False
            ShippingTaxComboBox.Visible = False

            RefreshTaxDisplay()

        End If

    End Sub

    Private Sub ShippingAmountTextBox_TextChanged(sender As Object, e As EventArgs) Handles ShippingAmountTextBox.TextChanged

        ' Val reads the leading number, so "12.5" gives 12.5 and an empty box gives 0. Totals are
        ' refreshed only while shipping is checked; the unchecked case is refreshed by
        ' ApplyModeVisibility.
        _shippingCharge = Val(ShippingAmountTextBox.Text)

        If ShippingCheckBox.Checked = True Then
            RefreshTaxDisplay()
        End If

    End Sub

    ''' <summary>
    ''' Exact match on the trimmed mobile number among rows not deleted; only the first row is used.
    ''' A null GSTIN or address blanks its box, a null name or state leaves its field untouched,
    ''' and no match leaves the form unchanged.
    ''' </summary>
    Private Sub LoadClientByMobile(sender As Object, e As EventArgs) Handles MobileTextBox.Leave

        ' Lookup runs only for the client radio option; otherwise leaving the mobile box does
        ' nothing.
        If ClientRadio.Checked = True Then

            Me._connection.Open()

            Dim squery As String = "Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim scommand As SqlCeCommand = New SqlCeCommand(squery, Me._connection)
            scommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim sdatareader As SqlCeDataReader = scommand.ExecuteReader()

            If sdatareader.Read Then

                If sdatareader("FullName") IsNot DBNull.Value Then
                    ' OnClientSelected is detached while Text is set, so any SelectedIndexChanged
                    ' raised by the assignment does not run the selection handler; it is attached
                    ' again right after.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientComboBox.Text = sdatareader("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                End If

                If sdatareader("State") IsNot DBNull.Value Then
                    StateComboBox.Text = sdatareader("State").ToString
                End If

                If sdatareader("GSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = sdatareader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If sdatareader("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = sdatareader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                ' The balance shown is for the ClientId of the matched row, passed as text.
                ShowClientBalance(sdatareader("ClientId").ToString)

            End If

            sdatareader.Close()
            Me._connection.Close()

        End If

    End Sub

    ''' <summary>
    ''' With the client option on and both mobile and name filled, the name is title-cased and the
    ''' exact pair is looked up. An existing pair ends the check. A mobile that belongs to another
    ''' name sends focus back to the name with a warning. A mobile with no match at all leads to
    ''' CreateClientAccount("NAME").
    ''' </summary>
    Private Sub ValidateNewClientName(sender As Object, e As EventArgs) Handles ClientComboBox.Leave

        If ClientRadio.Checked = True And Trim(MobileTextBox.Text) <> "" And Trim(ClientComboBox.Text) <> "" Then

            ' The name is normalized before the query, so both the lookup and any new record use
            ' the title-cased text.
            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))

            Me._connection.Open()

            Dim squery As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim scommand As SqlCeCommand = New SqlCeCommand(squery, Me._connection)
            scommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            scommand.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
            Dim sdatareader As SqlCeDataReader = scommand.ExecuteReader()

            ' For example, mobile 9876 stored under "Ravi" with "Anil" typed: the first query
            ' finds no row, the second finds the mobile, and the warning is shown instead of
            ' creating an account.
            If sdatareader.Read() = False Then

                sdatareader.Close()

                squery = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim scommand1 As SqlCeCommand = New SqlCeCommand(squery, Me._connection)
                scommand1.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                sdatareader = scommand1.ExecuteReader()

                If sdatareader.Read = True Then
                    sdatareader.Close()
                    ' The connection is closed before the message box and before
                    ' CreateClientAccount, which opens _connection itself.
                    Me._connection.Close()
                    ClientComboBox.Focus()
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    sdatareader.Close()
                    Me._connection.Close()
                    CreateClientAccount("NAME")
                End If

            Else
                sdatareader.Close()
                Me._connection.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Counts non-deleted clients whose name starts with the typed text, after clearing the form.
    ''' More than one match stores the text in ClientName, sets customersearch, shows
    ''' SelectCustomerForm owned by this form and returns. Exactly one match calls LoadClientByName
    ''' with the typed text, which needs an exact name. So "Ra" matching only "Ravi" finds nothing
    ''' there, and the cleared fields stay empty. Zero matches change nothing further.
    ''' </summary>
    Private Sub SearchClientsByName()

        If Trim(ClientComboBox.Text) <> "" Then

            ClearFormFields()

            Me._connection.Open()

            Dim squery As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim scommand As SqlCeCommand = New SqlCeCommand(squery, Me._connection)
            ' A trailing % turns the text into a prefix pattern, so "Ra" becomes "Ra%".
            scommand.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) & "%")
            Dim sdatareader As SqlCeDataReader = scommand.ExecuteReader()

            If sdatareader.Read Then

                If sdatareader("Expr1") IsNot DBNull.Value Then

                    If CInt(sdatareader("Expr1").ToString) > 1 Then

                        ClientName = Trim(ClientComboBox.Text)
                        customersearch = True
                        My.Forms.SelectCustomerForm.Show(Me)
                        sdatareader.Close()
                        Me._connection.Close()
                        Exit Sub

                    ElseIf CInt(sdatareader("Expr1").ToString) = 1 Then

                        ' Called while the connection opened above is still open, as
                        ' LoadClientByName requires; it is closed below.
                        LoadClientByName(Trim(ClientComboBox.Text))

                    End If

                End If

            Else

                sdatareader.Close()
                Me._connection.Close()
                Exit Sub

            End If

            sdatareader.Close()
            Me._connection.Close()

        End If

    End Sub

    ''' <summary>
    ''' Loads a client by id and fills name, address, GSTIN, mobile and state. Unlike the other
    ''' lookups, the query has no Deleted filter, so a deleted client's id still loads. An empty id
    ''' does nothing. Null address, GSTIN or mobile blank their boxes, while null name or state
    ''' leave them as they are.
    ''' </summary>
    Friend Sub LoadClientById(ByVal customerid As String)

        If customerid <> "" Then

            Me._connection.Open()

            Dim squery As String = "select FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"
            Dim scommand As SqlCeCommand = New SqlCeCommand(squery, Me._connection)
            scommand.Parameters.AddWithValue("Id", customerid)
            Dim sdatareader As SqlCeDataReader = scommand.ExecuteReader()

            If sdatareader.Read Then

                If sdatareader("FullName") IsNot DBNull.Value Then
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientComboBox.Text = sdatareader("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                End If

                If sdatareader("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = sdatareader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                If sdatareader("GSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = sdatareader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If sdatareader("MobileNo") IsNot DBNull.Value Then
                    MobileTextBox.Text = sdatareader("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If

                If sdatareader("State") IsNot DBNull.Value Then
                    StateComboBox.Text = sdatareader("State").ToString
                End If

                ' The balance uses the id passed in rather than a value read from the row.
                ShowClientBalance(customerid)

            End If

            sdatareader.Close()
            Me._connection.Close()

        End If

    End Sub

    ''' <summary>
    ''' Does not open or close _connection, so the caller must have it open. Its reader is closed
    ''' here, but closing the connection is left to the caller.
    ''' </summary>
    Friend Sub LoadClientByName(ByVal customer As String)

        ' Unlike the other loaders, this one sets ClientComboBox.Text without detaching
        ' OnClientSelected. An empty name does nothing.
        If customer <> "" Then

            Dim squery As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"
            Dim schecker As SqlCeCommand = New SqlCeCommand(squery, Me._connection)
            schecker.Parameters.AddWithValue("Name", customer)
            Dim checkerreader As SqlCeDataReader = schecker.ExecuteReader()

            If checkerreader.Read() = True Then

                If checkerreader("FullName") IsNot DBNull.Value Then
                    ClientComboBox.Text = checkerreader("FullName").ToString
                End If

                If checkerreader("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = checkerreader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If

                If checkerreader("GSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = checkerreader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If checkerreader("MobileNo") IsNot DBNull.Value Then
                    MobileTextBox.Text = checkerreader("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If

                If checkerreader("State") IsNot DBNull.Value Then
                    StateComboBox.Text = checkerreader("State").ToString
                End If

                ShowClientBalance(checkerreader("ClientId").ToString)

            End If

            checkerreader.Close()

        End If

    End Sub

    ''' <summary>
    ''' Checks the "customer" Add right, then asks for confirmation. On No, source picks where focus
    ''' returns: "NAME" goes to the client combo and "MOBILE" to the mobile box. On Yes, one
    ''' transaction reads the sequence and ID format, writes the next sequence back and inserts the
    ''' client. Only the ID, dates, name, mobile, status and creator are stored here; the form's
    ''' address, GSTIN and state are not part of the insert.
    ''' </summary>
    Private Sub CreateClientAccount(ByVal source As String)

        If UserRights.IsAllowed("customer", "Add") = False Then

            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        Dim newnumber As String
        Dim newsequence As String
        Dim newid As String

        Dim Result As DialogResult = MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Result = System.Windows.Forms.DialogResult.No Then
            If source = "NAME" Then
                ClientComboBox.Focus()
            End If
            If source = "MOBILE" Then
                MobileTextBox.Focus()
            End If
            Exit Sub
        End If

        newnumber = String.Empty
        newsequence = String.Empty
        newid = String.Empty

        ' Callers close _connection before calling here, since it is opened at this point.
        Me._connection.Open()

        Dim transaction As SqlCeTransaction
        transaction = _connection.BeginTransaction()

        Using qcom As New SqlCeCommand
            qcom.Transaction = transaction
            qcom.Connection = _connection
            qcom.CommandType = CommandType.Text
            qcom.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"

            Using sdatareader As SqlCeDataReader = qcom.ExecuteReader()

                If sdatareader.Read Then

                    If sdatareader("ClientSeq") IsNot DBNull.Value AndAlso sdatareader("ClientIDFormat") IsNot DBNull.Value Then

                        ' The new ID is expanded from the current ClientSeq and ClientIDFormat,
                        ' and the stored sequence then moves on by one. For example, ClientSeq 41
                        ' gives an ID built from 41, and 42 is written back.
                        newnumber = TemplateFormatter.ExpandTemplate(sdatareader("ClientSeq"), sdatareader("ClientIDFormat"), False, Now)
                        newsequence = CInt(sdatareader("ClientSeq")) + 1
                        ' GoTo leaves both Using blocks, which disposes the reader and the
                        ' command; the transaction stays open for the update and insert below.
                        GoTo aftersequence

                    Else

                        ' The reader is closed before the rollback so the transaction has no open
                        ' reader on the connection.
                        sdatareader.Close()

                        Try

                            transaction.Rollback()

                        Catch ex As Exception

                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")

                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End Try

                        ' A null sequence or format, or a missing settings row (below), rolls back
                        ' and reports incorrect settings without creating anything.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                        Exit Sub
                    End If

                Else

                    sdatareader.Close()

                    Try

                        transaction.Rollback()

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

aftersequence:

        newid = String.Empty

        ' newid is reused to hold SQL text. With no WHERE clause, every AppSettings row gets the
        ' new sequence.
        newid = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
        Using qcom As New SqlCeCommand
            qcom.Transaction = transaction
            qcom.Connection = _connection
            qcom.CommandType = CommandType.Text
            qcom.CommandText = newid
            qcom.Parameters.AddWithValue("@ClientSeq", newsequence)

            Try
                qcom.ExecuteNonQuery()

            Catch ex As Exception

                ' A failed update rolls back, so the sequence read above is not consumed and no
                ' client row is written.
                Try
                    transaction.Rollback()
                Catch rollbackex As Exception
                    DatabaseLogging.LogEvent(rollbackex.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")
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

        newid = String.Empty
        newid += "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, "
        newid += "Status, CreatedBy, CreatedOn) "
        newid += "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, "
        newid += "@Status, @CreatedBy, @CreatedOn)"
        Using qcom1 As New SqlCeCommand
            qcom1.Transaction = transaction
            qcom1.Connection = _connection
            qcom1.CommandType = CommandType.Text
            qcom1.CommandText = newid

            With qcom1
                .Parameters.AddWithValue("@ClientId", newnumber)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                ' RegDate keeps only the date, while CreatedOn below keeps the full current time.
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                ' The commit follows the insert, so the sequence bump and the new row are kept or
                ' discarded together. CommitMode.Immediate writes the commit to the database file
                ' at once.
                qcom1.ExecuteNonQuery()

                'Job Done!!
                transaction.Commit(CommitMode.Immediate)
                _connection.Close()

            Catch ex As Exception

                Try
                    transaction.Rollback()
                Catch rollbackex As Exception
                    DatabaseLogging.LogEvent(rollbackex.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")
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
    ''' Opens and closes _connection itself, so it must not be called while the connection is
    ''' open. Returns an empty string when there is no match or ClientId is null.
    ''' </summary>
    Public Function FindClientId(ByVal createstring As String, ByVal ustring As String) As Object

        Me._connection.Open()

        Dim id As String = String.Empty

        ' createstring is the full name and ustring the mobile number; the first matching
        ' non-deleted row decides the result, returned as a String through the Object return type.
        Dim squery As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim checkerinsert As SqlCeCommand = New SqlCeCommand(squery, Me._connection)
        checkerinsert.Parameters.AddWithValue("@MobileNo", ustring)
        checkerinsert.Parameters.AddWithValue("@FullName", createstring)
        Dim checkerinsertreader As SqlCeDataReader = checkerinsert.ExecuteReader()

        If checkerinsertreader.Read = True Then
            If checkerinsertreader("ClientId") IsNot DBNull.Value Then
                id = checkerinsertreader("ClientId").ToString
            Else
                id = String.Empty
            End If
        Else
            id = String.Empty
        End If

        checkerinsertreader.Close()
        Me._connection.Close()

        Return id

    End Function

    ''' <summary>
    ''' DescriptionLabel acts as a placeholder over ProductDescriptionTextBox; gaining focus always
    ''' hides it.
    ''' </summary>
    Private Sub HideHint(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub UpdateHintVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.LostFocus

        ' On leaving the box the text is trimmed, so whitespace alone brings the hint back. While
        ' typing, the text is not trimmed, so a single space hides it.
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Clicking the placeholder hides it and moves focus into the box it covers.
    ''' </summary>
    Private Sub HideHintAndFocus(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionTextBox.Focus()
    End Sub

    Private Sub UpdateHintOnTextChanged(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.TextChanged
        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' In decimal-quantity mode the box accepts digits, control keys and one point, with at most
    ''' three digits after it. Otherwise it accepts only digits and control keys. Blocked keys are
    ''' marked handled so they never reach the box.
    ''' </summary>
    Private Sub FilterNumericKeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress

        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then

            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

                e.Handled = True

            Else

                ' A second point is refused; a first point is allowed anywhere in the text.
                If QuantityTextBox.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If

                ' The limit applies only with no selection and the caret after the point. A digit
                ' typed over a selection replaces text, so it is not counted against the limit.
                If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QuantityTextBox.SelectionLength = 0 AndAlso QuantityTextBox.SelectionStart > QuantityTextBox.Text.IndexOf(".") Then
                    ' Allows at most three digits after the point, when typed after it. For
                    ' example, "12.345" has length 6 and the point at index 2, giving 4, so a
                    ' further digit is refused.
                    If QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If

        Else

            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace reach the mobile box.
    ''' </summary>
    Private Sub RestrictToDigits(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and one point, with at most two decimals. For example, "12.34"
    ''' has length 5 and the point at index 2, giving 3, so another digit after the point is
    ''' refused. Unlike the quantity filter, there is no selection check, so a digit is refused at
    ''' the limit even with text selected.
    ''' </summary>
    Private Sub FilterDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            e.Handled = True

        Else

            If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") Then
                    If SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the sale price box: one point, and "5.25" (length 4, point at index
    ''' 1, giving 3) takes no further digit after the point.
    ''' </summary>
    Private Sub ShippingAmountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingAmountTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else

            If ShippingAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If ShippingAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If ShippingAmountTextBox.SelectionStart > ShippingAmountTextBox.Text.IndexOf(".") Then
                    If ShippingAmountTextBox.Text.Length - ShippingAmountTextBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The GSTIN is upper-cased. AppUtilities.GetStateNameOrDefault then gets the trimmed GSTIN and
    ''' the current state text, and its result replaces the state box text.
    ''' </summary>
    Private Sub NormalizeGstinAndState(sender As Object, e As EventArgs) Handles ClientGstinTextBox.Leave

        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper

        StateComboBox.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateComboBox.Text)

    End Sub

    Private Sub TrimAndFormatField(sender As Object, e As EventArgs) Handles ClientNameTextBox.Leave
        ' Trims and title-cases the client name when the box is left.
        ClientNameTextBox.Text = AppUtilities.ToTitleCase(Trim(ClientNameTextBox.Text))
    End Sub

    Private Sub InvokeAction(sender As Object, e As EventArgs) Handles ProductNameComboBox.Leave
        ' Passes the form, sender and event arguments as one object array, with the fixed integer,
        ' to NumericTypes.Execute; the handler does no other work.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        ' The document type and number are set on DashboardForm before ReminderForm opens modally;
        ' the number comes from _moduleName.
        My.Forms.DashboardForm.DocumentType = "SALE RETURN"
        My.Forms.DashboardForm.DocumentNumber = _moduleName
        Dim svr As New ReminderForm
        svr.ShowDialog()
    End Sub

#Region "Form Level Functionality"

    ''' <summary>
    ''' When the owner is the form named "frmsearchsalereturns", a new return that was added and not
    ''' edited reports "added", and an edited one that was not added reports "updated". Other flag
    ''' combinations report nothing. e.Cancel is never set, so closing always proceeds; the flag is
    ''' set and the controls are disposed after the message.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If Me.Owner IsNot Nothing Then

            If Me.Owner.Name = "frmsearchsalereturns" Then

                If _isEditing = False And _isAdded = True Then
                    My.Forms.SearchSaleReturnsForm.ShowMessage("Sale Return No. '" & _saleReturnNo & "' added successfully!!")
                    My.Forms.SearchSaleReturnsForm.RefreshAndFocus()
                End If

                If _isEditing = True And _isAdded = False Then
                    My.Forms.SearchSaleReturnsForm.ShowMessage("Sale Return No. '" & _saleReturnNo & "' updated successfully!!")
                    My.Forms.SearchSaleReturnsForm.RefreshAndFocus()
                End If

            End If

        End If

        _isClosing = True
        DisposeComponents()

    End Sub

    ''' <summary>
    ''' Disposes the two combos and the two tables directly during closing.
    ''' </summary>
    Private Sub DisposeComponents()
        ClientComboBox.Dispose()
        ProductNameComboBox.Dispose()
        ItemsTable.Dispose()
        SummaryTable.Dispose()
    End Sub

    ''' <summary>
    ''' Escape focuses the owning search form, when there is one, and closes. Page Down moves to the
    ''' items grid. Ctrl+S, Ctrl+P and Ctrl+A click Save, Print and Add; Modifiers must equal
    ''' Control exactly, so Ctrl+Shift+S does not match. Enter clicks Add for the listed entry
    ''' controls, by their names as they stand.
    ''' </summary>
    Private Sub HandleShortcutKeys(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            If Me.Owner IsNot Nothing Then

                If Me.Owner.Name = "frmsearchsalereturns" Then
                    My.Forms.SearchSaleReturnsForm.Focus()
                End If

            End If
            Me.Close()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Next Then

            ItemsGridView.Focus()
            e.Handled = True

        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then

            SaveButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then

            PrintButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then

            AddButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Enter Then

            Select Case Me.ActiveControl.Name

                Case "cmbuom"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "txtqty"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "txtsaleprice"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "txtproddisc"
                    AddButton.PerformClick()
                    e.Handled = True

                Case "cmbitemtax"

                    ' The first Enter while _itemTaxListClosed is true only clears the flag. The next
                    ' Enter adds the item.
                    If _itemTaxListClosed = True Then
                        _itemTaxListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If

                ' Works like the "cmbitemtax" case: while _cessListClosed is True, Enter only
                ' clears it and is not marked handled.
                Case "cmbcess"

                    If _cessListClosed = True Then
                        _cessListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If

                Case "txtserialno"

                    AddButton.PerformClick()
                    e.Handled = True

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The discount box accepts one point and two decimals. For example, "5.50" has length 4 and
    ''' the point at index 1, giving 3, so a further digit after the point is refused.
    ''' </summary>
    Private Sub ProductDiscountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            e.Handled = True

        Else

            If ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If ProductDiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") Then
                    If ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Amount paid follows the same filter: digits, control keys, one point and at most two
    ''' decimals when the caret is after the point.
    ''' </summary>
    Private Sub FilterAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles InvoiceAmountPaidTextBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then

            e.Handled = True

        Else

            If InvoiceAmountPaidTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If InvoiceAmountPaidTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If InvoiceAmountPaidTextBox.SelectionStart > InvoiceAmountPaidTextBox.Text.IndexOf(".") Then
                    If InvoiceAmountPaidTextBox.Text.Length - InvoiceAmountPaidTextBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                        Exit Sub
                    End If
                End If
            End If

        End If

    End Sub

#End Region

End Class
