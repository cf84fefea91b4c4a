''' <summary>
''' Drives the point-of-sale and restaurant billing screens end to end through their real forms and
''' checks what each action writes to the data file. Each test creates its own uniquely named
''' products, tables, clients or kitchens, switches the dashboard's business type or settings, and
''' presses buttons or raises control events. Modal windows opened along the way are answered by a
''' Dialogs scope whose OnDialog hook hands each new window to Once, which fills it in a single
''' time. Results are read back with Scalar queries, and every Finally closes the open forms and
''' puts back the business type and any settings it changed.
''' </summary>
<Collection("Program")>
Public Class PosRestaurantTests
    Private ReadOnly program As ProgramFixture
    Private ReadOnly businessType As String

    Public Sub New(program As ProgramFixture)
        Me.program = program
        ' The business type as the shared fixture had it when this test began; the tests that
        ' switch it pass this value to UseBusinessType in their Finally.
        businessType = program.Dashboard.BusinessType
    End Sub

    <Fact>
    Public Sub RestaurantListsClosedWhileTheyLoadCloseWhenTheLoadEnds()
        ' Two form factories go to AssertClosesWhenTheLoadEnds, first the KOT history list and
        ' then the table master.
        AssertClosesWhenTheLoadEnds(Function()
                                        ' An instance left loaded by an earlier job would not load again when shown.
                                        My.Forms.KotHistoryForm = Nothing
                                        Return My.Forms.KotHistoryForm
                                    End Function, Function() My.Forms.TableMasterForm)
    End Sub

    <Fact>
    Public Sub KotHistoryBulkDeleteAsksThePasscodeOnceAndDeletesEveryTickedRow()
        ' A table number that no other row is likely to share, so the count query below sees only
        ' this test's ticket.
        Dim table = "T" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Scalar("INSERT INTO KoTRegister (KitchenId, Kitchen, KotType, KoTNo, TranDate, TableNo, CreatedOn) VALUES ('0', 'Kitchen', 'Dine-in', '1', @p0, @p1, @p2)", Now.Date, table, Now)
        ' An instance left loaded by an earlier job would not load again when shown.
        My.Forms.KotHistoryForm = Nothing
        ' BulkDelete gets the form, its grid, the table value to find, the handler to invoke and a
        ' count query keyed on that table; it returns an empty string when every step held, or
        ' else the failure text.
        Dim failed = BulkDelete(My.Forms.KotHistoryForm, Function(f) f.DataGridView, table, "DeleteLinkLabel_LinkClicked", "Select count(*) from KoTRegister where TableNo = @p0")
        ' The returned text doubles as the assertion message, so a failure names the step that
        ' went wrong.
        Assert.True(failed = "", failed)
    End Sub

    <Fact>
    Public Sub PosBillIsSavedWithItsLinesStockAndPayment()
        Dim name = "PosItem " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim itemId = NewProduct(name, 100)
        Dim dash = program.Dashboard
        ' Under "Point of Sale" the invoice button opens BillingForm2; the Finally puts the
        ' business type back.
        dash.BusinessType = "Point of Sale"
        Try
            dash.InvoiceButton.PerformClick()
            Dim pos = My.Forms.BillingForm2
            Assert.True(pos.Visible)
            pos.NameRadioButton.Checked = True
            pos.ItemSearchBox.Text = name
            pos.SearchButton.PerformClick()
            Using dlg As New Dialogs("OK")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  ' The quantity window is filled with 2 and
                                                  ' confirmed, so the 100-priced item gives 2 × 100 =
                                                  ' 200.
                                                  If TypeOf f Is QuantityDialog2 Then CType(f, QuantityDialog2).QuantityBox.Text = "2" : CType(f, QuantityDialog2).BtnOk.PerformClick()
                                              End Sub)
                ClickCell(pos.ItemsGrid, 0)
            End Using
            Assert.Equal(1, pos.ParticularsTable.Rows.Count)
            Assert.Equal(200D, pos.GrandTotal)
            Using dlg As New Dialogs("OK")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  ' 500 is tendered against a 200 bill; the checks
                                                  ' below expect the payment row to hold the bill's
                                                  ' 200, not the tendered amount.
                                                  If TypeOf f Is PaymentForm2 Then CType(f, PaymentForm2).AmountBox1.Text = "500" : CType(f, PaymentForm2).SaveButton.PerformClick()
                                              End Sub)
                pos.GenerateButton.PerformClick()
                ' dlg.Shown must be empty: saving the bill raised no message along the way.
                Assert.Empty(dlg.Shown)
            End Using
            ' An empty particulars table shows the form was reset after the save.
            Assert.Equal(0, pos.ParticularsTable.Rows.Count)
            ' The item's id is unique to this test, so its invoice line leads to exactly this
            ' invoice.
            Dim invoiceId = Scalar("Select InvTranId from SaleInvoiceParticulars where ItemId = @p0", itemId)
            Assert.Equal(200D, CDec(Scalar("Select TotalAmount from SaleInvoices where Id = @p0", invoiceId)))
            Assert.Equal("PAID", Scalar("Select Status from SaleInvoices where Id = @p0", invoiceId))
            Assert.Equal(200D, CDec(Scalar("Select Amount from PaymentRegister where InvoiceTranId = @p0", invoiceId)))
            ' Stock goes out as DrQty on the SALE row: the 2 units sold.
            Assert.Equal(2D, CDec(Scalar("Select DrQty from ItemRegister where ItemId = @p0 and Type = 'SALE'", itemId)))
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub PosCreditSaleToAClientCountsTheClientsAdvanceWithinTheCreditLimit()
        Dim name = "PosItem " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim itemId = NewProduct(name, 100)
        ' The mobile number is "9" followed by the low digits of the tick count, so reruns don't
        ' reuse a number.
        Dim client = "Client " & Guid.NewGuid().ToString("N").Substring(0, 8), mobile = "9" & Now.Ticks.ToString().Substring(9)
        Exec("INSERT INTO ClientRegister (ClientId, RegDate, FullName, Address, MobileNo, State, Status, CreditAllowed, CreditLimit, Deleted) VALUES (@p0, @p1, @p0, 'Road 1', @p2, 'Delhi', 'ACTIVE', 1, '100', 0)", client, Now.Date, mobile)
        ' A 500 credit on the client's account, recorded as a payment, serves as the advance.
        Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Advance', 500, 'Payments', '1')", client, Now.Date)
        Dim dash = program.Dashboard
        Dim action = dash.CreditLimitAction
        dash.BusinessType = "Point of Sale"
        ' With the limit action "Stop", the 200 credit sale against a limit of 100 only goes
        ' through if the 500 advance is counted; the previous action is restored in the Finally.
        dash.CreditLimitAction = "Stop"
        Try
            dash.InvoiceButton.PerformClick()
            Dim pos = My.Forms.BillingForm2
            pos.NameRadioButton.Checked = True
            pos.ItemSearchBox.Text = name
            pos.SearchButton.PerformClick()
            Using dlg As New Dialogs("OK")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  If TypeOf f Is QuantityDialog2 Then CType(f, QuantityDialog2).QuantityBox.Text = "2" : CType(f, QuantityDialog2).BtnOk.PerformClick()
                                              End Sub)
                ClickCell(pos.ItemsGrid, 0)
            End Using
            pos.ClientComboBox.Text = client
            pos.MobileBox.Text = mobile
            ' 200 on credit against an advance of 500 and a limit of 100
            Using dlg As New Dialogs("OK")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  ' Paying 0 leaves all 200 of the bill on the
                                                  ' client's account.
                                                  If TypeOf f Is PaymentForm2 Then CType(f, PaymentForm2).AmountBox1.Text = "0" : CType(f, PaymentForm2).SaveButton.PerformClick()
                                              End Sub)
                pos.GenerateButton.PerformClick()
                Assert.Empty(dlg.Shown)
            End Using
            Dim invoiceId = Scalar("Select InvTranId from SaleInvoiceParticulars where ItemId = @p0", itemId)
            ' Filtering on AccountId as well proves the invoice was booked to this client and not
            ' to cash.
            Assert.Equal(200D, CDec(Scalar("Select TotalAmount from SaleInvoices where Id = @p0 and AccountId = @p1", invoiceId, client)))
        Finally
            CloseAll()
            dash.CreditLimitAction = action
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub OneClickSaleSavesAPaidCashInvoiceForTheChosenQuickSaleItem()
        Dim name = "Quick " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim itemId = NewProduct(name, 50)
        ' Flagging the product QuickSale is what puts it in the one-click sale grid.
        Exec("Update ProductMaster set QuickSale = 1 where Id = @p0", itemId)
        Dim dash = program.Dashboard
        Dim confirm = dash.ConfirmActions, preview = dash.ShowPrintPreview ' the sale form reloads the settings
        Try
            ' OnClick is raised directly on the image, as a mouse click on the dashboard's
            ' one-click panel does.
            Raise(dash.OneClickImage, "OnClick", EventArgs.Empty)
            Dim quick = My.Forms.QuickSaleForm
            ' The product grid fills after the form appears, so WaitFor polls until a row whose
            ' first cell is this item's name exists and returns it.
            Dim row = WaitFor(Function() quick.ProductGrid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = name))
            quick.ProductGrid.CurrentCell = row.Cells(0)
            ' CurrentCell is set first so that the double-click handler reads the same row it is
            ' told about.
            Raise(quick.ProductGrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row.Index))
            Dim sale = My.Forms.SaleInvoiceForm
            Assert.True(sale.Visible)
            sale.QtyBox.Text = "3"
            ' "Yes" answers the save confirmation, and 3 × 50 gives the 150 checked below.
            Using dlg As New Dialogs("Yes")
                sale.SaveButton2.PerformClick()
            End Using
            Assert.False(sale.Visible)
            Dim invoiceId = Scalar("Select InvTranId from SaleInvoiceParticulars where ItemId = @p0", itemId)
            Assert.Equal(150D, CDec(Scalar("Select TotalAmount from SaleInvoices where Id = @p0", invoiceId)))
            Assert.Equal("PAID", Scalar("Select Status from SaleInvoices where Id = @p0", invoiceId))
            Assert.Equal(150D, CDec(Scalar("Select Amount from PaymentRegister where InvoiceTranId = @p0", invoiceId)))
        Finally
            ' The image is disabled while the panel slides; waiting for it keeps the next click
            ' from being lost mid-slide.
            WaitFor(Function() dash.OneClickImage.Enabled) ' the panel's slide has ended
            ' If the quick-sale panel is still showing, a second click slides it back and the wait
            ' lets that slide finish before the forms are closed.
            If My.Forms.QuickSaleForm.Visible Then Raise(dash.OneClickImage, "OnClick", EventArgs.Empty) : WaitFor(Function() dash.OneClickImage.Enabled)
            CloseAll()
            dash.ConfirmActions = confirm
            dash.ShowPrintPreview = preview
        End Try
    End Sub

    <Fact>
    Public Sub TableMasterSavesANewTableAndRefusesItsNameTwice()
        Dim name = "Tbl " & Guid.NewGuid().ToString("N").Substring(0, 6)
        UseBusinessType("Restaurant")
        Try
            program.Dashboard.TwentySecondMenuItem.PerformClick()
            Dim master = My.Forms.TableMasterForm
            ' The same name is saved twice: the first save must pass, the second must be refused.
            For Each attempt In {1, 2}
                master.TableNameTextBox.Text = name
                Using dlg As New Dialogs("Yes")
                    master.SaveButton.PerformClick()
                    ' Only the second attempt is checked for the duplicate message; the count
                    ' below confirms nothing else was written.
                    If attempt = 2 Then Assert.Contains(dlg.Shown, Function(m) m.Contains("already exist"))
                End Using
            Next
            Assert.Equal(1, CInt(Scalar("Select Count(*) from TableMaster where TableName = @p0 and Deleted = 0", name)))
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub RestaurantTableHoldsItsOrderMovesItOnSwapAndIsCleared()
        ' Two fresh tables: the order is held on the first and then moved to the second.
        Dim table1 = NewTable(), table2 = NewTable()
        Dim name = "Dish " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim itemId = NewProduct(name, 80, type:="Product")
        UseBusinessType("Restaurant")
        Try
            program.Dashboard.InvoiceButton.PerformClick()
            Dim restro = My.Forms.BillingForm3
            Assert.True(restro.Visible)
            AddDish(restro, table1, name, 3)
            ' The hold register keeps quantity and ids as text, hence the CStr arguments and the
            ' string "3".
            Assert.Equal("3", Scalar("Select Qty from TableHoldRegister where TableId = @p0 and ItemId = @p1", CStr(table1), CStr(itemId)))
            ' 3 dishes at 80 make 240.
            Assert.Equal(240D, restro.BillAmount)
            Using dlg As New Dialogs("Yes")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  ' The swap window picks table2 by id and swaps at
                                                  ' once; "Yes" answers any confirmation around it.
                                                  If TypeOf f Is TableSwapForm Then CType(f, TableSwapForm).TableComboBox.SelectedValue = table2 : CType(f, TableSwapForm).SwapButton.PerformClick()
                                              End Sub)
                Raise(restro.SwapTableLinkLabel, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
            End Using
            ' After the swap table1 holds nothing, table2 has a status row, and the billing form's
            ' combo has moved to table2.
            Assert.Equal(0, CInt(Scalar("Select Count(*) from TableHoldRegister where TableId = @p0", CStr(table1))))
            Assert.Equal(1, CInt(Scalar("Select Count(*) from RestroTableStatus where TableId = @p0", CStr(table2))))
            Assert.Equal(table2, CInt(restro.TableComboBox.SelectedValue))
            Using New Dialogs("Yes")
                ' Clearing the table (confirmed with "Yes") must empty its holds and the form's
                ' grid.
                Raise(restro.ClearTableLinkLabel, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
            End Using
            Assert.Equal(0, CInt(Scalar("Select Count(*) from TableHoldRegister where TableId = @p0", CStr(table2))))
            Assert.Equal(0, restro.ParticularsGrid.Rows.Count)
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub KitchenOrderTicketIsSavedForTheDishesKitchen()
        Dim table = NewTable()
        Dim kitchen = "Kitchen " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' The kitchen row supplies printer settings, so the KOT path has a printer to name.
        Exec("INSERT INTO KitchenMaster (KitchenName, KoTPrinter, KoTPrintSize, PrintParam, Deleted) VALUES (@p0, 'KotDesk', '72mm', 'Fit', 0)", kitchen)
        Dim kitchenId = Scalar("Select Id from KitchenMaster where KitchenName = @p0", kitchen)
        Dim name = "Soup " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim itemId = NewProduct(name, 60, type:="Product")
        ' KoTPrint with this kitchen's id sends the dish's tickets to that kitchen.
        Exec("Update ProductMaster set KoTPrint = 1, KitchenId = @p0 where Id = @p1", CStr(kitchenId), itemId)
        UseBusinessType("Restaurant")
        Try
            program.Dashboard.InvoiceButton.PerformClick()
            Dim restro = My.Forms.BillingForm3
            AddDish(restro, table, name, 2)
            Using dlg As New Dialogs("Yes")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  ' The print window is closed in Finally, so the
                                                  ' modal loop ends even if printing throws.
                                                  If TypeOf f Is KotPrintForm Then Try : CType(f, KotPrintForm).PrintButton.PerformClick() : Finally : f.Close() : End Try
                                              End Sub)
                restro.KotButton.PerformClick()
                Assert.Empty(dlg.Shown)
            End Using
            ' The ticket is found by table and kitchen; its particulars must carry the 2 dishes
            ' ordered.
            Dim kotId = Scalar("Select Id from KoTRegister where TableId = @p0 and KitchenId = @p1", CStr(table), CStr(kitchenId))
            Assert.Equal("2", Scalar("Select Qty from KoTParticulars where KoTId = @p0 and ItemId = @p1", kotId, CStr(itemId)))
            ' HoldTableKoTPrint records the 2 already sent, which is what the second press below
            ' depends on.
            Assert.Equal("2", Scalar("Select KotPrintQty from HoldTableKoTPrint where TableId = @p0 and ItemId = @p1", CStr(table), CStr(itemId)))
            Using dlg As New Dialogs("OK")
                ' Nothing new has been ordered since the first ticket, so a second press must say
                ' there is nothing to send.
                restro.KotButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(m) m.Contains("No items available for KoT"))
            End Using
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub TableBillOfTwoDishesIsPaidSavedListedAndCountedAndTheTableFreed()
        Dim table = NewTable()
        Dim soup = "Soup " & Guid.NewGuid().ToString("N").Substring(0, 6), rice = "Rice " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim soupId = NewProduct(soup, 60, type:="Product"), riceId = NewProduct(rice, 40, type:="Product")
        Dim dash = program.Dashboard
        ' The stored mechanism is kept so the Finally can restore it, or leave it absent if there
        ' was none.
        Dim mechanism = Scalar("Select ConfigValue from AppConfig where ConfigType = 'INVOICE MECHANISM'")
        Dim confirm = dash.ConfirmActions, preview = dash.ShowPrintPreview ' as the run left them, for the other tests
        ' The business type as the settings window saves it to the data file and has the main window read it.
        Exec("Delete from AppConfig where ConfigType = 'INVOICE MECHANISM'")
        Exec("INSERT INTO AppConfig (ConfigType, ConfigValue) VALUES ('INVOICE MECHANISM', 'Restaurant')")
        ' LoadSettings makes the dashboard re-read the mechanism just written, so F1 opens the
        ' restaurant billing form.
        dash.LoadSettings()
        Try
            Raise(dash, "OnKeyDown", New KeyEventArgs(Keys.F1))
            Dim restro = My.Forms.BillingForm3
            AddDish(restro, table, soup, 2)
            AddDish(restro, table, rice, 1)
            ' 2 soups at 60 plus 1 rice at 40 make 160.
            Assert.Equal(160D, restro.BillAmount)
            Using dlg As New Dialogs("OK")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  ' 200 is tendered; the Cash payments below must
                                                  ' still sum to the bill's 160.
                                                  If TypeOf f Is PaymentForm2 Then CType(f, PaymentForm2).AmountBox1.Text = "200" : CType(f, PaymentForm2).SaveButton.PerformClick()
                                              End Sub)
                restro.GenerateButton.PerformClick()
                Assert.Empty(dlg.Shown)
            End Using
            Dim id = CStr(Scalar("Select InvTranId from SaleInvoiceParticulars where ItemId = @p0", CStr(soupId)))
            ' The SQL concatenates bill type and status with ||, so one query checks both on this
            ' table's invoice.
            Assert.Equal("Dine-in PAID", Scalar("Select RestroBillType || ' ' || Status from SaleInvoices where Id = @p0 and TableId = @p1", id, CStr(table)))
            Assert.Equal(160D, CDec(Scalar("Select TotalAmount from SaleInvoices where Id = @p0", id)))
            Assert.Equal(2, CInt(Scalar("Select Count(*) from SaleInvoiceParticulars where InvTranId = @p0", id)))
            Assert.Equal(160D, CDec(Scalar("Select Sum(Amount) from PaymentRegister where InvoiceTranId = @p0 and PaymentMode = 'Cash'", id)))
            Assert.Equal(1D, CDec(Scalar("Select DrQty from ItemRegister where TranId = @p0 and ItemId = @p1 and Type = 'SALE'", id, CStr(riceId))))
            ' Paying the bill frees the table: its holds are gone and the combo returns to its
            ' first entry.
            Assert.Equal(0, CInt(Scalar("Select Count(*) from TableHoldRegister where TableId = @p0", CStr(table))))
            Assert.Equal(0, restro.TableComboBox.SelectedIndex)
            ' Alt+H opens the sale history; the wait lasts until its loader is idle and the new
            ' invoice id appears in column 10.
            Raise(restro, "OnKeyDown", New KeyEventArgs(Keys.Alt Or Keys.H))
            Dim history = My.Forms.SaleHistoryForm
            WaitFor(Function() Not history.GridLoadWorker.IsBusy AndAlso history.InvoiceGrid.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(10).Value) = id))
            history.Close()
            My.Forms.ClosureReportForm.Show(restro) ' as the screen's Alt+D opens it when no table is held
            Dim closure = My.Forms.ClosureReportForm
            ' The closure report fills in the background; it passes once a row names the soup just
            ' sold.
            WaitFor(Function() Not closure.BackgroundSearch.IsBusy AndAlso closure.DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells("ItemName").Value) = soup))
        Finally
            CloseAll()
            Exec("Delete from AppConfig where ConfigType = 'INVOICE MECHANISM'")
            ' Deleting first and inserting only when a value was read leaves the config as the run
            ' had it, including having no row.
            If mechanism IsNot Nothing Then Exec("INSERT INTO AppConfig (ConfigType, ConfigValue) VALUES ('INVOICE MECHANISM', @p0)", mechanism)
            dash.LoadSettings()
            dash.ConfirmActions = confirm
            dash.ShowPrintPreview = preview
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub RestaurantBillForAKnownMobileNumberAloneGoesToThatCustomer()
        Dim table = NewTable()
        Dim name = "Tea " & Guid.NewGuid().ToString("N").Substring(0, 6)
        NewProduct(name, 30, type:="Product")
        ' A plain client row with no credit fields; only its mobile number links the bill to it.
        Dim client = "Guest " & Guid.NewGuid().ToString("N").Substring(0, 8), mobile = "8" & Now.Ticks.ToString().Substring(9)
        Exec("INSERT INTO ClientRegister (ClientId, RegDate, FullName, Address, MobileNo, State, Status, Deleted) VALUES (@p0, @p1, @p0, 'Road 1', @p2, 'Delhi', 'ACTIVE', 0)", client, Now.Date, mobile)
        UseBusinessType("Restaurant")
        Try
            program.Dashboard.InvoiceButton.PerformClick()
            Dim restro = My.Forms.BillingForm3
            AddDish(restro, table, name, 2)
            ' Only the mobile number is typed; the client name field is left alone.
            restro.MobileTextBox.Text = mobile
            Using dlg As New Dialogs("OK")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  If TypeOf f Is PaymentForm2 Then CType(f, PaymentForm2).AmountBox1.Text = "60" : CType(f, PaymentForm2).SaveButton.PerformClick()
                                              End Sub)
                restro.GenerateButton.PerformClick()
                Assert.Empty(dlg.Shown)
            End Using
            ' 2 teas at 30 make 60, and AccountId must be the client found by that number.
            Assert.Equal(60D, CDec(Scalar("Select TotalAmount from SaleInvoices where TableId = @p0 and AccountId = @p1", CStr(table), client)))
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    Private Sub AddDish(restro As BillingForm3, table As Integer, name As String, qty As Integer)
        ' The table is chosen before the search so the dish is held against it.
        restro.TableComboBox.SelectedValue = table
        restro.NameRadioButton.Checked = True
        restro.ItemSearchBox.Text = name
        restro.SearchButton.PerformClick()
        Using dlg As New Dialogs("OK")
            dlg.OnDialog = Sub(f) Once(f, Sub()
                                              ' The restaurant form uses QuantityDialog, unlike
                                              ' the point-of-sale form's QuantityDialog2; the
                                              ' count is typed and added.
                                              If TypeOf f Is QuantityDialog Then CType(f, QuantityDialog).CustomQuantityTextBox.Text = CStr(qty) : CType(f, QuantityDialog).AddQuantityButton.PerformClick()
                                          End Sub)
            ' The first search result is clicked, which brings up the quantity window answered
            ' above.
            ClickCell(restro.ItemsGrid, 0)
        End Using
    End Sub

    ''' <summary>The business type as the settings window leaves it, with the main window's menus to match (other settings as the run left them).</summary>
    Private Sub UseBusinessType(type As String)
        ' ConfirmActions is saved and put back around InitializeDashboard, so rebuilding the menus
        ' leaves it as the run had it.
        Dim confirm = program.Dashboard.ConfirmActions
        program.Dashboard.BusinessType = type
        program.Dashboard.InitializeDashboard()
        program.Dashboard.ConfirmActions = confirm
    End Sub

    Private Shared Function NewTable() As Integer
        Dim name = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Exec("INSERT INTO TableMaster (TableName, Deleted) VALUES (@p0, 0)", name)
        ' The id is read back by the unique name just inserted.
        Return CInt(Scalar("Select Id from TableMaster where TableName = @p0", name))
    End Function

    ''' <summary>
    ''' The forms already acted on during this test, so a window that comes up again is not filled a
    ''' second time.
    ''' </summary>
    Private ReadOnly handled As New HashSet(Of Form)

    ''' <summary>Acts once on each modal window the program shows.</summary>
    Private Sub Once(f As Form, act As Action)
        ' Add is false for a form already seen; BeginInvoke posts the action to the form's message
        ' queue, so it runs once the form's own loop takes it up.
        If handled.Add(f) Then f.BeginInvoke(act)
    End Sub

    ''' <summary>Runs the window loop until the condition gives a value (at most ten seconds).</summary>
    Private Shared Function WaitFor(Of T)(condition As Func(Of T)) As T
        ' The deadline is ten seconds from the first call, and the window loop is pumped in 50 ms
        ' steps.
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Dialogs.Pump(50)
            Dim value = condition()
            ' Only Nothing and False keep it waiting; any other value returns, including a numeric
            ' zero, since zero is not equal to False.
            If value IsNot Nothing AndAlso Not value.Equals(False) Then Return value
        Loop While DateTime.Now < until
        ' On timeout the fixture's recorded errors become the message, which shows what the
        ' program threw while the test waited.
        Throw New TimeoutException(String.Join("; ", ProgramFixture.Errors.Select(Function(e) e.ToString())))
    End Function

    ''' <summary>Raises a control's event the way a user's click does.</summary>
    Private Shared Sub ClickCell(grid As DataGridView, row As Integer, Optional col As Integer = 0)
        ' CurrentCell is set before the event so handlers that read the current row find the
        ' clicked one.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    Private Shared Sub CloseAll()
        Using New Dialogs("Yes")
            ' The dashboard and hidden forms stay; ToList copies the list first because closing a
            ' form changes Application.OpenForms while it is walked.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name <> "frmdashboard" AndAlso x.Visible).ToList()
                f.Close()
            Next
        End Using
    End Sub

    Private Shared Function NewProduct(name As String, price As Decimal, Optional igst As String = "", Optional type As String = "Service") As Integer
        ' The IGST rate is halved into CGST and SGST, so "18" gives 9 each; an empty rate leaves
        ' all three empty.
        Exec("INSERT INTO ProductMaster (ProductName, PrintName, UoM, SalePrice, Type, IgstRate, CGSTRate, SGSTRate, Status, InternalProduct, Deleted) VALUES (@p0, @p0, 'Nos', @p1, @p4, @p2, @p3, @p3, 1, 0, 0)", name, price, igst, If(igst = "", "", CStr(Val(igst) / 2)), type)
        Return CInt(Scalar("Select Id from ProductMaster where ProductName = @p0", name))
    End Function

    Private Shared Sub Exec(sql As String, ParamArray args As Object())
        ' Statements go through Scalar, and whatever value it returns is dropped.
        Scalar(sql, args)
    End Sub
End Class
