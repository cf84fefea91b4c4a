' Fills the quotation form's client fields from the ClientRegister table and loads a saved
' quotation back into the form for editing, all through the shared SQL CE connection sqlceConn.
' Leaving the mobile box fills the client by mobile number. Leaving the name box checks the mobile
' and name pair and, when the mobile is not registered at all, offers to create the client in a
' transaction that also advances the client sequence in AppSettings. Loading a quotation reads its
' header, then the client's price category, then its line items into dtItems, which is bound to
' the grid, and it derives docStatus for the status label. Several methods open and close
' sqlceConn themselves, so they cannot run while it is open, but
' TvcInvoiceSearchItemToParticularsGrid expects the caller to have opened it.
Imports System.Data.SqlServerCe

Partial Public Class QuotationForm
    Inherits Form


    ''' <summary>
    ''' Receives the saved document's DocTaxMethod in TvcEditPopulateGridWithParticulars and stays
    ''' at the Integer default 0 when that column is null or no document has been loaded.
    ''' </summary>
    Dim vatMethod As Integer

    ''' <summary>
    ''' Set to True just before SelectCustomerForm is shown for a name that matches several clients.
    ''' It is Friend so the picker form can read it.
    ''' </summary>
    Friend isItemSearchFromTvc As Boolean
    ''' <summary>
    ''' Price category of the current client, taken through Val from PriceCategory, with 0 for null
    ''' or empty. It is only written when DashboardForm.UsePriceCategory is on, so with the feature
    ''' off it keeps whatever value it had.
    ''' </summary>
    Private priceCat As Integer
    ''' <summary>
    ''' Holds one of OPEN, OVERDUE, CLOSED or RECURRING once a quotation with ShowStatus set has
    ''' been loaded, and is passed to TvcEditShowDocumentStatusAction.
    ''' </summary>
    Private docStatus As String

    ''' <summary>
    ''' Acts only in registered-client mode. GetClientByMobile is read by position: 0 name, 1 state,
    ''' 2 GSTIN, 3 address, 4 price category, so the returned array must have at least five
    ''' elements.
    ''' </summary>
    Private Sub TvcMobileField_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMobile.Leave
        If RbClient.Checked = True Then
            Dim nmo() As String = BillingData.GetClientByMobile(Trim(TxtMobile.Text))
            ' The handler is detached while the name is set from code, so that
            ' CmbClient_SelectedIndexChanged does not run for a change the user did not make. It
            ' is attached again straight after.
            RemoveHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
            CmbClient.Text = nmo(0)
            AddHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
            CmbState.Text = nmo(1)
            TxtClientGstin.Text = nmo(2)
            TxtAddress.Text = nmo(3)

            'Price Category Modification
            If (My.Forms.DashboardForm.UsePriceCategory = True) Then
                ' An empty category gives 0. Otherwise Val reads the leading number, so "2" gives
                ' 2.
                If nmo(4) <> String.Empty Then
                    priceCat = Val(nmo(4))
                Else
                    priceCat = 0
                End If
            End If
            'Price Category Modification
        End If
    End Sub
    ''' <summary>
    ''' Runs only when both the mobile and the name are filled in registered-client mode. The name
    ''' is title-cased first so the database comparison uses the same form that would be stored. If
    ''' the exact pair exists, nothing more happens. If the mobile belongs to another name, a
    ''' warning is shown. If the mobile is unused, the user is offered a new client record.
    ''' </summary>
    Private Sub TvcNameField_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbClient.Leave
        If RbClient.Checked = True And Trim(TxtMobile.Text) <> "" And Trim(CmbClient.Text) <> "" Then
            CmbClient.Text = AppUtilities.ToTitleCase(Trim(CmbClient.Text))

            'Check for Mobile Number Duplicates
            sqlceConn.Open()
            Dim query As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim cmd As New SqlCeCommand(query, sqlceConn)
            cmd.Parameters.AddWithValue("MobileNo", Trim(TxtMobile.Text))
            cmd.Parameters.AddWithValue("FullName", Trim(CmbClient.Text))
            Dim reader As SqlCeDataReader = cmd.ExecuteReader
            If reader.Read() = False Then
                reader.Close()

                ' The exact pair was not found, so the second query checks whether the mobile
                ' alone is taken by any non-deleted client.
                query = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                cmd = New SqlCeCommand(query, sqlceConn)
                cmd.Parameters.AddWithValue("MobileNo", Trim(TxtMobile.Text))
                reader = cmd.ExecuteReader
                If reader.Read() = True Then
                    reader.Close()
                    sqlceConn.Close()

                    ' Focus is moved back to the name box before the warning so the user can
                    ' correct the name once the message is dismissed.
                    CmbClient.Focus()
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                reader.Close()
                sqlceConn.Close()

                'Open Client Profile Edit Form
                TvcCreateNewClient("NAME")
                'Open Client Profile Edit Form

            Else
                reader.Close()
                sqlceConn.Close()
            End If
            'Check for Mobile Number Duplicates
        End If
    End Sub

    ''' <summary>
    ''' Counts non-deleted clients whose name starts with the typed text; for example "Ra" matches
    ''' both "Ravi" and "Rahul". A count above 1 opens the picker, and a count of exactly 1 fills
    ''' the fields through an exact-name lookup. With a count of 1 from the prefix match, a partial
    ''' name such as "Ra" finds no exact row, so the fields stay as they were.
    ''' </summary>
    Private Sub TvcNameSearchResults()
        If Trim(CmbClient.Text) = "" Then Exit Sub

        ' Clears the item entry fields before searching.
        ClearItemFields()

        sqlceConn.Open()
        Dim query As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
        Dim cmd As New SqlCeCommand(query, sqlceConn)
        cmd.Parameters.AddWithValue("@SearchWord", Trim(CmbClient.Text) & "%")
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read = True Then
            If reader("Expr1") IsNot DBNull.Value Then
                If CInt(reader("Expr1").ToString) > 1 Then
                    ' PendingClientName is set before Show so the picker can use it. Show(Me) is
                    ' not modal, so this method returns at once and the picker finishes the
                    ' selection.
                    PendingClientName = Trim(CmbClient.Text)
                    isItemSearchFromTvc = True
                    My.Forms.SelectCustomerForm.Show(Me)
                    reader.Close()
                    sqlceConn.Close()
                    Exit Sub
                ElseIf CInt(reader("Expr1").ToString) = 1 Then
                    ' sqlceConn is still open here, as TvcInvoiceSearchItemToParticularsGrid
                    ' requires. The reader for the count is closed only after that call returns.
                    TvcInvoiceSearchItemToParticularsGrid(Trim(CmbClient.Text))
                End If
            End If
        Else
            reader.Close()
            sqlceConn.Close()
            Exit Sub
        End If
        reader.Close()
        sqlceConn.Close()
    End Sub

    ''' <summary>
    ''' Looks up by ClientId without a Deleted filter. A DBNull address, GSTIN or mobile blanks
    ''' its field, and any other DBNull column leaves its field unchanged.
    ''' </summary>
    Friend Sub TvcInvoiceSearchItemIdFields(ByVal IdField As String)
        If IdField = "" Then Exit Sub

        sqlceConn.Open()
        Dim query As String = "select FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where ClientId = @Id"
        Dim cmd As New SqlCeCommand(query, sqlceConn)
        cmd.Parameters.AddWithValue("Id", IdField)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read = True Then

            If reader("FullName") IsNot DBNull.Value Then
                ' The handler is detached for the same reason as in TvcMobileField_LostFocus.
                RemoveHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
                CmbClient.Text = reader("FullName").ToString
                AddHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
            End If
            If reader("Address") IsNot DBNull.Value Then
                TxtAddress.Text = reader("Address").ToString
            Else
                TxtAddress.Text = ""
            End If
            If reader("GSTIN") IsNot DBNull.Value Then
                TxtClientGstin.Text = reader("GSTIN").ToString
            Else
                TxtClientGstin.Text = ""
            End If
            If reader("MobileNo") IsNot DBNull.Value Then
                TxtMobile.Text = reader("MobileNo").ToString
            Else
                TxtMobile.Text = ""
            End If
            If reader("State") IsNot DBNull.Value Then
                CmbState.Text = reader("State").ToString
            End If

            'Price Category Modification
            If (My.Forms.DashboardForm.UsePriceCategory = True) Then
                If reader("PriceCategory") IsNot DBNull.Value Then
                    priceCat = Val(reader("PriceCategory"))
                Else
                    priceCat = 0
                End If
            End If
            'Price Category Modification

        End If
        reader.Close()
        sqlceConn.Close()
    End Sub
    ''' <summary>
    ''' Fills the client fields from the first non-deleted client whose FullName equals itemName
    ''' exactly. It neither opens nor closes sqlceConn, so the caller must hold it open.
    ''' CmbClient.Text is set with its SelectedIndexChanged handler still attached, and the price
    ''' label is refreshed even when no row matched.
    ''' </summary>
    Friend Sub TvcInvoiceSearchItemToParticularsGrid(ByVal itemName As String)
        If itemName = "" Then Exit Sub

        Dim query As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State, PriceCategory from ClientRegister where FullName = @Name and Deleted = 0"
        Dim cmd As New SqlCeCommand(query, sqlceConn)
        cmd.Parameters.AddWithValue("Name", itemName)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read = True Then

            If reader("FullName") IsNot DBNull.Value Then
                CmbClient.Text = reader("FullName").ToString
            End If
            If reader("Address") IsNot DBNull.Value Then
                TxtAddress.Text = reader("Address").ToString
            Else
                TxtAddress.Text = ""
            End If
            If reader("GSTIN") IsNot DBNull.Value Then
                TxtClientGstin.Text = reader("GSTIN").ToString
            Else
                TxtClientGstin.Text = ""
            End If
            If reader("MobileNo") IsNot DBNull.Value Then
                TxtMobile.Text = reader("MobileNo").ToString
            Else
                TxtMobile.Text = ""
            End If
            If reader("State") IsNot DBNull.Value Then
                CmbState.Text = reader("State").ToString
            End If

            'Price Category Modification
            If (My.Forms.DashboardForm.UsePriceCategory = True) Then
                If reader("PriceCategory") IsNot DBNull.Value Then
                    priceCat = Val(reader("PriceCategory"))
                Else
                    priceCat = 0
                End If
            End If
            'Price Category Modification

        End If
        reader.Close()
        RefreshPriceLevelLabel()
    End Sub

    ''' <summary>
    ''' Guarded by the "customer"/"Add" right and a Yes/No confirmation. On No, triggerPoint "NAME"
    ''' or "MOBILE" decides which box gets focus back, and any other value moves focus nowhere. The
    ''' new client's id is built from AppSettings.ClientSeq and ClientIDFormat, the sequence is
    ''' advanced, and the client row is inserted, all in one transaction.
    ''' </summary>
    Private Sub TvcCreateNewClient(ByVal triggerPoint As String)
        'Permission Check
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'Permission Check

        If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            If triggerPoint = "NAME" Then
                CmbClient.Focus()
            End If
            If triggerPoint = "MOBILE" Then
                TxtMobile.Focus()
            End If
            Exit Sub
        End If

        Dim ClientId As String = String.Empty
        Dim clientSeq As String = String.Empty
        Dim query As String = String.Empty
        sqlceConn.Open()
        ' The sequence update and the insert share this transaction. A failure in either step
        ' rolls both back, so a sequence number is used up only when the client row is actually
        ' stored.
        Dim sqlTrans As SqlCeTransaction = sqlceConn.BeginTransaction

        Using command As New SqlCeCommand
            command.Transaction = sqlTrans
            command.Connection = sqlceConn
            command.CommandType = CommandType.Text
            command.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
            Using reader As SqlCeDataReader = command.ExecuteReader
                If reader.Read = True Then
                    ' Both settings must be non-null. Otherwise the transaction is rolled back and
                    ' creation stops with a settings error.
                    If reader("ClientSeq") IsNot DBNull.Value AndAlso reader("ClientIDFormat") IsNot DBNull.Value Then
                        'Enters here when client seq format is available in application profile
                        ClientId = TemplateFormatter.ExpandTemplate(reader("ClientSeq"), reader("ClientIDFormat"), False, Now())
                        ' The next value is stored as text. For example, ClientSeq 41 expands the
                        ' id with 41 and writes "42" back.
                        clientSeq = CStr(CInt(reader("ClientSeq")) + 1)
                    Else
                        ' The reader is closed before the rollback. When the rollback itself
                        ' fails, the method exits with the generic error and the connection is
                        ' left as it is.
                        reader.Close()
                        Try
                            sqlTrans.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                        Exit Sub
                    End If
                Else
                    reader.Close()
                    Try
                        sqlTrans.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")
                    Exit Sub
                End If
            End Using
        End Using
        query = String.Empty
        ' The UPDATE has no WHERE clause, so the new sequence is written to every AppSettings row,
        ' while the read above used only the first row returned.
        query = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
        Using command As New SqlCeCommand
            command.Transaction = sqlTrans
            command.Connection = sqlceConn
            command.CommandType = CommandType.Text
            command.CommandText = query
            command.Parameters.AddWithValue("@ClientSeq", clientSeq)
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch exx As Exception
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 3")
                Exit Sub
            End Try
        End Using
        query = String.Empty
        ' Only the id, dates, name, mobile, status and creator are written. Address, GSTIN, state
        ' and price category are not set by this insert.
        query += "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
        query += "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"
        Using command As New SqlCeCommand
            command.Transaction = sqlTrans
            command.Connection = sqlceConn
            command.CommandType = CommandType.Text
            command.CommandText = query

            With command
                .Parameters.AddWithValue("@ClientId", ClientId)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                ' RegDate keeps only the date part, while CreatedOn below keeps the full
                ' timestamp.
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@FullName", Trim(CmbClient.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(TxtMobile.Text))
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()
            End With
            Try
                command.ExecuteNonQuery()
                ' CommitMode.Immediate flushes the commit to the database file at once. On this
                ' success path the connection is closed here, inside the Try.
                sqlTrans.Commit(CommitMode.Immediate)
                sqlceConn.Close()
            Catch ex As Exception
                Try
                    sqlTrans.Rollback()
                Catch exx As Exception
                    DatabaseLogging.LogEvent(exx.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If sqlceConn.State = ConnectionState.Open Then sqlceConn.Close()
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 4")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns the ClientId of the first non-deleted client matching both mobile and full name
    ''' exactly. It returns an empty string when there is no match or the id is null. It opens and
    ''' closes sqlceConn itself.
    ''' </summary>
    Public Function TvcGetSelectedClientIdWithFullNameAndMobile(ByVal fullName As String, ByVal mobile As String)
        sqlceConn.Open()
        Dim AccountId As String = String.Empty
        Dim query As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim cmd As New SqlCeCommand(query, sqlceConn)
        cmd.Parameters.AddWithValue("@MobileNo", mobile)
        cmd.Parameters.AddWithValue("@FullName", fullName)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read = True Then
            If reader("ClientId") IsNot DBNull.Value Then
                AccountId = reader("ClientId").ToString
            Else
                AccountId = String.Empty
            End If
        Else
            AccountId = String.Empty
        End If
        reader.Close()
        sqlceConn.Close()
        Return AccountId
    End Function

    ''' <summary>
    ''' Loads quotation qId into the form for editing. A blank id shows an error and closes the
    ''' form. The header row sets the type, dates, client, shipping, discount, reference and status,
    ''' then the client's price category is read, then the non-deleted line items are appended to
    ''' dtItems and bound to the grid.
    ''' </summary>
    Private Sub TvcEditPopulateGridWithParticulars(ByVal qId As String)
        If qId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            Exit Sub
        End If
        sqlceConn.Open()
        Dim query As String
        Dim reader As SqlCeDataReader
        Dim invoiceType As String = String.Empty
        Dim invoiceNo As String = String.Empty
        Dim customerName As String = String.Empty
        Dim customerAccountId As String = String.Empty


        query = "Select * from QuotationRegister where Id = @Id"
        Dim commandString As New SqlCeCommand(query, sqlceConn)
        commandString.Parameters.AddWithValue("Id", qId)
        reader = commandString.ExecuteReader()
        If reader.Read() = True Then

            If (reader("QuotationType") IsNot DBNull.Value) Then
                ' FindStringExact returns -1 for an unknown type, which clears the selection. The
                ' combo is then disabled so the type cannot change on an existing quotation.
                CmbType.SelectedIndex = CmbType.FindStringExact(reader("QuotationType"))
                CmbType.Enabled = False
                invoiceType = reader("QuotationType").ToString
            End If
            If (reader("QuotationNo") IsNot DBNull.Value) Then
                invoiceNo = reader("QuotationNo").ToString
                _pendingQuoteNo = invoiceNo
            End If
            If (reader("TranDate") IsNot DBNull.Value) Then
                DtpDate.Value = reader("TranDate")
                ' The picker is limited to 30 days before and 365 days after the stored date. A
                ' quotation dated on day D can be moved from D-30 to D+365.
                DtpDate.MinDate = AppUtilities.AddDaysTo(reader("TranDate"), -30)
                DtpDate.MaxDate = AppUtilities.AddDaysTo(reader("TranDate"), 365)
            End If
            If (reader("MobileNo") IsNot DBNull.Value) Then
                TxtMobile.Text = reader("MobileNo").ToString
            End If
            ' A non-null AccountId marks a registered client, so the name goes into CmbClient with
            ' its handler detached. Otherwise the quotation is treated as a guest and the name
            ' goes into TxtClient.
            If (reader("AccountId") IsNot DBNull.Value) Then
                customerAccountId = reader("AccountId").ToString
                RbClient.Checked = True

                If (reader("ClientName") IsNot DBNull.Value) Then
                    RemoveHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
                    CmbClient.Text = reader("ClientName").ToString
                    AddHandler CmbClient.SelectedIndexChanged, AddressOf CmbClient_SelectedIndexChanged
                    customerName = reader("ClientName").ToString
                End If

            Else
                RbGuest.Checked = True

                If (reader("ClientName") IsNot DBNull.Value) Then
                    TxtClient.Text = reader("ClientName").ToString
                    customerName = reader("ClientName").ToString
                End If

            End If
            If (reader("State") IsNot DBNull.Value) Then
                CmbState.Text = reader("State").ToString
            End If
            If (reader("Address") IsNot DBNull.Value) Then
                TxtAddress.Text = reader("Address").ToString
            End If
            If (reader("ClientGSTIN") IsNot DBNull.Value) Then
                TxtClientGstin.Text = reader("ClientGSTIN").ToString
            End If
            If (reader("DeliveryTerms") IsNot DBNull.Value) Then
                TxtDeliveryTerms.Text = reader("DeliveryTerms").ToString
            End If
            If (reader("Remarks") IsNot DBNull.Value) Then
                TxtRemarks.Text = reader("Remarks").ToString
            End If
            If (reader("ValidTill") IsNot DBNull.Value) Then
                ValidTillPicker.Value = reader("ValidTill")
            End If

            ' Shipping is switched on only when an amount was stored, and the tax rate is read
            ' only in that case.
            If (reader("ShippingAmt") IsNot DBNull.Value) Then
                ChkShipping.Checked = True
                TxtShippingAmt.Text = reader("ShippingAmt").ToString

                If (reader("ShippingTaxRate") IsNot DBNull.Value) Then
                    ShippingTaxCombo.Text = reader("ShippingTaxRate").ToString
                End If

            End If

            If (reader("DiscountAmt") IsNot DBNull.Value) Then
                ' OnTotalsRefresh is detached while the saved discount is written, so totals are
                ' not recalculated from a half-loaded form before the line items are in place.
                RemoveHandler DiscountAllAmountBox.TextChanged, AddressOf OnTotalsRefresh
                ApplyDiscountCheck.Checked = True
                DiscountAllAmountBox.Text = reader("DiscountAmt").ToString
                AddHandler DiscountAllAmountBox.TextChanged, AddressOf OnTotalsRefresh
            End If

            If (reader("DocReference") IsNot DBNull.Value) Then
                ReferenceCheck.Checked = True
                ReferenceCombo.SelectedItem = reader("DocReference").ToString

                If (reader("DocReferenceNo") IsNot DBNull.Value) Then
                    ReferenceBox.Text = reader("DocReferenceNo").ToString
                End If

            End If

            If (reader("DocTaxMethod") IsNot DBNull.Value) Then
                vatMethod = reader("DocTaxMethod")
            End If

            ' VariableDefaultDiscount is taken from the ShippingCessRate column. When that is null
            ' and the variable holds nothing, Defaults.DefaultDiscount is used instead.
            If (reader("ShippingCessRate") IsNot DBNull.Value) Then
                VariableDefaultDiscount = reader("ShippingCessRate").ToString
            End If
            If VariableDefaultDiscount = String.Empty Or VariableDefaultDiscount = "" Then
                VariableDefaultDiscount = Defaults.DefaultDiscount
            End If

            ' Status is derived only when ShowStatus is set. Closed takes priority and hides the
            ' Recurring, Save and Print buttons, then recurring, then ValidTill before today gives
            ' OVERDUE, and otherwise OPEN. For example, a quotation that is neither closed nor
            ' recurring and has ValidTill of yesterday shows OVERDUE. These reads expect the flag
            ' columns and ValidTill to be non-null.
            If reader("ShowStatus") = True Then
                If reader("isClosed") = True Then
                    docStatus = "CLOSED"
                    RecurringButton.Visible = False
                    SaveButton.Visible = False
                    PrintButton.Visible = False
                Else
                    If reader("isRecurring") = True Then
                        docStatus = "RECURRING"
                        RecurringButton.Visible = True
                    Else
                        If CDate(reader("ValidTill")) < Now.Date Then
                            docStatus = "OVERDUE"
                            RecurringButton.Visible = True
                        Else
                            docStatus = "OPEN"
                            RecurringButton.Visible = True
                        End If
                    End If
                End If
                TvcEditShowDocumentStatusAction(docStatus)
            End If

            ' The title combines the client name, number and type. Any of them that was null stays
            ' empty in the title.
            Me.Text = customerName & " (Quotation No.: " & invoiceNo & ", Type : " & invoiceType & ") - Quotation Details"
        End If
        reader.Close()

        'Price Category Modification
        If customerAccountId <> String.Empty And My.Forms.DashboardForm.UsePriceCategory = True Then
            query = "Select PriceCategory from ClientRegister where ClientId = @ClientId"
            commandString = New SqlCeCommand(query, sqlceConn)
            commandString.Parameters.AddWithValue("ClientId", customerAccountId)
            reader = commandString.ExecuteReader()
            If reader.Read() Then
                If reader("PriceCategory") IsNot DBNull.Value Then
                    priceCat = Val(reader("PriceCategory"))
                Else
                    priceCat = 0
                End If
            End If
            reader.Close()

            RefreshPriceLevelLabel()
        End If
        'Price Category Modification

        query = "SELECT * from QuotationParticulars where QuotTranId = @Id and Deleted = 0 Order By Id ASC"
        ' Items are read in ascending Id order, so the serial numbers given by counter follow the
        ' order in which the lines were stored.
        Dim dt As New DataTable
        ' Line items are read through a separate connection built from connectionString. The
        ' adapter opens and closes it on its own, while sqlceConn stays open until the next line.
        Using connection As New SqlCeConnection(connectionString)
            Using particularsCommand As New SqlCeCommand(query, connection)
                particularsCommand.Parameters.AddWithValue("@Id", qId)
                Using adapter As New SqlCeDataAdapter(particularsCommand)
                    adapter.Fill(dt)
                End Using
            End Using
        End Using
        sqlceConn.Close()

        ' Serial number shown in the first column, starting at 1.
        Dim counter As Integer = 1
        Dim itemId, itemName, unit, qty, salePrice, amount, discount, cgstRate, sgstRate, igstRate, description, uiTvcName As String
        Dim mrp, cessRate, uiUoM, uiQty As String
        itemId = String.Empty
        itemName = String.Empty
        unit = String.Empty
        qty = String.Empty
        salePrice = String.Empty
        discount = String.Empty
        amount = String.Empty
        cgstRate = String.Empty
        sgstRate = String.Empty
        igstRate = String.Empty
        description = String.Empty
        uiTvcName = String.Empty
        mrp = String.Empty
        cessRate = String.Empty
        uiUoM = String.Empty
        uiQty = String.Empty
        ' Rows are appended to dtItems without clearing it first, so it is expected to be empty
        ' when a quotation is loaded. The values passed to Rows.Add must follow dtItems' column
        ' order.
        For Each drow As DataRow In dt.Rows
            itemId = String.Empty
            itemName = String.Empty
            unit = String.Empty
            qty = String.Empty
            salePrice = String.Empty
            discount = String.Empty
            amount = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            description = String.Empty
            uiTvcName = String.Empty
            mrp = String.Empty
            cessRate = String.Empty
            uiUoM = String.Empty
            uiQty = String.Empty

            itemId = drow("ItemId").ToString
            itemName = drow("ItemName").ToString
            unit = drow("Unit").ToString
            qty = drow("Qty").ToString
            salePrice = drow("SalePrice").ToString
            discount = drow("Discount").ToString
            amount = drow("Amount").ToString
            cgstRate = drow("CGSTRate").ToString
            sgstRate = drow("SGSTRate").ToString
            igstRate = drow("IGSTRate").ToString
            description = drow("Description").ToString
            mrp = drow("MRP").ToString
            cessRate = drow("CessRate").ToString
            uiUoM = drow("UIUoM").ToString
            uiQty = drow("UIQty").ToString

            ' A null or empty display unit falls back to the stock unit. The same rule applies to
            ' the display quantity below.
            If drow("UIUoM") Is DBNull.Value Then
                uiUoM = unit
            Else
                If drow("UIUoM").ToString = "" Then
                    uiUoM = unit
                End If
            End If

            If drow("UIQty") Is DBNull.Value Then
                uiQty = qty
            Else
                If drow("UIQty").ToString = "" Then
                    uiQty = qty
                End If
            End If

            ' Without a description the item name is shown alone. With one, the description is
            ' added on a new line when ShowBarcode is on, and otherwise only when
            ' IsPrintDescEnabled is true for that item.
            If description = "" Then
                uiTvcName = itemName
            Else
                If Defaults.ShowBarcode = True Then
                    uiTvcName = itemName & Environment.NewLine & description
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                        uiTvcName = itemName
                    Else
                        uiTvcName = itemName & Environment.NewLine & description
                    End If
                End If
            End If

            ' ItemId and SalePrice go through CInt and CDec, so they must hold numbers, whereas
            ' MRP goes through Val first. An empty MRP gives Val("") = 0 and is stored as 0.
            dtItems.Rows.Add(counter, CInt(itemId), itemName, unit, qty, CDec(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, uiTvcName, CDec(Val(mrp)), cessRate, uiUoM, uiQty)

            counter += 1
        Next

        ' The grid is bound only after all rows are added. ApplyTaxModeColumns runs after binding
        ' so it can act on the grid's generated columns.
        DataGridView1.DataSource = dtItems
        DataGridView1.ClearSelection()

        ApplyTaxModeColumns()
    End Sub

    ''' <summary>
    ''' The label is hidden first, so any mode other than the four named ones leaves it invisible.
    ''' Each known mode shows its text in white on its own colour: green, orange, red or teal.
    ''' </summary>
    Private Sub TvcEditShowDocumentStatusAction(ByVal mode As String)
        DocStatusLabel.Visible = False
        Select Case mode
            Case "OPEN"
                DocStatusLabel.Visible = True
                DocStatusLabel.Text = "OPEN"
                DocStatusLabel.BackColor = Color.Green
                DocStatusLabel.ForeColor = Color.White
            Case "OVERDUE"
                DocStatusLabel.Visible = True
                DocStatusLabel.Text = "OVERDUE"
                DocStatusLabel.BackColor = Color.Orange
                DocStatusLabel.ForeColor = Color.White
            Case "CLOSED"
                DocStatusLabel.Visible = True
                DocStatusLabel.Text = "CLOSED"
                DocStatusLabel.BackColor = Color.Red
                DocStatusLabel.ForeColor = Color.White
            Case "RECURRING"
                DocStatusLabel.Visible = True
                DocStatusLabel.Text = "RECURRING"
                DocStatusLabel.BackColor = Color.Teal
                DocStatusLabel.ForeColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Hides the placeholder label over the description box once that box gets focus. Nothing in
    ''' this file shows the label again.
    ''' </summary>
    Private Sub HidePlaceholderOnFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub
End Class
