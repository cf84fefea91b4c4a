''' <summary>
''' Exercises the program's settings and admin windows the way a user would, by raising control
''' events and clicking buttons, then checks the values stored in the data file and what the main
''' window reads back. Every test class in the "Program" collection is handed the same
''' ProgramFixture, and xUnit runs the tests of one collection one after another, so a change left
''' behind by one test is what the next test starts from. Each test creates a Dialogs object inside
''' Using, reads the message texts it gathers in Shown, and may set OnDialog to act on a form as it
''' appears. A test that changes settings snapshots them with SettingsRows first. In its Finally
''' block it calls CloseForms and then RestoreSettings, in that order.
''' </summary>
<Collection("Program")>
Public Class SettingsAdminTests
    ''' <summary>
    ''' The shared fixture gives every test access to the one running main window (Dashboard), whose
    ''' loaded values several tests read or overwrite.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub TcsRatesClosedWhileTheyLoadCloseWhenTheLoadEnds()
        ' The form is passed as a lambda, so its My.Forms default instance is fetched only when
        ' the helper calls it and not at this point.
        AssertClosesWhenTheLoadEnds(Function() My.Forms.TcsRatesForm)
    End Sub

    <Fact>
    Public Sub GeneralSettingsAreSavedOnCloseAndReadByTheMainWindow()
        ' Snapshot of the AppSettings and AppConfig rows taken before anything changes, so the
        ' Finally block can put them back.
        Dim saved = SettingsRows()
        Using dlg As New Dialogs("Yes")
            Try
                ' The current value is read first and the assertions expect its opposite, so the
                ' test passes whichever value the row held when it started.
                Dim before = CBool(Scalar("Select NegativeSale from AppSettings"))
                Dim settings = OpenSettings()
                Raise(settings.ImgGeneralNegativeStockSale, "OnClick", EventArgs.Empty)
                settings.CmbGeneralUom.Text = "box"
                ' The database is checked only after Close, so these values are expected to be
                ' written when the window closes and not while it is being edited.
                settings.Close()
                Assert.Equal(Not before, CBool(Scalar("Select NegativeSale from AppSettings")))
                ' The unit was typed as "box" and is expected to be stored as "BOX", so the save
                ' is expected to upper-case it.
                Assert.Equal("BOX", Scalar("Select ConfigValue from AppConfig where ConfigType = 'DEFAULT UOM'"))
                ' LoadSettings re-reads the stored values into the main window, and the two
                ' properties checked next must reflect the new rows.
                program.Dashboard.LoadSettings()
                Assert.Equal(Not before, program.Dashboard.NegativeStockSaleAllowed)
                Assert.Equal("BOX", program.Dashboard.DefaultUnit)
            Finally
                ' Forms are closed before the snapshot is restored because closing the settings
                ' window saves its values; the other order would write the test's values back over
                ' the restored ones.
                CloseForms()
                RestoreSettings(saved)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BillingAndPrintingChoicesAreSavedAndTheBusinessTypePicksTheF1Screen()
        Dim saved = SettingsRows()
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                ' The billing page is opened first so that the business-type combo being set
                ' belongs to the page that is shown.
                settings.BillingToolStripMenuItem.PerformClick()
                settings.EngineComboBox.SelectedItem = "Point of Sale"
                settings.PrintingToolStripMenuItem.PerformClick()
                ' This is checked before Close, right after switching to the printing page, so
                ' leaving the billing page must already have stored the choice.
                Assert.Equal("Point of Sale", Scalar("Select ConfigValue from AppConfig where ConfigType = 'INVOICE MECHANISM'"))
                settings.CashPrintCountTextBox.Text = "2"
                settings.Close()
                Assert.Equal("2", Scalar("Select ConfigValue from AppConfig where ConfigType = 'INVOICE COUNT COUNTER'"))
                ' InvoiceCopies is compared with the string "2", the same text stored in the
                ' INVOICE COUNT COUNTER row.
                Assert.Equal("2", program.Dashboard.InvoiceCopies)
                ' F1 on the main window must open the billing screen that matches the stored
                ' business type: BillingForm2 for "Point of Sale" here, and BillingForm3 for
                ' "Restaurant" below.
                Raise(program.Dashboard, "OnKeyDown", New KeyEventArgs(Keys.F1))
                Assert.True(My.Forms.BillingForm2.Visible)
                ' Closing the open billing form between the two runs means the second F1 shows a
                ' form that this test has not already opened.
                CloseForms()
                settings = OpenSettings()
                settings.BillingToolStripMenuItem.PerformClick()
                settings.EngineComboBox.SelectedItem = "Restaurant"
                settings.Close()
                Raise(program.Dashboard, "OnKeyDown", New KeyEventArgs(Keys.F1))
                Assert.True(My.Forms.BillingForm3.Visible)
            Finally
                CloseForms()
                RestoreSettings(saved)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SavedSettingsApplyWhenTheUserSignsInAgain()
        Dim saved = SettingsRows()
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                ' The image is clicked only when NegativeSale is currently true, so after the
                ' click it is false whatever it was before. The next line does the same for the
                ' confirmation setting, so it ends up not "NO".
                If CBool(Scalar("Select NegativeSale from AppSettings")) Then Raise(settings.ImgGeneralNegativeStockSale, "OnClick", EventArgs.Empty)
                If Scalar("Select ConfigValue from AppConfig where ConfigType = 'SHOW CONFIRMATION'") = "NO" Then Raise(settings.GeneralTaskConfirmationButton, "OnClick", EventArgs.Empty)
                settings.CmbGeneralUom.Text = "box"
                settings.Close()
                ' Signing out restarts the program: its main window starts again with its first values.
                Dim dash = program.Dashboard
                ' Each value is set to the opposite of what was saved, so the assertions below can
                ' pass only if signing in reads the stored settings again.
                dash.NegativeStockSaleAllowed = True : dash.DefaultUnit = "" : dash.ConfirmActions = False
                SignIn()
                Assert.False(dash.NegativeStockSaleAllowed)
                Assert.Equal("BOX", dash.DefaultUnit)
                Assert.True(dash.ConfirmActions)
            Finally
                CloseForms()
                RestoreSettings(saved)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CompanyInformationIsSavedFromTheSettingsWindow()
        ' The random suffix is the first 8 of the 32 hex digits of a Guid in "N" format, so the
        ' name differs on each run and cannot match a row left by an earlier run.
        Dim name = "Shop " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                Raise(settings.EditLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Dim company = My.Forms.CompanyInfoForm
                Assert.True(company.Visible)
                ' The current state is kept and "Delhi" is used only when the box is empty, so the
                ' test does not depend on the state list in the data file.
                Dim state = company.StateComboBox.Text
                ' An empty company name must be refused with the "required fields" message before
                ' any valid save is tried.
                company.CompanyNameBox.Text = ""
                company.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Please enter all required fields"))
                company.CompanyNameBox.Text = name
                company.PhoneBox.Text = "9876543210"
                company.CityBox.Text = "Delhi"
                company.StateComboBox.Text = If(state = "", "Delhi", state)
                company.SaveButton.PerformClick()
                ' A successful save is expected to hide the form, while the refused save above
                ' left it open.
                Assert.False(company.Visible)
                ' The name is expected to be stored title-cased, so the expected value is built
                ' with the same AppUtilities.ToTitleCase.
                Assert.Equal(AppUtilities.ToTitleCase(name), Scalar("Select CompanyName from CompanySetup"))
                Assert.Equal(company.StateComboBox.Text, Scalar("Select TaxState from AppSettings"))
                ' The saved company name is also expected to reach Defaults.LicenseKey, prefixed
                ' with "For, ".
                Assert.Equal("For, " & AppUtilities.ToTitleCase(name), Defaults.LicenseKey)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DocumentHeaderAndTermsAreSavedFromThePrintingPage()
        ' The unique suffix marks both the header name and the terms, so each assertion can only
        ' match a row written by this run.
        Dim terms = "Goods once sold " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                Raise(settings.A4A5DocumentPrintToolLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Dim header = My.Forms.HeaderPrintSetupForm
                Assert.True(header.Visible)
                ' An empty address must be refused with the "required fields" message, and the
                ' form stays open for the valid save that follows.
                header.AddressTextBox.Text = ""
                header.SaveHeaderButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Please enter all required fields"))
                header.NameTextBox.Text = "Header " & terms
                header.AddressTextBox.Text = "12 Main Road"
                header.SaveHeaderButton.PerformClick()
                Assert.Equal("Header " & terms, Scalar("Select GSTCompanyName from HeaderPrintSetup"))
                header.TermsMenuItem.PerformClick()
                ' FindStringExact looks the "Quotation" entry up by its text, so the test does not
                ' rely on the order of the template types in the combo.
                header.TemplateTypeCombo.SelectedIndex = header.TemplateTypeCombo.FindStringExact("Quotation")
                header.TermsTextBox.Text = terms
                header.FooterTextBox.Text = "Thank you"
                header.SaveTemplatesButton.PerformClick()
                Assert.Equal(terms, Scalar("Select Terms from DocTermTemplates where DocumentType = 'Quotation'"))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EmailServerAndTemplateAreSavedAndReadByTheMainWindow()
        ' The {name} and {docno} placeholders are part of the text, so the check below shows they
        ' are stored literally and not filled in on save.
        Dim text = "Dear {name}, your document {docno} " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                Raise(settings.EmailToolLink, "OnClick", EventArgs.Empty)
                Dim mail = My.Forms.EmailManagerForm
                Assert.True(mail.Visible)
                mail.EmailTextBox.Text = "Shop@Example.com"
                mail.UsernameTextBox.Text = "shop"
                mail.PasswordTextBox.Text = "secret"
                mail.SmtpTextBox.Text = "localhost"
                mail.PortTextBox.Text = "2525"
                mail.ActiveCheckBox.Checked = True
                mail.SaveGatewayButton.PerformClick()
                Assert.Equal("shop@example.com", Scalar("Select EmailAddress from EmailSetup"))
                ' The main window's EmailFeatureActive must be true once the gateway is saved with
                ' the active box checked.
                Assert.True(program.Dashboard.EmailFeatureActive)
                mail.TemplatesMenuItem.PerformClick()
                ' Index 1 picks the second template type. The query below uses that item's own
                ' text as @p0, so no type name is hardcoded.
                mail.TemplateTypeComboBox.SelectedIndex = 1
                mail.MessageTemplateTextBox.Text = text
                mail.SaveTemplatesButton.PerformClick()
                Assert.Equal(text, Scalar("Select MsgFormat from EmailTemplates where Type = @p0", mail.TemplateTypeComboBox.SelectedItem.ToString()))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SmsGatewayIsSavedAndAnApiWithoutItsFieldsIsRefused()
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                Raise(settings.SmsToolLink, "OnClick", EventArgs.Empty)
                Dim sms = My.Forms.SmsManagerForm
                Assert.True(sms.Visible)
                sms.SmsApiText.Text = "http://localhost/send?to=91"
                sms.BalanceApiText.Text = "http://localhost/balance"
                ' The first API has neither {mobile} nor {message} in it, and the save must be
                ' refused with "Invalid SMS API Detected".
                sms.SaveSmsButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Invalid SMS API Detected"))
                sms.SmsApiText.Text = "http://localhost/send?to={mobile}&text={message}"
                sms.SmsEnabledCheck.Checked = True
                sms.SaveSmsButton.PerformClick()
                Assert.Equal(sms.SmsApiText.Text, Scalar("Select SMSApi from SMSManager"))
                ' After the second save, the main window's SmsApiUrl must hold the same API text
                ' that was stored in SMSManager.
                Assert.Equal(sms.SmsApiText.Text, program.Dashboard.SmsApiUrl)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SmsGatewayMadeForAProviderKeepsAPasswordWithAnAmpersand()
        Using dlg As New Dialogs("Yes")
            ' OnDialog is called with each form that appears. TryCast skips other forms, and the
            ' Tag marker makes the fields be filled only the first time this form is handed in.
            dlg.OnDialog = Sub(f)
                               Dim api = TryCast(f, SmsApiConfigForm)
                               If api Is Nothing OrElse api.Tag IsNot Nothing Then Return
                               api.Tag = "filled"
                               api.TextGuruUsernameTextBox.Text = "shop"
                               ' The password holds "&" and "#"; in a query string they would
                               ' split the parameter or start a fragment, so they must be
                               ' percent-encoded.
                               api.TextGuruPasswordTextBox.Text = "pa&ss#1"
                               api.TextGuruSenderIdTextBox.Text = "SHOPIN"
                               api.TextGuruEntityIdTextBox.Text = "1001"
                               api.TextGuruHeaderIdTextBox.Text = "2002"
                               ' BeginInvoke queues the click on the form's message queue, so it
                               ' runs after this callback has returned and the form is processing
                               ' messages.
                               api.BeginInvoke(New Action(AddressOf api.TextGuruCreateButton.PerformClick))
                           End Sub
            Try
                Dim settings = OpenSettings()
                Raise(settings.SmsToolLink, "OnClick", EventArgs.Empty)
                Dim sms = My.Forms.SmsManagerForm
                Run(sms, "DownloadLink_LinkClicked", sms.DownloadLink, New LinkLabelLinkClickedEventArgs(Nothing))
                ' Traced: "pa&ss#1" becomes "pa%26ss%231", since "&" is %26 and "#" is %23 in
                ' percent-encoding, and the other fields go in unchanged.
                Assert.Contains("username=shop&password=pa%26ss%231&source=SHOPIN", sms.SmsApiText.Text)
                Assert.Contains("password=pa%26ss%231", sms.BalanceApiText.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TcsRateIsAddedOnceFromTheTaxationPage()
        Dim name = "TCS " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               Dim tcs = TryCast(f, TcsRatesForm)
                               If tcs Is Nothing OrElse tcs.Tag IsNot Nothing Then Return
                               tcs.Tag = "filled"
                               ' The form is added to Modals so that CloseForms disposes it, as
                               ' the program does not.
                               Modals.Add(f)
                               tcs.BeginInvoke(Sub()
                                                   ' The same name is saved twice. The first save must
                                                   ' add the row; the second must be refused with the
                                                   ' "already exist" message and leave the count at 1.
                                                   For i = 1 To 2
                                                       tcs.NameBox.Text = name
                                                       tcs.RateBox.Text = "1.5"
                                                       tcs.SaveButton.PerformClick()
                                                   Next
                                                   tcs.Close()
                                               End Sub)
                           End Sub
            Try
                Dim settings = OpenSettings()
                Raise(settings.LinkManageTCS2, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Assert.Equal("1", Scalar("Select Count(*) from TcsRates where TcsName = @p0", name))
                ' The stored rate is converted with CDec and compared with 1.5D, so the check does
                ' not depend on how the number is formatted as text.
                Assert.Equal(1.5D, CDec(Scalar("Select TcsRate from TcsRates where TcsName = @p0", name)))
                Assert.Contains(dlg.Shown, Function(t) t.Contains("TCS name already exist"))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ApparelSlabSavedTwiceFromTheTaxationPageKeepsOneRow()
        Dim saved = SettingsRows()
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                settings.TaxationToolStripMenuItem.PerformClick()
                settings.ApparelSlabTextBox.Text = "1000"
                settings.ApparelRateTextBox.Text = "5"
                ' Moving the mouse into the taxation panel is what triggers the save here. It is
                ' raised twice with rates 5 and then 12, and the stored result must be one row
                ' holding 12, not two rows.
                Raise(settings.TaxationPanel, "OnMouseEnter", EventArgs.Empty)
                settings.ApparelRateTextBox.Text = "12"
                Raise(settings.TaxationPanel, "OnMouseEnter", EventArgs.Empty)
                Assert.Equal("1", Scalar("Select Count(*) from AppConfig where ConfigType = 'APPAREL GST SLAB PERCENT'"))
                Assert.Equal("12", Scalar("Select ConfigValue from AppConfig where ConfigType = 'APPAREL GST SLAB PERCENT'"))
            Finally
                CloseForms()
                RestoreSettings(saved)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CompanyIsCreatedBackedUpAndDeletedBehindTheAdminPassword()
        Dim name = "Branch " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' A new folder under the temp path, named from a Guid, so the backup file found below can
        ' only come from this test.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Using dlg As New Dialogs("Yes")
            Try
                Dim companies = My.Forms.CompanyManagementForm
                companies.Show()
                companies.PasswordBox.Text = "wrong"
                ' A wrong password must leave the secure panel shown, and only "admin" hides it
                ' and unlocks the controls behind it.
                companies.SecureAccessButton.PerformClick()
                Assert.True(companies.SecurePanel.Visible)
                companies.PasswordBox.Text = "admin"
                companies.SecureAccessButton.PerformClick()
                Assert.False(companies.SecurePanel.Visible)
                companies.CompanyNameBox.Text = name
                companies.CreateCompanyButton.PerformClick()
                ' The company list fills in the background, so the test waits for the new row
                ' instead of reading the grid straight away.
                Dim row = WaitForCompany(companies, AppUtilities.ToTitleCase(name))
                ' The third cell holds the company code, which names the data file
                ' "DATA\<code>.db" under the program's base folder.
                Dim code = CStr(row.Cells(2).Value)
                Dim dataFile = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DATA", code & ".db")
                Assert.True(IO.File.Exists(dataFile))
                ' Creating the same name a second time must be refused with "Company name already
                ' exist".
                companies.CompanyNameBox.Text = name
                companies.CreateCompanyButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Company name already exist"))
                ' The row is made current so the backup and delete menu items act on this company.
                companies.CompanyGrid.CurrentCell = row.Cells(1)
                companies.BackupDataItem.PerformClick()
                Dim backup = My.Forms.DataBackupForm
                backup.PathBox.Text = folder
                backup.StartButton.PerformClick()
                ' Single fails unless exactly one file in the new folder matches
                ' "<code>-BACKUP*.db", and that file must be as long as the company's data file.
                Assert.Equal(New IO.FileInfo(dataFile).Length, New IO.FileInfo(IO.Directory.GetFiles(folder, code & "-BACKUP*.db").Single()).Length)
                companies.CompanyGrid.CurrentCell = row.Cells(1)
                companies.DeleteCompanyItem.PerformClick()
                Assert.False(IO.File.Exists(dataFile))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Polls up to 50 times, pumping messages for 100 ms each time, so about 5 seconds. A matching
    ''' row is accepted only once LoadWorker is idle, so a row seen while the list is still loading
    ''' does not count; if no such row appears, the test fails with "company not listed".
    ''' </summary>
    Private Shared Function WaitForCompany(companies As CompanyManagementForm, name As String) As DataGridViewRow
        For i = 1 To 50
            Dialogs.Pump(100)
            Dim row = companies.CompanyGrid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(1).Value) = name)
            If row IsNot Nothing AndAlso Not companies.LoadWorker.IsBusy Then Return row
        Next
        Throw New Xunit.Sdk.XunitException("company not listed")
    End Function

    <Fact>
    Public Sub ReminderSetFromTheMainWindowIsListedForTheDay()
        Dim message = "Call the supplier " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            ' The handler first saves an empty reminder, which must give "Enter valid reminder
            ' message", then saves one with the message dated now, so exactly one row is expected.
            dlg.OnDialog = Sub(f)
                               Dim reminder = TryCast(f, ReminderForm)
                               If reminder Is Nothing OrElse reminder.Tag IsNot Nothing Then Return
                               reminder.Tag = "filled"
                               Modals.Add(f)
                               reminder.BeginInvoke(Sub()
                                                        reminder.SaveButton.PerformClick()
                                                        reminder.MessageTextBox.Text = message
                                                        reminder.DatePicker.Value = Now
                                                        reminder.SaveButton.PerformClick()
                                                    End Sub)
                           End Sub
            Try
                Raise(program.Dashboard.AddReminderButton, "OnClick", EventArgs.Empty)
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Enter valid reminder message"))
                Assert.Equal("1", Scalar("Select Count(*) from ReminderRegister where Message = @p0", message))
                Raise(program.Dashboard.ImageViewReminders, "OnClick", EventArgs.Empty)
                Dim view = My.Forms.ReminderViewForm
                ' The reminder list fills in the background, so the grid is polled for up to 30 ×
                ' 100 ms. EndsWith lets the cell carry text before the message.
                For i = 1 To 30
                    Dialogs.Pump(100)
                    If view.GeneralGrid.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(0).Value).EndsWith(message)) Then Exit For
                Next
                Assert.Contains(view.GeneralGrid.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value).EndsWith(message))
                ' The image is disabled while the view loads. The test waits for it to be enabled
                ' again before the second click, which must hide the view.
                Do Until program.Dashboard.ImageViewReminders.Enabled
                    Dialogs.Pump(50)
                Loop
                Raise(program.Dashboard.ImageViewReminders, "OnClick", EventArgs.Empty)
                Do Until program.Dashboard.ImageViewReminders.Enabled
                    Dialogs.Pump(50)
                Loop
                Assert.False(view.Visible)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BackupFoldersAreSavedOnCloseAndClearTheMainWindowsWarning()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                ' With smart backup turned off, the typed primary folder is expected to be saved
                ' on close and then to hide the main window's status warning when the backup
                ' settings are reloaded.
                settings.BackupSmartCheck.Checked = False
                settings.BackupPrimaryPathBox.Text = folder
                settings.Close()
                Assert.Equal(folder, Scalar("Select BackupPPath from AppSettings"))
                program.Dashboard.LoadBackupSettings()
                Assert.False(program.Dashboard.StatusLabel.Visible)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LockedScreenOpensOnlyWithTheUsersPassword()
        Using dlg As New Dialogs("OK")
            Dim stillLocked = False
            ' The handler tries a wrong password, then tries to close the lock screen, and records
            ' whether it is still visible before unlocking with "admin". The captured stillLocked
            ' is read after the click that showed the screen returns.
            dlg.OnDialog = Sub(f)
                               Dim lock = TryCast(f, ScreenLockForm)
                               If lock Is Nothing OrElse lock.Tag IsNot Nothing Then Return
                               lock.Tag = "tried"
                               Modals.Add(f)
                               lock.BeginInvoke(Sub()
                                                    lock.PasswordTextBox.Text = "wrong"
                                                    lock.UnlockButton.PerformClick()
                                                    lock.Close()
                                                    stillLocked = lock.Visible
                                                    lock.PasswordTextBox.Text = "admin"
                                                    lock.UnlockButton.PerformClick()
                                                End Sub)
                           End Sub
            Try
                Raise(program.Dashboard.SecondPictureBox, "OnClick", EventArgs.Empty)
                Assert.True(stillLocked)
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Enter Valid Password"))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DatabaseResetIsRefusedWithoutTheAdminPasswordAndAsksAboutTheScopeChosenFirst()
        ' The customer count is taken first, as a string, to prove afterwards that the declined
        ' reset deleted nothing.
        Dim customers = Scalar("Select Count(*) from ClientRegister")
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                settings.ResetPasswordBox.Text = "not the password"
                Raise(settings.ResetStartButton, "OnClick", EventArgs.Empty)
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Enter Valid Admin Password"))
                ' With the answer now "No", the scope question must still be shown, but the reset
                ' must go no further, and the ClientRegister count must stay the same.
                dlg.Answer = "No"
                settings.ResetPasswordBox.Text = "admin"
                Raise(settings.ResetStartButton, "OnClick", EventArgs.Empty)
                Assert.Contains(dlg.Shown, Function(t) t.Contains("delete everything except user settings from database?"))
                Assert.Equal(customers, Scalar("Select Count(*) from ClientRegister"))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoyaltyProgrammeIsSavedFromTheGeneralPage()
        ' Random.Next(2, 999) excludes its upper bound, so the points are a value from 2 to 998,
        ' making a stale stored value unlikely to match.
        Dim points = CStr(New Random().Next(2, 999))
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               Dim reward = TryCast(f, RewardProgramForm)
                               If reward Is Nothing OrElse reward.Tag IsNot Nothing Then Return
                               reward.Tag = "filled"
                               Modals.Add(f)
                               reward.BeginInvoke(Sub()
                                                      ' The handler fills points, amount, redeem value and
                                                      ' expiry days, saves, and closes; only points and
                                                      ' amount are checked against AppSettings.
                                                      reward._txtrewardgeneratepoint.Text = points
                                                      reward._txtrewardgenerateamount.Text = "100"
                                                      reward._txtpointredeemvalue.Text = "1"
                                                      reward._txtexpireperiod.Text = "365"
                                                      reward._btnsave.PerformClick()
                                                      reward.Close()
                                                  End Sub)
                           End Sub
            Try
                Dim settings = OpenSettings()
                Raise(settings._btnrewardprogram, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Assert.Equal(points, Scalar("Select RewardGeneratePoint from AppSettings"))
                Assert.Equal("100", Scalar("Select RewardGenerateAmount from AppSettings"))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UpiQrCodeSetupIsSavedFromThePrintingPageAndReadByTheMainWindow()
        Dim upi = "shop" & Guid.NewGuid().ToString("N").Substring(0, 6) & "@upi"
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               Dim qr = TryCast(f, QrCodeSetupForm)
                               If qr Is Nothing OrElse qr.Tag IsNot Nothing Then Return
                               qr.Tag = "filled"
                               Modals.Add(f)
                               qr.BeginInvoke(Sub()
                                                  ' The first save has an empty seller name and must
                                                  ' give the "required fields" message. The second
                                                  ' adds the seller name and a unique UPI id.
                                                  qr.QrCodeTypeComboBox.SelectedIndex = 0
                                                  qr.SellerNameTextBox.Text = ""
                                                  qr.SaveButton.PerformClick()
                                                  qr.SellerNameTextBox.Text = "Shop"
                                                  qr.UpiIdTextBox.Text = upi
                                                  qr.SaveButton.PerformClick()
                                              End Sub)
                           End Sub
            Try
                Dim settings = OpenSettings()
                Raise(settings._btnprintingQRCodeSetup, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Please enter all required fields"))
                Assert.Equal(upi, Scalar("Select ConfigValue from AppConfig where ConfigType = 'QR CODE UPI ID'"))
                ' The saved UPI id is also expected in Defaults.BankName.
                Assert.Equal(upi, Defaults.BankName)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SmsEventTemplateStyleIsSavedFromTheSmsPage()
        Using dlg As New Dialogs("Yes")
            Dim chosen As String = Nothing
            dlg.OnDialog = Sub(f)
                               Dim style = TryCast(f, SmsTemplatesForm)
                               If style Is Nothing OrElse style.Tag IsNot Nothing Then Return
                               style.Tag = "chosen"
                               Modals.Add(f)
                               style.BeginInvoke(Sub()
                                                     ' The index chosen depends on the form's current
                                                     ' TemplateStyle, and the text of the item chosen is
                                                     ' recorded, so the assertions compare with that text
                                                     ' and not with a hardcoded style name.
                                                     style.TemplateTypeComboBox.SelectedIndex = If(style.TemplateStyle = "Long Style", 0, 1)
                                                     chosen = CStr(style.TemplateTypeComboBox.SelectedItem)
                                                     style.SaveButton.PerformClick()
                                                 End Sub)
                           End Sub
            Try
                Dim settings = OpenSettings()
                Raise(settings.SendInvoiceEventLink, "OnClick", EventArgs.Empty)
                Assert.Equal(chosen, Scalar("Select TemplateType from CommConfig where ChannelType = 'SMS' and EventType = 'invoice.generated'"))
                ' The link's own text must change to the style that was saved.
                Assert.Equal(chosen, settings.SendInvoiceEventLink.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SmsEventWithoutAConfigRowIsStoredWhenToggled()
        ' Any existing row is deleted first, so the toggle below must create the row rather than
        ' update one.
        TestSupport.Scalar("Delete from CommConfig where ChannelType = 'SMS' and EventType = 'staff.birthday'")
        Using dlg As New Dialogs("OK")
            Try
                Dim settings = OpenSettings()
                settings.SMSToolStripMenuItem.PerformClick()
                ' Flipping the check is what stores the row. The test expects one row whose
                ' Enabled matches the box and whose style is "Short Style".
                settings.SendStaffBirthdayCheck.Checked = Not settings.SendStaffBirthdayCheck.Checked
                Assert.Equal("1", Scalar("Select Count(*) from CommConfig where ChannelType = 'SMS' and EventType = 'staff.birthday'"))
                Assert.Equal(settings.SendStaffBirthdayCheck.Checked, CBool(TestSupport.Scalar("Select Enabled from CommConfig where ChannelType = 'SMS' and EventType = 'staff.birthday'")))
                Assert.Equal("Short Style", Scalar("Select TemplateType from CommConfig where ChannelType = 'SMS' and EventType = 'staff.birthday'"))
            Finally
                CloseForms()
                ' The row is put back as enabled with "Short Style", a fixed state that does not
                ' depend on what the row held before the test.
                TestSupport.Scalar("Delete from CommConfig where ChannelType = 'SMS' and EventType = 'staff.birthday'")
                TestSupport.Scalar("Insert into CommConfig (ChannelType, EventType, Enabled, TemplateType) values ('SMS', 'staff.birthday', 1, 'Short Style')")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeveloperOptionsOpenWithCtrlF10AndRefuseAHalfGivenPageSize()
        Using dlg As New Dialogs("Yes")
            Try
                Dim settings = OpenSettings()
                ' Ctrl+F10 is raised as a single KeyEventArgs by combining the flags with Or.
                Raise(settings, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F10))
                Dim misc = My.Forms.MiscConfigurationForm
                Assert.True(misc.Visible)
                misc.PosWidthBox.Text = "80"
                ' Only a width is given, and an empty height must be refused with the "valid pos
                ' invoice parameters" message.
                misc.PosHeightBox.Text = ""
                misc.PrintSaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Please enter valid pos invoice parameters"))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SharingLinkGivesTheServerTheCipheredUserNumberUnchanged()
        ' The user number is saved so the Finally block can put it back on the shared main window.
        Dim saved = program.Dashboard.LicenseUserId
        Dim sharing As New SharingConsoleForm2()
        Try
            ' User number 12 is ciphered to a text with a plus sign, which a query string reads as a space.
            program.Dashboard.LicenseUserId = "12"
            sharing.Show()
            ' The link and the key are private fields of the form, so they are read through
            ' reflection on the instance.
            Dim link = CStr(GetType(SharingConsoleForm2).GetField("OnlineShareURL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(sharing))
            Dim key = CStr(GetType(SharingConsoleForm2).GetField("secretKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(sharing))
            ' Precondition of the test: the ciphered text of "12" must contain "+". Without one,
            ' the check below could not tell an encoded link from an unencoded one.
            Assert.Contains("+", sharing.EncryptToBase64("12", key))
            ' The text after "?param=" (7 characters) is URL-decoded. UrlDecode turns a bare "+"
            ' into a space, so this equality holds only if the link carries the plus sign encoded
            ' as %2B.
            Assert.Equal(sharing.EncryptToBase64("12", key), Net.WebUtility.UrlDecode(link.Substring(link.IndexOf("?param=") + 7)))
        Finally
            program.Dashboard.LicenseUserId = saved
            sharing.Close()
        End Try
    End Sub

    ''' <summary>Opens the settings window from the main window's settings image.</summary>
    Private Function OpenSettings() As PrintSettingsForm
        Raise(program.Dashboard.ImageSettings, "OnClick", EventArgs.Empty)
        ' My.Forms returns the default instance, the same form the image click showed, so the test
        ' acts on the window that is actually on screen.
        Dim settings = My.Forms.PrintSettingsForm
        Assert.True(settings.Visible)
        Return settings
    End Function

    ''' <summary>Raises a control's event as the user's click or key does.</summary>
    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As String
        ' Every result is converted to a string, so counts compare as "1"; a null result or DBNull
        ' becomes an empty string.
        Return Convert.ToString(TestSupport.Scalar(sql, values))
    End Function

    ''' <summary>The data file's settings as they stand: the AppSettings row and the AppConfig rows.</summary>
    Private Shared Function SettingsRows() As DataTable()
        ' The tables are read in a fixed order, AppSettings first and AppConfig second, and
        ' RestoreSettings depends on that order through the indexes 0 and 1.
        Return {"AppSettings", "AppConfig"}.Select(Function(name)
                                                       Dim table As New DataTable()
                                                       Using con As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString()), adapter As New SqlServerCe.SqlCeDataAdapter(New SqlServerCe.SqlCeCommand("Select * from " & name, con))
                                                           adapter.Fill(table)
                                                       End Using
                                                       Return table
                                                   End Function).ToArray()
    End Function

    ''' <summary>Puts back the settings that SettingsRows read, for the main window too, so that later tests see them.</summary>
    Private Sub RestoreSettings(saved As DataTable())
        ' The column names of each snapshot table, in column order, which is the order of each
        ' row's ItemArray used as the parameter values below.
        Dim names = saved.Select(Function(t) t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList()).ToList()
        ' Builds "col = @pN" for each column, e.g. columns A and B give "A = @p0, B = @p1". There
        ' is no Where clause, so every AppSettings row takes the first snapshot row's values; an
        ' empty snapshot fails at Rows(0).
        TestSupport.Scalar("Update AppSettings set " & String.Join(", ", names(0).Select(Function(c, i) c & " = @p" & i)), saved(0).Rows(0).ItemArray)
        ' AppConfig is emptied and every snapshot row is inserted again, so rows added during the
        ' test are gone and changed rows get back their old values.
        TestSupport.Scalar("Delete from AppConfig")
        For Each row As DataRow In saved(1).Rows
            TestSupport.Scalar("Insert into AppConfig (" & String.Join(", ", names(1)) & ") values (" & String.Join(", ", names(1).Select(Function(c, i) "@p" & i)) & ")", row.ItemArray)
        Next
        ' The main window reloads the settings so that its fields match the restored rows for the
        ' next test.
        program.Dashboard.LoadSettings()
    End Sub

    ''' <summary>The program's modal windows that the tests acted on: the program leaves them undisposed, with their owner set.</summary>
    Private Shared ReadOnly Modals As New List(Of Form)

    ''' <summary>
    ''' Disposes the modal forms the tests recorded, then closes every visible open form except the
    ''' main window; hidden forms are left as they are.
    ''' </summary>
    Private Sub CloseForms()
        Modals.ForEach(Sub(f) f.Dispose())
        ' Modals is Shared and so outlives each test, so it is cleared here to keep a later call
        ' from disposing the same forms again.
        Modals.Clear()
        ' ToList copies the matching forms first, because closing a form changes
        ' Application.OpenForms while it is being enumerated.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso x.Visible).ToList()
            f.Close()
        Next
    End Sub
End Class
