' Works out the bill totals on the billing form, finds, loads or creates the bill's customer, and
' then hands the total to the payment dialog. CalculateTotals sums the particulars table into a
' summary table and labels, and removing or editing a grid row calls RefreshTaxTotals. Customer
' lookup runs from the combo box through SearchClient, which either calls LoadClientByName or
' opens a picker form. ShowClientBalance then fills the info labels, and later text edits hide
' them again. The shared _connection is opened and closed for each operation, so a method that
' opens it must close it on every exit path before another method opens it.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class BillingForm2
    Inherits System.Windows.Forms.Form

    Private _editInvoiceId As String
    ''' <summary>
    ''' Bill lines bound to ParticularsGrid; this file reads its Id, TotalPrice, MRP, SalePrice and
    ''' Qty columns, and treats its row positions as the grid's row positions.
    ''' </summary>
    Friend ParticularsTable As New DataTable
    ''' <summary>
    ''' Set together with IsClientSearch by SearchClient just before SelectCustomerForm is shown,
    ''' when more than one client matches.
    ''' </summary>
    Friend ClientSearchText As String
    Friend IsClientSearch As Boolean
    Private _darkMode As Boolean
    Private _summaryTable As DataTable
    Private _surchargeAmount As Decimal
    Private _roundOffAmount As Decimal
    ''' <summary>
    ''' Payment amounts of a saved invoice, kept as text and turned into numbers with Val when
    ''' passed to the payment form, so a blank value becomes 0.
    ''' </summary>
    Private Payment1Amount As String
    Private Payment2Amount As String
    Private Payment1Mode As String

    Private Sub CalculateTotals()

        ' Tax amounts are zeroed and not recomputed in this method, so they add nothing to
        ' netTotal below; netTotal is just the sum of the line totals.
        _cgstAmount = 0
        _igstAmount = 0
        _sgstAmount = 0
        roundOff = 0
        discountTotal = 0

        ' The summary table is rebuilt on every call. Its final row order is SUBTOTAL, then any
        ' ROUND OFF row, then any DISCOUNT row, then TOTAL, because the subtotal row is inserted
        ' at index 0 after the round-off row has been added.
        taxCalcDT.Clear()

        mainSubTotal = 0

        'Calculate Sub Total
        For Each row As DataRow In ParticularsTable.Rows
            ' TotalPrice goes through ToString and then CDec, so a DBNull or non-numeric value
            ' throws here instead of counting as zero.
            mainSubTotal += CDec(row("TotalPrice").ToString())
        Next

        Dim netTotal As Decimal

        netTotal = mainSubTotal + _cgstAmount + _sgstAmount + _igstAmount

        ' Val reads only the leading number of the text, so blank or non-numeric input gives 0 and
        ' no discount; this test also ignores a negative value.
        If Val(DiscountAmountBox.Text) > 0 Then
            discountTotal = CDec(Val(DiscountAmountBox.Text))
        End If

        netTotal = netTotal - discountTotal

        ' AdditionalChargeTotal is not reset in this method, so whatever value it already holds is
        ' added to every recalculation.
        netTotal = netTotal + AdditionalChargeTotal

        ' Cut to two decimals first so the whole-number comparison below works on the same
        ' precision that is displayed.
        netTotal = Math.Round(netTotal, 2)

        Dim roundedValue As Int64

        If (DashboardForm.RoundOffTotalBillAmount = True) Then
            ' Math.Round without a MidpointRounding argument uses banker's rounding, so 122.50
            ' becomes 122 and 123.50 becomes 124. For example, 123.56 rounds to 124, which adds a
            ' Round Off (+) row of 0.44 and makes GrandTotal 124.00.
            roundedValue = Convert.ToInt64(Math.Round(netTotal, 0))

            ' An amount that is already whole, such as 250.00, adds no round-off row, and roundOff
            ' stays 0.
            If (CDec(roundedValue) = netTotal) Then
                GrandTotal = netTotal
            Else
                If (CDec(roundedValue) < netTotal) Then
                    taxCalcDT.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(netTotal - CDec(roundedValue), "0.00"))
                    ' Stored as negative for a downward rounding, so GrandTotal = netTotal +
                    ' roundOff holds in both directions: 123.45 gives -0.45.
                    roundOff = (netTotal - CDec(roundedValue)) * (-1)
                End If
                If (CDec(roundedValue) > netTotal) Then
                    taxCalcDT.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(roundedValue) - netTotal, "0.00"))
                    roundOff = CDec(roundedValue) - netTotal
                End If
                GrandTotal = CDec(roundedValue)
            End If
        Else
            GrandTotal = netTotal
        End If

        Dim subTotalRow As DataRow

        subTotalRow = taxCalcDT.NewRow()

        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(mainSubTotal, "0.00")

        taxCalcDT.Rows.InsertAt(subTotalRow, 0)

        If (discountTotal > 0) Then
            taxCalcDT.Rows.Add("DISCOUNT", "", "Discount (-)", Format(discountTotal, "0.00"))
        End If

        taxCalcDT.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))

        ' Both labels use Indian digit grouping, so 123456.5 is shown as 1,23,456.50.
        TotalAmountLabel.Text = GrandTotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        RoundOffAmountLabel.Text = roundOff.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))


        Dim qty, mrp, salePrice As String
        Dim saving, totalSaving As Decimal

        qty = String.Empty
        salePrice = String.Empty
        mrp = String.Empty

        saving = 0
        totalSaving = 0

        ' Each row saves (MRP - SalePrice) × Qty, counted only when MRP is present, non-empty and
        ' above zero. For example, MRP 120, SalePrice 100 and Qty 3 add 60. A sale price above MRP
        ' gives a negative saving that lowers the total.
        If (DashboardForm.ShowMrpSavings = True) Then
            For Each item As DataRow In ParticularsTable.Rows
                If (item("MRP") IsNot DBNull.Value) Then
                    If (item("MRP").ToString() <> "") Then
                        mrp = item("MRP").ToString()
                        salePrice = item("SalePrice").ToString()
                        If (Val(mrp) > 0) Then
                            qty = item("Qty").ToString()
                            saving = CDec(Val(mrp) - Val(salePrice))
                            saving = saving * Val(qty)
                            totalSaving += saving
                        End If
                    End If
                End If
            Next
        End If

        ' The bill discount is added to the MRP savings, and a negative sum is shown as 0. This
        ' line runs even when ShowMrpSavings is off, and in that case the label shows only the
        ' discount.
        totalSaving = totalSaving + discountTotal

        If totalSaving < 0 Then
            totalSaving = 0
        End If


        DiscountAmountLabel.Text = totalSaving.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

    End Sub
    Private Sub ParticularsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ParticularsGrid.CellClick
        ' Column 4 is the remove column: it asks for confirmation, deletes the current row,
        ' renumbers Id, rebinds the grid and refreshes the totals.
        If e.ColumnIndex = 4 Then

            If MessageBox.Show("Are you sure to remove selected particular?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If

            ' The row index comes from the grid's CurrentCell and is used directly as an index
            ' into ParticularsTable, so grid rows and table rows must be in the same order.
            Dim rowIndex As Integer = ParticularsGrid.CurrentCell.RowIndex
            ParticularsTable.Rows(rowIndex).Delete()

            Dim serialNo As Integer = 1
            Dim index As Integer = 0

            ' Renumbering by position keeps Id a gap-free 1..n sequence; removing the second of
            ' four rows leaves Ids 1, 2, 3.
            For Each row As DataRow In ParticularsTable.Rows
                ParticularsTable.Rows(index).Item("Id") = serialNo
                serialNo += 1
                index += 1
            Next

            index = 0

            ParticularsGrid.DataSource = ParticularsTable
            ParticularsGrid.ClearSelection()
            RefreshTaxTotals()

        End If
    End Sub
    Private Sub ParticularsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ParticularsGrid.CellDoubleClick
        ' Any column except the remove column opens the edit dialog. SelectedRowIndex is set
        ' before the modal dialog opens, and totals are refreshed only after the dialog closes.
        If (e.ColumnIndex <> 4) Then
            SelectedRowIndex = ParticularsGrid.CurrentCell.RowIndex

            Dim editForm As New EditItemForm
            editForm.ShowDialog()

            RefreshTaxTotals()
            ParticularsGrid.ClearSelection()
        End If
    End Sub
    Private Sub ClientComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ClientComboBox.SelectedIndexChanged
        ' Runs only when an item from the list is selected and the box has text, so typing alone
        ' starts no lookup.
        If Not (ClientComboBox.Text = "" OrElse ClientComboBox.SelectedIndex < 0) Then
            SearchClient()
        End If
    End Sub
    ''' <summary>
    ''' Counts active clients whose FullName starts with the trimmed combo text. With more than one
    ''' match, it stores the text, sets IsClientSearch and opens SelectCustomerForm without
    ''' blocking, with this form as owner. With exactly one match, it calls LoadClientByName while
    ''' the connection is still open. With no match, the fields are left unchanged.
    ''' </summary>
    Private Sub SearchClient()

        If Trim(ClientComboBox.Text) = "" Then
            Exit Sub
        End If

        _connection.Open()

        Dim sql As String

        sql = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"

        Dim cmd As New SqlCeCommand(sql, _connection)
        ' The % is added to the parameter value, not to the SQL text, so "Ram" matches every name
        ' that begins with Ram.
        cmd.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) + "%")
        Dim reader As SqlCeDataReader

        reader = cmd.ExecuteReader

        If (reader.Read) Then
            If Not reader("Expr1") Is DBNull.Value Then
                If (CInt(reader("Expr1").ToString()) > 1) Then

                    ClientSearchText = Trim(ClientComboBox.Text)
                    IsClientSearch = True

                    SelectCustomerForm.Show(Me)
                    reader.Close()
                    _connection.Close()
                    Exit Sub

                ElseIf (CInt(reader("Expr1").ToString()) = 1) Then
                    ' LoadClientByName compares with =, so a row loads only when the typed text
                    ' equals the whole stored name, not just its start.
                    LoadClientByName(Trim(ClientComboBox.Text))
                End If
            End If
        Else
            reader.Close()
            _connection.Close()
            Exit Sub
        End If

        reader.Close()
        _connection.Close()

    End Sub
    ''' <summary>
    ''' Fills name, mobile and address from the first active client with exactly this name, then
    ''' shows that client's balance. It neither opens nor closes _connection, so the caller must
    ''' have it open and must close it afterwards.
    ''' </summary>
    Friend Sub LoadClientByName(clientName As String)

        If (clientName = "") Then
            Exit Sub
        End If

        Dim cmd As SqlCeCommand
        Dim sql As String
        Dim reader As SqlCeDataReader

        sql = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"

        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("Name", clientName)

        reader = cmd.ExecuteReader

        If (reader.Read) Then
            If Not reader("FullName") Is DBNull.Value Then
                ' Setting the combo text raises TextChanged, which hides the info label.
                ' ShowClientBalance runs after the fields are set, so the label ends up visible.
                ClientComboBox.Text = reader("FullName").ToString()
            End If

            If Not reader("MobileNo") Is DBNull.Value Then
                MobileBox.Text = reader("MobileNo").ToString()
            Else
                MobileBox.Text = ""
            End If

            If (reader("Address") IsNot DBNull.Value) Then
                _customerAddress = reader("Address").ToString()
            Else
                _customerAddress = String.Empty
            End If

            ShowClientBalance(reader("ClientId").ToString())

        End If

        reader.Close()


    End Sub
    ''' <summary>
    ''' Loads the same fields as LoadClientByName but looks the client up by ClientId, and the query
    ''' has no Deleted condition. It opens and closes _connection itself, so it must be called while
    ''' the connection is closed.
    ''' </summary>
    Friend Sub LoadClientById(clientId As String)

        If (clientId = "") Then
            Exit Sub
        End If

        _connection.Open()

        Dim cmd As SqlCeCommand
        Dim sql As String
        Dim reader As SqlCeDataReader

        sql = "select FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"

        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("Id", clientId)

        reader = cmd.ExecuteReader

        If (reader.Read) Then

            If (reader("FullName") IsNot DBNull.Value) Then
                ClientComboBox.Text = reader("FullName").ToString()
            End If

            If (reader("MobileNo") IsNot DBNull.Value) Then
                MobileBox.Text = reader("MobileNo").ToString()
            Else
                MobileBox.Text = ""
            End If

            If (reader("Address") IsNot DBNull.Value) Then
                _customerAddress = reader("Address").ToString()
            Else
                _customerAddress = String.Empty
            End If

            ShowClientBalance(clientId)

        End If

        reader.Close()
        _connection.Close()

    End Sub
    ''' <summary>
    ''' Making ClientInfoLabel visible also shows the second label through
    ''' ClientInfoLabel_VisibleChanged. Setting _balanceShown lets later edits of the name or mobile
    ''' hide both labels. The summary array is read as lifetime value, average sale and visit count
    ''' at indexes 0, 1 and 2.
    ''' </summary>
    Private Sub ShowClientBalance(clientId As String)
        ClientInfoLabel.Text = "Customer A/c Balance :     " & Defaults.CurrencySymbol & " " & Format(BillingData.GetAccountBalance(clientId, "CLIENT"), "0.00")
        ClientInfoLabel.Visible = True
        _balanceShown = True

        Dim summary As String() = AppUtilities.GetClientSalesSummary(clientId)

        ClientInfoSecondLabel.Text = "LTV: " & Defaults.CurrencySymbol & " " & summary(0) & "    Avg. Sale: " & Defaults.CurrencySymbol & " " & summary(1) & "    Visit: " & summary(2)
        ClientInfoSecondLabel.Visible = True
    End Sub
    Private Sub MobileBox_TextChanged(sender As Object, e As EventArgs) Handles MobileBox.TextChanged
        ' Once a balance has been shown, any mobile edit hides it; hiding the first label hides
        ' the second through VisibleChanged.
        If (_balanceShown = True) Then
            ClientInfoLabel.Visible = False
        End If
    End Sub
    Private Sub ClientInfoLabel_VisibleChanged(sender As Object, e As EventArgs) Handles ClientInfoLabel.VisibleChanged
        If (ClientInfoLabel.Visible = True) Then
            ClientInfoSecondLabel.Visible = True
        Else
            ClientInfoSecondLabel.Visible = False
        End If

    End Sub
    Private Sub ClientComboBox_TextChanged(sender As Object, e As EventArgs) Handles ClientComboBox.TextChanged
        If (_balanceShown = True) Then
            ClientInfoLabel.Visible = False
        End If
    End Sub
    Private Sub ClientComboBox_Leave(sender As Object, e As EventArgs) Handles ClientComboBox.Leave

        ' Runs only when both name and mobile are filled. The name is title-cased, and if no
        ' active client has this exact name and mobile pair, the mobile alone is checked. A mobile
        ' that belongs to another account blocks with a warning; otherwise CreateClientAccount
        ' offers to create the account. The reader and connection are closed first, because
        ' CreateClientAccount opens the connection again.
        If Not Trim(MobileBox.Text) = "" And Not Trim(ClientComboBox.Text) = "" Then

            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))

            _connection.Open()

            Dim sql As String
            Dim cmd As SqlCeCommand
            Dim reader As SqlCeDataReader

            sql = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            cmd = New SqlCeCommand(sql, _connection)
            cmd.Parameters.AddWithValue("MobileNo", Trim(MobileBox.Text))
            cmd.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))

            reader = cmd.ExecuteReader


            If (reader.Read = False) Then
                reader.Close()

                sql = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"

                cmd = New SqlCeCommand(sql, _connection)
                cmd.Parameters.AddWithValue("MobileNo", Trim(MobileBox.Text))
                reader = cmd.ExecuteReader

                If (reader.Read = True) Then

                    reader.Close()
                    _connection.Close()

                    ClientComboBox.Focus()

                    MessageBox.Show("Contact number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub

                Else
                    reader.Close()
                    _connection.Close()
                    CreateClientAccount("NAME")
                End If

            Else
                reader.Close()
                _connection.Close()
            End If

        End If


    End Sub
    ''' <summary>
    ''' Creates an active client from the combo name and the mobile in one transaction. It reads
    ''' ClientSeq and ClientIDFormat, builds the new ClientId from the template, writes ClientSeq +
    ''' 1 back and inserts the client row. A failure at any step rolls back, so the counter increase
    ''' and the insert are kept or lost together. For example, ClientSeq 41 builds the Id from 41
    ''' and stores 42 for the next account.
    ''' </summary>
    Private Sub CreateClientAccount(source As String)

        ' The checks run in this order: the viewer limit in admin mode, then the customer Add
        ' right, then a confirmation. After a No, source decides which box gets focus.
        If (AccessControl.IsAdminMode = True) Then
            If AccessControl.IsViewer() Then
                MessageBox.Show("Oops!! It seems that you have exceeded limit." & Environment.NewLine & Environment.NewLine _
                                & "You are using lite version of this application which is available free of cost. However, you may activate license to use full version application without any limitation.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        If (UserRights.IsAllowed("customer", "Add") = False) Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If (MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
            If (source = "NAME") Then
                ClientComboBox.Focus()
            End If
            If (source = "MOBILE") Then
                MobileBox.Focus()
            End If
            Exit Sub
        End If

        Dim newClientId, nextSeq, sql As String
        newClientId = String.Empty
        nextSeq = String.Empty
        sql = String.Empty

        _connection.Open()

        Dim trans As SqlCeTransaction = _connection.BeginTransaction()

        Using cmd As New SqlCeCommand
            cmd.Transaction = trans
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"

            Using reader As SqlCeDataReader = cmd.ExecuteReader()
                If reader.Read Then

                    ' Both settings must be present. A NULL in either one, or no AppSettings row
                    ' at all, rolls back and reports incorrect settings without creating anything.
                    If (reader("ClientSeq") IsNot DBNull.Value) AndAlso (reader("ClientIDFormat") IsNot DBNull.Value) Then
                        newClientId = TemplateFormatter.ExpandTemplate(reader("ClientSeq"), reader("ClientIDFormat"), False, Now)
                        ' nextSeq is a String, so the incremented number is stored as text and
                        ' passed as text in the update below.
                        nextSeq = CInt(reader("ClientSeq")) + 1
                    Else
                        reader.Close()

                        Try
                            trans.Rollback()
                        Catch ex As Exception
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If

                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")
                        Exit Sub
                    End If

                Else
                    reader.Close()

                    Try
                        trans.Rollback()
                    Catch ex As Exception
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If (_connection.State = ConnectionState.Open) Then
                        _connection.Close()
                    End If

                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")
                    Exit Sub

                End If
            End Using
        End Using

        sql = String.Empty

        sql = "UPDATE AppSettings SET ClientSeq = @ClientSeq"

        Using cmd As New SqlCeCommand

            cmd.Transaction = trans
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@ClientSeq", nextSeq)

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch rollbackEx As Exception
                    DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Client Profile Save 3 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If (_connection.State = ConnectionState.Open) Then
                    _connection.Close()
                End If

                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 3")
                Exit Sub
            End Try
        End Using

        sql = String.Empty

        sql += "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreditAllowed, CreatedBy, CreatedOn) "
        sql += "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreditAllowed, @CreatedBy, @CreatedOn)"

        Using cmd As New SqlCeCommand
            cmd.Transaction = trans
            cmd.Connection = _connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            With cmd
                .Parameters.AddWithValue("@ClientId", newClientId)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(MobileBox.Text))
                .Parameters.AddWithValue("@CreditAllowed", True)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
            End With

            Try
                cmd.ExecuteNonQuery()
                ' CommitMode.Immediate writes the commit to the database file before the call
                ' returns.
                trans.Commit(CommitMode.Immediate)
                _connection.Close()

                Dim clientName As String = Trim(ClientComboBox.Text)

                ' The trimmed name is captured before LoadClientNames and written back after it,
                ' so the combo ends up showing the new client.
                LoadClientNames()
                ClientComboBox.Text = clientName

            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch rollbackEx As Exception
                    DatabaseLogging.LogEvent(rollbackEx.ToString.Substring(0, 250), "Error", "Client Profile Save 4 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If (_connection.State = ConnectionState.Open) Then
                    _connection.Close()
                End If

                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Client Profile Save 4")
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End Using

    End Sub
    Private Sub GenerateBillButton_Click(sender As Object, e As EventArgs) Handles GenerateButton.Click
        ' A bill needs at least one particular before payment.
        If (ParticularsTable.Rows.Count = 0) Then
            MessageBox.Show("Add atleast one item in the bill/invoice", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' With both boxes blank the bill has no customer. Otherwise the same name-and-mobile check
        ' as ClientComboBox_Leave runs, and the account is created if the mobile is not already in
        ' use.
        If (Trim(MobileBox.Text) = "" And Trim(ClientComboBox.Text) = "") Then
            HasCustomer = False
        Else
            HasCustomer = True
            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))

            _connection.Open()

            Dim sql As String
            Dim cmd As SqlCeCommand
            Dim reader As SqlCeDataReader

            sql = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            cmd = New SqlCeCommand(sql, _connection)
            cmd.Parameters.AddWithValue("MobileNo", Trim(MobileBox.Text))
            cmd.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))

            reader = cmd.ExecuteReader


            If (reader.Read = False) Then
                reader.Close()

                sql = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"

                cmd = New SqlCeCommand(sql, _connection)
                cmd.Parameters.AddWithValue("MobileNo", Trim(MobileBox.Text))
                reader = cmd.ExecuteReader

                If (reader.Read = True) Then

                    reader.Close()
                    _connection.Close()

                    ClientComboBox.Focus()

                    MessageBox.Show("Mobile number already associated with other account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                reader.Close()
                _connection.Close()
                CreateClientAccount("NAME")
            End If

            ' Reached on every path that does not return early; in ADO.NET, closing a reader or
            ' connection that is already closed has no effect.
            reader.Close()
            _connection.Close()

        End If

        Dim clientId As String

        clientId = String.Empty

        If (Trim(MobileBox.Text) <> "" OrElse Trim(ClientComboBox.Text) <> "") Then

            ' An empty Id stops the bill with a prompt to create the customer account first.
            clientId = GetClientId(Trim(ClientComboBox.Text), Trim(MobileBox.Text))

            If (clientId = String.Empty) Then
                MessageBox.Show("Create customer account before generating bill/invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        End If

        Dim paymentForm As New PaymentForm2

        ' GrandTotal holds whatever the last CalculateTotals call left, so the totals must be
        ' current before this button is pressed.
        paymentForm._billAmount = GrandTotal
        paymentForm._isDarkMode = NgtMdF

        ' When _invoiceTranId is set, the invoice's earlier two-part payment, references, modes,
        ' redeemed points, point rate and account are passed so the payment dialog starts from
        ' them.
        If Not _invoiceTranId = String.Empty Then
            paymentForm._savedInvoiceId = _invoiceTranId
            paymentForm._savedRedeemedValue = BalanceDue
            paymentForm._txnId2 = Payment2Ref
            paymentForm._cashAmount2 = Val(Payment2Amount)
            paymentForm._paymentMode2 = Payment2Mode
            paymentForm._txnId1 = Payment1Ref
            paymentForm._cashAmount1 = Val(Payment1Amount)
            paymentForm._paymentMode1 = Payment1Mode

            paymentForm._savedRedeemPoints = PointsUsed
            paymentForm._savedClientId = AccountId

            paymentForm._savedRedeemPoints = PointsUsed
            paymentForm._redeemPointRate = PointValue

        End If

        paymentForm._clientId = clientId
        ' The dialog is modal, so focus returns to the item search box only after it closes.
        paymentForm.ShowDialog(Me)

        ItemSearchBox.Focus()

    End Sub

End Class
