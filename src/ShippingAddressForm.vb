' Collects one shipping address for a client, checks it and hands the values back through the
' Friend `_saved*` fields, which also supply the text shown when the form opens. When `_clientId`
' is set, the form lists that client's rows from ClientShippingRegister and fills the boxes from
' the row picked. Picking the "Select" entry makes a save insert a new row, while any other entry
' updates that row. Every database method shares the one connection, opening it and closing it
' again before returning, so only one of them can hold it at a time. Closing with OK, by saving or
' clearing, tells the caller to read the `_saved*` fields.
Imports System.Data.SqlServerCe

Public Class ShippingAddressForm

    ''Connection path of database
    Dim myconstring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection serves the whole form; each method opens it and must close it before another
    ''' method opens it again.
    ''' </summary>
    Dim myconn As New SqlCeConnection(myconstring)

    ''Variables to return data
    Friend _clientId As String = String.Empty

    ''' <summary>
    ''' These fields carry values both ways: their contents are shown when the form loads, and
    ''' AddButton or ClearLink overwrites them as the result.
    ''' </summary>
    Friend _savedName As String = String.Empty
    Friend _savedAddress As String = String.Empty
    Friend _savedCity As String = String.Empty
    Friend _savedState As String = String.Empty
    Friend _savedPin As String = String.Empty
    Friend _savedContact As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order of steps matters. loadstates blanks the state text after binding, and loaddatagrid
    ''' can raise SelectedIndexChanged, which empties every box at index 0. Calling showdata last
    ''' keeps the passed-in values from being wiped by either step.
    ''' </summary>
    Private Sub ShippingAddressForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ''Set Icon
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)

        ''Method to load the state
        loadstates()

        ''If the client id is not empty then load the existing address
        If _clientId <> String.Empty Then

            ''Call the method to get the existing address from database
            loaddatagrid()

            ''Show the controls
            ExistingAddressLabel.Visible = True
            ExistingAddressComboBox.Visible = True

        End If

        ''Method to show the data
        showdata()

    End Sub

    ''title case name
    Private Sub NameTextBox_Leave(sender As Object, e As EventArgs) Handles NameTextBox.Leave
        NameTextBox.Text = AppUtilities.ToTitleCase(Trim(NameTextBox.Text))
    End Sub

    ''Make the first letter of every word capital for city box
    Private Sub CityTextBox_Leave(sender As Object, e As EventArgs) Handles CityTextBox.Leave
        ' Leaving the city box looks up its state and replaces whatever state text the user had
        ' typed; an empty city leaves the state alone.
        CityTextBox.Text = AppUtilities.ToTitleCase(Trim(CityTextBox.Text))

        If Trim(CityTextBox.Text) <> "" Then
            StateComboBox.Text = BillingData.GetStateByCity(Trim(CityTextBox.Text))
        End If

    End Sub

    ''title case combo state
    Private Sub StateComboBox_Leave(sender As Object, e As EventArgs) Handles StateComboBox.Leave
        StateComboBox.Text = AppUtilities.ToTitleCase(Trim(StateComboBox.Text))
    End Sub

    ''Number only keypress event for PIN code
    Private Sub PinCodeTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PinCodeTextBox.KeyPress
        ' IsControl lets Backspace and other control keys through, so a typed digit can still be
        ' deleted.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then

            'if not a number set e.handled to true
            e.Handled = True
        End If
    End Sub

    ''Number only keypress event for contact number
    Private Sub ContactTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ContactTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then

            'if not a number set e.handled to true
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns OK with every field emptied, so the caller gets a blank address; no database row is
    ''' touched.
    ''' </summary>
    Private Sub ClearLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ClearLink.LinkClicked
        _savedName = String.Empty
        _savedAddress = String.Empty
        _savedCity = String.Empty
        _savedState = String.Empty
        _savedPin = String.Empty
        _savedContact = String.Empty

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        ' Only Name, Address, Contact and State are required; City and PIN may stay blank.
        If Trim(NameTextBox.Text) = "" OrElse Trim(AddressTextBox.Text) = "" OrElse Trim(ContactTextBox.Text) = "" OrElse Trim(StateComboBox.Text) = "" Then

            If Trim(NameTextBox.Text) = "" Then
                NameErrorIcon.Visible = True
            Else
                NameErrorIcon.Visible = False
            End If

            If Trim(AddressTextBox.Text) = "" Then
                AddressErrorIcon.Visible = True
            Else
                AddressErrorIcon.Visible = False
            End If

            If Trim(ContactTextBox.Text) = "" Then
                ContactErrorIcon.Visible = True
            Else
                ContactErrorIcon.Visible = False
            End If

            If Trim(StateComboBox.Text) = "" Then
                StateErrorIcon.Visible = True
            Else
                StateErrorIcon.Visible = False
            End If

            ' The message appears only when the dashboard's ConfirmActions is True. Either way
            ' nothing is saved and the form stays open, with the error icons showing which fields
            ' are blank.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Else

            NameErrorIcon.Visible = False
            AddressErrorIcon.Visible = False
            ContactErrorIcon.Visible = False
            StateErrorIcon.Visible = False

            If Trim(StateComboBox.Text) <> "" Then
                ' Text typed into the state box must match one of the bound state names exactly,
                ' or the save stops here.
                If StateComboBox.FindStringExact(StateComboBox.Text) < 0 Then
                    StateErrorIcon.Visible = True
                    MessageBox.Show("Invalid State!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    StateComboBox.Focus()
                    Exit Sub
                Else
                    StateErrorIcon.Visible = False
                End If
            End If

            ' Val reads the leading digits, so only numbers of at least 6,000,000,000 get the
            ' mobile format check. For example, "9876543210" is checked, while "5123456789" or
            ' "0441234567" (read as 441,234,567) is accepted as typed.
            If Trim(ContactTextBox.Text) <> "" And Val(Trim(ContactTextBox.Text)) >= 6000000000 Then

                If AppUtilities.IsValidMobileNumber(Trim(ContactTextBox.Text)) = False Then
                    ContactErrorIcon.Visible = True
                    MessageBox.Show("Invalid Contact Number Format!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ContactTextBox.Focus()
                    Exit Sub
                Else
                    ContactErrorIcon.Visible = False
                End If

            End If

            ' Name, Address, Contact and State passed the check above, so only City and PIN can
            ' reach their empty branches.
            If Trim(NameTextBox.Text) <> "" Then
                _savedName = Trim(NameTextBox.Text)
            Else
                _savedName = String.Empty
            End If

            If Trim(AddressTextBox.Text) <> "" Then
                _savedAddress = Trim(AddressTextBox.Text)
            Else
                _savedAddress = String.Empty
            End If

            If Trim(CityTextBox.Text) <> "" Then
                _savedCity = Trim(CityTextBox.Text)
            Else
                _savedCity = String.Empty
            End If

            If Trim(StateComboBox.Text) <> "" Then
                _savedState = Trim(StateComboBox.Text)
            Else
                _savedState = String.Empty
            End If

            If Trim(PinCodeTextBox.Text) <> "" Then
                _savedPin = Trim(PinCodeTextBox.Text)
            Else
                _savedPin = String.Empty
            End If

            If Trim(ContactTextBox.Text) <> "" Then
                _savedContact = Trim(ContactTextBox.Text)
            Else
                _savedContact = String.Empty
            End If

            ' Without a client id nothing is written; the values go back to the caller only
            ' through the fields.
            If _clientId <> String.Empty Then

                Dim query As String = String.Empty
                myconn.Open()

                Dim cyct As SqlCeTransaction = myconn.BeginTransaction()

                ' Index 0 is the "Select" placeholder row that loaddatagrid adds, so it means a
                ' new address. Any other index updates the picked row, matched on both Id and
                ' ClientId.
                If ExistingAddressComboBox.SelectedIndex = 0 Then
                    query = query & "INSERT INTO ClientShippingRegister (ClientId, ClientName, Address, City, State, PIN, ContactNo) "
                    query = query & "VALUES (@ClientId, @ClientName, @Address, @City, @State, @PIN, @ContactNo)"
                Else
                    query = query & "Update ClientShippingRegister SET ClientName = @ClientName, Address = @Address, City = @City, State = @State, PIN = @PIN, ContactNo = @ContactNo where Id = @Id and ClientId = @ClientId"
                End If

                Using gcmd As New SqlCeCommand

                    gcmd.Transaction = cyct ' Attach transaction
                    gcmd.Connection = myconn
                    gcmd.CommandType = CommandType.Text
                    gcmd.CommandText = query
                    With gcmd.Parameters
                        ' SelectedValue is the Id column of the picked row, or "0" for the
                        ' placeholder.
                        .AddWithValue("@Id", ExistingAddressComboBox.SelectedValue)
                        .AddWithValue("@ClientId", _clientId)
                        .AddWithValue("@ClientName", Trim(NameTextBox.Text))
                        .AddWithValue("@Address", Trim(AddressTextBox.Text))
                        .AddWithValue("@City", Trim(CityTextBox.Text))
                        .AddWithValue("@State", Trim(StateComboBox.Text))
                        .AddWithValue("@PIN", Trim(PinCodeTextBox.Text))
                        .AddWithValue("@ContactNo", Trim(ContactTextBox.Text))
                    End With

                    ' On failure the transaction is rolled back, the connection closed, the error
                    ' logged and the form left open for another try. If the rollback itself
                    ' throws, that error is logged instead and the method returns.
                    Try
                        gcmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ''Rollback Transaction
                            cyct.Rollback()
                        Catch rbex As Exception
                            If myconn.State = ConnectionState.Open Then
                                ''Close Connection
                                myconn.Close()
                            End If
                            DatabaseLogging.LogEvent(rbex.ToString.Substring(0, 250), "Error", "Ship Save RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                        If myconn.State = ConnectionState.Open Then
                            ''Close Connection
                            myconn.Close()
                        End If

                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Ship Save 1")
                        Exit Sub
                    End Try

                End Using

                ''Commit Transaction
                cyct.Commit(CommitMode.Immediate)

                If myconn.State = ConnectionState.Open Then
                    ''Close Connection
                    myconn.Close()
                End If

            End If

            ' Reached both after a saved row and, with no client id, without any save; the caller
            ' gets OK either way.
            Me.DialogResult = DialogResult.OK
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Copies the `_saved*` fields into the boxes, so empty fields leave the boxes blank.
    ''' </summary>
    Private Sub showdata()

        NameTextBox.Text = _savedName
        AddressTextBox.Text = _savedAddress
        CityTextBox.Text = _savedCity
        StateComboBox.Text = _savedState
        PinCodeTextBox.Text = _savedPin
        ContactTextBox.Text = _savedContact

    End Sub

    ''' <summary>
    ''' Both members are StateName, so the text and the value of each item are the state name.
    ''' </summary>
    Private Sub loadstates()

        ''Call the method to load state
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        ' Binding picks the first state by default; clearing the text leaves the box empty until a
        ' value is typed or set.
        StateComboBox.Text = ""

    End Sub

    ''Method to get the addresses
    Private Sub loaddatagrid()

        Dim dataAdapter As New SqlCeDataAdapter
        Dim command As SqlCeCommand
        Dim dataSet As New DataSet
        Dim sql As String = Nothing

        ' Highest Id comes first, just after the placeholder row.
        sql = "SELECT Id, Address FROM ClientShippingRegister where ClientId = @ClientId order by id desc"
        myconn.Open()
        command = New SqlCeCommand(sql, myconn)
        command.Parameters.AddWithValue("@ClientId", _clientId)
        dataAdapter.SelectCommand = command
        dataAdapter.Fill(dataSet)
        dataAdapter.Dispose()
        command.Dispose()
        myconn.Close()

        ' Added after Fill so the "Select" row with Id "0" always sits at index 0, the index that
        ' AddButton and SelectedIndexChanged treat as "new address".
        Dim row As DataRow = dataSet.Tables(0).NewRow
        row("Id") = "0"
        row("Address") = "Select"

        dataSet.Tables(0).Rows.InsertAt(row, 0)

        ExistingAddressComboBox.DataSource = dataSet.Tables(0)
        ExistingAddressComboBox.ValueMember = "Id"
        ExistingAddressComboBox.DisplayMember = "Address"
        ExistingAddressComboBox.SelectedIndex = 0

    End Sub

    ''Event to work once the selected index changed
    Private Sub ExistingAddressComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ExistingAddressComboBox.SelectedIndexChanged

        ' Choosing the placeholder clears every box so a new address can be typed.
        If ExistingAddressComboBox.SelectedIndex = 0 Then

            NameTextBox.Text = ""
            AddressTextBox.Text = ""
            CityTextBox.Text = ""
            StateComboBox.Text = ""
            PinCodeTextBox.Text = ""
            ContactTextBox.Text = ""

        Else

            ''Get the data of the selected address
            myconn.Open()
            ' Matching on ClientId as well as Id keeps the lookup to this client's rows.
            Dim query As String = "Select * from ClientShippingRegister where ClientId = @ClientId and Id = @Id"
            Dim cmd As SqlCeCommand = New SqlCeCommand(query, myconn)
            cmd.Parameters.AddWithValue("@ClientId", _clientId)
            cmd.Parameters.AddWithValue("@Id", ExistingAddressComboBox.SelectedValue)
            Dim reader As SqlCeDataReader = cmd.ExecuteReader()
            If (reader.Read()) Then

                ' A NULL column leaves its box with whatever text it held before, possibly from an
                ' earlier selection.
                If reader.Item("ClientName") IsNot DBNull.Value Then
                    NameTextBox.Text = reader.Item("ClientName").ToString()
                End If

                If reader.Item("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = reader.Item("Address").ToString()
                End If

                If reader.Item("City") IsNot DBNull.Value Then
                    CityTextBox.Text = reader.Item("City").ToString()
                End If

                If reader.Item("State") IsNot DBNull.Value Then
                    StateComboBox.Text = reader.Item("State").ToString()
                End If

                If reader.Item("PIN") IsNot DBNull.Value Then
                    PinCodeTextBox.Text = reader.Item("PIN").ToString()
                End If

                If reader.Item("ContactNo") IsNot DBNull.Value Then
                    ContactTextBox.Text = reader.Item("ContactNo").ToString()
                End If

            End If

            reader.Close()
            myconn.Close()

        End If

    End Sub

    ''Press Esc to close
    Private Sub ShippingAddressForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ''Code if press escape key
        If e.KeyCode = Keys.Escape Then
            ' Closing this way does not set DialogResult to OK, so a caller that waits for OK
            ' treats it as a cancel.
            Me.Close()
            e.Handled = True
        End If

    End Sub

End Class
