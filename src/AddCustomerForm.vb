' Lets the user pick an existing customer or register a new one by name and mobile number, using a
' SQL Server Compact database reached through one shared connection. Loading the form fills the
' name combo box. Choosing a name counts the records that match it as a prefix: a single match
' fills the mobile and address boxes, and several matches open SelectCustomerForm. Leaving the
' mobile box fills the name and address from the first record with that number. Leaving the name
' box with both values set checks for an existing name and mobile pair and, if none exists, calls
' SaveClient to insert the customer.
Imports System.Data.Common
Imports System.Data.SqlServerCe

Public Class AddCustomerForm

    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection is shared by every method. Each method opens it on entry and closes it before
    ''' returning, so these calls must not nest. LoadClientByName is the exception: it expects the
    ''' caller to have opened the connection already.
    ''' </summary>
    Dim connection As SqlCeConnection = New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Holds the ClientId of the customer currently shown. DetectClient clears it first, and it is
    ''' set again only when a lookup finds a row.
    ''' </summary>
    Friend _selectedClientId As String = String.Empty
    Friend _clientGstin As String = String.Empty
    Friend _clientState As String = String.Empty
    Friend _clientExtra As String = String.Empty
    ''' <summary>
    ''' These two are set just before SelectCustomerForm is shown for an ambiguous name, so that
    ''' form can see which text was typed.
    ''' </summary>
    Friend _pendingClientName As String = String.Empty
    Friend _showingMatchDialog As Boolean = False

    Private Sub frmrestroaddcustomer_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The list is filled before any user input, so selecting a name always has bound rows to
        ' work with.
        LoadClientList()

    End Sub

#Region "Fetch Values"

    'Load Customer List
    Private Sub LoadClientList()

        Dim adapter As SqlCeDataAdapter = New SqlCeDataAdapter
        Dim command As SqlCeCommand
        Dim clientData As DataSet = New DataSet
        Dim query As String = Nothing

        'SQL Query
        query = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        ' The adapter fills the DataSet while the connection is open, and the connection is then
        ' closed at once. The bound table lives on in memory after the connection closes.
        connection.Open()
        command = New SqlCeCommand(query, connection)
        adapter.SelectCommand = command
        adapter.Fill(clientData)
        adapter.Dispose()
        command.Dispose()
        connection.Close()

        ' Binding a DataSource moves the selection to the first row, which would raise
        ' SelectedIndexChanged and run DetectClient for a name nobody chose. The handler is
        ' detached while the list is bound and the text is cleared, then attached again.
        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
        ClientComboBox.DataSource = clientData.Tables(0)
        ClientComboBox.ValueMember = "FullName"
        ClientComboBox.DisplayMember = "FullName"
        ClientComboBox.Text = ""
        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged

    End Sub

    'Customer Selection Index Change
    Private Sub ClientComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ClientComboBox.SelectedIndexChanged

        ' Typed text that matches no list item gives SelectedIndex -1, so only a real pick from
        ' the list reaches DetectClient.
        If ClientComboBox.Text <> "" AndAlso ClientComboBox.SelectedIndex >= 0 Then
            DetectClient()
        End If

    End Sub

    'Detect Client
    Private Sub DetectClient()

        ' The four detail fields are cleared first, so a failed or ambiguous lookup cannot leave
        ' the previous customer's id in place.
        If Trim(ClientComboBox.Text) <> "" Then
            _selectedClientId = String.Empty
            _clientGstin = String.Empty
            _clientState = String.Empty
            _clientExtra = String.Empty

            connection.Open()

            'Get Count
            Dim countQuery As String
            ' The count uses a prefix match. For example, the text "Ann" matches both "Ann" and
            ' "Anna", which gives a count of 2 and opens the chooser instead of loading a record.
            countQuery = "Select Count(ClientId) as Expr1 from ClientRegister where FullName like @SearchWord and Deleted = 0"
            Dim cd As SqlCeCommand = New SqlCeCommand(countQuery, connection)
            cd.Parameters.AddWithValue("@SearchWord", Trim(ClientComboBox.Text) & "%")
            Dim dr As SqlCeDataReader = cd.ExecuteReader
            If dr.Read Then
                If dr.Item("Expr1") IsNot DBNull.Value Then
                    If CInt(dr.Item("Expr1").ToString()) > 1 Then
                        _pendingClientName = Trim(ClientComboBox.Text)
                        _showingMatchDialog = True
                        ' Show is modeless and returns at once, so the reader and the connection
                        ' are closed right after the chooser opens rather than when it closes.
                        SelectCustomerForm.Show(Me)
                        dr.Close()
                        connection.Close()
                        Exit Sub
                    ElseIf CInt(dr.Item("Expr1").ToString()) = 1 Then

                        'Load Customer Details
                        LoadClientByName(Trim(ClientComboBox.Text))
                    End If
                End If
            Else
                dr.Close()
                connection.Close()
                Exit Sub
            End If
            dr.Close()

            connection.Close()

        End If

    End Sub

    'Get Customer Details Name
    Friend Sub LoadClientByName(ByVal name As String)

        ' The connection must already be open when this is called, and it is left open for the
        ' caller to close. An empty name does nothing.
        If name <> "" Then

            'Fetch Details
            Dim query As String
            ' The exact-name query skips deleted records, and only the first row read is used if
            ' names repeat.
            query = "Select ClientId, FullName, Address, GSTIN, MobileNo, State from ClientRegister where FullName = @Name and Deleted = 0"
            Dim cmdd As SqlCeCommand = New SqlCeCommand(query, connection)
            cmdd.Parameters.AddWithValue("Name", name)
            Dim drr As SqlCeDataReader = cmdd.ExecuteReader
            If drr.Read Then
                _selectedClientId = drr.Item("ClientId").ToString()
                If drr.Item("FullName") IsNot DBNull.Value Then
                    ' Writing the combo box text can move the selection, and this runs with
                    ' SelectedIndexChanged still attached.
                    ClientComboBox.Text = drr.Item("FullName").ToString()
                End If
                If drr.Item("MobileNo") IsNot DBNull.Value Then
                    MobileTextBox.Text = drr.Item("MobileNo").ToString()
                Else
                    ' A DBNull field clears its box so that values from an earlier customer do not
                    ' remain.
                    MobileTextBox.Text = ""
                End If
                If drr.Item("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = drr.Item("Address").ToString()
                Else
                    AddressTextBox.Text = ""
                End If
            End If
            drr.Close()

        End If

    End Sub

    'Get Customer Details Id
    Friend Sub LoadClientById(ByVal ids As String)

        ' The lookup is by ClientId only and does not check the Deleted flag. Unlike
        ' LoadClientByName, this method opens and closes the connection itself. An empty id does
        ' nothing.
        If ids <> "" Then
            connection.Open()

            'Fetch Details
            Dim query As String
            query = "select FullName, Address, GSTIN, MobileNo, State from ClientRegister where ClientId = @Id"
            Dim cmdd As SqlCeCommand = New SqlCeCommand(query, connection)
            cmdd.Parameters.AddWithValue("Id", ids)
            Dim drr As SqlCeDataReader = cmdd.ExecuteReader
            If drr.Read Then
                ' The id is recorded only after a row is found, so an unknown id leaves
                ' _selectedClientId as DetectClient or an earlier lookup set it.
                _selectedClientId = ids
                If drr.Item("FullName") IsNot DBNull.Value Then
                    ClientComboBox.Text = drr.Item("FullName").ToString()
                End If

                If drr.Item("MobileNo") IsNot DBNull.Value Then
                    MobileTextBox.Text = drr.Item("MobileNo").ToString()
                Else
                    MobileTextBox.Text = ""
                End If

                If drr.Item("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = drr.Item("Address").ToString()
                Else
                    AddressTextBox.Text = ""
                End If

            End If
            drr.Close()

            connection.Close()

        End If

    End Sub

    'Check Customer Availability And Redirect
    Private Sub ClientComboBox_Leave(sender As Object, e As EventArgs) Handles ClientComboBox.Leave

        ' Both the name and the mobile number must be filled before this runs. The name is put
        ' into title case first, so the lookup and any new record use the same form of the name.
        If Trim(MobileTextBox.Text) <> "" And Trim(ClientComboBox.Text) <> "" Then

            ClientComboBox.Text = AppUtilities.ToTitleCase(Trim(ClientComboBox.Text))

            'Open Connection
            connection.Open()

            Dim query As String
            ' If this exact name and mobile pair already exists among records that are not
            ' deleted, nothing more happens.
            query = "Select FullName from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
            Dim cdc As SqlCeCommand = New SqlCeCommand(query, connection)
            cdc.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            cdc.Parameters.AddWithValue("FullName", Trim(ClientComboBox.Text))
            Dim drc As SqlCeDataReader = cdc.ExecuteReader

            'If Data Exists
            If drc.Read Then
                drc.Close()
            Else
                drc.Close()

                'Find If Mobile Number Already Exists
                query = "Select MobileNo from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
                Dim cmddt As SqlCeCommand = New SqlCeCommand(query, connection)
                cmddt.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
                drc = cmddt.ExecuteReader

                If drc.Read Then
                    drc.Close()
                    ' The connection is closed before the message box appears, so it is not held
                    ' open while the dialog waits for the user.
                    connection.Close()
                    ClientComboBox.Focus()
                    MessageBox.Show("Contact number already associated with other customer account!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                drc.Close()

                ' The connection is closed before SaveClient runs, because SaveClient opens it
                ' again for its transaction.
                connection.Close()

                'Add New Customer
                SaveClient("NAME")
                Exit Sub
            End If

            drc.Close()

            connection.Close()

        End If

    End Sub

    'Check Customer Availability And Redirect
    Private Sub MobileTextBox_Leave(sender As Object, e As EventArgs) Handles MobileTextBox.Leave

        If Trim(MobileTextBox.Text) <> "" Then

            'Open Connection
            connection.Open()

            Dim query As String
            ' Only the first record with this number is read. If several records that are not
            ' deleted share the number, the rest are ignored.
            query = "Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
            Dim cdc As SqlCeCommand = New SqlCeCommand(query, connection)
            cdc.Parameters.AddWithValue("MobileNo", Trim(MobileTextBox.Text))
            Dim drc As SqlCeDataReader = cdc.ExecuteReader

            'If Data Exists
            If drc.Read Then

                If drc.Item("FullName") IsNot DBNull.Value Then
                    'Customer Found
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
                    ClientComboBox.Text = drc.Item("FullName").ToString()
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
                End If

                ' ClientId is taken even when FullName is DBNull, so the id can change while the
                ' name box keeps its old text.
                _selectedClientId = drc.Item("ClientId").ToString()
                If drc.Item("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = drc.Item("Address").ToString()
                Else
                    AddressTextBox.Text = ""
                End If
            End If

            drc.Close()

            connection.Close()

        End If

    End Sub

#End Region

#Region "Save Client"

    ''' <summary>
    ''' The index argument only decides which box gets the focus when the user declines: "NAME" or
    ''' "MOBILE". Any other value just exits.
    ''' </summary>
    Private Sub SaveClient(ByVal index As String)

        'Exit If User Does Not Have Add Permission
        If UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Check If User Wants To Save
        If MessageBox.Show("Are you sure to create new customer account?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then

            'Set Focus To Concerned TextBox
            If index = "NAME" Then
                ClientComboBox.Focus()
                Exit Sub
            End If

            If index = "MOBILE" Then
                MobileTextBox.Focus()
                Exit Sub
            End If

            Exit Sub
        End If

        'Declare A Variables
        Dim clientid As String = String.Empty
        Dim clientseq As String = String.Empty
        Dim clientquery As String = String.Empty

        'Open New Connection
        connection.Open()

        'Start A New Transcation
        Dim trans As SqlCeTransaction = connection.BeginTransaction

        'Fetch Client Sequence And Format
        Try
        Using cx As New SqlCeCommand

            cx.Transaction = trans
            cx.Connection = connection
            cx.CommandType = CommandType.Text
            ' Only the first AppSettings row is read. A missing row or a NULL in either column
            ' stops the save with a settings error.
            cx.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"
            Using dr As SqlCeDataReader = cx.ExecuteReader

                If dr.Read Then

                    If dr.Item("ClientSeq") IsNot DBNull.Value AndAlso dr.Item("ClientIDFormat") IsNot DBNull.Value Then

                        'Generate New Client Id
                        clientid = TemplateFormatter.ExpandTemplate(dr.Item("ClientSeq"), dr.Item("ClientIDFormat"), False, Date.Now)

                        'Generate Client Sequence
                        clientseq = CInt(dr.Item("ClientSeq")) + 1

                    Else

                        'Close Reader
                        dr.Close()

                        'Transaction Rollback
                        Try
                            ' On every failure path below, the transaction is rolled back, the
                            ' connection is closed if it is open, an error message is shown, and
                            ' an event is logged. If the rollback itself throws, the rollback
                            ' error is logged and the method exits.
                            trans.Rollback()
                        Catch ex As Exception
                            If connection.State = ConnectionState.Open Then connection.Close()
                            'Log Exception
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 1 RB")

                            'Throw Error
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If connection.State = ConnectionState.Open Then
                            connection.Close()
                        End If

                        'Throw Error
                        MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        'Log Exception
                        DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 1")

                        Exit Sub

                    End If

                Else

                    'Close Reader
                    dr.Close()

                    'Transaction Rollback
                    Try
                        trans.Rollback()
                    Catch ex As Exception
                        If connection.State = ConnectionState.Open Then connection.Close()
                        'Log Exception
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 2 RB")

                        'Throw Error
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If

                    'Throw Error
                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    'Log Exception
                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Client Profile Save 2")

                    Exit Sub
                End If
            End Using
        End Using
        Catch ex As Exception
            ' This catch covers errors raised while reading the settings. It rolls back quietly
            ' and ignores any error from the rollback itself. It does not log anything.
            Try
                trans.Rollback()
            Catch
            End Try

            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If

            'Throw Error
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        'Write Query To Update Client Sequence
        clientquery = String.Empty
        ' The UPDATE has no WHERE clause, so it writes the new value to every AppSettings row.
        clientquery = "UPDATE AppSettings SET ClientSeq = @ClientSeq"
        Using cmd As New SqlCeCommand

            cmd.Transaction = trans
            cmd.Connection = connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = clientquery
            cmd.Parameters.AddWithValue("@ClientSeq", clientseq)

            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                Catch ex1 As Exception
                    If connection.State = ConnectionState.Open Then connection.Close()
                    'Log Exception
                    DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Client Profile Save 3 RB")

                    'Throw Error
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If

                'Throw Error
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Log Exception
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 3")
                Exit Sub
            End Try
        End Using

        'Write Query To Insert New Customer
        clientquery = String.Empty
        ' The new record gets only these columns. The address box is not written here, Status is
        ' fixed to ACTIVE and CreditAllowed to True.
        clientquery += "INSERT INTO ClientRegister (ClientId, RegDate, FullName, MobileNo, Status, CreditAllowed, CreatedBy, CreatedOn) "
        clientquery += "VALUES (@ClientId, @RegDate, @FullName, @MobileNo, @Status, @CreditAllowed, @CreatedBy, @CreatedOn)"
        Using cmd As New SqlCeCommand

            cmd.Transaction = trans
            cmd.Connection = connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = clientquery

            With cmd
                .Parameters.AddWithValue("@ClientId", clientid)
                .Parameters.AddWithValue("@Status", "ACTIVE")
                ' RegDate stores today's date with no time part, while CreatedOn below stores the
                ' full current timestamp.
                .Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Date.Now.Date
                .Parameters.AddWithValue("@FullName", Trim(ClientComboBox.Text))
                .Parameters.AddWithValue("@MobileNo", Trim(MobileTextBox.Text))
                .Parameters.AddWithValue("@CreditAllowed", True)
                .Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Date.Now
            End With

            Try
                cmd.ExecuteNonQuery()

                'Commit Transaction
                trans.Commit(CommitMode.Immediate)

                'Close Connection
                connection.Close()

                'Fetch CurrentSelection
                Dim cs As String = Trim(ClientComboBox.Text)

                'Reload Customers
                LoadClientList()

                'Find And Set CurrentSelection
                ClientComboBox.Text = cs

            Catch ex As Exception
                Try
                    ' If the insert fails, the rollback also undoes the sequence update made
                    ' earlier in the same transaction. The next attempt then reuses the same
                    ' sequence value.
                    trans.Rollback()
                Catch ex1 As Exception
                    If connection.State = ConnectionState.Open Then connection.Close()
                    'Log Exception
                    DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Client Profile Save 4 RB")

                    'Throw Error
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If

                'Log Exception
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Client Profile Save 4")

                'Throw Error
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End Try

        End Using

    End Sub

#End Region

End Class
