' Prepares the customer form when it opens: it checks the user's rights, adapts captions and
' layout to dashboard settings, and then either loads an existing customer or hides the account
' tabs for a new one. The customer id and the calling screen come from the dashboard's SelectedId
' and CallerForm fields, which are read once and reset to empty. HideOptionalTabs and
' ShowOptionalTabs are counterparts. ShowOptionalTabs appends the pages in a fixed order, leaves
' out the proforma tab for restaurants, and reapplies the compact button layout. The city
' autocomplete is filled only once the form is shown.
Partial Public Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadCustomerForm(sender As Object, e As EventArgs) Handles MyBase.Load
        If AccessControl.IsAdminMode = True Then
            CreditLimitTextBox.Enabled = False
            ToolTip.SetToolTip(CreditLimitTextBox, "This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.")
        End If
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The form closes only when the user has neither View nor Add rights; either right alone
        ' lets it open. Exit Sub stops the rest of the setup from running after Close.
        If UserRights.IsAllowed("customer", "View") = False And UserRights.IsAllowed("customer", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        SignatureLabel.Text = Defaults.CurrencySymbol
        SignCaption.Text = Defaults.CurrencySymbol
        ProfileImage.Visible = True

        GstTypeComboBox.SelectedIndex = 0
        ' Picks the caption for the item code from the serial label setting, for example "Barcode"
        ' gives "Barcode :". Any value not listed falls back to "S/N :".
        Select Case Defaults.SerialLabel
            Case "Part No"
                _codeText = "Part No. :"
            Case "Barcode"
                _codeText = "Barcode :"
            Case "Batch No"
                _codeText = "Batch No. :"
            Case Else
                _codeText = "S/N :"
        End Select

        ' Without price categories, the remarks box moves up into the freed row and grows taller.
        ' Its bottom edge stays the same in both layouts: 91 + 110 = 201 and 125 + 76 = 201.
        If My.Forms.DashboardForm.UsePriceCategory = False Then
            PriceCategoryLabel.Visible = False
            PriceCategoryComboBox.Visible = False
            RemarksLabel.Location = New Point(21, 94)
            RemarksTextBox.Location = New Point(152, 91)
            RemarksTextBox.Height = 110
        Else
            ' Each of the three price levels adds exactly one item, using a default caption when
            ' the dashboard name is empty. The combo therefore always holds three entries, so
            ' index 0 is valid.
            If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                PriceCategoryComboBox.Items.Add("General")
            Else
                PriceCategoryComboBox.Items.Add(My.Forms.DashboardForm.PriceLevel1Name)
            End If

            If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                PriceCategoryComboBox.Items.Add("Sale Price 2")
            Else
                PriceCategoryComboBox.Items.Add(My.Forms.DashboardForm.PriceLevel2Name)
            End If

            If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                PriceCategoryComboBox.Items.Add("Sale Price 3")
            Else
                PriceCategoryComboBox.Items.Add(My.Forms.DashboardForm.PriceLevel3Name)
            End If

            PriceCategoryLabel.Visible = True
            PriceCategoryComboBox.Visible = True
            PriceCategoryComboBox.SelectedIndex = 0
            RemarksLabel.Location = New Point(21, 128)
            RemarksTextBox.Location = New Point(152, 125)
            RemarksTextBox.Height = 76
        End If

        ' An empty SelectedId means a new customer, so the account-related tabs and groups are
        ' hidden. Otherwise the id is kept in _clientId2 and cleared on the dashboard, so the next
        ' opening starts blank.
        If My.Forms.DashboardForm.SelectedId = String.Empty Then
            HideOptionalTabs()
        Else
            _clientId2 = My.Forms.DashboardForm.SelectedId
            My.Forms.DashboardForm.SelectedId = String.Empty
            ' The handler is detached while LoadClient fills the fields, so the loaded GSTIN does
            ' not trigger ClearGstinDetails. It is attached again afterwards to catch user edits.
            RemoveHandler GstinTextBox.TextChanged, AddressOf ClearGstinDetails
            LoadClient(_clientId2)
            AddHandler GstinTextBox.TextChanged, AddressOf ClearGstinDetails
            Me.Text = _clientName & " (ID : " & _clientId2 & ") - Customer Information"
            ' The verified image is updated only for a non-blank GSTIN; with a blank GSTIN its
            ' visibility is left as it was.
            If Trim(GstinTextBox.Text) <> "" Then
                If DatabaseChecks.IsGstinVerified(Trim(GstinTextBox.Text)) = True Then
                    GstVerifiedImage.Visible = True
                Else
                    GstVerifiedImage.Visible = False
                End If
            End If
        End If


        ' When CallerForm is empty, _salesMode keeps its previous value.
        If My.Forms.DashboardForm.CallerForm <> String.Empty Then
            _salesMode = My.Forms.DashboardForm.CallerForm
            My.Forms.DashboardForm.CallerForm = String.Empty
        End If


        ' A PoS caller gets the compact two-column button layout and exits early, which skips the
        ' business-type block below.
        If _salesMode = "PoS" Then
            InvoiceButton.Visible = False
            QuotationButton.Visible = False
            SmsButton.Location = New Point(9, 21)
            EmailButton.Location = New Point(111, 21)
            DisableButton.Location = New Point(9, 62)
            DeleteButton.Location = New Point(9, 103)
            ActionsGroupBox.Height = 150
            ActionsGroupBox.Location = New Point(12, 499)
            Exit Sub
        End If

        If My.Forms.DashboardForm.BusinessType = "Point of Sale" OrElse My.Forms.DashboardForm.BusinessType = "Restaurant" Then
            If My.Forms.DashboardForm.BusinessType = "Restaurant" Then MainTabControl.TabPages.Remove(PerformaInvoicesTab)
            InvoiceButton.Visible = False
            QuotationButton.Visible = False
            SmsButton.Location = New Point(9, 21)
            EmailButton.Location = New Point(111, 21)
            DisableButton.Location = New Point(9, 62)
            DeleteButton.Location = New Point(9, 103)
            ActionsGroupBox.Height = 150
            ActionsGroupBox.Location = New Point(12, 499)
        End If

    End Sub

    ''' <summary>
    ''' The pages are only detached from the tab control, not disposed. They remain form fields, so
    ''' ShowOptionalTabs can add them back.
    ''' </summary>
    Private Sub HideOptionalTabs()
        MainTabControl.TabPages.Remove(AccountsTab)
        MainTabControl.TabPages.Remove(PaymentHistoryTab)
        MainTabControl.TabPages.Remove(InvoicesTab)
        MainTabControl.TabPages.Remove(PerformaInvoicesTab)
        MainTabControl.TabPages.Remove(QuotationsTab)
        MainTabControl.TabPages.Remove(AlertsTab)
        AccountInfoGroupBox.Visible = False
        ActionsGroupBox.Visible = False
        ReminderPicture.Visible = False
    End Sub

    Private Sub ShowOptionalTabs()
        MainTabControl.TabPages.Add(AccountsTab)
        MainTabControl.TabPages.Add(PaymentHistoryTab)
        MainTabControl.TabPages.Add(InvoicesTab)
        If My.Forms.DashboardForm.BusinessType <> "Restaurant" Then MainTabControl.TabPages.Add(PerformaInvoicesTab)
        MainTabControl.TabPages.Add(QuotationsTab)
        MainTabControl.TabPages.Add(AlertsTab)
        AccountInfoGroupBox.Visible = True
        ActionsGroupBox.Visible = True
        ReminderPicture.Visible = True

        If My.Forms.DashboardForm.BusinessType = "Point of Sale" OrElse My.Forms.DashboardForm.BusinessType = "Restaurant" Then
            InvoiceButton.Visible = False
            QuotationButton.Visible = False
            SmsButton.Location = New Point(9, 21)
            EmailButton.Location = New Point(111, 21)
            DisableButton.Location = New Point(9, 62)
            DeleteButton.Location = New Point(9, 103)
            ActionsGroupBox.Height = 150
            ActionsGroupBox.Location = New Point(12, 499)
        End If
    End Sub

    ''' <summary>
    ''' Shown fires after Load has finished, including an early close or exit there, and the form is
    ''' displayed.
    ''' </summary>
    Private Sub RefreshCustomerData(sender As Object, e As EventArgs) Handles Me.Shown
        LoadCityAutoComplete()
    End Sub
End Class
