' Adds a new customer from the credit-note form, loads a sale invoice into the form, and filters
' keystrokes and hint labels for the item-entry controls. Creating a customer uses one
' SqlCeTransaction on the shared _connection. It reads the client sequence and ID template from
' AppSettings, writes back the next sequence number, inserts the ClientRegister row, and commits.
' Loading an invoice fills the header controls from SaleInvoices, may read TCS and reward points,
' closes the connection, and then passes the invoice id to LoadProducts. Each method here that
' calls _connection.Open needs the connection closed on entry, because ADO.NET refuses to open a
' connection that is already open.
Imports System.Data.SqlServerCe

Partial Public Class CreditNoteForm
    Inherits Form

    ''' <summary>
    ''' ky chooses which control gets focus back when the user declines: "NAME" refocuses
    ''' ClientComboBox, "MOBILE" refocuses MobileTextBox, and any other value refocuses nothing. The
    ''' rights check runs before the confirmation prompt, so a user without rights is never asked.
    ''' </summary>
    Private Sub SaveNewCustomer(ByVal ky As String)
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to create new customer account?",
            "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            If ky = "NAME" Then ClientComboBox.Focus()
            If ky = "MOBILE" Then MobileTextBox.Focus()
            Exit Sub
        End If

        Dim clientId As String = String.Empty
        Dim nextSeq As String = String.Empty
        Dim sqlQuery As String = String.Empty
        ' From here the sequence read, the sequence update and the insert share trans. Each
        ' failure branch below tries to roll back before returning, so a bumped ClientSeq does not
        ' outlive a failed insert.
        _connection.Open()
        Dim trans As SqlCeTransaction
        trans = _connection.BeginTransaction
        Using gblcmd As New SqlCeCommand
            gblcmd.Transaction = trans
            gblcmd.Connection = _connection
            gblcmd.CommandType = CommandType.Text
            ' Only the first row returned is used; AppSettings is treated as a single-row settings
            ' table.
            gblcmd.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
            Try
            Using gbldr As SqlCeDataReader = gblcmd.ExecuteReader
                If gbldr.Read = True Then
                    If Not gbldr("ClientSeq") Is DBNull.Value And
                        Not gbldr("ClientIDFormat") Is DBNull.Value Then
                        ' The id is expanded from the current sequence, and the stored sequence
                        ' then moves one ahead. For example, ClientSeq 41 builds this customer's
                        ' id from 41, and AppSettings is updated to 42 for the next customer.
                        clientId = TemplateFormatter.ExpandTemplate(gbldr("ClientSeq"), gbldr("ClientIDFormat"), False, Now)
                        ' nextSeq is a String, so the integer sum is implicitly converted to text,
                        ' for example "42", and passed to the UPDATE in that form.
                        nextSeq = CInt(gbldr("ClientSeq")) + 1
                    Else
                        ' Either setting being NULL means no id can be built, so the save is
                        ' abandoned before anything is written.
                        gbldr.Close()
                        Try
                            trans.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                        Exit Sub
                    End If
                Else
                    ' No AppSettings row at all is handled the same way as NULL settings.
                    gbldr.Close()
                    Try
                        trans.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")
                    Exit Sub
                End If
            End Using
            Catch exRead As Exception
                ' Reached for any exception while reading or converting the settings, such as a
                ' ClientSeq that CInt cannot convert. If the rollback itself fails, only the
                ' rollback error is logged and shown.
                Try
                    trans.Rollback()
                Catch exRb As Exception
                    DatabaseLogging.LogEvent(exRb.ToString.Substring(0, 250), "Error", "Client Profile Save 0 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(exRead.ToString.Substring(0, 250), "Error", "Client Profile Save 0")
                Exit Sub
            End Try
        End Using
        sqlQuery = String.Empty
        ' The statement has no WHERE clause, so every AppSettings row receives the new sequence,
        ' which matches the single-row read above.
        sqlQuery = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
        Using gblcmdi As New SqlCeCommand
            gblcmdi.Transaction = trans
            gblcmdi.Connection = _connection
            gblcmdi.CommandType = CommandType.Text
            gblcmdi.CommandText = sqlQuery
            gblcmdi.Parameters.AddWithValue("@ClientSeq", nextSeq)
            Try
                gblcmdi.ExecuteNonQuery()
            Catch ex1 As Exception
                Try
                    trans.Rollback()
                Catch ex2 As Exception
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 3")
                Exit Sub
            End Try
        End Using
        sqlQuery = String.Empty
        ' RegDate gets only today's date at midnight, while CreatedOn gets the full current time.
        ' Name and mobile are trimmed here, and FindClientId compares both exactly, so the same
        ' trimming must be applied wherever a lookup is made.
        sqlQuery += "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
        sqlQuery += "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"
        Using gblcmdi1 As New SqlCeCommand
            gblcmdi1.Transaction = trans
            gblcmdi1.Connection = _connection
            gblcmdi1.CommandType = CommandType.Text
            gblcmdi1.CommandText = sqlQuery
            With gblcmdi1
                .Parameters.AddWithValue("@ClientId", clientId)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With
            Try
                gblcmdi1.ExecuteNonQuery()
                ' The commit happens only after both the sequence update and the insert succeed.
                ' CommitMode.Immediate makes SQL Server Compact flush the change to the database
                ' file at commit time.
                trans.Commit(CommitMode.Immediate)
                _connection.Close()
            Catch ex3 As Exception
                Try
                    trans.Rollback()
                Catch ex4 As Exception
                    DatabaseLogging.LogEvent(ex4.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then _connection.Close()
                DatabaseLogging.LogEvent(ex3.ToString.Substring(0, 250), "Error", "Client Profile Save 4")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Finds a customer by exact match on both mobile number and full name, ignoring rows whose
    ''' Deleted flag is set. It returns the ClientId of the first row read, or an empty string when
    ''' nothing matches or the id is NULL. The query sets no order, so when several rows match,
    ''' which one is returned is not defined. The function declares no return type, so callers
    ''' receive an Object that holds a String.
    ''' </summary>
    Function FindClientId(ByVal FullName As String, ByVal Mobile As String)
        _connection.Open()
        Dim custid As String = String.Empty
        Dim GetProductQuery As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim cmd As New SqlCeCommand(GetProductQuery, _connection)
        cmd.Parameters.AddWithValue("@MobileNo", Mobile)
        cmd.Parameters.AddWithValue("@FullName", FullName)

        Dim gbldr As SqlCeDataReader
        gbldr = cmd.ExecuteReader
        If gbldr.Read = True Then
            If Not gbldr("ClientId") Is DBNull.Value Then
                custid = gbldr("ClientId").ToString
            Else
                custid = String.Empty
            End If
        Else
            custid = String.Empty
        End If
        gbldr.Close()
        _connection.Close()

        Return custid
    End Function


    ''' <summary>
    ''' The three hint handlers below together make DescriptionLabel act as a placeholder over
    ''' ProductDescriptionTextBox.
    ''' </summary>
    Private Sub HideDescriptionHint(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub UpdateDescriptionHintVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.LostFocus
        ' The text is trimmed here, so a whitespace-only description shows the hint again on
        ' leaving. ToggleDescriptionHint does not trim, so typing a space hides the hint.
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub HideHintAndFocusDescription(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionTextBox.Focus()
    End Sub

    Private Sub ToggleDescriptionHint(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.TextChanged
        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' In decimal mode the box accepts digits, control keys such as backspace, and one dot, with up
    ''' to three decimal places. "12.34" gives length 5 minus dot index 2, which is 3, so one more
    ''' digit is allowed. "12.345" gives 4, so the next digit is refused. The caret position is not
    ''' checked, so once three decimals exist, digit keys are refused anywhere in the box.
    ''' </summary>
    Private Sub QuantityBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If
            If QuantityBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If QuantityBox.Text.Contains(".") Then
                If Char.IsNumber(e.KeyChar) Then
                    Dim dcml As Integer = QuantityBox.Text.Length - QuantityBox.Text.IndexOf(".")
                    If dcml = 4 Then e.Handled = True
                End If
            End If
        Else
            ' When decimal quantities are off, only digits and control keys pass, so whole
            ' quantities only.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digits and control keys only; this handler does not limit the length.
    ''' </summary>
    Private Sub RestrictDigitsKeyPress(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Allows one dot and two decimal places, counted only when the caret is to the right of the
    ''' dot. For "10.50", length 5 minus dot index 2 is 3, so a digit after the dot is refused. With
    ''' the caret before the dot, a digit is still accepted, which can give "100.50".
    ''' </summary>
    Private Sub SalePriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If SalePriceBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If SalePriceBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If SalePriceBox.SelectionStart > SalePriceBox.Text.IndexOf(".") Then
                    Dim dcml As Integer = SalePriceBox.Text.Length - SalePriceBox.Text.IndexOf(".")
                    If dcml = 3 Then e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub FormatGstinOnLeave(sender As Object, e As EventArgs) Handles ClientGstinTextBox.Leave
        ' The GSTIN is uppercased before the state lookup. The current state text is passed as the
        ' fallback, so an unrecognised GSTIN leaves the state unchanged.
        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper
        StateComboBox.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateComboBox.Text)
    End Sub

    Private Sub FormatPartyName(sender As Object, e As EventArgs) Handles ClientTextBox.Leave
        ' ClientTextBox holds the guest name. It is trimmed and title-cased whenever it loses
        ' focus.
        ClientTextBox.Text = AppUtilities.ToTitleCase(Trim(ClientTextBox.Text))
    End Sub

    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        ' The note type and NoteId reach ReminderForm through these DashboardForm properties, so
        ' they must be set before the dialog is shown.
        My.Forms.DashboardForm.DocumentType = "CREDIT NOTE"
        My.Forms.DashboardForm.DocumentNumber = NoteId
        Dim frmcredit As New ReminderForm
        frmcredit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disposes these controls and tables; none of them may be used after this call.
    ''' </summary>
    Private Sub ReleaseResources()
        ClientComboBox.Dispose()
        ProductNameCombo.Dispose()
        ItemsTable.Dispose()
        SummaryTable.Dispose()
    End Sub

    Private Sub HandleShortcutKeys(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' When the form was opened from the credit-note search form, that form is focused
            ' before this one closes, so the user returns to the search.
            If Not Me.Owner Is Nothing Then
                If Me.Owner.Name = "frmsearchcreditnotes" Then
                    My.Forms.CreditNoteSearchForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            ItemsGrid.Focus()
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
            ' Controls are matched by their Name string, so these literals must follow any change
            ' to the controls' Name properties. Enter in any listed item field adds the current
            ' line.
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
                    ' While the flag is set, this Enter only clears it and adds nothing, and
                    ' e.Handled stays False. The next Enter adds the item.
                    If ItemTaxListClosed Then
                        ItemTaxListClosed = False
                    Else
                        AddButton.PerformClick()
                        e.Handled = True
                    End If
                Case "cmbcess"
                    ' Uses the same one-Enter skip as the item tax box, driven by CessListClosed.
                    If CessListClosed Then
                        CessListClosed = False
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
    ''' Uses the same one-dot, two-decimal, caret-aware rule as SalePriceBox_KeyPress.
    ''' </summary>
    Private Sub ProductDiscountTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ProductDiscountTextBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") Then
                    Dim dcml As Integer = ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".")
                    If dcml = 3 Then e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub ShowClientBalance(ClId As String)
        ' The balance is fetched for the "CLIENT" account type and shown to two decimals after the
        ' currency symbol. Setting IsCalculated lets the two TextChanged handlers below hide the
        ' label, so a balance is not left showing after the client or mobile changes.
        ClientInfoLabel.Text = "A/c Balance : " + Defaults.CurrencySymbol + " " + Format(BillingData.GetAccountBalance(ClId, "CLIENT"), "0.00")
        ClientInfoLabel.Visible = True
        IsCalculated = True
    End Sub

    Private Sub HideBalanceOnMobileChanged(sender As Object, e As EventArgs) Handles MobileTextBox.TextChanged
        If IsCalculated Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub HideBalanceOnClientChanged(sender As Object, e As EventArgs) Handles ClientComboBox.TextChanged
        If IsCalculated Then
            ClientInfoLabel.Visible = False
        End If
    End Sub


    Private Sub CheckCreditAmount(sender As Object, e As EventArgs)
        ' Runs only when both a product and a price are entered. Focus moves to the discount box
        ' first, and the calculator opens only for a positive price, as a modal dialog owned by
        ' this form.
        If Trim(ProductNameCombo.Text) <> "" And Trim(SalePriceBox.Text) <> "" Then
            ProductDiscountTextBox.Focus()

            If Val(SalePriceBox.Text) > 0 Then
                My.Forms.DashboardForm.DocumentNumber = "Credit Note"
                Dim discountForm As New DiscountCalculatorForm
                discountForm.ShowDialog(Me)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Converts a discount amount into a percentage of the sale price. A value of 30 on a price of
    ''' 200 gives 30 / 200 × 100, shown as "15.00". Nothing changes when the value is blank, the
    ''' price is blank or zero, or the value is not below the price. Val reads only the leading
    ''' numeric part, so non-numeric text counts as 0.
    ''' </summary>
    Friend Sub UpdateDiscountPercent(ByVal value As String)

        If Trim(value) <> "" And Trim(SalePriceBox.Text) <> "" Then
            If (Val(SalePriceBox.Text) > 0) AndAlso (Val(value) < (Val(SalePriceBox.Text))) Then
                Dim discPerc As Decimal = 0
                discPerc = CType(Val(value) / Val(SalePriceBox.Text) * 100, Decimal)
                ProductDiscountTextBox.Text = Format(discPerc, "0.00")
            End If
        End If
    End Sub

    Private Sub OpenItemCreditDialog(sender As Object, e As EventArgs)
        ' Opens only for the type at index 1 with a product entered. Val of a blank price is 0, so
        ' the check at the next step also passes when no price is entered.
        If Trim(ProductNameCombo.Text) <> "" And TypeComboBox.SelectedIndex = 1 Then
            SalePriceBox.Focus()

            If Val(SalePriceBox.Text) >= 0 Then
                My.Forms.DashboardForm.DocumentType = Trim(ProductNameCombo.Text)
                My.Forms.DashboardForm.DocumentNumber = "Credit Note"
                Dim priceForm As New SalePriceForm
                priceForm.ShowDialog(Me)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the sale price from ini. When prsumincl is True and prini holds a rate, ini is treated
    ''' as tax-inclusive and the tax is taken out. For example, ini 118 with prini 18 gives a rate
    ''' of 1.18 and a price of 100.00. Otherwise ini is copied as a plain decimal. Nothing happens
    ''' when no product is chosen or ini is blank.
    ''' </summary>
    Friend Sub ApplyAmountValue(ByVal ini As String, ByVal prini As String, ByVal prsumincl As Boolean)
        If ProductNameCombo.Text <> "" Then
            If Trim(ini) <> "" Then
                If prsumincl = True Then
                    If Not prini = "" Then
                        Dim rate As Decimal = CDec(prini) / 100
                        rate = rate + 1
                        Dim unitprice As Decimal = CDec(Val(ini)) / rate
                        SalePriceBox.Text = AppUtilities.FormatAmount(Format(unitprice, "0.00"))
                    Else
                        SalePriceBox.Text = CDec(Val(ini))
                    End If
                Else
                    SalePriceBox.Text = CDec(Val(ini))
                End If
            End If
        End If
    End Sub

    Private Sub LoadInvoice(CrediNo As String, Load As String)
        ' An empty key cannot identify an invoice, so the form closes instead of showing a blank
        ' note.
        If CrediNo = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        ' The item table is emptied first, so lines from a previous invoice never mix with those
        ' loaded later by LoadProducts.
        ItemsTable.Clear()
        UpdateTaxControls()

        _connection.Open()
        Dim GetProductQuery As String
        ' "INVOICE ID" searches by the primary Id; any other value searches by InvoiceNo.
        If Load = "INVOICE ID" Then
            GetProductQuery = "Select * from SaleInvoices where Id = @Id ORDER BY ID DESC"
        Else
            GetProductQuery = "Select * from SaleInvoices where InvoiceNo = @Id ORDER BY ID DESC"
        End If
        Dim cmd As New SqlCeCommand(GetProductQuery, _connection)
        cmd.Parameters.AddWithValue("Id", CrediNo)

        Dim gbldr As SqlCeDataReader
        gbldr = cmd.ExecuteReader

        ' Only the first row is read. Because of ORDER BY ID DESC, an invoice number stored more
        ' than once resolves to its newest row.
        If gbldr.Read = True Then
            If Not gbldr("Id") Is DBNull.Value Then
                InvoiceId = gbldr("Id")
            End If
            If Not gbldr("InvoiceNo") Is DBNull.Value Then
                InvoiceNo = gbldr("InvoiceNo")
            End If
            If Not gbldr("SoldBy") Is DBNull.Value Then
                ' ClientMobile is filled from the SoldBy column.
                ClientMobile = gbldr("SoldBy").ToString
            Else
                ClientMobile = String.Empty
            End If
            If Not gbldr("InvoiceType") Is DBNull.Value Then
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(gbldr("InvoiceType"))
            End If
            If Not gbldr("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = gbldr("MobileNo").ToString
            Else
                MobileTextBox.Text = ""
            End If

            ' A non-NULL AccountId marks a registered client, shown through the client radio
            ' button and combo. Otherwise the invoice is treated as a guest sale, and its name
            ' goes into ClientTextBox.
            If Not gbldr("AccountId") Is DBNull.Value Then
                ClientRadioButton.Checked = True
                If Not gbldr("ClientName") Is DBNull.Value Then
                    ' The SelectedIndexChanged handler is detached while the loaded name is
                    ' written, so OnClientChanged does not run for it.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = gbldr("ClientName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                End If
            Else
                GuestRadioButton.Checked = True
                If Not gbldr("ClientName") Is DBNull.Value Then
                    ClientTextBox.Text = gbldr("ClientName").ToString
                Else
                    ClientTextBox.Text = ""
                End If
            End If

            If Not gbldr("ClientState") Is DBNull.Value Then
                StateComboBox.Text = gbldr("ClientState").ToString
            End If

            If Not gbldr("Address") Is DBNull.Value Then
                AddressTextBox.Text = gbldr("Address").ToString
            Else
                AddressTextBox.Text = ""
            End If

            If Not gbldr("ClientGSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = gbldr("ClientGSTIN").ToString
            Else
                ClientGstinTextBox.Text = ""
            End If

            If Not gbldr("ShippingCessRate") Is DBNull.Value Then
                ' DefaultStateCode is taken from ShippingCessRate. When that column is NULL, the
                ' previous value is kept, and the fallback below applies only if the previous
                ' value was empty.
                DefaultStateCode = gbldr("ShippingCessRate").ToString
            End If
            If DefaultStateCode = String.Empty OrElse DefaultStateCode = "" Then
                DefaultStateCode = Defaults.DefaultDiscount
            End If
        Else
            ' When no invoice is found, the reader and connection are closed before ResetForm
            ' runs. Focus then returns to an emptied invoice box.
            gbldr.Close()
            _connection.Close()
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ResetForm()
            InvoiceNoComboBox.Text = ""
            InvoiceNoComboBox.Focus()
            Exit Sub
        End If
        gbldr.Close()
        ' The TCS value is read into TcsTaxName only when tax display is on; otherwise
        ' TcsTaxName keeps its previous value.
        If Defaults.ShowTax Then
            GetProductQuery = "Select TCS from SaleInvoices where Id = @Id"
            Dim cmd1 As New SqlCeCommand(GetProductQuery, _connection)
            cmd1.Parameters.AddWithValue("Id", InvoiceId)
            gbldr = cmd1.ExecuteReader
            If gbldr.Read = True Then
                If Not gbldr("TCS") Is DBNull.Value Then
                    TcsTaxName = gbldr("TCS").ToString
                Else
                    TcsTaxName = String.Empty
                End If
            Else
                TcsTaxName = String.Empty
            End If
            gbldr.Close()
        End If
        ' Reward points are read while the connection is still open, before it is closed below.
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then
            LoadPointsEarned(InvoiceId)
        End If

        ' The connection is closed before LoadProducts is called.
        _connection.Close()
        If Not InvoiceId = String.Empty Then
            LoadProducts(InvoiceId)
        End If
        ' Runs a second time now that the header and products are loaded; the first call ran
        ' against an empty item table.
        UpdateTaxControls()
    End Sub

    Private Sub SearchInvoiceByNumber(sender As Object, e As EventArgs) Handles InvoiceNoComboBox.Leave
        ' The number is uppercased before the lookup. An empty entry refocuses the box, so the
        ' user cannot leave it until a number is entered.
        InvoiceNoComboBox.Text = InvoiceNoComboBox.Text.ToUpper
        If Trim(InvoiceNoComboBox.Text) = "" Then
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            InvoiceNoComboBox.Focus()
            Exit Sub
        End If
        LoadInvoice(Trim(InvoiceNoComboBox.Text), "INVOICE NO")
    End Sub


    Private Sub SelectInvoiceFromList(sender As Object, e As EventArgs) Handles InvoiceNoComboBox.SelectedIndexChanged
        ' A chosen list entry is loaded by its SelectedValue, which is looked up as the invoice
        ' Id. An index of -1 shows the alert instead.
        If InvoiceNoComboBox.SelectedIndex >= 0 Then
            LoadInvoice(InvoiceNoComboBox.SelectedValue, "INVOICE ID")
        Else
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            InvoiceNoComboBox.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub ClearFormFields(sender As Object, e As EventArgs) Handles ProductNameCombo.SelectedIndexChanged
        ' Changing the product clears every item-entry field and resets IsSalePriceStored, so no
        ' values from the previous product carry over.
        ItemTaxComboBox.Text = ""
        ' The UOM handler is detached while the box is cleared, so UomComboBox_SelectedIndexChanged does not run
        ' for the blank value.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        IsSalePriceStored = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityBox.Text = ""
        SalePriceBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""
        ' Particulars are loaded only for indexes above 0, so index 0 and no selection load
        ' nothing.
        If ProductNameCombo.SelectedIndex > 0 Then
            LoadParticulars(ProductNameCombo.SelectedValue.ToString)
        End If
    End Sub

End Class
