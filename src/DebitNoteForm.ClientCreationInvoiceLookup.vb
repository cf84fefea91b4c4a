' Looks up, creates and loads data for the debit note form from the local SQL Server Compact
' database: it creates a customer account, finds a client id, loads a sale invoice and its line
' items into the controls, filters keystrokes and maps shortcut keys. Each database method opens
' the shared _connection itself and closes it before it returns, so none of them may be called
' while the connection is already open. LoadInvoice fills the invoice header and calls
' LoadSaleItems after the connection is closed; LoadInvoiceParticular then fills the item entry
' fields for one chosen particular of that invoice. While controls are filled from data, the
' OnClientSelected and OnUnitChanged handlers are detached so they do not react to those writes.
Imports System.ComponentModel
Imports BarcodeLib
Imports System.Data.SqlServerCe
Imports AutoUpdaterDotNET
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports CefSharp
Imports CefSharp.WinForms


Partial Public Class DebitNoteForm
    Inherits Form


#Region "Variables"

#End Region

#Region "Procedures and Functions"
    ''' <summary>
    ''' Checks the user's "customer"/"Add" right and asks for confirmation. It then runs one
    ''' transaction that reads the client sequence and id format, writes the next sequence value
    ''' back and inserts the new ClientRegister row. Commit comes only after the insert, so a failed
    ''' insert also undoes the sequence update. Each failure path rolls back, closes the connection,
    ''' logs the error and tells the user.
    ''' </summary>
    Private Sub CreateCustomer(ByVal svtabname As String)

        If (UserRights.IsAllowed("customer", "Add") = False) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' svtabname only controls where focus goes back to when the user answers No; a value other
        ' than "NAME" or "MOBILE" leaves the focus where it is.
        Dim sgetresp As DialogResult = MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If sgetresp = Windows.Forms.DialogResult.No Then
            If svtabname = "NAME" Then
                ClientCombo.Focus()
            End If
            If svtabname = "MOBILE" Then
                MobileTextBox.Focus()
            End If
            Return
        Else

            Dim sGetClientId As String = String.Empty
            Dim sClientSeq, sClSql As String
            sClientSeq = String.Empty : sClSql = String.Empty
            ' Open throws if the connection is already open, so callers must leave it closed. From
            ' here on each exit path closes it again.
            _connection.Open()
            Dim sTrans As SqlCeTransaction
            sTrans = _connection.BeginTransaction()

            Using cmd As New SqlCeCommand
                cmd.Transaction = sTrans
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text

                ' Only the first AppSettings row is read. A missing row or a null ClientSeq or
                ' ClientIDFormat aborts the creation with "Incorrect Customer Settings Found".
                cmd.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
                Using cdr As SqlCeDataReader = cmd.ExecuteReader
                    If cdr.Read Then
                        If IsDBNull(cdr("ClientSeq")) = False AndAlso IsDBNull(cdr("ClientIDFormat")) = False Then
                            ' The id is built from the current sequence value and the value stored
                            ' back is one higher. For example, ClientSeq 41 expands the format
                            ' with 41, and 42 is written for the next customer.
                            sGetClientId = TemplateFormatter.ExpandTemplate(CType(cdr("ClientSeq"), String), CType(cdr("ClientIDFormat"), String), False, Now)
                            sClientSeq = CType(CType(cdr("ClientSeq"), Integer) + 1, String)
                        Else
                            ' The reader is closed before the rollback because the transaction
                            ' cannot be rolled back while a reader on it is still open.
                            cdr.Close()
                            Try
                                sTrans.Rollback()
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
                        cdr.Close()
                        Try
                            sTrans.Rollback()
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

            sClSql = String.Empty
            ' The UPDATE has no WHERE clause, so the new sequence value is written to every
            ' AppSettings row.
            sClSql = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
            Using cmd As New SqlCeCommand
                cmd.Transaction = sTrans
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sClSql
                cmd.Parameters.AddWithValue("@ClientSeq", sClientSeq)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sTrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")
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

            sClSql = String.Empty
            ' The new client gets the trimmed combo text as its name, the trimmed mobile box text,
            ' status ACTIVE, today's date without a time as RegDate and the full current time as
            ' CreatedOn.
            sClSql = sClSql + "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
            sClSql = sClSql + "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"

            Using cmd As New SqlCeCommand
                cmd.Transaction = sTrans
                cmd.Connection = _connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sClSql

                With cmd
                    .Parameters.AddWithValue("@ClientId", sGetClientId)
                    .Parameters.AddWithValue("@Status", "ACTIVE")
                    .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@FullName", Trim(ClientCombo.Text))
                    .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                End With

                Try
                    cmd.ExecuteNonQuery()
                    ' CommitMode.Immediate flushes the committed changes to the database file at
                    ' once instead of leaving them for a later background flush.
                    sTrans.Commit(CommitMode.Immediate)
                    _connection.Close()
                Catch ex As Exception
                    Try
                        sTrans.Rollback()
                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")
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
        End If
    End Sub

    ''' <summary>
    ''' Returns the ClientId of the first non-deleted row whose mobile number and full name both
    ''' match exactly. It returns an empty string when there is no such row or the id is null. The
    ''' value is a String even though the declared type is Object.
    ''' </summary>
    Public Function FindClientId(ByVal sClientName As String, sClientMobile As String) As Object
        _connection.Open()
        Dim sRegNo As String = String.Empty
        Dim sSqlStr As String = String.Empty
        sSqlStr = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim cmd As New SqlCeCommand(sSqlStr, _connection)
        cmd.Parameters.AddWithValue("@MobileNo", sClientMobile)
        cmd.Parameters.AddWithValue("@FullName", sClientName)
        Dim cdr As SqlCeDataReader
        cdr = cmd.ExecuteReader
        If cdr.Read Then
            If IsDBNull(cdr("ClientId")) = False Then
                sRegNo = cdr("ClientId").ToString
            Else
                sRegNo = String.Empty
            End If
        Else
            sRegNo = String.Empty
        End If
        cdr.Close()
        _connection.Close()
        Return sRegNo
    End Function

    ''' <summary>
    ''' DescriptionLabel acts as a hint laid over ProductDescriptionTextBox, and these four handlers
    ''' show or hide it.
    ''' </summary>
    Private Sub HideHint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductDescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub RefreshHintVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionTextBox.LostFocus
        ' On leaving the box, the text is trimmed first, so a box holding only spaces shows the
        ' hint again.
        If Trim(ProductDescriptionTextBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub HideHintAndFocusDescription(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionTextBox.Focus()
    End Sub

    Private Sub RefreshHintOnTextChanged(sender As Object, e As EventArgs) Handles ProductDescriptionTextBox.TextChanged
        ' On a text change the length is not trimmed, so typed spaces alone already hide the hint.
        If ProductDescriptionTextBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Quantity input follows the dashboard's DecimalQuantityEnabled setting. When it is on,
    ''' digits, control keys such as Backspace and one decimal point are allowed. When it is off,
    ''' digits and control keys only.
    ''' </summary>
    Private Sub FilterDecimalKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuantityTextBox.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not (Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
                e.Handled = True
            End If

            ' allow only one decimal point
            If QuantityTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            ' allow only three digits after the decimal point
            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
            ((QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".")) = 4) Then
                e.Handled = True
            End If
        Else
            ' With decimal quantities off, "." is refused too, so only whole numbers can be typed.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not (Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub FilterDigitKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MobileTextBox.KeyPress
        ' Only digits and control keys are let through to the mobile number box. Char.IsNumber
        ' also accepts Unicode digits from other scripts.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not (Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sale price accepts digits, control keys and one decimal point, with at most two digits after
    ''' the point.
    ''' </summary>
    Private Sub FilterDecimalPriceKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not (Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' allow only one decimal point
        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' allow only two digits after the decimal point
        If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso _
        ((SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The GSTIN is upper-cased before it is used to look up a state name. The current state text
    ''' is passed along as the fallback value.
    ''' </summary>
    Private Sub NormalizeGstin(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientGstinTextBox.Leave
        ClientGstinTextBox.Text = ClientGstinTextBox.Text.ToUpper
        StateCombo.Text = AppUtilities.GetStateNameOrDefault(Trim(ClientGstinTextBox.Text), StateCombo.Text)
    End Sub

    Private Sub NormalizeClientName(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientTextBox.Leave
        ' The guest client name is trimmed and put into title case when the box loses focus.
        ClientTextBox.Text = AppUtilities.ToTitleCase(Trim(ClientTextBox.Text))
    End Sub

    Private Sub ReminderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReminderButton.Click
        ' Document type and number are written to the dashboard form before the reminder dialog
        ' opens. _clientNameValue is passed as the document number.
        My.Forms.DashboardForm.DocumentType = "DEBIT NOTE" : My.Forms.DashboardForm.DocumentNumber = _clientNameValue
        Dim oReminderForm As ReminderForm = New ReminderForm
        oReminderForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disposes both combos and the two item and tax objects, so none of them can be used on this
    ''' form afterwards.
    ''' </summary>
    Private Sub DisposeControls()
        ClientCombo.Dispose()
        ProductComboBox.Dispose()
        _invoiceItems.Dispose()
        _taxTable.Dispose()
    End Sub

    ''' <summary>
    ''' Escape closes the form and first focuses the search form when that form is the owner.
    ''' PageDown moves to the grid. Ctrl+S, Ctrl+P and Ctrl+A click Save, Print and Add.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If (Not Me.Owner Is Nothing) Then
                If Me.Owner.Name = "frmsearchdebitnote" Then
                    My.Forms.SearchDebitNoteForm.Focus()
                End If
            End If
            Me.Close()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.PageDown Then
            ItemsGrid.Focus()
            e.Handled = True
        ElseIf e.KeyCode = (Keys.S) And e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = (Keys.P) And e.Modifiers = Keys.Control Then
            PrintButton.PerformClick()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = (Keys.A) And e.Modifiers = Keys.Control Then
            AddButton.PerformClick()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is routed by the active control's Name string. These lowercase names are
            ' compared literally, so renaming a control changes which fields add an item on Enter.
            Dim sactctrl As String = CType(Me.ActiveControl, Control).Name
            Select Case sactctrl
                Case "cmbuom"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "txtqty"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "txtsaleprice"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "txtproddisc"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "cmbitemtax"
                    ' While _itemTaxListClosed is set, one Enter here is swallowed: the flag is cleared, no
                    ' item is added, and e.Handled stays False.
                    If _itemTaxListClosed = True Then
                        _itemTaxListClosed = False
                        Exit Sub
                    End If
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "cmbcess"
                    ' While _cessListClosed is set, one Enter here is swallowed in the same way: the
                    ' flag is cleared, no item is added, and e.Handled stays False.
                    If _cessListClosed = True Then
                        _cessListClosed = False
                        Exit Sub
                    End If
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case "txtserialno"
                    AddButton.PerformClick()
                    e.Handled = True
                    Exit Sub
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Discount input uses the same rules as the sale price: digits, control keys, one point and at
    ''' most two decimals when the caret is after the point.
    ''' </summary>
    Private Sub FilterDecimalRateKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ProductDiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not (Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' allow only one decimal point
        If ProductDiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' allow only two digits after the decimal point
        If ProductDiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ProductDiscountTextBox.SelectionStart > ProductDiscountTextBox.Text.IndexOf(".") AndAlso _
        ((ProductDiscountTextBox.Text.Length - ProductDiscountTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Shows the client's account balance with two decimals, so 1234.5 is shown as "1234.50" after
    ''' the currency symbol. It also sets _balanceShown so that later edits to the client name or
    ''' mobile hide the label.
    ''' </summary>
    Private Sub ShowClientBalance(ByVal sAcId As String)
        ClientInfoLabel.Text = "A/c Balance : " & Defaults.CurrencySymbol & " " & Format(BillingData.GetAccountBalance(sAcId, "CLIENT"), "0.00")
        ClientInfoLabel.Visible = True
        _balanceShown = True
    End Sub

    Private Sub HideBalanceOnMobileChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MobileTextBox.TextChanged
        ' _balanceShown is not cleared here, so once a balance has been shown, any later change to
        ' the mobile number hides the label.
        If _balanceShown = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub HideBalanceOnClientChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientCombo.TextChanged
        If _balanceShown = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads one sale invoice into the form. It clears the current items, refreshes the tax
    ''' controls, reads the header row and the optional TCS and reward points while the connection
    ''' is open, and closes the connection. Then it loads the line items and refreshes the tax
    ''' controls again. An empty id closes the whole form.
    ''' </summary>
    Private Sub LoadInvoice(ByVal sInvId As String, ByVal sInvType As String)
        If sInvId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _invoiceItems.Clear()

        UpdateTaxControls()

        _connection.Open()

        Dim sGetSql As String
        ' "INVOICE ID" matches the Id column and any other type matches InvoiceNo. ORDER BY ID
        ' DESC makes the newest row come first when an invoice number occurs more than once.
        If sInvType = "INVOICE ID" Then
            sGetSql = "Select * from SaleInvoices where Id = @Id ORDER BY ID DESC"
        Else
            sGetSql = "Select * from SaleInvoices where InvoiceNo = @Id ORDER BY ID DESC"
        End If

        Dim cmd As New SqlCeCommand(sGetSql, _connection)
        cmd.Parameters.AddWithValue("Id", sInvId)
        Dim cdr As SqlCeDataReader = cmd.ExecuteReader

        If cdr.Read Then
            If IsDBNull(cdr("Id")) = False Then
                ' Id and InvoiceNo are only assigned when they are not null, so a null keeps the
                ' values from an earlier invoice.
                _invoiceId = CType(cdr("Id"), String)
            End If

            If IsDBNull(cdr("InvoiceNo")) = False Then
                _invoiceNumber = CType(cdr("InvoiceNo"), String)
            End If

            If IsDBNull(cdr("SoldBy")) = False Then
                _lastInvoiceKey = cdr("SoldBy").ToString
            Else
                _lastInvoiceKey = String.Empty
            End If

            If IsDBNull(cdr("InvoiceType")) = False Then
                ' FindStringExact returns -1 when the stored type is not in the list, and that
                ' clears the selection.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(CType(cdr("InvoiceType"), String))
            End If

            If IsDBNull(cdr("MobileNo")) = False Then
                MobileTextBox.Text = cdr("MobileNo").ToString
            Else
                MobileTextBox.Text = ""
            End If

            ' A non-null AccountId marks an account client and selects the client radio; a null
            ' one treats the invoice as a guest sale with the name in the guest text box.
            If IsDBNull(cdr("AccountId")) = False Then
                ClientRadio.Checked = True
                If IsDBNull(cdr("ClientName")) = False Then
                    ' OnClientSelected is detached while the stored name is written, so loading an
                    ' invoice does not run the client-selection handler. It is re-attached
                    ' straight after.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                    ClientCombo.Text = cdr("ClientName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientSelected
                End If
            Else
                GuestRadio.Checked = True
                If IsDBNull(cdr("ClientName")) = False Then
                    ClientTextBox.Text = cdr("ClientName").ToString
                Else
                    ClientTextBox.Text = ""
                End If
            End If

            If IsDBNull(cdr("ClientState")) = False Then
                StateCombo.Text = cdr("ClientState").ToString
            End If

            If IsDBNull(cdr("Address")) = False Then
                AddressTextBox.Text = cdr("Address").ToString
            Else
                AddressTextBox.Text = ""
            End If

            If IsDBNull(cdr("ClientGSTIN")) = False Then
                ClientGstinTextBox.Text = cdr("ClientGSTIN").ToString
            Else
                ClientGstinTextBox.Text = ""
            End If

            ' ShippingCessRate is stored in _companyName, and Defaults.DefaultDiscount is used
            ' when the column is null or empty.
            If IsDBNull(cdr("ShippingCessRate")) = False Then
                _companyName = cdr("ShippingCessRate").ToString
            End If

            If _companyName = String.Empty OrElse _companyName = "" Then
                _companyName = Defaults.DefaultDiscount
            End If

        Else
            ' When no row is found, the reader and connection are closed before the form is reset,
            ' and the user is sent back to the invoice number box.
            cdr.Close()
            _connection.Close()
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ResetForm()
            InvoiceNoCombo.Text = ""
            InvoiceNoCombo.Focus()
            Exit Sub
        End If
        cdr.Close()

        ' TCS is fetched with a second query on the still-open connection and kept as text. It is
        ' empty when the value is null or the row is missing.
        If Defaults.ShowTax = True Then
            sGetSql = "Select TCS from SaleInvoices where Id = @Id"
            Dim cmd1 As New SqlCeCommand(sGetSql, _connection)
            cmd1.Parameters.AddWithValue("Id", _invoiceId)
            cdr = cmd1.ExecuteReader
            If cdr.Read Then
                If IsDBNull(cdr("TCS")) = False Then
                    _tcsAmount = cdr("TCS").ToString
                Else
                    _tcsAmount = String.Empty
                End If
            Else
                _tcsAmount = String.Empty
            End If
            cdr.Close()
        End If

        ' LoadPointsEarned runs before the connection is closed below.
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then
            LoadPointsEarned(_invoiceId)
        End If

        _connection.Close()

        ' Line items are loaded only when an invoice id is known. This happens after the
        ' connection is closed, since this method no longer holds it open.
        If _invoiceId <> String.Empty Then
            LoadSaleItems(_invoiceId)
        End If

        UpdateTaxControls()
    End Sub

    Private Sub ValidateInvoiceNo(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvoiceNoCombo.Leave
        ' The invoice number is upper-cased on leaving the box. A blank entry is refused and keeps
        ' focus there; otherwise the invoice is looked up by its number.
        InvoiceNoCombo.Text = InvoiceNoCombo.Text.ToUpper
        If Trim(InvoiceNoCombo.Text) = "" Then
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            InvoiceNoCombo.Focus()
            Exit Sub
        End If
        LoadInvoice(Trim(InvoiceNoCombo.Text), "INVOICE NO")
    End Sub

    Private Sub OnInvoiceSelected(sender As Object, e As EventArgs) Handles InvoiceNoCombo.SelectedIndexChanged
        ' A selected list entry is looked up by its SelectedValue as the invoice Id; no selection
        ' (-1) only shows the alert.
        If InvoiceNoCombo.SelectedIndex >= 0 Then
            LoadInvoice(CStr(InvoiceNoCombo.SelectedValue), "INVOICE ID")
        Else
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            InvoiceNoCombo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears every item entry field whenever the product selection changes. The chosen particular
    ''' is then loaded only when the index is above 0, so selecting the first entry leaves the
    ''' fields empty.
    ''' </summary>
    Private Sub ClearItemFields(sender As Object, e As EventArgs) Handles ProductComboBox.SelectedIndexChanged
        ItemTaxComboBox.Text = ""
        ' OnUnitChanged is detached while the unit is cleared, so it does not react to this
        ' reset. _suppressUnitChange is reset along with it.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        UomComboBox.Text = ""
        _suppressUnitChange = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = "" : ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""
        If ProductComboBox.SelectedIndex > 0 Then
            LoadInvoiceParticular(ProductComboBox.SelectedValue.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Loads one non-deleted particular of the current invoice, matched by its Id and by
    ''' _invoiceId, into the item entry fields. OnUnitChanged is detached while the unit and
    ''' quantity are written. Without a matching row, the same fields are cleared.
    ''' </summary>
    Private Sub LoadInvoiceParticular(ByVal sdesid As String)
        Dim sget, ssunit, sUIUoM, sUoMDefault As String
        ssunit = String.Empty : sget = String.Empty : sUIUoM = String.Empty : sUoMDefault = String.Empty
        _connection.Open()
        sget = "Select Qty, Unit, SalePrice, Discount, Description, SerialNo, CessRate, IGSTRate, UIUoM, MRP, UIQty from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvoiceId and Deleted = 0"
        Dim cmd As New SqlCeCommand(sget, _connection)
        cmd.Parameters.AddWithValue("Id", sdesid)
        cmd.Parameters.AddWithValue("InvoiceId", _invoiceId)
        Dim cdr As SqlCeDataReader = cmd.ExecuteReader
        If cdr.Read Then
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            ' When Defaults.ShowLogo is on, the unit list is rebuilt from Unit and UIUoM, and
            ' UIUoM is shown when present. For example, Unit "BOX" with UIUoM "PCS" lists both and
            ' shows "PCS". The quantity comes from UIQty, or from Qty when UIQty is null.
            If Defaults.ShowLogo = True Then
                UomComboBox.DataSource = Nothing : UomComboBox.Items.Clear()
                If IsDBNull(cdr("Unit")) = False Then
                    UomComboBox.Items.Add(cdr("Unit").ToString)
                    ssunit = cdr("Unit").ToString
                End If
                If IsDBNull(cdr("UIUoM")) = False Then
                    UomComboBox.Items.Add(cdr("UIUoM").ToString)
                    sUoMDefault = cdr("UIUoM").ToString
                End If
                If sUoMDefault = String.Empty Then
                    sUoMDefault = ssunit
                End If
                UomComboBox.Text = sUoMDefault : _suppressUnitChange = False
                If IsDBNull(cdr("UIQty")) = False Then
                    QuantityTextBox.Text = cdr("UIQty").ToString
                Else
                    QuantityTextBox.Text = cdr("Qty").ToString
                End If
            Else
                ' When ShowLogo is off, only the stored Unit text and Qty are shown, with no unit
                ' list built.
                If IsDBNull(cdr("Unit")) = False Then
                    UomComboBox.Text = cdr("Unit").ToString
                Else
                    UomComboBox.Text = ""
                End If
                QuantityTextBox.Text = cdr("Qty").ToString : _suppressUnitChange = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            If IsDBNull(cdr("SalePrice")) = False Then
                SalePriceTextBox.Text = cdr("SalePrice").ToString
            Else
                SalePriceTextBox.Text = ""
            End If
            If IsDBNull(cdr("MRP")) = False Then
                MrpTextBox.Text = cdr("MRP").ToString
            Else
                MrpTextBox.Text = ""
            End If
            If IsDBNull(cdr("Discount")) = False Then
                ProductDiscountTextBox.Text = cdr("Discount").ToString
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If IsDBNull(cdr("Description")) = False Then
                ProductDescriptionTextBox.Text = cdr("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            ' With ShowLogo off, the quantity is written again here with a null check, so a null
            ' Qty ends up as an empty box.
            If Defaults.ShowLogo = False Then
                If IsDBNull(cdr("Qty")) = False Then
                    QuantityTextBox.Text = cdr("Qty").ToString
                Else
                    QuantityTextBox.Text = ""
                End If
            End If
            ' Cess is only filled for GST invoices when cess is enabled on the dashboard. Val
            ' normalises the number and zero shows as blank: "12.50" becomes "12.5" and "0.00"
            ' becomes "".
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    If IsDBNull(cdr("CessRate")) = False Then
                        CessComboBox.Text = CStr(Val(cdr("CessRate")))
                        If CessComboBox.Text = "0" Then CessComboBox.Text = ""
                    End If
                End If
            End If
            ' The IGST rate is shown only for GST invoices. For any other type with a non-null
            ' rate, the tax box keeps its current text.
            If IsDBNull(cdr("IGSTRate")) = False Then
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    ItemTaxComboBox.Text = CStr(Val(cdr("IGSTRate").ToString))
                End If
            Else
                ItemTaxComboBox.Text = ""
            End If
        Else
            ItemTaxComboBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            UomComboBox.Text = ""
            _suppressUnitChange = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            MrpTextBox.Text = ""
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = "" : ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessComboBox.Text = ""
        End If

        cdr.Close()
        _connection.Close()
    End Sub


#End Region

End Class
