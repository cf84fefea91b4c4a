' Fills the invoice form's lookup lists and loads client details, all through the shared
' _connection, which each query opens and closes itself. Binding routines fill combo boxes from
' BillingData.LoadLookupTable or from direct SQL. While they set data sources or text from code,
' they detach SelectedIndexChanged or Leave handlers so the change does not start a client search,
' item lookup or layout refresh. Selection handlers switch the form between cash and customer
' billing, GST modes, and item search modes. The client loaders copy a ClientRegister row into the
' contact, state, GSTIN and price-category fields.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Loads a client by ClientId, switches billing to "Customer A/c" and writes the name into
    ''' ClientCombo. A DBNull column leaves its field as it was. A missing row changes nothing
    ''' except the bill-to choice.
    ''' </summary>
    Private Sub LoadClientDetails(debid As String)
        BillToComboBox.SelectedItem = "Customer A/c"
        _connection.Open()
        Dim SqlQuery = "Select FullName, MobileNo, Address, State, GSTIN, PriceCategory, GSTVerified from ClientRegister where ClientId = @ClientId"
        Dim sqlCmd As New SqlCeCommand(SqlQuery, _connection)
        sqlCmd.Parameters.AddWithValue("ClientId", debid)
        Dim sqlRd As SqlCeDataReader = sqlCmd.ExecuteReader
        If sqlRd.Read Then
            If Not sqlRd.Item("FullName") Is DBNull.Value Then
                ' Detaching OnClientChanged keeps this write from running SearchCustomersByName
                ' again.
                RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                ClientCombo.Text = sqlRd("FullName").ToString
                AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
            End If
            If Not sqlRd.Item("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = sqlRd("MobileNo").ToString
            End If
            If Not sqlRd.Item("Address") Is DBNull.Value Then
                AddressTextBox.Text = sqlRd("Address").ToString
            End If

            If Not sqlRd.Item("State") Is DBNull.Value Then
                StateComboBox.Text = sqlRd.Item("State").ToString
            End If
            If Not sqlRd.Item("GSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = sqlRd("GSTIN").ToString
            End If
            ' A null GSTVerified leaves the badge as it was; any non-null value that converts to
            ' True shows it.
            If Not sqlRd.Item("GSTVerified") Is DBNull.Value Then
                If CBool(sqlRd.Item("GSTVerified")) = True Then
                    GstVerifiedImage.Visible = True
                Else
                    GstVerifiedImage.Visible = False
                End If
            End If
            ' _priceCategory changes only when DashboardForm.UsePriceCategory is on; otherwise it
            ' keeps its earlier value. Val turns a numeric text such as "2" into 2, and a null
            ' column sets 0.
            If My.Forms.DashboardForm.UsePriceCategory = True Then
                If Not sqlRd.Item("PriceCategory") Is DBNull.Value Then
                    _priceCategory = Val(sqlRd("PriceCategory"))
                Else
                    _priceCategory = 0
                End If
            End If
        End If
        sqlRd.Close()
        _connection.Close()
        ' UpdatePriceLabel runs after the reader and connection are closed, so it sees the
        ' _priceCategory set above.
        UpdatePriceLabel()
    End Sub
    ''' <summary>
    ''' CessBox binds to the "cessrates" table, and its text is then cleared so no rate shows until
    ''' one is picked.
    ''' </summary>
    Private Sub BindCessRates()
        CessBox.ValueMember = "CessRate"
        CessBox.DisplayMember = "CessRate"
        CessBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessBox.Text = ""
    End Sub
    Private Sub BindIgstRates()
        ItemTaxBox.ValueMember = "IGSTRate"
        ItemTaxBox.DisplayMember = "IGSTRate"
        ' Setting DataSource before clearing Text means the first rate is not left showing.
        ItemTaxBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxBox.Text = ""
    End Sub
    ''' <summary>
    ''' Adds the first column of every "bank" row to both payment-mode lists. Items are appended
    ''' without clearing, so each call adds the rows again.
    ''' </summary>
    Private Sub BindBanks()
        Dim TblBank As DataTable = BillingData.LoadLookupTable("bank")
        For i As Integer = 0 To TblBank.Rows.Count - 1
            PaymentModeBox.Items.Add(TblBank.Rows(i).Item(0).ToString)
            PaymentModeBox2.Items.Add(TblBank.Rows(i).Item(0).ToString)
        Next
    End Sub
    Private Sub BindStateNames()
        ' Binding the list would otherwise raise OnStateSelectionChanged and run
        ' ApplyTaxModeLayout with no state chosen.
        RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateSelectionChanged
        StateComboBox.ValueMember = "StateName"
        StateComboBox.DisplayMember = "StateName"
        StateComboBox.DataSource = BillingData.LoadLookupTable("statename")
        StateComboBox.Text = ""
        AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateSelectionChanged
    End Sub
    Private Sub BindUnits()
        UomComboBox.ValueMember = "UnitName"
        UomComboBox.DisplayMember = "UnitName"
        UomComboBox.DataSource = BillingData.LoadLookupTable("unit")
        ' Clearing the unit must not start an item lookup. _firstUnitPricesSaved is reset at the same time.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
        UomComboBox.Text = ""
        _firstUnitPricesSaved = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
    End Sub
    ''' <summary>
    ''' Fills SoldByComboBox with active employees, newest id first. Each entry shows as "name
    ''' (id)", so an employee with id 7 is listed as "name (7)".
    ''' </summary>
    Private Sub BindEmployees()
        Dim SqlDa As New SqlCeDataAdapter
        Dim SqlDs As New DataSet
        Dim SqlStr As String
        Dim sqlCmd As SqlCeCommand
        SqlStr = Nothing
        SqlStr = "SELECT EmpId, EmpName + ' (' + EmpId + ')' as EmpName FROM EmployeeRegister where Deleted = 0 order by id desc"
        _connection.Open()
        sqlCmd = New SqlCeCommand(SqlStr, _connection)
        SqlDa.SelectCommand = sqlCmd
        SqlDa.Fill(SqlDs)
        SqlDa.Dispose()
        sqlCmd.Dispose()
        _connection.Close()
        Dim dtrow As DataRow
        ' A placeholder row with EmpId "0" and text "Select" is inserted at index 0 and selected,
        ' so no employee is preselected.
        dtrow = SqlDs.Tables(0).NewRow()
        dtrow("EmpId") = "0"
        dtrow("EmpName") = "Select"
        SqlDs.Tables(0).Rows.InsertAt(dtrow, 0)
        SoldByComboBox.DataSource = SqlDs.Tables(0)
        SoldByComboBox.ValueMember = "EmpId"
        SoldByComboBox.DisplayMember = "EmpName"
        SoldByComboBox.SelectedIndex = 0
    End Sub
    Private Sub BindTcsRates()
        ' The handler stays detached until SelectedIndex is set to 0, so filling the list and
        ' choosing the placeholder do not run TcsCombo_SelectedIndexChanged.
        RemoveHandler TcsCombo.SelectedIndexChanged, AddressOf TcsCombo_SelectedIndexChanged
        Dim SqlDa As New SqlCeDataAdapter
        Dim SqlDs As New DataSet
        Dim SqlStr As String
        Dim sqlCmd As SqlCeCommand
        SqlStr = Nothing
        SqlStr = "SELECT TcsName, TcsName FROM TcsRates order by id desc"
        _connection.Open()
        sqlCmd = New SqlCeCommand(SqlStr, _connection)
        SqlDa.SelectCommand = sqlCmd
        SqlDa.Fill(SqlDs)
        SqlDa.Dispose()
        sqlCmd.Dispose()
        _connection.Close()
        Dim dtrow As DataRow
        dtrow = SqlDs.Tables(0).NewRow()
        dtrow("TcsName") = "0"
        dtrow("TcsName") = "Select"
        SqlDs.Tables(0).Rows.InsertAt(dtrow, 0)
        TcsCombo.DataSource = SqlDs.Tables(0)
        TcsCombo.ValueMember = "TcsName"
        TcsCombo.DisplayMember = "TcsName"
        TcsCombo.SelectedIndex = 0
        AddHandler TcsCombo.SelectedIndexChanged, AddressOf TcsCombo_SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Lists distinct full names of clients that are not deleted, in alphabetical order. Two
    ''' clients with the same name appear once, so the combo holds names, not ids.
    ''' </summary>
    Private Sub BindClients()
        Dim SqlDa As New SqlCeDataAdapter
        Dim SqlDs As New DataSet
        Dim SqlStr As String
        Dim sqlCmd As SqlCeCommand
        SqlStr = Nothing
        SqlStr = "SELECT Distinct FullName FROM ClientRegister where Deleted = 0 order by FullName ASC"
        _connection.Open()
        sqlCmd = New SqlCeCommand(SqlStr, _connection)
        SqlDa.SelectCommand = sqlCmd
        SqlDa.Fill(SqlDs)
        SqlDa.Dispose()
        sqlCmd.Dispose()
        _connection.Close()
        ' Binding and clearing the text would otherwise raise OnClientChanged; that handler
        ' already ignores empty text, and detaching it keeps the binding silent.
        RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
        ClientCombo.DataSource = SqlDs.Tables(0)
        ClientCombo.ValueMember = "FullName"
        ClientCombo.DisplayMember = "FullName"
        ClientCombo.Text = ""
        AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
    End Sub
    ''' <summary>
    ''' _isSameState is true only when the state text equals Defaults.SmtpHost exactly, case
    ''' included. ApplyTaxModeLayout then lays out the tax fields for the new flag.
    ''' </summary>
    Private Sub OnStateSelectionChanged(sender As Object, e As EventArgs) Handles StateComboBox.SelectedIndexChanged
        If Defaults.SmtpHost = StateComboBox.Text Then
            _isSameState = True
        Else
            _isSameState = False
        End If
        ApplyTaxModeLayout()
    End Sub
    ''' <summary>
    ''' Index 0 is Non GST, which disables and clears the client GSTIN. Indexes 1 and 2 allow a
    ''' GSTIN.
    ''' </summary>
    Private Sub OnTaxTypeChanged(sender As Object, e As EventArgs) Handles TypeComboBox.SelectedIndexChanged
        If TypeComboBox.SelectedIndex = 0 Then
            ClientGstinTextBox.Enabled = False
            ClientGstinTextBox.Text = ""
        Else
            ClientGstinTextBox.Enabled = True
        End If
        ' Only GST (index 1) shows the shipping tax box. Non GST and Bill of Supply clear and hide
        ' it. PaymentLabel and TcsCombo show for GST and Bill of Supply only when Defaults.ShowTax
        ' is set. The e-way bill and e-invoice menu items are disabled only for Non GST.
        Select Case TypeComboBox.SelectedIndex
            Case 0
                CurrentVoucherId = "Non GST"
                ShippingTaxBox.Text = ""
                ShippingTaxBox.Visible = False
                TaxPercentLabel.Visible = False
                PaymentLabel.Visible = False
                TcsCombo.Visible = False
                EWayBillMenuItem.Enabled = False
                EInvoiceMenuItem.Enabled = False
            Case 1
                CurrentVoucherId = "GST"
                ShippingTaxBox.Visible = True
                TaxPercentLabel.Visible = True
                If Defaults.ShowTax = True Then
                    PaymentLabel.Visible = True
                    TcsCombo.Visible = True
                Else
                    PaymentLabel.Visible = False
                    TcsCombo.Visible = False
                End If
                EWayBillMenuItem.Enabled = True
                EInvoiceMenuItem.Enabled = True
            Case 2
                CurrentVoucherId = "Bill of Supply"
                ShippingTaxBox.Text = ""
                ShippingTaxBox.Visible = False
                TaxPercentLabel.Visible = False
                If Defaults.ShowTax = True Then
                    PaymentLabel.Visible = True
                    TcsCombo.Visible = True
                Else
                    PaymentLabel.Visible = False
                    TcsCombo.Visible = False
                End If
                EWayBillMenuItem.Enabled = True
                EInvoiceMenuItem.Enabled = True
        End Select
        ' A new number is generated for the chosen voucher type only while _documentNumber is
        ' empty, so a number already assigned is kept when the type changes.
        If _documentNumber = String.Empty Then
            GenerateInvoiceNumber(CurrentVoucherId)
        End If
        ApplyTaxModeLayout()
    End Sub
    ''' <summary>
    ''' "Cash A/c" replaces the client combo with a fixed "CASH" box and marks the amount, not the
    ''' mobile, as mandatory. "Customer A/c" does the reverse. Any other value changes nothing.
    ''' </summary>
    Private Sub OnAccountChanged(sender As Object, e As EventArgs) Handles BillToComboBox.SelectedIndexChanged
        Dim cmbVal = BillToComboBox.SelectedItem
        If cmbVal = "Cash A/c" Then
            MobileMandatoryLabel.Visible = False
            AmountMandatoryLabel.Visible = True
            ClientCombo.Visible = False
            ClientBox.Text = "CASH"
            ClientBox.Visible = True
            ClientInfoLabel.Visible = False
            Return
        End If
        If cmbVal = "Customer A/c" Then
            MobileMandatoryLabel.Visible = True
            AmountMandatoryLabel.Visible = False
            ClientBox.Visible = False
            ClientBox.Text = ""
            ' Clearing ClientCombo with its Leave handler detached keeps CheckDuplicateCustomer
            ' from running on this change.
            RemoveHandler ClientCombo.Leave, AddressOf CheckDuplicateCustomer
            ClientCombo.Visible = True
            ClientCombo.Text = ""
            AddHandler ClientCombo.Leave, AddressOf CheckDuplicateCustomer
            Return
        End If
    End Sub
    Private Sub OnClientChanged(sender As Object, e As EventArgs) Handles ClientCombo.SelectedIndexChanged
        ' Text typed that matches no list entry leaves SelectedIndex at -1, so only a real pick
        ' from the list starts SearchCustomersByName.
        If ClientCombo.Text = "" Then Exit Sub
        If ClientCombo.SelectedIndex < 0 Then Exit Sub
        SearchCustomersByName()
    End Sub
    ''' <summary>
    ''' Unlike LoadClientDetails, this does not touch the name or the bill-to choice. It blanks
    ''' mobile, address and GSTIN when their columns are null, and it shows the account balance.
    ''' When no row matches, it clears those three fields and hides ClientInfoLabel; state, badge
    ''' and price category stay as they were.
    ''' </summary>
    Private Sub LoadClientContact(debid As String)
        _connection.Open()
        Dim SqlQuery = "Select MobileNo, Address, State, GSTIN, PriceCategory, GSTVerified from ClientRegister where ClientId = @ClientId"
        Dim sqlCmd As New SqlCeCommand(SqlQuery, _connection)
        sqlCmd.Parameters.AddWithValue("ClientId", debid)
        Dim sqlRd As SqlCeDataReader = sqlCmd.ExecuteReader
        If sqlRd.Read Then
            If Not sqlRd.Item("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = sqlRd("MobileNo").ToString
            Else
                MobileTextBox.Text = ""
            End If
            If Not sqlRd.Item("Address") Is DBNull.Value Then
                AddressTextBox.Text = sqlRd("Address").ToString
            Else
                AddressTextBox.Text = ""
            End If

            If Not sqlRd.Item("State") Is DBNull.Value Then
                StateComboBox.Text = sqlRd.Item("State").ToString
            End If
            If Not sqlRd.Item("GSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = sqlRd("GSTIN").ToString
            Else
                ClientGstinTextBox.Text = ""
            End If
            If Not sqlRd.Item("GSTVerified") Is DBNull.Value Then
                If CBool(sqlRd.Item("GSTVerified")) = True Then
                    GstVerifiedImage.Visible = True
                Else
                    GstVerifiedImage.Visible = False
                End If
            End If
            If My.Forms.DashboardForm.UsePriceCategory = True Then
                If Not sqlRd.Item("PriceCategory") Is DBNull.Value Then
                    _priceCategory = Val(sqlRd("PriceCategory"))
                Else
                    _priceCategory = 0
                End If
            End If
            ShowAccountBalance(debid)
        Else
            MobileTextBox.Text = ""
            AddressTextBox.Text = ""
            ClientGstinTextBox.Text = ""
            ClientInfoLabel.Visible = False
        End If
        sqlRd.Close()
        _connection.Close()
        UpdatePriceLabel()
    End Sub
    ''' <summary>
    ''' "Item Code" labels the search box plainly. "Item Tag" takes its label from
    ''' Defaults.SerialLabel, and any unknown setting falls back to "Serial No.".
    ''' </summary>
    Private Sub OnItemSearchModeChanged(sender As Object, e As EventArgs) Handles TagTypeBox.SelectedIndexChanged
        Dim cmbVal = TagTypeBox.SelectedItem
        If cmbVal = "Item Code" Then
            TaggingTextLabel.Text = "Item Code"
            Return
        End If
        If cmbVal = "Item Tag" Then
            Select Case Defaults.SerialLabel
                Case "Part No"
                    TaggingTextLabel.Text = "Part No."
                Case "Barcode"
                    TaggingTextLabel.Text = "Barcode"
                Case "Batch No"
                    TaggingTextLabel.Text = "Batch No."
                Case Else
                    TaggingTextLabel.Text = "Serial No."
            End Select
        End If
    End Sub
    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If Trim(CodeTextBox.Text) = "" Then Return
        ' Any key pressed over non-empty search text clears _allowItemTag, even keys that start no
        ' search.
        _allowItemTag = False
        If e.KeyCode = Keys.Enter Then
            Dim cmbVal = TagTypeBox.SelectedItem
            If cmbVal = "Item Code" Then

                LoadProductByCode(Trim(CodeTextBox.Text))
            ElseIf cmbVal = "Item Tag" Then
                ' A tag whose trimmed length equals BarcodeDigits and which starts with
                ' BarcodeStartChar is treated as a scanned code. For example, with 13 digits and
                ' start character "2", a 13-character tag beginning with "2" goes to
                ' LoadItemFromScan and anything else goes to LookupBarcode. A non-numeric digit
                ' setting gives 0 through Val, which a non-empty tag never matches.
                If Val(My.Forms.DashboardForm.BarcodeDigits) = Trim(CodeTextBox.Text).Length And Trim(CodeTextBox.Text).StartsWith(My.Forms.DashboardForm.BarcodeStartChar) Then
                    LoadItemFromScan(Trim(CodeTextBox.Text))
                Else
                    LookupBarcode()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab normally moves focus without raising KeyDown, so PreviewKeyDown runs the same search on
    ''' Tab. Unlike the Enter path, it leaves _allowItemTag unchanged.
    ''' </summary>
    Private Sub OnSearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles CodeTextBox.PreviewKeyDown
        If Trim(CodeTextBox.Text) = "" Then Return
        If e.KeyCode = Keys.Tab Then
            Dim cmbVal = TagTypeBox.SelectedItem
            If cmbVal = "Item Code" Then

                LoadProductByCode(Trim(CodeTextBox.Text))
            ElseIf cmbVal = "Item Tag" Then
                If Val(My.Forms.DashboardForm.BarcodeDigits) = Trim(CodeTextBox.Text).Length And Trim(CodeTextBox.Text).StartsWith(My.Forms.DashboardForm.BarcodeStartChar) Then
                    LoadItemFromScan(Trim(CodeTextBox.Text))
                Else
                    LookupBarcode()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets every item-entry field for the next line and hides the price info panel and label;
    ''' client and invoice header fields are untouched.
    ''' </summary>
    Private Sub ClearForm()
        ItemTextBox.Text = ""

        ItemTaxBox.Text = ""

        ' Clearing the unit must not start an item lookup. _firstUnitPricesSaved is reset so the next lookup is
        ' not blocked.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
        UomComboBox.Text = ""
        _firstUnitPricesSaved = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup

        MrpTextBox.Text = ""
        QtyTextBox.Text = ""
        SalePriceTextBox.Text = ""
        TotalPriceBox.Text = ""
        ProductDiscountBox.Text = ""
        ProductDescriptionBox.Text = ""
        CessBox.Text = ""
        SerialNumberBox.Text = ""
        PriceInfoPanel.Visible = False
        PriceInfoLabel.Visible = False
    End Sub

End Class
