' These xUnit tests drive the live program's WinForms windows. They click dashboard menu items and
' buttons, fill in text boxes, and answer message boxes through a Dialogs scope, then read the
' resulting database rows through Scalar. The helpers at the end handle the timing. Open waits for
' the single new window of a type, FindRow polls a grid until its worker has filled it, and
' CloseWindows waits until the windows it closed have gone, so every Finally leaves only the
' dashboard open. Tests that change the shared dashboard's ApprovalCode, or insert an OnlineStore
' row under their own StoreId, restore or delete them in Finally.
Imports System.Reflection

''' <summary>
''' Every test in the "Program" collection receives the same ProgramFixture instance, and xUnit does
''' not run them in parallel with one another. This matters because they all share one dashboard and
''' one database.
''' </summary>
<Collection("Program")>
Public Class StaffStoreTests
    ''' <summary>
    ''' This is the shared fixture. Its Dashboard is the main window, and every flow starts from one
    ''' of its menu items.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub StaffAddedFromTheMenuIsPaidAndAdjusted()
        Try
            Dim id = NewStaff()
            Dim account = Application.OpenForms.OfType(Of StaffAccountForm)().Single()
            account.PaymentButton.PerformClick()
            Dim payment = Application.OpenForms.OfType(Of StaffPaymentForm)().Single()
            payment.AmountBox.Text = "1500"
            ' The Yes answerer must be active before Save is clicked, because the save asks for
            ' confirmation modally. The pump lets the save finish before the scope ends.
            Using New Dialogs("Yes")
                payment.SaveButton.PerformClick()
                Dialogs.Pump(100)
            End Using
            payment.Close()
            account.AdjustmentButton.PerformClick()
            Dim adjustment = Application.OpenForms.OfType(Of StaffAdjustmentForm)().Single()
            ' Picking the credit-note option makes the 2000 land in AdjAmt, which the second
            ' assertion reads back.
            adjustment.CreditNoteRadio.Checked = True
            adjustment.AmountBox.Text = "2000"
            Using New Dialogs("Yes")
                adjustment.SaveButton.PerformClick()
                Dialogs.Pump(100)
            End Using
            ' Only rows that are not deleted and are of type EMPLOYEE for this staff id are
            ' summed. Scalar returns text, so the figures are compared as strings.
            Assert.Equal("1500", Scalar("Select sum(DrAmt) from AccountRegister where AccountType = 'EMPLOYEE' and AccountId = @p0 and Deleted = 0", id))
            Assert.Equal("2000", Scalar("Select sum(AdjAmt) from AccountAdjustments where AccountId = @p0", id))
            Assert.Equal(500D, BillingData.GetAccountBalance(id, "EMPLOYEE"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffAdjustmentClosedWhileItsListLoadsClosesWhenTheLoadEnds()
        Try
            NewStaff()
            Application.OpenForms.OfType(Of StaffAccountForm)().Single().AdjustmentButton.PerformClick()
            CloseWindows(Application.OpenForms.OfType(Of StaffAdjustmentForm)())
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffPaymentKeptOpenWhenItsDelayedCloseIsDeclinedShowsItsList()
        Try
            NewStaff()
            Application.OpenForms.OfType(Of StaffAccountForm)().Single().PaymentButton.PerformClick()
            Dim payment = Application.OpenForms.OfType(Of StaffPaymentForm)().Single()
            Assert.Equal("", KeptOpenShowsItsList(payment, AddressOf payment.RefreshPayments, payment.AmountBox, payment.LoadingPicture, payment.BackgroundLoadGrid))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffListDisablesEnablesAndDeletesAStaff()
        Try
            Dim id = NewStaff()
            ' The staff account window is closed first so that Open sees only the search list it
            ' opens.
            CloseAll()
            Dim list = Open(Of StaffSearchForm)(program.Dashboard.SearchStaffMenuItem)
            Using dlg As New Dialogs("Yes")
                For Each handler In {"LinkDisable_LinkClicked", "LinkEnable_LinkClicked", "LinkDisable_LinkClicked", "LinkDelete_LinkClicked"}
                    ' The row is looked up again on each pass, because every handler may reload
                    ' the grid and replace its rows.
                    Dim row = FindRow(list.StaffGrid, id)
                    list.StaffGrid.CurrentCell = row.Cells(1)
                    ' Ticking the row's first cell selects this staff member for the handler. All
                    ' four handlers are raised with DeleteLink as the sender.
                    row.Cells(0).Value = True
                    Run(list, handler, list.DeleteLink, New LinkLabelLinkClickedEventArgs(Nothing))
                    Dialogs.Pump(300)
                    If handler = "LinkEnable_LinkClicked" Then Assert.Equal("ACTIVE", Scalar("Select Status from EmployeeRegister where EmpId = @p0", id))
                Next
            End Using
            Assert.Equal("INACTIVE", Scalar("Select Status from EmployeeRegister where EmpId = @p0", id))
            ' Deleted is read back through Convert.ToString, so a true bit arrives as "True".
            Assert.Equal("True", Scalar("Select Deleted from EmployeeRegister where EmpId = @p0", id))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub HolidayDepartmentAndDesignationAreAddedRenamedAndDeleted()
        Try
            ' An H followed by eight hex characters keeps each run's rows apart, since deleted
            ' rows stay in the tables with Deleted = 1.
            Dim name = "H" & Guid.NewGuid().ToString("N").Substring(0, 8)
            Dim holidays = Open(Of HolidayMasterForm)(program.Dashboard.MenuItem13)
            holidays.HolidayNameTextBox.Text = name
            Using New Dialogs("OK")
                holidays.SaveButton.PerformClick()
            End Using
            Assert.Equal("1", Scalar("Select count(*) from HolidayMaster where HolidayName = @p0 and Deleted = 0", name))
            ' The row is selected the way a user's click would select it, so that the Edit menu
            ' item acts on it.
            ClickRow(holidays.HolidayGrid, name, holidays.GridContextMenu)
            holidays.EditHolidayMenuItem.PerformClick()
            Dim edit = Application.OpenForms.OfType(Of HolidayEditForm)().Single()
            edit.HolidayNameBox.Text = name & "x"
            Using New Dialogs("Yes")
                edit.SaveButton.PerformClick()
                Dialogs.Pump(200)
                ' The rename and the delete share one Yes scope, so both of their confirmations
                ' are answered.
                Assert.Equal("1", Scalar("Select count(*) from HolidayMaster where HolidayName = @p0", name & "x"))
                ClickRow(holidays.HolidayGrid, name & "x", holidays.GridContextMenu)
                holidays.DeleteHolidayMenuItem.PerformClick()
                Dialogs.Pump(200)
            End Using
            ' Deleting keeps the renamed row and sets Deleted = 1. The row is not removed.
            Assert.Equal("1", Scalar("Select count(*) from HolidayMaster where HolidayName = @p0 and Deleted = 1", name & "x"))
            CloseAll()

            Dim departments = Open(Of DepartmentMasterForm)(program.Dashboard.MenuItem14)
            departments.DepartmentNameTextBox.Text = name
            Using New Dialogs("OK")
                departments.SaveButton.PerformClick()
            End Using
            ClickRow(departments.DepartmentGrid, name, departments.ContextMenu)
            departments.EditMenuItem.PerformClick()
            Dim editDept = Application.OpenForms.OfType(Of DepartmentEditForm)().Single()
            editDept.TxtName.Text = name & "y"
            Using New Dialogs("Yes")
                editDept.BtnSave.PerformClick()
                Dialogs.Pump(200)
                ClickRow(departments.DepartmentGrid, name & "y", departments.ContextMenu)
                departments.DeleteMenuItem.PerformClick()
                Dialogs.Pump(200)
            End Using
            ' As with the holiday, the renamed department remains with Deleted = 1.
            Assert.Equal("1", Scalar("Select count(*) from DepartmentMaster where DepartmentName = @p0 and Deleted = 1", name & "y"))
            CloseAll()

            Dim designations = Open(Of DesignationMasterForm)(program.Dashboard.MenuItem15)
            designations.DesignationNameTextBox.Text = name
            Using New Dialogs("OK")
                designations.SaveButton.PerformClick()
            End Using
            ClickRow(designations.DesignationGrid, name, designations.RowContextMenu)
            designations.EditDesignationMenuItem.PerformClick()
            Dim editDesig = Application.OpenForms.OfType(Of EditDesignationForm)().Single()
            editDesig.NameTextBox.Text = name & "z"
            Using New Dialogs("Yes")
                editDesig.SaveButton.PerformClick()
                Dialogs.Pump(200)
                ClickRow(designations.DesignationGrid, name & "z", designations.RowContextMenu)
                designations.DeleteDesignationMenuItem.PerformClick()
                Dialogs.Pump(200)
            End Using
            ' The designation follows the same soft-delete rule as the other two masters.
            Assert.Equal("1", Scalar("Select count(*) from DesignationMaster where DesignationName = @p0 and Deleted = 1", name & "z"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub HolidayDepartmentAndDesignationListsCloseWhileTheyLoad()
        Try
            ProgramFixture.Errors.Clear()
            For Each item In {program.Dashboard.MenuItem13, program.Dashboard.MenuItem14, program.Dashboard.MenuItem15}
                item.PerformClick()
                ' The newest visible window is taken to be the list this click just opened, and it
                ' is closed during its load.
                CloseWindows({Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Visible)})
            Next
            Assert.Empty(ProgramFixture.Errors)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffSalaryReportFindsAndExportsAStaffsSalary()
        Try
            Dim id = NewStaff()
            CloseAll()
            Scalar("Insert into StaffSalaryRegister (EmpId, Month, Year, WorkingDays, LeaveAllowed, Attendance, MonthlySalary, PoSSalesComm, AllowanceIncome, SalaryAdvances, AbsentDeductions, LateComingDeductions, PFDeductions, ESIDeductions, SalaryPayable, NetSalary, Deleted) " &
                   "values (@p0, 'March', '2026', '26', '2', '25', 20000, 500, 0, '1000', 0, 0, 0, 0, 19500, 19500, 0)", id)
            Dim report = Open(Of StaffSalaryReportForm)(program.Dashboard.MonthlySalaryMenuItem)
            ' The staff member is typed as the name that NewStaff gives ("Staff " followed by the
            ' id), then the id in parentheses.
            report.StaffComboBox.Text = "Staff " & id & " (" & id & ")"
            report.MonthComboBox.SelectedIndex = 0
            ' The pump lets the combo boxes' change handlers run before Search reads them.
            Dialogs.Pump(500)
            report.SearchButton.PerformClick()
            ' FindRow throws if no cell of the results grid holds the id within 10 seconds.
            FindRow(report.ResultsGrid, id)
            AssertExported(report.ExportPdfButton, id)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffCommissionReportFindsAndExportsAStaffsCommission()
        Try
            Dim id = NewStaff()
            CloseAll()
            ' The invoice is inserted before the commission, so that the max(Id) subquery below
            ' links the commission to this invoice. Its number and client name are both C followed
            ' by the id.
            Scalar("Insert into SaleInvoices (InvoiceNo, ClientName, Deleted) values (@p0, @p0, 0)", "C" & id)
            Scalar("Insert into StaffCommissions (EmpId, TranDate, InvoiceNo, InvTranId, Amount, CommissionEarned, FinalAmt, Deleted) values (@p0, @p1, @p2, (Select max(Id) from SaleInvoices), 1000, 50, 50, 0)", id, DateTime.Today, "C" & id)
            Dim report = Open(Of StaffCommissionReportForm)(program.Dashboard.CommissionsMenuItem)
            report.StaffComboBox.Text = "Staff " & id & " (" & id & ")"
            Dialogs.Pump(500)
            report.SearchButton.PerformClick()
            FindRow(report.ResultsGrid, "C" & id)
            AssertExported(report.PdfButton, id)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffAttendanceReportFindsAndExportsAStaffsAttendance()
        Try
            Dim id = NewStaff()
            CloseAll()
            ' Today's date is passed once as @p1 and used for both AttDate and EntryTime.
            Scalar("Insert into AttendanceRegister (Reference, ReferenceId, AttDate, EntryTime, EntryType, Present) values ('EMPLOYEE', @p0, @p1, @p1, 'MACHINE', 1)", id, DateTime.Today)
            Dim report = Open(Of StaffAttendanceReportForm)(program.Dashboard.SearchAttendanceMenuItem)
            report.StaffComboBox.Text = "Staff " & id & " (" & id & ")"
            Dialogs.Pump(500)
            report.SearchButton.PerformClick()
            FindRow(report.ResultsGrid, id)
            AssertExported(report.ExportPdfButton, id)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffPaymentHistoryFindsAndExportsAPayment()
        Try
            Dim id = NewStaff()
            Dim account = Application.OpenForms.OfType(Of StaffAccountForm)().Single()
            account.PaymentButton.PerformClick()
            ' Closed while its list loads, the payment window closes when the load ends.
            CloseWindows(Application.OpenForms.OfType(Of StaffPaymentForm)())
            account.PaymentButton.PerformClick()
            Dim payment = Application.OpenForms.OfType(Of StaffPaymentForm)().Single()
            payment.AmountBox.Text = "750"
            payment.RemarksBox.Text = "R" & id
            Using New Dialogs("Yes")
                payment.SaveButton.PerformClick()
            End Using
            CloseAll()
            Dim report = Open(Of StaffPaymentHistoryForm)(program.Dashboard.MenuItem36)
            report.ClientTextBox.Text = "Staff " & id
            ' The suggestion list that typing may show is hidden, so that Search runs on the typed
            ' name.
            report.ClientSuggestions.Visible = False
            Dialogs.Pump(500)
            report.SearchButton.PerformClick()
            FindRow(report.HistoryGrid, "R" & id)
            AssertExported(report.PdfExportIcon, id)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffPaymentHistoryTotalsAPaymentWhenTwoStaffShareAName()
        Try
            Dim id = NewStaff()
            Application.OpenForms.OfType(Of StaffAccountForm)().Single().PaymentButton.PerformClick()
            Dim payment = Application.OpenForms.OfType(Of StaffPaymentForm)().Single()
            payment.AmountBox.Text = "750"
            Using New Dialogs("Yes")
                payment.SaveButton.PerformClick()
            End Using
            CloseAll()
            Dim other = Open(Of StaffAccountForm)(program.Dashboard.AddStaffMenuItem)
            other.StaffIdTextBox.Text = "T" & id
            other.StaffNameTextBox.Text = "Staff " & id
            Using New Dialogs("OK")
                other.SaveButton.PerformClick()
            End Using
            CloseAll()
            Using New Dialogs("OK")
                ' The report is opened inside an OK scope so that any message shown on opening or
                ' searching is answered.
                Dim report = Open(Of StaffPaymentHistoryForm)(program.Dashboard.MenuItem36)
                report.ClientTextBox.Text = "Staff " & id
                report.ClientSuggestions.Visible = False
                Dialogs.Pump(500)
                report.SearchButton.PerformClick()
                FindRow(report.HistoryGrid, "Staff " & id)
                Assert.EndsWith(" 750.00", report.TotalLabel.Text)
            End Using
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub StaffPaymentDeleteAsksForThePasscodeOnlyWhenOneIsSet()
        ' The dashboard's code is saved here, so that Finally can restore it for the tests that
        ' follow.
        Dim approval = program.Dashboard.ApprovalCode
        Try
            ' The first pass runs with no code, where the delete must not ask, and the second with
            ' 4321, where it must ask once.
            For Each code In {"", "4321"}
                ' The saved code is put back before each payment is added, so that only the delete
                ' runs under the code being tested.
                program.Dashboard.ApprovalCode = approval
                Dim id = NewStaff()
                Application.OpenForms.OfType(Of StaffAccountForm)().Single().PaymentButton.PerformClick()
                Dim payment = Application.OpenForms.OfType(Of StaffPaymentForm)().Single()
                ' Saving waits until the window's list load has finished, so the save does not
                ' overlap the worker.
                Do While payment.BackgroundLoadGrid.IsBusy
                    Dialogs.Pump(50)
                Loop
                payment.AmountBox.Text = "750"
                payment.RemarksBox.Text = "R" & id
                Using New Dialogs("Yes")
                    payment.SaveButton.PerformClick()
                End Using
                Assert.Equal("1", Scalar("Select count(*) from PaymentRegister where AccountType = 'EMPLOYEE' and AccountId = @p0", id))
                program.Dashboard.ApprovalCode = code
                Dim asked As HashSet(Of Form)
                Using dlg As New Dialogs("Yes")
                    ' AnswerPasscodes is armed before the delete, and the set it returns grows
                    ' with each passcode window it answers.
                    asked = AnswerPasscodes(dlg, code)
                    ClickRow(payment.PaymentsGrid, "R" & id, payment.GridContextMenu)
                    payment.DeleteMenuItem.PerformClick()
                    Dialogs.Pump(300)
                    ' The messages shown are joined into the failure text, so a failed delete
                    ' reports which dialogs appeared.
                    Assert.True(Scalar("Select count(*) from PaymentRegister where AccountType = 'EMPLOYEE' and AccountId = @p0", id) = "0", String.Join(" | ", dlg.Shown))
                End Using
                ' Deleting the payment must also remove its Payments entry in AccountRegister.
                Assert.Equal("0", Scalar("Select count(*) from AccountRegister where AccountType = 'EMPLOYEE' and AccountId = @p0 and TranType = 'Payments'", id))
                Assert.Equal(If(code = "", 0, 1), asked.Count)
                CloseAll()
            Next
        Finally
            program.Dashboard.ApprovalCode = approval
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AttendanceDeviceSetupIsRefusedOutsideAPaidPlan()
        Try
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(program.Dashboard.ImageSettings, {EventArgs.Empty})
            Dialogs.Pump(100)
            Dim settings = Application.OpenForms.OfType(Of PrintSettingsForm)().Single()
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(settings.BiometricToolLinkLabel, {EventArgs.Empty})
            Dialogs.Pump(100)
            Dim device = Application.OpenForms.OfType(Of DeviceManagementForm)().Single()
            device.IpTextBox.Text = "127.0.0.1"
            device.PortTextBox.Text = "4370"
            device.ActiveCheckBox.Checked = True
            Using dlg As New Dialogs("OK")
                device.SaveButton.PerformClick()
                Dialogs.Pump(100)
                Assert.Equal({"User Alert: This feature is not included in your current subscription plan. Please upgrade to access this feature."}, dlg.Shown)
            End Using
            Assert.Equal("0", Scalar("Select count(*) from BiometricSetup"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub OnlineStoreOpensItsSamplePageUntilTheStoreIsSetUp()
        Try
            Assert.Equal("0", Scalar("Select count(*) from OnlineStore"))
            program.Dashboard.ThirteenthMenuItem.PerformClick()
            Dialogs.Pump(100)
            Assert.Single(Application.OpenForms.OfType(Of SampleOnlineStoreForm)())
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub OnlineStoreAddsACategoryAndRefusesCouponsOnTheFreePlan()
        Dim name = "Cat" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Try
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName) values ('S1', 'teststore', 'Test Store')")
            Using dlg As New Dialogs("Yes")
                program.Dashboard.ThirteenthMenuItem.PerformClick()
                Dialogs.Pump(300)
                Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                ' Adding a category shows a modal window, and the Run call waits on it. The Once
                ' action therefore fills in and saves that window from the window's own message
                ' loop.
                dlg.OnDialog = Once(Of CategoryForm)(Sub(f)
                                                          f.CategoryTextBox.Text = name
                                                          f.SaveButton.PerformClick()
                                                      End Sub)
                Run(store, "OnAddCategoryClick", store.AddCategoryLink, New LinkLabelLinkClickedEventArgs(Nothing))
                Assert.True(Scalar("Select count(*) from OnlineStoreCategories where Category = @p0", name) = "1", String.Join(" | ", dlg.Shown))
                Run(store, "ShowCouponsPanel", store.StoreItemsLink, EventArgs.Empty)
                ' The item filter must read All after the switch to this panel.
                Assert.Equal("All", store.ItemFilterComboBox2.Text)
                dlg.OnDialog = Once(Of CouponForm)(Sub(f)
                                                        f.CouponCodeBox.Text = name
                                                        f.DiscountValueBox.Text = "10"
                                                        f.UsageLimitBox.Text = "5"
                                                        f.MinOrderValueBox.Text = "100"
                                                        f.SaveButton.PerformClick()
                                                        ' The coupon window is closed after Save so that the
                                                        ' modal call returns, whatever Save did.
                                                        f.Close()
                                                    End Sub)
                Run(store, "ShowPanelOne", store.DiscountCouponsLink, EventArgs.Empty)
                store.AddCouponButton.PerformClick()
                ' On the current plan the coupon save is refused with this alert. The assertion
                ' after the scope checks that no coupon row was written.
                Assert.Contains("User Alert: This feature is not available in your subscription!!", dlg.Shown)
                ' The sync is allowed to finish here, because the store window refuses to close
                ' while a sync runs.
                WaitForSync(store)
            End Using
            Assert.Equal("0", Scalar("Select count(*) from OnlineStoreCoupons where CouponCode = @p0", name))
        Finally
            ' Windows are closed before the store row is deleted. Deleting the row restores the
            ' state that OnlineStoreOpensItsSamplePageUntilTheStoreIsSetUp expects.
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S1'")
        End Try
    End Sub

    <Fact>
    Public Sub OnlineStoreCategoryAndCollectionDeletesAskForThePasscodeOnlyWhenOneIsSet()
        Dim stamp = Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim approval = program.Dashboard.ApprovalCode
        Try
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName) values ('S7', 'teststore', 'Test Store')")
            For Each code In {"", "4321"}
                ' Here the code is set before the store opens, unlike the payment test, since
                ' nothing else on this pass needs the old setting.
                program.Dashboard.ApprovalCode = code
                Dim name = "Del" & stamp & code
                Scalar("Insert into OnlineStoreCategories (Category, ParentId, Sync, Deleted, Enabled) values (@p0, 0, 0, 0, 1)", name)
                Scalar("Insert into OnlineStoreCollections (CollectionName, Sync, Deleted) values (@p0, 0, 0)", name)
                Dim asked As HashSet(Of Form)
                Using dlg As New Dialogs("Yes")
                    asked = AnswerPasscodes(dlg, code)
                    program.Dashboard.ThirteenthMenuItem.PerformClick()
                    Dialogs.Pump(300)
                    Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                    WaitForSync(store)
                    ' The row's id (as text), its name and True are passed as the arguments of the
                    ' store's DeleteCategory method.
                    Run(store, "DeleteCategory", Scalar("Select Id from OnlineStoreCategories where Category = @p0", name), name, True)
                    Run(store, "DeleteCollection", Scalar("Select Id from OnlineStoreCollections where CollectionName = @p0", name), name, True)
                    Assert.True(Scalar("Select Deleted from OnlineStoreCategories where Category = @p0", name) = "True", String.Join(" | ", dlg.Shown))
                    Assert.Equal("True", Scalar("Select Deleted from OnlineStoreCollections where CollectionName = @p0", name))
                    Assert.Equal(If(code = "", 0, 2), asked.Count)
                    WaitForSync(store)
                End Using
                ' The store window is closed on each pass, so that the next pass's Single finds
                ' only one store window.
                CloseStore()
            Next
        Finally
            program.Dashboard.ApprovalCode = approval
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S7'")
        End Try
    End Sub

    <Fact>
    Public Sub StaffWithATakenIdIsRefused()
        Try
            Dim id = NewStaff()
            CloseAll()
            Dim account = Open(Of StaffAccountForm)(program.Dashboard.AddStaffMenuItem)
            account.StaffIdTextBox.Text = id
            account.StaffNameTextBox.Text = "Other " & id
            Using dlg As New Dialogs("OK")
                account.SaveButton.PerformClick()
                Dialogs.Pump(100)
                Assert.Contains("User Alert: Staff ID '" & id & "' already exists!!", dlg.Shown)
            End Using
            Assert.Equal("1", Scalar("Select count(*) from EmployeeRegister where EmpId = @p0", id))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub OnlineOrderIsPrintedAndAcceptedFromTheOrderList()
        Dim order = "O" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Try
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName) values ('S2', 'teststore', 'Test Store')")
            ' The order starts out PENDING, and the test's check reads ACCEPTED after the status
            ' button.
            Scalar("Insert into OnlineOrders (OrderId, TranDate, ClientName, ContactNo, OrderAmount, Status, Deleted) values (@p0, @p1, 'Web Client', '9000000001', 500, 'PENDING', 0)", order, DateTime.Now)
            Using dlg As New Dialogs("Yes")
                program.Dashboard.ThirteenthMenuItem.PerformClick()
                Dialogs.Pump(300)
                Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                Dim row = FindRow(store.OrdersGrid, order)
                ' Making a cell of this row current makes the details command act on this order.
                store.OrdersGrid.CurrentCell = row.Cells(3)
                ' The details window is modal. Print and then status are run from its own loop,
                ' and Finally closes it so the opening call returns even if either one throws.
                dlg.OnDialog = Once(Of OrderDetailsForm)(Sub(f)
                                                              Try
                                                                  Run(f, "PrintOrderButton_Click", f.PrintOrderButton, EventArgs.Empty)
                                                                  Run(f, "StatusButton_Click", f.StatusButton, EventArgs.Empty)
                                                              Finally
                                                                  f.Close()
                                                              End Try
                                                          End Sub)
                Run(store, "OnEditOrderClicked", store.DetailsMenuItem, EventArgs.Empty)
                WaitForSync(store)
            End Using
            ' Printing records the order number in TmpDocuments, and the assertion expects this
            ' order to be the value read there.
            Assert.Equal(order, Scalar("Select DocumentNo from TmpDocuments"))
            Assert.Equal("ACCEPTED", Scalar("Select Status from OnlineOrders where OrderId = @p0", order))
        Finally
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S2'")
        End Try
    End Sub

    <Fact>
    Public Sub OnlineOrderAndStoreItemBulkDeletesAskThePasscodeOnceAndReportTheRowsDeleted()
        ' Two orders and two items are deleted in bulk under the code 4321. Each bulk delete must
        ' ask for the passcode once, not once per row, and its success message must give the
        ' number of rows actually flagged.
        Dim orders = {"O" & Guid.NewGuid().ToString("N").Substring(0, 8), "O" & Guid.NewGuid().ToString("N").Substring(0, 8)}
        Dim items = {"Item" & Guid.NewGuid().ToString("N").Substring(0, 6), "Item" & Guid.NewGuid().ToString("N").Substring(0, 6)}
        Dim approval = program.Dashboard.ApprovalCode
        Try
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName) values ('S8', 'teststore', 'Test Store')")
            For Each order In orders
                Scalar("Insert into OnlineOrders (OrderId, TranDate, ClientName, ContactNo, OrderAmount, Status, Deleted) values (@p0, @p1, 'Web Client', '9000000008', 400, 'PENDING', 0)", order, DateTime.Now)
            Next
            For Each name In items
                Scalar("Insert into ProductMaster (ProductName, Status, InternalProduct, Deleted) values (@p0, 1, 0, 0)", name)
                ' The inner Scalar fetches the new product's Id, which becomes the store item's
                ' ItemId (@p0).
                Scalar("Insert into OnlineStoreItems (ItemId, ItemName, StoreItemName, SalePrice, Enabled, Deleted) values (@p0, @p1, @p1, 100, 1, 0)", Scalar("Select Id from ProductMaster where ProductName = @p0", name), name)
            Next
            Using dlg As New Dialogs("Yes")
                program.Dashboard.ApprovalCode = "4321"
                program.Dashboard.ThirteenthMenuItem.PerformClick()
                Dialogs.Pump(300)
                Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                WaitForSync(store)
                ' The answerer is armed after the store has synced, so passcode windows shown
                ' earlier are not counted.
                Dim asked = AnswerPasscodes(dlg, "4321", True)
                For Each order In orders
                    Dim row = FindRow(store.OrdersGrid, order)
                    row.Cells(0).Value = True
                    store.OrdersGrid.CurrentCell = row.Cells(3)
                Next
                Run(store, "DeleteSelectedOrders", store.DeleteLink, New LinkLabelLinkClickedEventArgs(Nothing))
                Dim deleted = CInt(Scalar("Select count(*) from OnlineOrders where OrderId in (@p0, @p1) and Deleted = 1", orders(0), orders(1)))
                ' Assert.All passes on an empty sequence, so this checks the wording of any
                ' success message. The count assertions check that the rows were deleted.
                Assert.All(dlg.Shown.Where(Function(m) m.Contains("deleted successfully")), Sub(m) Assert.Equal("Success: " & deleted & " online order(s) deleted successfully!!", m))
                Assert.Single(asked)
                Assert.Equal(2, deleted)
                WaitForSync(store)
                ' The number of messages shown so far is recorded, so that the item check looks
                ' only at messages from the second delete.
                Dim shown = dlg.Shown.Count
                asked = AnswerPasscodes(dlg, "4321", True)
                Run(store, "ShowCouponsPanel", store.StoreItemsLink, EventArgs.Empty)
                For Each name In items
                    Dim row = FindRow(store.ItemsGrid, name)
                    row.Cells(0).Value = True
                    store.ItemsGrid.CurrentCell = row.Cells(3)
                Next
                Run(store, "OnDeleteLinkClicked", store.ItemDeleteLink, New LinkLabelLinkClickedEventArgs(Nothing))
                deleted = CInt(Scalar("Select count(*) from OnlineStoreItems where ItemName in (@p0, @p1) and Deleted = 1", items(0), items(1)))
                Assert.All(dlg.Shown.Skip(shown).Where(Function(m) m.Contains("deleted successfully")), Sub(m) Assert.Equal("Success: " & deleted & " store item(s) deleted successfully!!", m))
                Assert.Single(asked)
                Assert.Equal(2, deleted)
                WaitForSync(store)
            End Using
        Finally
            program.Dashboard.ApprovalCode = approval
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S8'")
        End Try
    End Sub

    <Fact>
    Public Sub OnlineStoreStatisticsCountAnOrderPlacedAtMidnight()
        Dim order = "O" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Try
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName) values ('S3', 'teststore', 'Test Store')")
            Scalar("Insert into OnlineOrders (OrderId, TranDate, ClientName, ContactNo, OrderAmount, Status, Deleted) values (@p0, @p1, 'Web Client', '9000000002', 700, 'PENDING', 0)", order, DateTime.Today.AddDays(-1))
            Using New Dialogs("Yes")
                program.Dashboard.ThirteenthMenuItem.PerformClick()
                Dialogs.Pump(300)
                Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                store.VitalStatsComboBox.SelectedItem = "Yesterday"
                Assert.Equal("1", store.StoreOrdersReceivedLabel.Text)
                WaitForSync(store)
            End Using
        Finally
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S3'")
        End Try
    End Sub

    <Fact>
    Public Sub OnlineOrderResetClearsItsShippingNote()
        Dim order = "O" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Try
            Scalar("Insert into OnlineOrders (OrderId, TranDate, ClientName, ContactNo, OrderAmount, Status, isShipped, ShippingDetails, Deleted) values (@p0, @p1, 'Web Client', '9000000003', 300, 'SHIPPED', 1, 'Courier 42', 0)", order, DateTime.Now)
            Using dlg As New Dialogs("Yes")
                ' The details window is created directly with the order's id set, without the
                ' store window.
                Dim details As New OrderDetailsForm With {._orderId = order}
                details.Show()
                Run(details, "ResetStatusButton_Click", details.ResetStatusButton, EventArgs.Empty)
                Assert.True(Scalar("Select Status from OnlineOrders where OrderId = @p0", order) = "PENDING", String.Join(" | ", dlg.Shown))
            End Using
            ' Convert.ToString turns a NULL into an empty string, so this passes whether the reset
            ' writes an empty note or clears it to NULL.
            Assert.Equal("", Scalar("Select ShippingDetails from OnlineOrders where OrderId = @p0", order))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub OnlineStoreInformationSavesANewLogo()
        ' A blank 60 by 60 PNG is written to the temp folder as the logo to select.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "logo" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".png")
        Try
            Using bmp As New Drawing.Bitmap(60, 60)
                bmp.Save(file, Drawing.Imaging.ImageFormat.Png)
            End Using
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName, Address, City, PinCode, PhoneNo, EmailId) values ('S4', 'teststore', 'Test Store', 'Main Road', 'Pune', '411001', '9000000004', 'shop@example.com')")
            Using dlg As New Dialogs("Yes")
                program.Dashboard.ThirteenthMenuItem.PerformClick()
                Dialogs.Pump(300)
                Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                WaitForSync(store)
                Run(store, "ShowPanelTwo", store.StoreConfigLink, EventArgs.Empty)
                ' The first state by ID is chosen for the store's state.
                store.StoreStateComboBox.Text = Scalar("Select StateName from StateCode Order By ID")
                ' Once(Of Form) acts on the first program dialog of any kind, here the Open window
                ' that BrowseLogoImage shows. It fills in the file and presses Open.
                dlg.OnDialog = Once(Of Form)(Sub(f) Choose(f, file, "Open"))
                Run(store, "BrowseLogoImage", store.SelectLogoButton, EventArgs.Empty)
                store.StoreInfoSaveButton.PerformClick()
                Assert.True(Scalar("Select count(*) from OnlineStore where StoreId = 'S4' and StoreLogo is not null and LogoUpdated = 1") = "1", String.Join(" | ", dlg.Shown))
                WaitForSync(store)
            End Using
        Finally
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S4'")
        End Try
    End Sub

    <Fact>
    Public Sub StoreItemEditedOnTheFreePlanKeepsItsAdditionalInfo()
        Dim name = "Item" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Try
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName) values ('S5', 'teststore', 'Test Store')")
            Scalar("Insert into ProductMaster (ProductName, Status, InternalProduct, Deleted) values (@p0, 1, 0, 0)", name)
            Dim productId = Scalar("Select Id from ProductMaster where ProductName = @p0", name)
            Scalar("Insert into OnlineStoreCategories (Category, ParentId, Sync, Deleted, Enabled) values (@p0, 0, 0, 0, 1)", name)
            Scalar("Insert into OnlineStoreItemCategories (ItemId, LeafCatId, Sync, Deleted) values (@p0, @p1, 0, 0)", productId, Scalar("Select Id from OnlineStoreCategories where Category = @p0", name))
            Scalar("Insert into OnlineStoreItems (ItemId, ItemName, StoreItemName, SalePrice, Enabled, Deleted, AdditionalInfo) values (@p0, @p1, @p1, 100, 1, 0, 'Hand wash only')", productId, name)
            Using dlg As New Dialogs("Yes")
                program.Dashboard.ThirteenthMenuItem.PerformClick()
                Dialogs.Pump(300)
                Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                WaitForSync(store)
                Run(store, "ShowCouponsPanel", store.StoreItemsLink, EventArgs.Empty)
                store.ItemsGrid.CurrentCell = FindRow(store.ItemsGrid, name).Cells(3)
                dlg.OnDialog = Once(Of StoreItemForm)(Sub(f) f.SaveButton.PerformClick())
                store.EditItemButton.PerformClick()
                Assert.True(Scalar("Select count(*) from OnlineStoreItems where ItemName = @p0 and UpdatedOn is not null", name) = "1", String.Join(" | ", dlg.Shown))
                Assert.Equal("Hand wash only", Scalar("Select AdditionalInfo from OnlineStoreItems where ItemName = @p0", name))
                WaitForSync(store)
            End Using
        Finally
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S5'")
        End Try
    End Sub

    <Fact>
    Public Sub StoreItemSalePriceEditedInTheListIsSavedForThatItem()
        Dim name = "Item" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Try
            Scalar("Insert into OnlineStore (StoreId, StoreName, BusinessName) values ('S6', 'teststore', 'Test Store')")
            For Each item In {name & "A", name & "B"}
                Scalar("Insert into OnlineStoreItems (ItemId, ItemName, StoreItemName, SalePrice, Enabled, Deleted) values ('0', @p0, @p0, 100, 1, 0)", item)
            Next
            Using dlg As New Dialogs("Yes")
                program.Dashboard.ThirteenthMenuItem.PerformClick()
                Dialogs.Pump(300)
                Dim store = Application.OpenForms.OfType(Of OnlineStoreForm)().Single()
                WaitForSync(store)
                Run(store, "ShowCouponsPanel", store.StoreItemsLink, EventArgs.Empty)
                store.ItemsGrid.CurrentCell = FindRow(store.ItemsGrid, name & "B").Cells(5)
                ' BeginEdit(True) opens the price cell's editor with its text selected. EndEdit
                ' commits the replaced text, as a user's edit would.
                store.ItemsGrid.BeginEdit(True)
                store.ItemsGrid.EditingControl.Text = "150"
                store.ItemsGrid.EndEdit()
                Dialogs.Pump(100)
                Assert.Equal(150D, CDec(Scalar("Select SalePrice from OnlineStoreItems where ItemName = @p0", name & "B")))
                Assert.Equal(100D, CDec(Scalar("Select SalePrice from OnlineStoreItems where ItemName = @p0", name & "A")))
                WaitForSync(store)
            End Using
        Finally
            CloseStore()
            CloseAll()
            Scalar("Delete from OnlineStore where StoreId = 'S6'")
        End Try
    End Sub

    ''' <summary>Adds a staff member through the main window's Add Staff item; the account stays open.</summary>
    Private Function NewStaff() As String
        ' The id is S followed by seven hex characters, unique per call, and the name is built
        ' from it. Reports and the duplicate test rely on this naming.
        Dim id = "S" & Guid.NewGuid().ToString("N").Substring(0, 7)
        Dim account = Open(Of StaffAccountForm)(program.Dashboard.AddStaffMenuItem)
        account.StaffIdTextBox.Text = id
        account.StaffNameTextBox.Text = "Staff " & id
        Using New Dialogs("OK")
            account.SaveButton.PerformClick()
        End Using
        ' A newly saved staff member must start out ACTIVE.
        Assert.Equal("ACTIVE", Scalar("Select Status from EmployeeRegister where EmpId = @p0", id))
        Return id
    End Function

    ''' <summary>Lets the store's sync end, as its window refuses to close while a sync runs.</summary>
    Private Shared Sub WaitForSync(store As OnlineStoreForm)
        ' The wait is capped at 20 seconds. After the cap, the method returns even if the sync is
        ' still running.
        Dim until = DateTime.Now.AddSeconds(20)
        Do While store.SyncWorker.IsBusy AndAlso DateTime.Now < until
            Dialogs.Pump(100)
        Loop
        ' One more pump lets the sync's completion handlers run after IsBusy has turned false.
        Dialogs.Pump(300)
    End Sub

    ''' <summary>
    ''' Closes the store window, which its failed sync may have hidden, answering Yes to close it with a sync pending.
    ''' </summary>
    Private Shared Sub CloseStore()
        ' The windows are listed up front, because closing them changes OpenForms.
        Dim stores = Application.OpenForms.OfType(Of OnlineStoreForm)().ToList()
        stores.ForEach(AddressOf WaitForSync)
        CloseWindows(stores)
    End Sub

    Private Shared Function Open(Of T As Form)(item As ToolStripMenuItem) As T
        ' The click may open the window asynchronously, so the pump gives it time to appear.
        ' SingleOrDefault throws if two windows of the type are open.
        item.PerformClick()
        Dialogs.Pump(100)
        Dim found = Application.OpenForms.OfType(Of T)().SingleOrDefault()
        ' If none appears, the failure lists the names of the windows that are open.
        If found Is Nothing Then Throw New Xunit.Sdk.XunitException("Still open: " & String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name)))
        Return found
    End Function

    ''' <summary>Waits for the list's worker to show the row that holds the text.</summary>
    Private Shared Function FindRow(grid As DataGridView, text As String) As DataGridViewRow
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Dialogs.Pump(100)
            ' A row matches only when some cell's value, as text, equals the text exactly. For
            ' example, R followed by the id matches a remarks cell, but not one that merely
            ' contains it.
            Dim row = grid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Convert.ToString(c.Value) = text))
            If row IsNot Nothing Then Return row
        Loop While DateTime.Now < until
        ' The grid is pumped before every look, for up to 10 seconds, and the method throws if no
        ' row ever holds the text.
        Throw New Xunit.Sdk.XunitException("No row for " & text)
    End Function

    ''' <summary>Clicks the list's row that holds the text, as the user picks it before a menu command.</summary>
    Private Shared Sub ClickRow(grid As DataGridView, text As String, menu As ContextMenuStrip)
        Dim row = FindRow(grid, text)
        ' The current cell is set to column 1, the same column the click event reports.
        grid.CurrentCell = row.Cells(1)
        ' OnCellClick is protected, so it is invoked through reflection to raise CellClick for
        ' column 1 of the row.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(1, row.Index)})
        ' The context menu that the click handler may open is closed, so the menu item can be
        ' clicked directly afterwards.
        menu.Close()
    End Sub

    ''' <summary>Presses the report's PDF button and saves the file; the PDF names the staff member.</summary>
    Private Shared Sub AssertExported(button As PictureBox, id As String)
        ' The PDF is named after the staff id in the temp folder, and the Save As window is given
        ' that path.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), id & ".pdf")
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Once(Of Form)(Sub(f) Choose(f, file, "Save"))
            ' A PictureBox has no PerformClick, so its protected OnClick is raised through
            ' reflection.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
            Dialogs.Pump(300)
            Assert.True(IO.File.Exists(file), String.Join(" | ", dlg.Shown))
        End Using
        ' PdfText reads the saved file's text, which must contain the id, as the staff name does.
        Assert.Contains(id, PdfText(file))
    End Sub

    ''' <summary>Acts once on the program's modal window of the given kind, from the window's own message loop.</summary>
    Private Shared Function Once(Of T As Form)(act As Action(Of T)) As Action(Of Form)
        ' The done flag is captured by the returned lambda, so the action runs for the first form
        ' of type T only. Later dialogs of that type get the scope's default answer.
        Dim done = False
        Return Sub(f)
                   If done OrElse Not TypeOf f Is T Then Return
                   done = True
                   ' BeginInvoke queues the action on the dialog's own thread, so it runs once the
                   ' dialog's modal loop processes it, not inside the callback that reported the
                   ' dialog.
                   f.BeginInvoke(New MethodInvoker(Sub() act(DirectCast(f, T))))
               End Sub
    End Function

    ''' <summary>Answers the program's Save As or Open window with the given file and button.</summary>
    Private Shared Sub Choose(dialog As Form, file As String, button As String)
        Dim controls = AllControls(dialog).ToList()
        ' The file name box is taken to be the only control that is exactly a ComboBox, can be
        ' edited, and has no parenthesis in its text. Single throws if none or several match.
        controls.OfType(Of ComboBox)().Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList AndAlso Not c.Text.Contains("(")).Text = file
        ' The button is matched by its exact text, such as Save or Open.
        controls.OfType(Of Button)().Single(Function(b) b.Text = button).PerformClick()
    End Sub

    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As String
        ' Convert.ToString turns NULL into an empty string and a bit into True or False, which is
        ' why every check compares text. The values fill @p0, @p1 and so on in order.
        Return Convert.ToString(TestSupport.Scalar(sql, values))
    End Function

    Private Sub CloseAll()
        ' Errors is cleared so that errors raised while closing are not seen by the next test that
        ' checks them.
        ProgramFixture.Errors.Clear()
        ' The dashboard and any hidden windows are left open, and every other visible window is
        ' closed.
        CloseWindows(Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso x.Visible))
    End Sub

    ''' <summary>Closes the windows and waits until each has closed (one closed while its worker runs closes when it ends).</summary>
    Private Shared Sub CloseWindows(forms As IEnumerable(Of Form))
        Dim windows = forms.ToList()
        ' The Yes scope answers any confirmation that a close raises, for example a store window
        ' closing with a sync pending.
        Using dlg As New Dialogs("Yes")
            windows.ForEach(Sub(f) f.Close())
            Dim until = DateTime.Now.AddSeconds(10)
            Do
                Dialogs.Pump(100)
                ' A window counts as closed once it is disposed or has left OpenForms. One closed
                ' during its worker may only go when the worker ends, which the 10-second loop
                ' waits for.
                windows.RemoveAll(Function(f) f.IsDisposed OrElse Not Application.OpenForms.Cast(Of Form)().Contains(f))
            Loop While windows.Count > 0 AndAlso DateTime.Now < until
            ' The failure names the windows still open, together with the messages that were shown
            ' during the wait.
            If windows.Count > 0 Then Throw New Xunit.Sdk.XunitException("Still open: " & String.Join(", ", windows.Select(Function(f) f.Name)) & " " & String.Join(" | ", dlg.Shown))
        End Using
    End Sub
End Class
