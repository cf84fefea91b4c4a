' Loads the supplier account form either blank, for a new supplier, or filled from the
' SupplierRegister table for an existing one, and it tidies or filters what the user types into
' its fields. DashboardForm.SelectedId decides which: when it is empty the form starts new and the
' account-related tabs and buttons are removed. When it holds a value, that value is copied into
' _supplierId, cleared on the dashboard and passed to LoadSupplier. LoadSupplier reads one row
' through the shared _connection and then calls ShowBalance to show the ledger balance. Focus-loss
' and key-press handlers normalise names, codes and numbers as the user types or leaves a field.
Imports System.Data.SqlServerCe

Partial Public Class AccountsForm
    Inherits System.Windows.Forms.Form

#If False Then
    Public _supplierName As String
#End If

    ''' <summary>
    ''' Runs before the form is first shown. The dashboard fields act as a one-shot hand-off: each
    ''' is cleared after being read, so the next form opened from the dashboard does not inherit it.
    ''' </summary>
    Private Sub SupplierFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        SignLabel.Text = Defaults.CurrencySymbol
        If My.Forms.DashboardForm.SelectedId = String.Empty Then
            DisableExtendedTabs()
            AccountStatusLabel.Text = "UNSAVED"
            Me.Text = "New Supplier Information"
            ' A new record starts with both state boxes set to Defaults.SmtpHost;
            ' TrimCityAndFillState later replaces StateComboBox once a city is entered.
            StateComboBox.Text = Defaults.SmtpHost
            TaxStateComboBox.Text = Defaults.SmtpHost
            ' When the dashboard opened this form for a supplier name typed elsewhere,
            ' DocumentNumber carries that name; it goes into the company box and _closeAfterSave
            ' is set for the save path.
            If My.Forms.DashboardForm.DocumentType = "Supplier" Then
                CompanyNameTextBox.Text = My.Forms.DashboardForm.DocumentNumber
                My.Forms.DashboardForm.DocumentType = String.Empty
                My.Forms.DashboardForm.DocumentNumber = String.Empty
                _closeAfterSave = True
            End If
        Else
            _supplierId = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
            LoadSupplier(_supplierId)
            ' _supplierName is filled only by LoadSupplier, and only when CompanyName is not null,
            ' so the caption relies on that call having run first.
            Me.Text = _supplierName & " (ID : " & _supplierId & ") - Supplier Information"
        End If
    End Sub

    ''' <summary>
    ''' Handles Shown rather than Load, so focus goes to a control that is already visible, and
    ''' LoadCityNames runs after the form appears.
    ''' </summary>
    Private Sub FocusCompanyName(sender As Object, e As EventArgs) Handles Me.Shown
        CompanyNameTextBox.Focus()
        LoadCityNames()
    End Sub

    ''' <summary>
    ''' Removing these pages hides the history and balance views, which need a saved Id;
    ''' EnableExtendedTabs re-adds them at the end of the tab strip in the same order.
    ''' </summary>
    Private Sub DisableExtendedTabs()
        MainTabControl.TabPages.Remove(AccountsTab)
        MainTabControl.TabPages.Remove(PaymentHistoryTab)
        MainTabControl.TabPages.Remove(RecentPurchasesTab)
        DisableButton.Visible = False
        DeleteButton.Visible = False
        ReminderButton.Visible = False
        SupplierBalanceLabel.Visible = False
        AccountBalanceLabel.Visible = False
    End Sub
    Private Sub EnableExtendedTabs()
        MainTabControl.TabPages.Add(AccountsTab)
        MainTabControl.TabPages.Add(PaymentHistoryTab)
        MainTabControl.TabPages.Add(RecentPurchasesTab)
        DisableButton.Visible = True
        DeleteButton.Visible = True
        ReminderButton.Visible = True
        SupplierBalanceLabel.Visible = True
        AccountBalanceLabel.Visible = True
    End Sub

    Friend Sub LoadSupplier(ByVal SupplierId As String)
        ' Opens the form-wide _connection; it is closed again on each exit path below, including
        ' the early close for a deleted record.
        _connection.Open()
        Using CmdLoadSupplierInfo As New SqlCeCommand
            CmdLoadSupplierInfo.Connection = _connection
            CmdLoadSupplierInfo.CommandType = CommandType.Text
            CmdLoadSupplierInfo.CommandText = "Select * from SupplierRegister where Id = @Id"
            ' The Id is passed as a parameter rather than joined into the SQL text. If no row
            ' matches, no field changes, and the method still closes the connection and shows the
            ' balance.
            CmdLoadSupplierInfo.Parameters.AddWithValue("Id", SupplierId)
            Using readerSupplierInfo As SqlCeDataReader = CmdLoadSupplierInfo.ExecuteReader
                If readerSupplierInfo.Read = True Then
                    ' Each column is copied only when it is not DBNull, so a null column leaves
                    ' whatever the control already holds, such as its designer default.
                    If readerSupplierInfo("CompanyName") IsNot DBNull.Value Then
                        CompanyNameTextBox.Text = readerSupplierInfo("CompanyName").ToString
                        _supplierName = readerSupplierInfo("CompanyName").ToString
                    End If
                    If readerSupplierInfo("Address") IsNot DBNull.Value Then
                        AddressTextBox.Text = readerSupplierInfo("Address").ToString
                    End If
                    If readerSupplierInfo("City") IsNot DBNull.Value Then
                        CityTextBox.Text = readerSupplierInfo("City").ToString
                    End If
                    If readerSupplierInfo("State") IsNot DBNull.Value Then
                        StateComboBox.Text = readerSupplierInfo("State").ToString
                    End If
                    If readerSupplierInfo("PinCode") IsNot DBNull.Value Then
                        PinTextBox.Text = readerSupplierInfo("PinCode").ToString
                    End If
                    If readerSupplierInfo("Country") IsNot DBNull.Value Then
                        CountryTextBox.Text = readerSupplierInfo("Country").ToString
                    End If
                    If readerSupplierInfo("Email") IsNot DBNull.Value Then
                        EmailTextBox.Text = readerSupplierInfo("Email").ToString
                    End If
                    If readerSupplierInfo("PAN") IsNot DBNull.Value Then
                        PanTextBox.Text = readerSupplierInfo("PAN").ToString
                    End If
                    If readerSupplierInfo("GSTIN") IsNot DBNull.Value Then
                        GstinTextBox.Text = readerSupplierInfo("GSTIN").ToString
                    End If
                    If readerSupplierInfo("TaxState") IsNot DBNull.Value Then
                        TaxStateComboBox.Text = readerSupplierInfo("TaxState").ToString
                    End If
                    ' _openingBalance keeps the raw decimal while the text box gets the display
                    ' form from AppUtilities.FormatAmount; a null opening balance counts as zero.
                    If readerSupplierInfo("OpeningBalance") IsNot DBNull.Value Then
                        OpeningBalanceTextBox.Text = AppUtilities.FormatAmount(CDec(readerSupplierInfo("OpeningBalance").ToString))
                        _openingBalance = CDec(readerSupplierInfo("OpeningBalance"))
                    Else
                        _openingBalance = 0
                    End If
                    ' Only the exact strings Dr and Cr select a radio button; any other value
                    ' leaves both buttons as they were.
                    If readerSupplierInfo("OpBalType") IsNot DBNull.Value Then
                        If readerSupplierInfo("OpBalType").ToString = "Dr" Then
                            DebitRadioButton.Checked = True
                        End If
                        If readerSupplierInfo("OpBalType").ToString = "Cr" Then
                            CreditRadioButton.Checked = True
                        End If
                    End If
                    If readerSupplierInfo("ContactPerson") IsNot DBNull.Value Then
                        ContactPersonTextBox.Text = readerSupplierInfo("ContactPerson").ToString
                    End If
                    If readerSupplierInfo("ContactNo") IsNot DBNull.Value Then
                        ContactNumberTextBox.Text = readerSupplierInfo("ContactNo").ToString
                    End If
                    If readerSupplierInfo("Phone") IsNot DBNull.Value Then
                        TxtPhone.Text = readerSupplierInfo("Phone").ToString
                    End If
                    If readerSupplierInfo("BankName") IsNot DBNull.Value Then
                        CmbBank.Text = readerSupplierInfo("BankName").ToString
                    End If
                    If readerSupplierInfo("BankIFSC") IsNot DBNull.Value Then
                        TxtIfsc.Text = readerSupplierInfo("BankIFSC").ToString
                    End If
                    If readerSupplierInfo("BankAcNo") IsNot DBNull.Value Then
                        TxtBankAc.Text = readerSupplierInfo("BankAcNo").ToString
                    End If
                    If readerSupplierInfo("Remarks") IsNot DBNull.Value Then
                        TxtRemarks.Text = readerSupplierInfo("Remarks").ToString
                    End If
                    If readerSupplierInfo("Status") IsNot DBNull.Value Then
                        AccountStatusLabel.Text = readerSupplierInfo("Status").ToString
                        ' Any status other than ACTIVE is shown in red, with the button offering
                        ' to enable the account.
                        If AccountStatusLabel.Text = "ACTIVE" Then
                            AccountStatusLabel.ForeColor = Color.Green
                            DisableButton.Text = "Disable A/c"
                            _accountActive = False
                        Else
                            _accountActive = True
                            AccountStatusLabel.ForeColor = Color.Red
                            DisableButton.Text = "Enable A/c"
                        End If
                    End If
                    ' A row flagged Deleted is not shown: the reader and connection are released
                    ' before Me.Close, so the form does not stay open on a removed supplier.
                    If readerSupplierInfo("Deleted") IsNot DBNull.Value Then
                        If CBool(readerSupplierInfo("Deleted")) Then
                            readerSupplierInfo.Close()
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            Me.Close()
                        End If
                    End If
                End If
            End Using
        End Using
        ' Closes the connection on the normal path; the State check avoids a second close after
        ' the deleted-record branch.
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        CompanyNameTextBox.Focus()
        ShowBalance(SupplierId)
    End Sub
    ''' <summary>
    ''' The balance from BillingData is negated for display, so a stored -1500.5 shows as 1,500.50
    ''' in green and a stored 250 shows as -250.00 in red; en-IN grouping writes 123456 as
    ''' 1,23,456.00.
    ''' </summary>
    Public Sub ShowBalance(ByVal SupplierId As String)
        Dim supplierBalance As Decimal = BillingData.GetAccountBalance(SupplierId, "SUPPLIER")
        Me.AccountBalanceLabel.Text = Defaults.CurrencySymbol + " " + (supplierBalance * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        If supplierBalance < 0 Then
            Me.AccountBalanceLabel.ForeColor = Color.Green
        Else
            Me.AccountBalanceLabel.ForeColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Trims and title-cases the text on losing focus, so stored names look the same whatever the
    ''' user typed.
    ''' </summary>
    Private Sub TrimCompanyName(sender As Object, e As EventArgs) Handles CompanyNameTextBox.LostFocus
        CompanyNameTextBox.Text = AppUtilities.ToTitleCase(Trim(CompanyNameTextBox.Text))
    End Sub
    Private Sub TrimContactPerson(sender As Object, e As EventArgs) Handles ContactPersonTextBox.LostFocus
        ContactPersonTextBox.Text = AppUtilities.ToTitleCase(Trim(ContactPersonTextBox.Text))
    End Sub
    ''' <summary>
    ''' Uses Leave; a non-blank city is looked up with BillingData.GetStateByCity and the result
    ''' overwrites StateComboBox, including any state the user picked earlier.
    ''' </summary>
    Private Sub TrimCityAndFillState(sender As Object, e As EventArgs) Handles CityTextBox.Leave
        CityTextBox.Text = AppUtilities.ToTitleCase(Trim(CityTextBox.Text))
        If Trim(CityTextBox.Text) <> "" Then
            StateComboBox.Text = BillingData.GetStateByCity(Trim(CityTextBox.Text))
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys such as Backspace, and a single decimal point; setting Handled
    ''' drops the key before it reaches the box.
    ''' </summary>
    Private Sub FilterOpeningBalanceKey(sender As Object, e As KeyPressEventArgs) Handles OpeningBalanceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If OpeningBalanceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        ' Caps decimals at two when typing after the point. For 12.3 with the caret at the end, 4
        ' is accepted because 4 - 2 = 2; on 12.34 a further digit gives 5 - 2 = 3 and is rejected.
        ' Digits before the point are not limited.
        If OpeningBalanceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If OpeningBalanceTextBox.SelectionStart > OpeningBalanceTextBox.Text.IndexOf(".") Then
                If OpeningBalanceTextBox.Text.Length - OpeningBalanceTextBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only digits and control keys reach the contact number box; no length limit is applied here.
    ''' </summary>
    Private Sub FilterPhoneKey(sender As Object, e As KeyPressEventArgs) Handles ContactNumberTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub FilterPinKey(sender As Object, e As KeyPressEventArgs) Handles PinTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' GSTIN and PAN are kept trimmed and upper-case, applied each time the box loses focus.
    ''' </summary>
    Private Sub UpperCaseGstin(sender As Object, e As EventArgs) Handles GstinTextBox.LostFocus
        GstinTextBox.Text = Trim(GstinTextBox.Text).ToUpper
    End Sub

    Private Sub UpperCasePan(sender As Object, e As EventArgs) Handles PanTextBox.LostFocus
        PanTextBox.Text = Trim(PanTextBox.Text).ToUpper
    End Sub
End Class
