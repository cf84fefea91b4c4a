' Runs the invoice form's client lookup, client creation, shipping and reference toggles, input
' filters and close handling. Leaving the mobile or name field queries ClientRegister through the
' shared _sqlConnection and fills the address, GSTIN, state, price category and balance. A name
' and mobile pair that matches no record leads to CreateClientAccount, which reserves an ID from
' AppSettings in a transaction. Each method opens and closes _sqlConnection itself, except
' LoadClientByName, which runs on a connection its caller has already opened. Closing the form
' asks for confirmation, notifies the invoice list when the owner is the search form, and then
' disposes the client combo and the item tables.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors.Controls

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before the form closes and can cancel it. A set _isDiscountApplied flag skips the
    ''' discard prompt once and is reset. Otherwise the user is asked only when grid rows exist and
    ''' the invoice has not been converted.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If _isDiscountApplied = False Then
            If ItemsGrid.RowCount > 0 And _isConverted = False Then
                If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    ' Cancelling keeps the form open with its data, and the early Return means
                    ' ReleaseResources never runs on a close that did not happen.
                    e.Cancel = True
                    Me.Focus()
                    Return
                End If
            End If
        Else
            _isDiscountApplied = False
        End If

        ' The list refresh depends on the owner form's name, so an invoice opened from any other
        ' owner closes without the message or reload.
        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmsearchinvoices" Then
                ' Not filtered in edit mode reports an addition, and filtered outside edit mode
                ' reports an update. The other two combinations show no message.
                If (_isFiltered = False) And (_isEditMode) Then
                    InvoiceListForm.ShowSuccessMessage("Invoice No. '" + _invoiceNumber + "' added successfully!!")
                    InvoiceListForm.ReloadInvoices()
                End If
                If (_isFiltered) And (_isEditMode = False) Then
                    InvoiceListForm.ShowSuccessMessage("Invoice No. '" + _invoiceNumber + "' updated successfully!!")
                    InvoiceListForm.ReloadInvoices()
                End If
            End If
        End If
        ' Runs last, after every path that could still cancel the close has been passed.
        IsReadOnly = True
        ReleaseResources()
    End Sub

    ''' <summary>
    ''' Disposes the client combo and both data tables and empties the active item list. It is
    ''' called only from the closing handler after the close is confirmed, since the form cannot use
    ''' these objects afterward.
    ''' </summary>
    Private Sub ReleaseResources()
        ClientComboBox.Dispose()
        _activeItems.Clear()
        ItemsTable.Dispose()
        _detailTable.Dispose()
    End Sub

    ''' <summary>
    ''' Val reads the leading numeric part of the text, so "150.75" gives 150.75. The tax layout is
    ''' recomputed only while shipping is enabled.
    ''' </summary>
    Private Sub HandleAmountChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShippingAmountTextBox.TextChanged
        ShippingAmount = Val(ShippingAmountTextBox.Text)
        If ShippingCheckBox.Checked Then
            ApplyTaxLayout()
        End If
    End Sub

    ''' <summary>
    ''' The shipping controls shown depend on the document type index. Indexes 0 and 2 clear the
    ''' amount and hide the tax combo, and they differ only in whether the tax percent label shows.
    ''' Index 1 keeps the entered amount and tax, shows the tax combo and sets the currency symbol.
    ''' Any other index changes no controls before the layout is recomputed.
    ''' </summary>
    Private Sub ShippingCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ShippingCheckBox.CheckedChanged
        If ShippingCheckBox.Checked = True Then
            Select Case TypeComboBox.SelectedIndex
                Case 0
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountTextBox.Focus()
                    ShippingAmountLabel.Visible = True
                    TaxPercentLabel.Visible = False
                Case 1
                    ShippingCurrencyLabel.Visible = True
                    ShippingTaxComboBox.Visible = True
                    ShippingAmountTextBox.Visible = True
                    ShippingCurrencyLabel.Text = Defaults.CurrencySymbol
                    ShippingErrorIcon.Visible = False
                    ShippingAmountTextBox.Focus()
                    ShippingAmountLabel.Visible = True
                    TaxPercentLabel.Visible = True
                Case 2
                    ShippingCurrencyLabel.Visible = True
                    ShippingAmountTextBox.Text = ""
                    ShippingAmountTextBox.Visible = True
                    ShippingTaxComboBox.Text = ""
                    ShippingTaxComboBox.Visible = False
                    ShippingTaxErrorIcon.Visible = False
                    ShippingErrorIcon.Visible = False
                    ShippingAmountTextBox.Focus()
                    ShippingAmountLabel.Visible = True
                    TaxPercentLabel.Visible = True
            End Select
            ' Totals are recomputed on both branches so that checking or unchecking shipping is
            ' reflected at once.
            ApplyTaxLayout()
        Else
            ' Turning shipping off hides every shipping control and clears its values and error
            ' icons, so an amount entered earlier cannot stay in the totals.
            TaxPercentLabel.Visible = False
            ShippingAmountTextBox.Visible = False
            ShippingCurrencyLabel.Visible = False
            ShippingAmountLabel.Visible = False
            ShippingAmountTextBox.Text = ""
            ShippingTaxComboBox.Text = ""
            ShippingErrorIcon.Visible = False
            ShippingTaxErrorIcon.Visible = False
            ShippingTaxComboBox.Visible = False
            ApplyTaxLayout()
        End If

    End Sub

    ''' <summary>
    ''' Runs when the mobile field loses focus. With the client option selected, it fills the client
    ''' fields from the first non-deleted register row with that mobile number. Otherwise a
    ''' non-empty number is handed to LoadClientByMobile.
    ''' </summary>
    Private Sub LookupClientByMobile(sender As Object, e As EventArgs) Handles MobileTextBox.Leave
        If ClientRadioButton.Checked = True Then 'AUTO-POPULATE DATA BASED ON MOBILE NO
            _sqlConnection.Open()
            Dim sql As String = "Select ClientId, FullName, State, GSTIN, Address, PriceCategory from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim Comm As New SqlCeCommand(sql, _sqlConnection)
            Comm.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim reader As SqlCeDataReader = Comm.ExecuteReader()
            If reader.Read Then
                If Not reader("FullName") Is System.DBNull.Value Then
                    ' Detaching the handler stops OnClientChanged from firing while the name is
                    ' set from the database, and it is reattached right after.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = reader("FullName").ToString()
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                End If
                ' A null state leaves the current selection as it is, while null GSTIN and address
                ' clear their boxes.
                If Not reader("State") Is System.DBNull.Value Then
                    StateComboBox.Text = reader("State").ToString()
                End If
                If Not reader("GSTIN") Is System.DBNull.Value Then
                    ClientGstinTextBox.Text = reader("GSTIN").ToString()
                Else
                    ClientGstinTextBox.Text = ""
                End If

                If Not reader("Address") Is System.DBNull.Value Then
                    AddressTextBox.Text = reader("Address").ToString()
                Else
                    AddressTextBox.Text = ""
                End If
                ' The price category is read only when the dashboard enables categories, and a
                ' null value falls back to 0.
                If DashboardForm.UsePriceCategory = True Then
                    If Not reader("PriceCategory") Is System.DBNull.Value Then
                        _priceCategory = CInt(Val(reader("PriceCategory")))
                    Else
                        _priceCategory = 0
                    End If
                End If
                ' The balance is shown while the reader and connection are still open, before they
                ' are closed below.
                ShowAccountBalance(reader("ClientId").ToString())
            End If
            reader.Close()
            _sqlConnection.Close()

            ' Runs even when no row matched, after the connection is closed.
            ShowPriceLevelLabel()
        Else
            If Trim(MobileTextBox.Text) <> String.Empty Then
                LoadClientByMobile(Trim(MobileTextBox.Text))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs when the client name loses focus, with the client option selected and both mobile and
    ''' name filled. The name is title-cased first, so the lookup and any new record use that form.
    ''' </summary>
    Private Sub ValidateClientMobileAndName(sender As Object, e As EventArgs) Handles ClientComboBox.Leave
        If ClientRadioButton.Checked = True And Trim(MobileTextBox.Text) <> String.Empty And Trim(ClientComboBox.Text) <> String.Empty Then 'FOR CLIENT PROFILE CREATION BASIS ON NAME ENTERED
            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))
            _sqlConnection.Open()
            Dim sql As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim Comm As New SqlCeCommand(sql, _sqlConnection)
            Comm.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Comm.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
            Dim reader As SqlCeDataReader = Comm.ExecuteReader()
            ' A row with this exact mobile and name pair means the client already exists, so
            ' nothing more is done.
            If reader.Read Then
            Else
                reader.Close()
                ' With no exact pair, the second query checks whether the mobile number belongs to
                ' any non-deleted client under another name.
                sql = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim Comm2 As New SqlCeCommand(sql, _sqlConnection)
                Comm2.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))

                reader = Comm2.ExecuteReader()
                If reader.Read Then
                    reader.Close()
                    _sqlConnection.Close()
                    ClientComboBox.Focus()
                    ' The number belongs to another client, so no account is created and focus
                    ' returns to the name field.
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    reader.Close()
                    ' The connection is closed before CreateClientAccount because that method
                    ' opens _sqlConnection itself.
                    _sqlConnection.Close()
                    CreateClientAccount("NAME")
                    Exit Sub
                End If
            End If
            reader.Close()
            _sqlConnection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Counts non-deleted clients whose name starts with the typed text, using a LIKE pattern with
    ''' a trailing %. Typing "Ra" matches "Ravi" and "Rahul". Product fields are cleared first.
    ''' </summary>
    Private Sub SearchClientsByName()
        If Trim(ClientComboBox.Text) <> String.Empty Then
            ClearProductFields() 'FOR AUTO ENTERING OF CLIENT'S NAME
            _sqlConnection.Open()

            Dim sql As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim Comm As New SqlCeCommand(sql, _sqlConnection)
            Comm.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) & "%")

            Dim reader As SqlCeDataReader = Comm.ExecuteReader()
            If reader.Read Then
                If Not reader("Expr1") Is System.DBNull.Value Then
                    ' With more than one match, the typed text and the cancelled flag are stored
                    ' on the form and a selection form opens, owned by this one. With a count of
                    ' zero, nothing is loaded.
                    If CInt(reader("Expr1").ToString()) > 1 Then
                        _documentType = Trim(ClientComboBox.Text)
                        _includeCancelled = True
                        reader.Close()
                        _sqlConnection.Close()
                        SelectCustomerForm.Show(Me)
                        Exit Sub
                    ElseIf CInt(reader("Expr1").ToString()) = 1 Then
                        ' LoadClientByName runs while this method's connection is still open,
                        ' since it does not open one itself. The connection is closed after it
                        ' returns.
                        LoadClientByName(Trim(ClientComboBox.Text))
                    End If
                End If
            Else
                reader.Close()
                _sqlConnection.Close()
                Exit Sub
            End If
            reader.Close()
            _sqlConnection.Close()

        End If
    End Sub

    ''' <summary>
    ''' Loads a client by ID and fills name, address, GSTIN, mobile and state. An empty ID does
    ''' nothing. The filter is ClientId alone, with no Deleted condition as in the other lookups.
    ''' </summary>
    Friend Sub LoadClientById(cuscode As String)
        If cuscode <> String.Empty Then
            _sqlConnection.Open()
            Dim sql As String = "select FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where ClientId = @Id"
            Dim Comm As New SqlCeCommand(sql, _sqlConnection)
            Comm.Parameters.AddWithValue("Id", cuscode)
            Dim reader As SqlCeDataReader = Comm.ExecuteReader()
            If reader.Read Then
                If Not reader("FullName") Is System.DBNull.Value Then
                    ' Same handler detach as the mobile lookup, so setting the name does not fire
                    ' OnClientChanged.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = reader("FullName").ToString()
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                End If
                If Not reader("Address") Is System.DBNull.Value Then
                    AddressTextBox.Text = reader("Address").ToString()
                Else
                    AddressTextBox.Text = ""
                End If
                If Not reader("GSTIN") Is System.DBNull.Value Then
                    ClientGstinTextBox.Text = reader("GSTIN").ToString()
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not reader("MobileNo") Is System.DBNull.Value Then
                    MobileTextBox.Text = reader("MobileNo").ToString()
                Else
                    MobileTextBox.Text = ""
                End If
                If Not reader("State") Is System.DBNull.Value Then
                    StateComboBox.Text = reader("State").ToString()
                End If
                If DashboardForm.UsePriceCategory = True Then
                    If Not reader("PriceCategory") Is System.DBNull.Value Then
                        _priceCategory = CInt(Val(reader("PriceCategory")))
                    Else
                        _priceCategory = 0
                    End If
                End If
                ' Uses the ID passed in, not a column value, and runs before the connection
                ' closes.
                ShowAccountBalance(cuscode)
            End If
            reader.Close()
            _sqlConnection.Close()
            ShowPriceLevelLabel()
        End If
    End Sub

    ''' <summary>
    ''' Fills the client fields from the first non-deleted row whose name equals the argument. It
    ''' neither opens nor closes _sqlConnection, so the caller must have the connection open and
    ''' must close it afterward.
    ''' </summary>
    Friend Sub LoadClientByName(ByVal fullname As String)
        If fullname <> String.Empty Then
            Dim sql As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where FullName = @Name and Deleted = 0"
            Dim Comm As New SqlCeCommand(sql, _sqlConnection)
            Comm.Parameters.AddWithValue("Name", fullname)

            Dim reader As SqlCeDataReader = Comm.ExecuteReader()
            If reader.Read Then
                If Not reader("FullName") Is System.DBNull.Value Then
                    ClientComboBox.Text = reader("FullName").ToString()
                End If
                If Not reader("Address") Is System.DBNull.Value Then
                    AddressTextBox.Text = reader("Address").ToString()
                Else
                    AddressTextBox.Text = ""
                End If
                If Not reader("GSTIN") Is System.DBNull.Value Then
                    ClientGstinTextBox.Text = reader("GSTIN").ToString()
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not reader("MobileNo") Is System.DBNull.Value Then
                    MobileTextBox.Text = reader("MobileNo").ToString()
                Else
                    MobileTextBox.Text = ""
                End If
                If Not reader("State") Is System.DBNull.Value Then
                    StateComboBox.Text = reader("State").ToString()
                End If
                If DashboardForm.UsePriceCategory = True Then
                    If Not reader("PriceCategory") Is System.DBNull.Value Then
                        _priceCategory = CInt(Val(reader("PriceCategory")))
                    Else
                        _priceCategory = 0
                    End If
                End If

                ' The balance lookup uses the ClientId read from this row, while the reader is
                ' still open.
                ShowAccountBalance(reader("ClientId").ToString())
            End If
            reader.Close()
            ShowPriceLevelLabel()
        End If
    End Sub

    ''' <summary>
    ''' Creates a client record from the typed name and mobile. The fromfocus argument, "NAME" or
    ''' "MOBILE", decides which field gets focus back if the user declines. The mode check, the add
    ''' right and the confirmation must all pass before any database work starts.
    ''' </summary>
    Private Sub CreateClientAccount(fromfocus As String) 'UTILISED FOR ADDING NEW CLIENT PROFILE

        If AccessControl.IsAdminMode = True AndAlso AccessControl.IsViewer() = True Then
            MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            If fromfocus = "NAME" Then
                ClientComboBox.Focus()
            End If
            If fromfocus = "MOBILE" Then
                MobileTextBox.Focus()
            End If

            Exit Sub
        End If
        Dim newcode As String = String.Empty
        Dim newseq As String = String.Empty
        Dim sql As String = String.Empty
        ' The ID lookup, the counter update and the insert share one transaction, so a failure in
        ' any step rolls all of them back and no sequence number is used up without a matching
        ' client row.
        _sqlConnection.Open()

        Dim transaction As SqlCeTransaction
        transaction = _sqlConnection.BeginTransaction()

        Using command As New SqlCeCommand
            command.Transaction = transaction
            command.Connection = _sqlConnection
            command.CommandType = System.Data.CommandType.Text
            command.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
            Using reader As SqlCeDataReader = command.ExecuteReader()
                ' Only the first AppSettings row is read, and a missing row or a null sequence or
                ' format aborts with a rollback and an error message.
                If reader.Read Then
                    If Not reader("ClientSeq") Is System.DBNull.Value AndAlso Not reader("ClientIDFormat") Is System.DBNull.Value Then
                        ' The new code is built from the current sequence value, and the stored
                        ' counter becomes that value plus one. With ClientSeq 41, the client gets
                        ' the code expanded from 41 and AppSettings is set to 42.
                        newcode = TemplateFormatter.ExpandTemplate(reader("ClientSeq"), reader("ClientIDFormat"), False, Now)
                        newseq = CInt(reader("ClientSeq")) + 1
                    Else
                        reader.Close()
                        Try
                            transaction.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End Try

                        ' The connection is closed only after a successful rollback. If the
                        ' rollback itself fails, the method returns with the connection left as it
                        ' is.
                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If
                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                        Return
                    End If
                Else
                    reader.Close()
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try

                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If
                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")
                    Return
                End If
            End Using
        End Using
        sql = String.Empty
        ' The statement has no WHERE clause, so it sets the sequence on every AppSettings row.
        sql = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
        Using command As New SqlCeCommand
            command.Transaction = transaction
            command.Connection = _sqlConnection
            command.CommandType = System.Data.CommandType.Text
            command.CommandText = sql
            command.Parameters.AddWithValue("@ClientSeq", newseq)

            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exb As Exception
                    DatabaseLogging.LogEvent(exb.ToString().Substring(0, 250), "Error", "Client Profile Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                If _sqlConnection.State = ConnectionState.Open Then
                    _sqlConnection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 3")

                Return
            End Try

        End Using
        sql = String.Empty
        ' Only the ID, registration date, name, mobile, status and creator are written. Address,
        ' GSTIN and state are not stored by this insert.
        sql = sql + "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
        sql = sql + "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"

        Using command As New SqlCeCommand
            command.Transaction = transaction
            command.Connection = _sqlConnection
            command.CommandType = System.Data.CommandType.Text
            command.CommandText = sql

            With command
                .Parameters.AddWithValue("@ClientId", newcode)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                ' RegDate holds the date alone, while CreatedOn holds the full current date and
                ' time.
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                command.ExecuteNonQuery()
                ' CommitMode.Immediate makes SQL Server Compact write the committed change to disk
                ' at once instead of deferring it.
                transaction.Commit(CommitMode.Immediate)
                _sqlConnection.Close()
                Exit Sub

            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch exb As Exception
                    DatabaseLogging.LogEvent(exb.ToString().Substring(0, 250), "Error", "Client Profile Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                If _sqlConnection.State = ConnectionState.Open Then
                    _sqlConnection.Close()
                End If
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 4")

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return
            End Try

        End Using

    End Sub

    ''' <summary>
    ''' Returns the ID of the non-deleted client with the exact name and mobile pair, or an empty
    ''' string when there is none. It opens _sqlConnection itself, so the connection must be closed
    ''' when this is called. With no As clause, callers receive the string typed as Object.
    ''' </summary>
    Public Function FindClientId(clientname As String, mobile As String)
        _sqlConnection.Open()
        Dim clientid As String = String.Empty
        Dim sql As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim Comm As New SqlCeCommand(sql, _sqlConnection)
        Comm.Parameters.AddWithValue("@MobileNo", mobile)
        Comm.Parameters.AddWithValue("@FullName", clientname)
        Dim reader As SqlCeDataReader = Comm.ExecuteReader()
        If reader.Read Then
            If Not reader("ClientId") Is System.DBNull.Value Then
                clientid = reader("ClientId").ToString()
            Else
                clientid = String.Empty
            End If
        Else
            clientid = String.Empty
        End If
        reader.Close()

        _sqlConnection.Close()
        Return clientid
    End Function

    ''' <summary>
    ''' These four handlers treat DescriptionLabel as a placeholder over the description box: it
    ''' hides on focus or click and shows again when the box is empty.
    ''' </summary>
    Private Sub HideHintLabel(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub UpdateHintVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.LostFocus
        ' On leaving, the text is trimmed, so a box holding only spaces shows the placeholder
        ' again. The TextChanged handler below checks the untrimmed length.
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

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
    ''' Quantity keys are filtered according to the dashboard decimal setting. Control keys such as
    ''' Backspace always pass.
    ''' </summary>
    Private Sub FilterDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If DashboardForm.DecimalQuantityEnabled Then
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> "." Then
                e.Handled = True
                Exit Sub
            End If
            ' A second decimal point is rejected.
            If QuantityTextBox.Text.Contains(".") = True And CStr(e.KeyChar) = "." Then
                e.Handled = True
            End If

            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                ' At most three decimals are allowed, wherever the caret is. With "12.345", the
                ' length 6 minus the point index 2 is 4, so another digit is blocked.
                If (QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".")) = 4 Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
        Else
            ' With decimal quantities off, only digits and control keys are accepted.
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lets only digits and control keys into the mobile field. Pasted text does not pass through
    ''' this check.
    ''' </summary>
    Private Sub FilterDigitKeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sale price keys allow digits, control keys and a single decimal point, with at most two
    ''' decimals.
    ''' </summary>
    Private Sub FilterDecimal3KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If SalePriceTextBox.Text.Contains(".") = True And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' The decimal limit applies only when the caret is after the point, so digits can
            ' still be added to the whole part. With "12.34", 5 minus 2 is 3, so a third decimal
            ' is blocked.
            If SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") = True Then
                If (SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".")) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as the sale price filter to the shipping amount: one point and two
    ''' decimals when the caret is after it.
    ''' </summary>
    Private Sub FilterAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingAmountTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If ShippingAmountTextBox.Text.Contains(".") = True And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        If ShippingAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If ShippingAmountTextBox.SelectionStart > ShippingAmountTextBox.Text.IndexOf(".") = True Then
                If (ShippingAmountTextBox.Text.Length - ShippingAmountTextBox.Text.IndexOf(".")) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the GSTIN, then sets the state from AppUtilities.GetStateNameOrDefault, passing
    ''' the current state text as the fallback argument.
    ''' </summary>
    Private Sub NormalizeGstinAndState(sender As Object, e As EventArgs) Handles ClientGstinTextBox.Leave
        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper
        StateComboBox.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateComboBox.Text)
    End Sub

    Private Sub TrimAndFormatText(sender As Object, e As EventArgs) Handles ClientNameTextBox.Leave
        ClientNameTextBox.Text = AppUtilities.ToTitleCase(Trim(ClientNameTextBox.Text))
    End Sub

    ''' <summary>
    ''' Shows the area calculator link only for these five unit codes, and the comparison is
    ''' case-sensitive.
    ''' </summary>
    Private Sub ToggleAreaUnitVisibility(sender As Object, e As EventArgs) Handles UomComboBox.Leave
        If UomComboBox.Text = "SQY" OrElse UomComboBox.Text = "SQM" OrElse UomComboBox.Text = "SQF" OrElse UomComboBox.Text = "SQFT" OrElse UomComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checking the box shows the reference controls, selects the first reference type and clears
    ''' the number. Unchecking hides them and clears the number and its error icon.
    ''' </summary>
    Private Sub ReferenceCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ReferenceCheckBox.CheckedChanged
        If ReferenceCheckBox.Checked = True Then
            ReferenceComboBox.Visible = True
            ReferenceComboBox.SelectedIndex = 0
            ReferenceTextBox.Visible = True
            ReferenceTextBox.Text = ""
            ReferenceTypeLabel.Visible = True
            DocumentNumberLabel.Visible = True
            ReferenceComboBox.Focus()
        Else
            ReferenceComboBox.Visible = False
            ReferenceTextBox.Visible = False
            ReferenceTextBox.Text = ""
            DocumentRefErrorIcon.Visible = False
            ReferenceTypeLabel.Visible = False
            DocumentNumberLabel.Visible = False
        End If
    End Sub

    Private Sub OpenInvoiceDialog(sender As Object, e As EventArgs)
        ' DashboardForm is set before the modal dialog opens, so ReminderForm can read the document
        ' type and number while it is shown.
        DashboardForm.DocumentType = "INVOICE"
        DashboardForm.DocumentNumber = _alternateRedeemRate
        Dim dragger As New ReminderForm
        ' ShowDialog blocks here until ReminderForm closes.
        dragger.ShowDialog()
    End Sub

End Class
