' Customer lookup, customer creation, input filtering and form-level key and close handling for
' the invoice form. A mobile number or name typed into the form is matched against ClientRegister,
' and the match fills the name, address, GSTIN, state, GST-verified badge and price category, then
' refreshes the balance and price label. When a mobile/name pair is new, CreateCustomerAccount
' takes the next ClientSeq from AppSettings inside one transaction, advances it and inserts the
' row. Most lookups open and close the shared _connection themselves, so none of them may run
' while another holds it open; LoadClientByName is the exception and expects the caller to have it
' open.
Imports DevExpress.Utils
Imports Newtonsoft.Json
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Shared by every form instance and used only to bold the label cells of SUBTOTAL and TOTAL
    ''' rows.
    ''' </summary>
    Private Shared ReadOnly TotalRowFont As New Font("Segoe UI", 10, FontStyle.Bold)

    ''' <summary>
    ''' Grid row N is read from TaxRows.DefaultView row N, so the grid and the view must list rows
    ''' in the same order. The bounds check skips grid rows past the end of TaxRows: with 3 tax
    ''' rows, row index 3 is left alone.
    ''' </summary>
    Private Sub BoldTotalRows(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ItemsGrid.CellFormatting
        Dim selectedTypeName As String
        If e.RowIndex >= 0 Then
            If e.RowIndex <= TaxRows.Rows.Count - 1 Then
                ' Reads through DefaultView, so any sort or filter on the view decides which data
                ' row a grid index maps to.
                selectedTypeName = TaxRows.DefaultView.Item(e.RowIndex).Item("Type").ToString()
                If selectedTypeName = "SUBTOTAL" Then
                    ' Only the first two columns get the bold font; the other cells keep the
                    ' grid's default style.
                    If e.ColumnIndex = 0 OrElse e.ColumnIndex = 1 Then e.CellStyle.Font = TotalRowFont
                End If
                If selectedTypeName = "TOTAL" Then
                    If e.ColumnIndex = 0 OrElse e.ColumnIndex = 1 Then e.CellStyle.Font = TotalRowFont
                End If
            End If
        End If
    End Sub
    Private Sub OnAmountTextChanged(sender As Object, e As EventArgs) Handles ShippingAmountBox.TextChanged
        ' Val parses the leading numeric part: "12.5abc" gives 12.5 and an empty box gives 0. The
        ' layout is then redone with the new amount.
        ShippingAmount = Val(ShippingAmountBox.Text)
        ApplyTaxModeLayout()
    End Sub
    ''' <summary>
    ''' For a "Customer A/c" bill-to, reads the first non-deleted client with this mobile number;
    ''' any other bill-to mode hands a non-blank number to LoadClientByMobile.
    ''' </summary>
    Private Sub LoadCustomerByMobile(sender As Object, e As EventArgs) Handles MobileTextBox.Leave
        If BillToComboBox.SelectedItem = "Customer A/c" Then
            _connection.Open()
            ' If several live clients share a number, only the first row the reader returns is
            ' used.
            Dim selectQuery As String = "Select ClientId, FullName, State, GSTIN, Address, PriceCategory, GSTVerified from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim selectCommand As New SqlCeCommand(selectQuery, _connection)
            selectCommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim selectReader As SqlCeDataReader = selectCommand.ExecuteReader
            If selectReader.Read Then
                If Not selectReader("FullName") Is DBNull.Value Then
                    ' The handler is detached so filling the name here does not fire
                    ' OnClientChanged, and it is reattached straight after.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientCombo.Text = selectReader("FullName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                End If
                If Not selectReader("State") Is DBNull.Value Then
                    ' A null State leaves the combo unchanged, whereas a null GSTIN or Address
                    ' clears its box.
                    StateComboBox.Text = selectReader("State").ToString
                End If
                If Not selectReader("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = selectReader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not selectReader("Address") Is DBNull.Value Then
                    AddressTextBox.Text = selectReader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                ' A null GSTVerified leaves the badge as it was from the previous client.
                If Not selectReader("GSTVerified") Is DBNull.Value Then
                    If CBool(selectReader("GSTVerified")) = True Then
                        GstVerifiedImage.Visible = True
                    Else
                        GstVerifiedImage.Visible = False
                    End If
                End If
                ' The price category is touched only when the dashboard enables it; a null value
                ' resets it to 0.
                If DashboardForm.UsePriceCategory = True Then
                    If Not selectReader("PriceCategory") Is DBNull.Value Then
                        _priceCategory = Val(selectReader("PriceCategory"))
                    Else
                        _priceCategory = 0
                    End If
                End If
                ' Runs while the reader and the connection are still open.
                ShowAccountBalance(selectReader("ClientId").ToString)
            End If
            selectReader.Close()
            _connection.Close()
            ' Runs after the connection is closed and even when no client matched.
            UpdatePriceLabel()
        Else
            If Trim(MobileTextBox.Text) <> "" Then
                LoadClientByMobile(Trim(MobileTextBox.Text))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs when the name box loses focus. If the exact mobile/name pair exists it does nothing. If
    ''' the mobile exists under a different name it warns and returns focus to the name box. If
    ''' neither exists it offers to create the account.
    ''' </summary>
    Private Sub CheckDuplicateCustomer(sender As Object, e As EventArgs) Handles ClientCombo.Leave
        If BillToComboBox.SelectedItem = "Customer A/c" And Trim(MobileTextBox.Text) <> "" And Trim(ClientCombo.Text) <> "" Then
            ' The name is title-cased before the query, so both the lookup and any new account use
            ' the normalised form.
            ClientCombo.Text = AppUtilities.ToTitleCase(Trim(ClientCombo.Text))
            _connection.Open()
            Dim selectQuery As String = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim selectCommand As New SqlCeCommand(selectQuery, _connection)
            selectCommand.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            selectCommand.Parameters.AddWithValue("FullName", Trim(ClientCombo.Text))
            Dim selectReader As SqlCeDataReader = selectCommand.ExecuteReader
            If selectReader.Read = False Then
                selectReader.Close()
                ' The second query checks the mobile number alone, to tell "number taken by
                ' someone else" apart from "brand-new customer".
                selectQuery = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim selectCommand1 As New SqlCeCommand(selectQuery, _connection)
                selectCommand1.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                selectReader = selectCommand1.ExecuteReader
                If selectReader.Read Then
                    selectReader.Close()
                    ' The reader and the connection are closed before the message box, so nothing
                    ' stays open while the user reads it.
                    _connection.Close()
                    ClientCombo.Focus()
                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                selectReader.Close()
                _connection.Close()
                ' "NAME" tells CreateCustomerAccount to put focus back on the name box if the user
                ' declines.
                CreateCustomerAccount("NAME")
                Exit Sub
            End If
            selectReader.Close()
            _connection.Close()
        End If
    End Sub
    ''' <summary>
    ''' Counts live clients whose name starts with the typed text. More than one match opens
    ''' SelectCustomerForm, exactly one loads that client, and zero leaves the form cleared.
    ''' </summary>
    Private Sub SearchCustomersByName()
        If Trim(ClientCombo.Text) <> "" Then
            ' The form is cleared before the query, so a search with no match still wipes the
            ' previous customer.
            ClearForm()
            _connection.Open()
            Dim selectQuery As String = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim selectCommand As New SqlCeCommand(selectQuery, _connection)
            ' A prefix match: "Ra" counts both "Ravi" and "Rahul". Any % or _ the user types also
            ' acts as a LIKE wildcard.
            selectCommand.Parameters.AddWithValue("@SearchWord", Trim(ClientCombo.Text) & "%")
            Dim selectReader As SqlCeDataReader = selectCommand.ExecuteReader
            If selectReader.Read Then
                If Not selectReader("Expr1") Is DBNull.Value Then
                    If CInt(selectReader("Expr1").ToString) > 1 Then
                        ' The typed text and the paid flag are stored before the picker opens.
                        ' Show(Me) is modeless, so this method returns at once and the picker's
                        ' choice is handled elsewhere.
                        _invoiceType = Trim(ClientCombo.Text)
                        _isPaid = True
                        selectReader.Close()
                        _connection.Close()
                        SelectCustomerForm.Show(Me)
                        Exit Sub
                    ElseIf CInt(selectReader("Expr1").ToString) = 1 Then
                        ' The connection is still open here, which LoadClientByName needs; it is
                        ' closed below after the count reader.
                        LoadClientByName(Trim(ClientCombo.Text))
                    End If
                End If
            Else
                selectReader.Close()
                _connection.Close()
                Exit Sub
            End If
            selectReader.Close()
            _connection.Close()
        End If
    End Sub
    ''' <summary>
    ''' Fills the customer fields from the row with this ClientId. Unlike the name and mobile
    ''' lookups, it has no Deleted filter, so a deleted client still loads. An empty code does
    ''' nothing.
    ''' </summary>
    Friend Sub LoadClientById(ByVal clientCode As String)
        If clientCode <> "" Then
            _connection.Open()
            Dim selectQuery As String = "select FullName, Address, GSTIN, MobileNo, State, PriceCategory, GSTVerified from ClientRegister where ClientId = @Id"
            Dim selectCommand As New SqlCeCommand(selectQuery, _connection)
            selectCommand.Parameters.AddWithValue("Id", clientCode)
            Dim selectReader As SqlCeDataReader = selectCommand.ExecuteReader
            If selectReader.Read Then
                If Not selectReader("FullName") Is DBNull.Value Then
                    ' Same detach and reattach as in the mobile lookup, so OnClientChanged does
                    ' not fire.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientCombo.Text = selectReader("FullName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                End If
                If Not selectReader("Address") Is DBNull.Value Then
                    AddressTextBox.Text = selectReader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                If Not selectReader("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = selectReader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not selectReader("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = selectReader("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If
                If Not selectReader("State") Is DBNull.Value Then
                    StateComboBox.Text = selectReader("State").ToString
                End If
                If Not selectReader("GSTVerified") Is DBNull.Value Then
                    If CBool(selectReader("GSTVerified")) = True Then
                        GstVerifiedImage.Visible = True
                    Else
                        GstVerifiedImage.Visible = False
                    End If
                End If
                If DashboardForm.UsePriceCategory = True Then
                    If Not selectReader("PriceCategory") Is DBNull.Value Then
                        _priceCategory = Val(selectReader("PriceCategory"))
                    Else
                        _priceCategory = 0
                    End If
                End If
                ShowAccountBalance(clientCode)
            End If
            selectReader.Close()
            _connection.Close()
            UpdatePriceLabel()
        End If
    End Sub
    ''' <summary>
    ''' Fills the customer fields from the first live client with exactly this name. It neither
    ''' opens nor closes _connection, so the caller must have it open and close it afterwards. It
    ''' sets the name without detaching OnClientChanged.
    ''' </summary>
    Friend Sub LoadClientByName(ByVal clientName As String)
        If clientName <> "" Then
            Dim selectQuery As String = "Select ClientId, FullName, Address, GSTIN, MobileNo, State, PriceCategory, GSTVerified from ClientRegister where FullName = @Name and Deleted = 0"
            Dim selectCommand As New SqlCeCommand(selectQuery, _connection)
            selectCommand.Parameters.AddWithValue("Name", clientName)
            Dim selectReader As SqlCeDataReader = selectCommand.ExecuteReader
            If selectReader.Read Then
                If Not selectReader("FullName") Is DBNull.Value Then
                    ClientCombo.Text = selectReader("FullName").ToString
                End If
                If Not selectReader("Address") Is DBNull.Value Then
                    AddressTextBox.Text = selectReader("Address").ToString
                Else
                    AddressTextBox.Text = ""
                End If
                If Not selectReader("GSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = selectReader("GSTIN").ToString
                Else
                    ClientGstinTextBox.Text = ""
                End If
                If Not selectReader("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = selectReader("MobileNo").ToString
                Else
                    MobileTextBox.Text = ""
                End If
                If Not selectReader("State") Is DBNull.Value Then
                    StateComboBox.Text = selectReader("State").ToString
                End If
                If Not selectReader("GSTVerified") Is DBNull.Value Then
                    If CBool(selectReader("GSTVerified")) = True Then
                        GstVerifiedImage.Visible = True
                    Else
                        GstVerifiedImage.Visible = False
                    End If
                End If
                If DashboardForm.UsePriceCategory = True Then
                    If Not selectReader("PriceCategory") Is DBNull.Value Then
                        _priceCategory = Val(selectReader("PriceCategory"))
                    Else
                        _priceCategory = 0
                    End If
                End If
                ' The reader's ClientId is passed on, because the caller only knows the name.
                ShowAccountBalance(selectReader("ClientId").ToString)
            End If
            selectReader.Close()
            UpdatePriceLabel()
        End If
    End Sub
    ''' <summary>
    ''' Blocked for a viewer in admin mode and for users without the customer Add right. After the
    ''' user confirms, one transaction reads ClientSeq and ClientIDFormat, writes ClientSeq+1 back
    ''' and inserts the new client. It commits only after the insert, so the counter and the new row
    ''' are saved together or not at all.
    ''' </summary>
    Private Sub CreateCustomerAccount(ByVal sourcex As String)
        If AccessControl.IsAdminMode AndAlso AccessControl.IsViewer() Then
            MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' On No, focus goes back to the box named by sourcex ("NAME" or "MOBILE"); any other value
        ' just exits.
        If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            If sourcex = "NAME" Then
                ClientCombo.Focus()
            End If
            If sourcex = "MOBILE" Then
                MobileTextBox.Focus()
            End If
            Exit Sub
        Else
            Dim clientSequence As String = String.Empty
            Dim generatedClientSeq As String = String.Empty
            Dim clientIdFormat As String = String.Empty

            _connection.Open()
            ' Every command below joins this transaction, so the sequence read and its increment
            ' cannot be split by a failure part way through.
            Dim IDTrans As SqlCeTransaction = _connection.BeginTransaction
            Using selectCommand As New SqlCeCommand
                selectCommand.Transaction = IDTrans
                selectCommand.Connection = _connection
                selectCommand.CommandType = CommandType.Text
                selectCommand.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
                Using selectReader As SqlCeDataReader = selectCommand.ExecuteReader
                    If selectReader.Read Then
                        If Not selectReader("ClientSeq") Is DBNull.Value AndAlso Not selectReader("ClientIDFormat") Is DBNull.Value Then
                            ' The ID is built from the current sequence value and today's date.
                            ' For example, with ClientSeq 41 the new client gets the ID expanded
                            ' from 41, and AppSettings is moved on to 42.
                            clientSequence = TemplateFormatter.ExpandTemplate(selectReader("ClientSeq"), selectReader("ClientIDFormat"), False, Now)
                            ' The sum is stored in a String and passed as text to the update
                            ' below.
                            generatedClientSeq = CInt(selectReader("ClientSeq")) + 1
                        Else
                            ' The reader is closed before the rollback so the transaction has no
                            ' open reader when it ends.
                            selectReader.Close()
                            Try
                                IDTrans.Rollback()
                            Catch ex As Exception
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            ' The state check avoids closing a connection that is already closed.
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                            Exit Sub
                        End If
                    Else
                        selectReader.Close()
                        Try
                            IDTrans.Rollback()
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

            clientIdFormat = String.Empty
            ' The statement has no WHERE clause, so every AppSettings row gets the new sequence.
            clientIdFormat = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
            Using updateCommand2 As New SqlCeCommand
                updateCommand2.Transaction = IDTrans
                updateCommand2.Connection = _connection
                updateCommand2.CommandType = CommandType.Text
                updateCommand2.CommandText = clientIdFormat
                updateCommand2.Parameters.AddWithValue("@ClientSeq", generatedClientSeq)
                Try
                    updateCommand2.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        IDTrans.Rollback()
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

            clientIdFormat = String.Empty
            ' The same string variable, which held the ID format earlier, now carries the insert
            ' SQL.
            clientIdFormat = "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreatedBy, CreatedOn) "
            clientIdFormat = clientIdFormat & "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreatedBy, @CreatedOn)"
            Using insertCommand As New SqlCeCommand
                insertCommand.Transaction = IDTrans
                insertCommand.Connection = _connection
                insertCommand.CommandType = CommandType.Text
                insertCommand.CommandText = clientIdFormat
                With insertCommand
                    .Parameters.AddWithValue("@ClientId", clientSequence)
                    .Parameters.AddWithValue("@Status", "ACTIVE")
                    ' RegDate keeps only the date, while CreatedOn below keeps the full timestamp.
                    .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                    .Parameters.AddWithValue("@FullName", Trim(ClientCombo.Text))
                    .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                    .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    Try
                        .ExecuteNonQuery()
                        ' Immediate mode flushes the commit to the database file before the call
                        ' returns. The connection is closed only when this path succeeds.
                        IDTrans.Commit(CommitMode.Immediate)
                        _connection.Close()
                    Catch ex As Exception
                        Try
                            IDTrans.Rollback()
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
                End With
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Returns the ClientId of the live client matching both name and mobile exactly, or an empty
    ''' string when there is no row or the ID is null. Every path returns a String, despite the
    ''' Object return type.
    ''' </summary>
    Public Function FindClientId(ByVal clientName As String, ByVal clientMobile As String) As Object
        ' Opens and closes _connection itself, so it must not be called while another method has
        ' the connection open.
        _connection.Open()
        Dim clientCode As String = String.Empty
        Dim submitQuery As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim submitCommand As New SqlCeCommand(submitQuery, _connection)
        submitCommand.Parameters.AddWithValue("@MobileNo", clientMobile)
        submitCommand.Parameters.AddWithValue("@FullName", clientName)
        Dim submitReader As SqlCeDataReader = submitCommand.ExecuteReader
        If submitReader.Read Then
            If Not submitReader("ClientId") Is DBNull.Value Then
                clientCode = submitReader("ClientId").ToString
            Else
                clientCode = String.Empty
            End If
        Else
            clientCode = String.Empty
        End If
        submitReader.Close()
        _connection.Close()
        Return clientCode
    End Function
    ''' <summary>
    ''' These four handlers show DescriptionLabel as a placeholder over the empty description box
    ''' and hide it once the box has focus or text.
    ''' </summary>
    Private Sub HidePlaceholder(sender As Object, e As EventArgs) Handles ProductDescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub
    Private Sub UpdatePlaceholderVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionBox.LostFocus
        ' The trimmed text is measured here, so a box holding only spaces shows the placeholder
        ' again when focus leaves.
        If Trim(ProductDescriptionBox.Text).Length() > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub
    Private Sub HidePlaceholderAndFocus(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionBox.Focus()
    End Sub
    Private Sub UpdatePlaceholderOnTextChange(sender As Object, e As EventArgs) Handles ProductDescriptionBox.TextChanged
        ' The untrimmed length is measured here, so typing a single space hides the placeholder
        ' until focus leaves.
        If ProductDescriptionBox.Text.Length() > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' With decimal quantities on, it allows digits, control keys and a single dot with up to three
    ''' decimals; otherwise digits and control keys only. The check measures the whole text, not the
    ''' caret: with "2.125", Length 5 minus dot index 1 gives 4, so any further digit is blocked
    ''' even before the dot.
    ''' </summary>
    Private Sub RestrictDecimalInput(sender As Object, e As KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            Else
                ' A second dot is rejected whenever the text already contains one.
                If QtyTextBox.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If
                If QtyTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                    Dim decimalLen As Integer = QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".")
                    If decimalLen = 4 Then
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
    ''' Same filter as the quantity box but with two decimals, checked only when the caret is after
    ''' the dot. With "12.50", Length 5 minus dot index 2 gives 3, so a digit after the dot is
    ''' blocked, while digits before the dot are still allowed.
    ''' </summary>
    Private Sub ProductDiscountAmountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountAmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            If ProductDiscountAmountBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If ProductDiscountAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If ProductDiscountAmountBox.SelectionStart > ProductDiscountAmountBox.Text.IndexOf(".") Then
                    Dim decimalLen As Integer = ProductDiscountAmountBox.Text.Length - ProductDiscountAmountBox.Text.IndexOf(".")
                    If decimalLen = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only digits and control keys such as Backspace get through. Char.IsNumber also accepts other
    ''' Unicode numeric characters.
    ''' </summary>
    Private Sub AllowOnlyDigits(sender As Object, e As KeyPressEventArgs) Handles MobileTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same two-decimal rule as the discount box: with "99.99" a digit typed after the dot is
    ''' rejected.
    ''' </summary>
    Private Sub SalePriceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") Then
                    Dim decimalLen As Integer = SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".")
                    If decimalLen = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same two-decimal rule, which keeps the Val parse in the TextChanged handler to at most two
    ''' decimals.
    ''' </summary>
    Private Sub RestrictAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingAmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            If ShippingAmountBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If ShippingAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If ShippingAmountBox.SelectionStart > ShippingAmountBox.Text.IndexOf(".") Then
                    Dim decimalLen As Integer = ShippingAmountBox.Text.Length - ShippingAmountBox.Text.IndexOf(".")
                    If decimalLen = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub NormalizeTextOnLeave(sender As Object, e As EventArgs) Handles ClientBox.Leave
        ' The name is trimmed and title-cased when focus leaves, so stored values share one
        ' casing.
        ClientBox.Text = AppUtilities.ToTitleCase(Trim(ClientBox.Text))
    End Sub
    Private Sub ToggleAreaFieldVisibility(sender As Object, e As EventArgs) Handles UomComboBox.Leave
        ' Exact, case-sensitive match against these area units; any other unit hides the area
        ' calculator link.
        If UomComboBox.Text = "SQY" OrElse UomComboBox.Text = "SQM" OrElse UomComboBox.Text = "SQF" OrElse UomComboBox.Text = "SQFT" OrElse UomComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub
    Private Sub OpenInvoiceDialog(sender As Object, e As EventArgs)
        ' The document type and number are set on DashboardForm before the modal reminder dialog
        ' opens, so they hold this invoice's values while the dialog is shown.
        DashboardForm.DocumentType = "INVOICE"
        DashboardForm.DocumentNumber = _documentNumber
        Using reminderDialog As New ReminderForm
            reminderDialog.ShowDialog()
        End Using
    End Sub
    ''' <summary>
    ''' A credit sale skips the discard prompt once and clears its flag. Otherwise, a grid with rows
    ''' on a non-cash sale asks for confirmation, with No as the default, and cancels the close on
    ''' No. A close that is not cancelled notifies the invoice list if it owns this form, then
    ''' releases resources.
    ''' </summary>
    Private Sub ConfirmDiscardOnClose(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If _isCreditSale = False Then
            If ItemsGridView.RowCount > 0 And Not _isCashSale Then
                If MessageBox.Show("Do you really want to discard data changes and leave the form?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    e.Cancel = True
                    Me.Focus()
                    Exit Sub
                End If
            End If
        Else
            _isCreditSale = False
        End If
        If Not Owner Is Nothing Then
            ' A case-sensitive match on the owner form's Name decides whether the invoice list
            ' gets notified.
            If Owner.Name = "frmsearchinvoices" Then
                ' Not loaded and in edit mode reports "added", loaded and not in edit mode reports
                ' "updated", and the other two combinations report nothing. The number shown comes
                ' from _clientEmail.
                If _isLoaded = False And _isEditMode = True Then
                    InvoiceListForm.ShowSuccessMessage("Invoice No. '" & _clientEmail & "' added successfully!!")
                    InvoiceListForm.ReloadInvoices()
                End If
                If _isLoaded = True And _isEditMode = False Then
                    InvoiceListForm.ShowSuccessMessage("Invoice No. '" & _clientEmail & "' updated successfully!!")
                    InvoiceListForm.ReloadInvoices()
                End If
            End If
        End If
        ' Set before resources are released, so other handlers can tell the form is closing.
        _isClosing = True
        ReleaseResources()
    End Sub
    ''' <summary>
    ''' Disposes the client combo and the data tables, so nothing may touch them after the Closing
    ''' handler has run.
    ''' </summary>
    Private Sub ReleaseResources()
        ClientCombo.Dispose()
        ActiveItems.Clear()
        _itemsTable.Dispose()
        TaxRows.Dispose()
    End Sub
    ''' <summary>
    ''' A form-level shortcut handler. WinForms delivers keys pressed in child controls to it only
    ''' when KeyPreview is on. Each shortcut marks the key handled and returns, so only the first
    ''' match acts.
    ''' </summary>
    Private Sub HandleShortcutKeys(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Not Owner Is Nothing Then
                If Owner.Name = "frmsearchinvoices" Then
                    InvoiceListForm.Focus()
                End If
            End If
            ' The list is focused before the form closes, so the close still goes through the
            ' discard prompt in ConfirmDiscardOnClose.
            Close()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.PageDown Then
            ItemsGridView.Focus()
            e.Handled = True
            Exit Sub
        End If
        ' Modifiers must equal Control exactly, so Ctrl+Shift+S does not trigger a save.
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            PrintButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then
            AddButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.F2 Then
            OpenProductEntry()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            ShowItemPicker()
            e.Handled = True
            Exit Sub
        End If
    End Sub
    Private Sub ShowSideReport(sender As Object, e As EventArgs)
        ' Opens the customer account form owned by this form, only when it is not already visible.
        ' The block below is excluded from compilation, so IsCustomerAccount is not set here.
        If CustomerAccountForm.Visible = False Then
#If False Then
            If BillToComboBox.SelectedItem = "Customer A/c" Then
                CustomerAccountForm.IsCustomerAccount = True
            End If
#End If
            CustomerAccountForm.Show(Me)
        End If
    End Sub
End Class
