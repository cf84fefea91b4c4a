' Handles the billing-option, tool-link, database-reset and backup-settings events of
' PrintSettingsForm. Billing toggles flip a private field, swap the button's checkbox image to
' match, and raise _hasPendingTaskTwo. Backup controls raise _configChanged instead, and
' LoadBackupSettings clears that flag after filling the controls from AppSettings and AppConfig.
' ResetDatabase checks an admin password against UserMaster and asks for confirmation. It then
' lists every table from INFORMATION_SCHEMA and, inside one transaction on _connection, empties
' each table that is not on the keep-list of the selected reset option. ResetDatabase and
' LoadBackupSettings each call _connection.Open themselves, so the shared connection must be
' closed when either is entered.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits Form

    ''' <summary>
    ''' Every toggle handler here follows this pattern: the private field holds the state, and the
    ''' button image only mirrors it. Each click inverts the field and then picks the matching
    ''' image, so the two stay in step as long as nothing else writes the field without also
    ''' updating the image.
    ''' </summary>
    Private Sub OnFirstToggleClicked(sender As Object, e As EventArgs) Handles BillingExcludeTaxButton.Click
        If _salePriceTaxExclude = True Then
            _salePriceTaxExclude = False
            BillingExcludeTaxButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _salePriceTaxExclude = True
            BillingExcludeTaxButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        ' Every billing-option handler in this file raises _hasPendingTaskTwo, and none of the
        ' code here clears it.
        _hasPendingTaskTwo = True
    End Sub

    ''' <summary>
    ''' The selected value is not read here; only the flag is raised. SelectedIndexChanged also
    ''' fires when code sets SelectedIndex or SelectedItem, so filling these combos from code raises
    ''' the flag too unless the handler is detached first.
    ''' </summary>
    Private Sub OnFirstOptionChanged(sender As Object, e As EventArgs) Handles BillingSameSerialActionComboBox.SelectedIndexChanged
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnSecondOptionChanged(sender As Object, e As EventArgs) Handles BillingCreditLimitActionComboBox.SelectedIndexChanged
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnThirdOptionChanged(sender As Object, e As EventArgs) Handles BillingDocTypeComboBox.SelectedIndexChanged
        _hasPendingTaskTwo = True
    End Sub

    ''' <summary>
    ''' Unlike the other toggles, _invoiceTypeOptional is a String holding CStr(True) or
    ''' CStr(False), that is "True" or "False", and the test is a string comparison. Any stored
    ''' value other than "True" falls into the Else branch, so the first click turns it into "True"
    ''' and shows the checked image.
    ''' </summary>
    Private Sub OnPathToggleClicked(sender As Object, e As EventArgs) Handles DocumentTypeCheckButton.Click
        If _invoiceTypeOptional = CStr(True) Then
            _invoiceTypeOptional = CStr(False)
            DocumentTypeCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _invoiceTypeOptional = CStr(True)
            DocumentTypeCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnFourthOptionChanged(sender As Object, e As EventArgs) Handles BillingItemSearchComboBox.SelectedIndexChanged
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnFifthOptionChanged(sender As Object, e As EventArgs) Handles SaleLinkingComboBox.SelectedIndexChanged
        _hasPendingTaskTwo = True
    End Sub

    ''' <summary>
    ''' _canChangeLinking and BillingChangeSaleLinkingButton form one fixed pair; the
    ''' flip-then-image order matches the other toggles.
    ''' </summary>
    Private Sub OnSixthToggleClicked(sender As Object, e As EventArgs) Handles BillingChangeSaleLinkingButton.Click
        If _canChangeLinking = True Then
            _canChangeLinking = False
            BillingChangeSaleLinkingButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _canChangeLinking = True
            BillingChangeSaleLinkingButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnSeventhToggleClicked(sender As Object, e As EventArgs) Handles AutoSaveDelTermsCheckButton.Click
        If _autosaveDelTerms = True Then
            _autosaveDelTerms = False
            AutoSaveDelTermsCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _autosaveDelTerms = True
            AutoSaveDelTermsCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnEighthToggleClicked(sender As Object, e As EventArgs) Handles PurchaseSalePriceCheckButton.Click
        ' The field and button names do not line up here: _fourthToggleOn backs
        ' PurchaseSalePriceCheckButton. Each handler in this run keeps its own fixed
        ' field-to-button pair, so renaming one side means editing it in that handler alone.
        If _fourthToggleOn = True Then
            _fourthToggleOn = False
            PurchaseSalePriceCheckButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _fourthToggleOn = True
            PurchaseSalePriceCheckButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnNinthToggleClicked(sender As Object, e As EventArgs) Handles BillingPurchaseLastPriceButton.Click
        ' _fifthToggleOn is the state behind BillingPurchaseLastPriceButton.
        If _fifthToggleOn = True Then
            _fifthToggleOn = False
            BillingPurchaseLastPriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _fifthToggleOn = True
            BillingPurchaseLastPriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnTenthToggleClicked(sender As Object, e As EventArgs) Handles BillingPurchase5PriceButton.Click
        If _lastFivePurchasePrices = True Then
            _lastFivePurchasePrices = False
            BillingPurchase5PriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _lastFivePurchasePrices = True
            BillingPurchase5PriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnEleventhToggleClicked(sender As Object, e As EventArgs) Handles BillingSale5PriceButton.Click
        If _lastFiveSalePrices = True Then
            _lastFiveSalePrices = False
            BillingSale5PriceButton.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _lastFiveSalePrices = True
            BillingSale5PriceButton.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OnTwelfthToggleClicked(sender As Object, e As EventArgs) Handles _chkbillingavailableserials.Click
        ' _eighthToggleOn is the state behind the _chkbillingavailableserials button, whose
        ' handler is wired through its Handles clause.
        If _eighthToggleOn = True Then
            _eighthToggleOn = False
            _chkbillingavailableserials.BackgroundImage = ImageResources.IconUncheckedCheckbox20
        Else
            _eighthToggleOn = True
            _chkbillingavailableserials.BackgroundImage = ImageResources.IconCheckedCheckbox20
        End If
        _hasPendingTaskTwo = True
    End Sub

    Private Sub OpenFirstWindow(sender As Object, e As EventArgs) Handles SmsToolLink.Click
        ' My.Forms returns the project's default instance of the form. The Visible check skips
        ' Show when that window is already open, so a second click leaves it as it is. Passing Me
        ' makes this form the owner of the shown window.
        If My.Forms.SmsManagerForm.Visible = False Then
            My.Forms.SmsManagerForm.Show(Me)
        End If
    End Sub

    Private Sub OpenSecondWindow(sender As Object, e As EventArgs) Handles EmailToolLink.Click
        If My.Forms.EmailManagerForm.Visible = False Then
            My.Forms.EmailManagerForm.Show(Me)
        End If
    End Sub

    Private Sub OpenThirdWindow(sender As Object, e As EventArgs) Handles BiometricToolLinkLabel.Click
        If My.Forms.DeviceManagementForm.Visible = False Then
            My.Forms.DeviceManagementForm.Show(Me)
        End If
    End Sub

    Private Sub OpenFourthWindow(sender As Object, e As EventArgs) Handles UserToolLink.Click
#If False Then
        If My.Forms.CacheRefresher.Visible = False Then
            My.Forms.CacheRefresher.Show(Me)
        End If
#End If
    End Sub

    Private Sub ResetDatabase(sender As Object, e As EventArgs) Handles ResetStartButton.Click
        ' When AccessControl.IsAdminMode is True, the reset stops here with a message before any
        ' password check or database access.
        If AccessControl.IsAdminMode = True Then
            MessageBox.Show("Oops!! This feature is not available in this edition." & Environment.NewLine & Environment.NewLine & "You are using limited version of this application which is available free of cost. However, you may activate license to use full version without any limitations.", "Limited Version Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Trim makes a blank or whitespace-only entry fail here, before the connection is opened.
        If Trim(ResetPasswordBox.Text) = "" Then
            ResetPasswordBox.Focus()
            MessageBox.Show("Enter Valid Admin Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        _connection.Open()
        ' Only the existence of a matching row matters; the returned Admin column is never read.
        ' The row must be active, flagged Admin and not deleted, and the password is passed as a
        ' parameter after the same Trim used above.
        Dim sc As String = "Select Admin from UserMaster where UserPassword = @Password And Active = @Active And Admin = @Admin and Deleted = 0"
        Dim cmd As New SqlCeCommand(sc, _connection)
        cmd.Parameters.AddWithValue("Password", Trim(ResetPasswordBox.Text))
        cmd.Parameters.AddWithValue("Active", True)
        cmd.Parameters.AddWithValue("Admin", True)
        Dim rs As SqlCeDataReader = cmd.ExecuteReader
        ' On a failed match, the reader and connection are closed before returning, so later calls
        ' that open _connection do not meet an already-open connection.
        If rs.Read = False Then
            rs.Close()
            _connection.Close()
            ResetPasswordBox.Focus()
            MessageBox.Show("Enter Valid Admin Password", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' The connection is closed before the confirmation dialog so it is not held open while the
        ' user decides; it is reopened when the transaction starts.
        rs.Close()
        _connection.Close()
        Dim msg As String = String.Empty
        ' The same three radio states drive the keep-lists in the loop below, so the message
        ' describes what will be kept. If none of the three is checked, msg stays empty and no
        ' keep-list applies, which leaves CanTableDeleted True for every table.
        If ResetExceptSettingsRadio.Checked = True Then
            msg = "Are you sure to reset or delete everything except user settings from database?"
            msg += Environment.NewLine & Environment.NewLine & "This command is irreversible so we recommend doing a backup first and keep its copy in different folder other than backup folder." & Environment.NewLine & Environment.NewLine & "Do you still want to continue?"
        End If
        If ResetExceptItemRadio.Checked = True Then
            msg = "Are you sure to reset or delete everything except user settings and item master from database?"
            msg += Environment.NewLine & Environment.NewLine & "This command is irreversible so we recommend doing a backup first and keep its copy in different folder other than backup folder." & Environment.NewLine & Environment.NewLine & "Do you still want to continue?"
        End If
        If ResetExceptItemClientRadio.Checked = True Then
            msg = "Are you sure to reset or delete everything except user settings, item master and customer master from database?"
            msg += Environment.NewLine & Environment.NewLine & "This command is irreversible so we recommend doing a backup first and keep its copy in different folder other than backup folder." & Environment.NewLine & Environment.NewLine & "Do you still want to continue?"
        End If
        ' Button2, which is No, is the default, so pressing Enter cancels. Cancelling clears the
        ' password box, so another attempt needs the password typed again.
        Dim r As DialogResult = MessageBox.Show(msg, "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If r = DialogResult.No Then
            ResetPasswordBox.Text = ""
            Return
        End If
        Try
            ' The table list is read through a separate connection built from _connectionString.
            ' SqlCeDataAdapter.Fill opens and closes that connection itself, and _connection stays
            ' closed until the transaction begins.
            Dim dt As New DataTable()
            Using con As New SqlCeConnection(_connectionString)
                Using schemaCmd As New SqlCeCommand("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES", con)
                    Using sda As New SqlCeDataAdapter(schemaCmd)
                        sda.Fill(dt)
                    End Using
                End Using
            End Using
            Dim QueryDelete As String = String.Empty
            Dim PrimaryTable As String = String.Empty
            Dim CanTableDeleted As Boolean = True
            Dim TransactionOperation As SqlCeTransaction
            _connection.Open()
            ' All deletes run in this one transaction: either every chosen table is emptied, or a
            ' failure rolls back everything deleted so far.
            TransactionOperation = _connection.BeginTransaction()
            For Each rowColumn As DataRow In dt.Rows
                ' The flag is reset for each table so a keep decision made for the previous table
                ' does not carry over to this one.
                CanTableDeleted = True
                PrimaryTable = rowColumn("TABLE_NAME").ToString()
                ' This keep-list holds settings, templates, users and rights, license, tracking
                ' and reference tables such as UnitMaster, StateCode, BankMaster and TCSRates. Any
                ' table whose name matches none of these names exactly is emptied.
                If ResetExceptSettingsRadio.Checked = True Then
                    If PrimaryTable = "KitchenMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "MultiCompanies" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "AppSettings" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "AppConfig" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BarcodeTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BiometricSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BiometricTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "CompanySetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "DocTermTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EmailSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EmailTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EventLogging" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "HeaderPrintSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "InvoicePrintSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LicenseData" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LimitCounter" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "PoSSettings" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "SMSManager" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "SMSTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "StateCode" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "Trackers" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UnitMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UserMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UserRights" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BankMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "ProductPurchaseExtras" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "KitchenMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "TCSRates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "GSPLogin" Then
                        CanTableDeleted = False
                    End If
                End If
                ' This list is the settings list above plus GroupMaster, BrandMaster,
                ' ProductMaster, TableMaster and LocationMaster, so the item master and its
                ' related tables survive.
                If ResetExceptItemRadio.Checked = True Then
                    If PrimaryTable = "KitchenMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "MultiCompanies" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "AppSettings" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "AppConfig" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BarcodeTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BiometricSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BiometricTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "CompanySetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "DocTermTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EmailSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EmailTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EventLogging" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "HeaderPrintSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "InvoicePrintSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LicenseData" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LimitCounter" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "PoSSettings" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "SMSManager" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "SMSTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "StateCode" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "Trackers" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UnitMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UserMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UserRights" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "GroupMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BrandMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "ProductMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BankMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "ProductPurchaseExtras" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "TableMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LocationMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "KitchenMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "TCSRates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "GSPLogin" Then
                        CanTableDeleted = False
                    End If
                End If
                ' This list is the item list above plus ClientRegister, so customers are kept as
                ' well.
                If ResetExceptItemClientRadio.Checked = True Then
                    If PrimaryTable = "KitchenMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "MultiCompanies" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "AppSettings" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "AppConfig" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BarcodeTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BiometricSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BiometricTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "CompanySetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "DocTermTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EmailSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EmailTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "EventLogging" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "HeaderPrintSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "InvoicePrintSetup" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LicenseData" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LimitCounter" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "PoSSettings" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "SMSManager" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "SMSTemplates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "StateCode" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "Trackers" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UnitMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UserMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "UserRights" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "GroupMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BrandMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "ProductMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "ClientRegister" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "BankMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "ProductPurchaseExtras" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "TableMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "LocationMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "KitchenMaster" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "TCSRates" Then
                        CanTableDeleted = False
                    End If
                    If PrimaryTable = "GSPLogin" Then
                        CanTableDeleted = False
                    End If
                End If
                If CanTableDeleted = True Then
                    ' ItemRegister appears in no keep-list, so it is always partly cleared: rows
                    ' whose Type is 'OPENING STOCK' survive and all others are deleted. For
                    ' example, rows typed 'OPENING STOCK' and 'SALE' leave only the first. Under
                    ' SQL's three-valued logic, NOT (NULL = 'OPENING STOCK') is not true, so rows
                    ' with a NULL Type also survive.
                    If PrimaryTable = "ItemRegister" Then
                        QueryDelete = "Delete from " & PrimaryTable & " WHERE NOT Type = 'OPENING STOCK'"
                    Else
                        ' A plain DELETE removes every row but leaves the table and its schema in
                        ' place.
                        QueryDelete = "Delete from " & PrimaryTable
                    End If
                    Using deleteCmd As New SqlCeCommand()
                        ' Binding the command to the open transaction makes its delete commit or
                        ' roll back together with the rest.
                        deleteCmd.Transaction = TransactionOperation
                        deleteCmd.Connection = _connection
                        deleteCmd.CommandType = CommandType.Text
                        deleteCmd.CommandText = QueryDelete
                        Try
                            deleteCmd.ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                TransactionOperation.Rollback()
                            Catch ex1 As Exception
                                ' If the rollback itself fails, the connection is closed and the
                                ' event is logged under the "Resetting 1 RB" tag rather than
                                ' "Resetting 1".
                                If _connection.State = ConnectionState.Open Then
                                    _connection.Close()
                                End If
                                DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Resetting 1 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Return
                            End Try
                            ' After a successful rollback the connection is closed before the
                            ' error message, so a retry can open it again.
                            If _connection.State = ConnectionState.Open Then
                                _connection.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Resetting 1")
                            Return
                        End Try
                    End Using
                End If
            Next
            ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
            ' database file as part of Commit rather than later.
            TransactionOperation.Commit(CommitMode.Immediate)
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
        Catch ex As Exception
            ' Closing a SQL Server Compact connection rolls back any pending transaction on it.
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            ' This outer handler catches failures outside a single delete, such as reading the
            ' table list, opening the connection, beginning the transaction or committing. It uses
            ' the same log tag as the rollback-failure path.
            DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Resetting 1 RB")
            MessageBox.Show("Something Wrong Happened While Resetting Data!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' This point is reached only after Commit has succeeded, because every failure path above
        ' returns early. The password box is cleared on success as well.
        MessageBox.Show("Database Reset Completed Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DatabaseLogging.LogEvent("Database reset completed successfully", "User", "Resetting 1")
        ResetPasswordBox.Text = ""
    End Sub

    Private Sub BrowseBackupPath(sender As Object, e As EventArgs) Handles PrimaryBrowseLabel.Click
        ' The role check applies only when IsAdminMode is True; otherwise the folder dialog is
        ' always offered.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("data.backup") = False Then
                MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
        End If
        If PrimaryFolderDialog.ShowDialog = DialogResult.OK Then
            ' Writing the box raises its TextChanged handler, which sets _configChanged, so a
            ' chosen folder counts as an unsaved change.
            BackupPrimaryPathBox.Text = PrimaryFolderDialog.SelectedPath
        End If
    End Sub

    Private Sub BrowseSecondaryBackupPath(sender As Object, e As EventArgs) Handles SecondaryBrowseLabel.Click
        ' This handler repeats the primary-path check and flow for the secondary path box.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("data.backup") = False Then
                MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
        End If
        If SecondaryFolderDialog.ShowDialog = DialogResult.OK Then
            BackupSecondaryPathBox.Text = SecondaryFolderDialog.SelectedPath
        End If
    End Sub

    Private Sub LoadBackupSettings()
        ' The link and cloud group are hidden only when the company code is non-empty and differs
        ' from COMP001. For example, "COMP002" hides both, while an empty code leaves their
        ' visibility as it already was.
        If My.Forms.DashboardForm.CompanyCode <> "COMP001" AndAlso My.Forms.DashboardForm.CompanyCode <> String.Empty Then
            BackupRestoreLink.Visible = False
            GroupCloud2.Visible = False
        End If
        ' With the dark theme on and company COMP001, the cloud group is forced visible even if it
        ' was hidden before.
        If Defaults.UseDarkTheme = True Then
            If My.Forms.DashboardForm.CompanyCode = "COMP001" Then
                GroupCloud2.Visible = True
            End If
        End If
        _connection.Open()
        ' Only the first row returned is used. A NULL column leaves its control unchanged, and if
        ' no row exists every control keeps its current value.
        Dim GetSettingsQuery As String = "Select BackupPPath, BackupSPath, SmartBackup, BackupSecureTransfer from AppSettings"
        Dim rs As SqlCeDataReader = New SqlCeCommand(GetSettingsQuery, _connection).ExecuteReader
        If rs.Read = True Then
            If rs.Item("BackupPPath") Is DBNull.Value = False Then
                BackupPrimaryPathBox.Text = rs.Item("BackupPPath").ToString
            End If
            If rs.Item("BackupSPath") Is DBNull.Value = False Then
                BackupSecondaryPathBox.Text = rs.Item("BackupSPath").ToString
            End If
            If rs.Item("SmartBackup") Is DBNull.Value = False Then
                ' CBool converts the stored flag, and both branches assign the check state
                ' explicitly, so the box always reflects the stored value when it is not NULL.
                If CBool(rs.Item("SmartBackup")) Then
                    BackupSmartCheck.Checked = True
                Else
                    BackupSmartCheck.Checked = False
                End If
            End If
            If rs.Item("BackupSecureTransfer") Is DBNull.Value = False Then
                If CBool(rs.Item("BackupSecureTransfer")) Then
                    BackupSecureTransferCheck.Checked = True
                Else
                    BackupSecureTransferCheck.Checked = False
                End If
            End If
        End If
        rs.Close()
        ' WinForms Visible reads False while any parent is hidden. The cloud settings are
        ' therefore loaded only if the group is actually displayed at the time of this call.
        If GroupCloud2.Visible = True Then
            ' Cloud sync defaults to enabled: a missing row or a NULL value checks the box. Only a
            ' stored "YES" checks it from the data, and any other value, such as "NO", unchecks
            ' it.
            GetSettingsQuery = "Select ConfigType, ConfigValue from AppConfig where ConfigType = 'ENABLE CLOUD SYNC'"
            rs = New SqlCeCommand(GetSettingsQuery, _connection).ExecuteReader
            If rs.Read() Then
                If rs.Item("ConfigValue") Is DBNull.Value = False Then
                    If rs.Item("ConfigValue").ToString() = "YES" Then
                        _chkbackupenablecloud.Checked = True
                    Else
                        _chkbackupenablecloud.Checked = False
                    End If
                Else
                    _chkbackupenablecloud.Checked = True
                End If
            Else
                _chkbackupenablecloud.Checked = True
            End If
            rs.Close()
            ' The Handles clause subscribes OnCloudSyncIntervalChanged once. This RemoveHandler
            ' drops that subscription while the stored interval is applied, and the AddHandler
            ' below restores it, leaving exactly one subscription.
            RemoveHandler BackupSyncIntervalCombo.SelectedIndexChanged, AddressOf OnCloudSyncIntervalChanged
            GetSettingsQuery = "Select ConfigType, ConfigValue from AppConfig where ConfigType = 'CLOUD SYNC INTERVAL'"
            rs = New SqlCeCommand(GetSettingsQuery, _connection).ExecuteReader
            If rs.Read() Then
                If rs.Item("ConfigValue") Is DBNull.Value = False Then
                    ' If ConfigValue is NULL or the row is missing, the first interval in the
                    ' combo is selected instead.
                    BackupSyncIntervalCombo.SelectedItem = rs.Item("ConfigValue").ToString()
                Else
                    BackupSyncIntervalCombo.SelectedIndex = 0
                End If
            Else
                BackupSyncIntervalCombo.SelectedIndex = 0
            End If
            rs.Close()
            AddHandler BackupSyncIntervalCombo.SelectedIndexChanged, AddressOf OnCloudSyncIntervalChanged
        End If
        _connection.Close()
        ' The flag is cleared last, after every control assignment above has already raised its
        ' change handler, so loading alone never leaves the backup config marked as changed.
        _configChanged = False
    End Sub

    ''' <summary>
    ''' Any edit to a backup field marks the backup config as changed. This flag is separate from
    ''' _hasPendingTaskTwo, which the billing options use.
    ''' </summary>
    Private Sub OnConfigOptionOneChanged(sender As Object, e As EventArgs) Handles BackupPrimaryPathBox.TextChanged
        ' This also fires when LoadBackupSettings or BrowseBackupPath writes the box.
        ' LoadBackupSettings clears the flag afterwards, but the browse handler does not.
        _configChanged = True
    End Sub

    Private Sub OnConfigOptionTwoChanged(sender As Object, e As EventArgs) Handles BackupSecondaryPathBox.TextChanged
        ' This is raised both by typing and by BrowseSecondaryBackupPath writing the chosen
        ' folder.
        _configChanged = True
    End Sub

    Private Sub OnConfigOptionThreeChanged(sender As Object, e As EventArgs) Handles BackupSmartCheck.CheckedChanged
        ' Setting Checked from LoadBackupSettings fires this as well, but only when the value
        ' actually differs from the current state.
        _configChanged = True
    End Sub

    Private Sub OnConfigOptionFourChanged(sender As Object, e As EventArgs) Handles BackupSecureTransferCheck.CheckedChanged
        _configChanged = True
    End Sub

    Private Sub OnConfigOptionFiveChanged(sender As Object, e As EventArgs) Handles _chkbackupenablecloud.CheckedChanged
        _configChanged = True
    End Sub

    Private Sub OnCloudSyncIntervalChanged(sender As Object, e As EventArgs) Handles BackupSyncIntervalCombo.SelectedIndexChanged
        ' Changes made while LoadBackupSettings has this handler detached do not reach it; any
        ' later selection does.
        _configChanged = True
    End Sub
End Class
