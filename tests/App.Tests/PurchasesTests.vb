' Drives the program's purchase side end to end through its own windows, sharing the single
' program that ProgramFixture signed in: suppliers, products, bills, orders, returns, debit and
' credit notes, expenses, payments and adjustments. A test fills a window's controls and presses
' its buttons inside a Dialogs scope that answers the message boxes, then reads the data file
' through Scalar to check what was saved. The helpers make what a test needs first. NewSupplier
' and SupplierForm go through the Add Supplier window, while NewProduct inserts straight into
' ProductMaster. Opened finds each new window by comparing Application.OpenForms before and after
' an action. Every record is named with Unique so that tests do not meet each other's rows in the
' one data file, and every test ends in CloseForms so that the next one starts with only the main
' window open.
Imports System.Reflection

''' <summary>
''' Joining the "Program" collection gives this class the one ProgramFixture of the run, and its
''' tests run one after another on that single signed-in program and data file.
''' </summary>
<Collection("Program")>
Public Class PurchasesTests
    ''' <summary>
    ''' The shared fixture, used for its main window (Dashboard), whose menu items and buttons open
    ''' every window these tests drive.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    ''' <summary>
    ''' xUnit hands in the collection's fixture instance here, the same object for every test class
    ''' in the "Program" collection.
    ''' </summary>
    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub PurchaseListsClosedWhileTheyLoadCloseWhenTheLoadEnds()
        ' Each list is shown over the main window and closed at once while its grid still loads;
        ' the shared helper waits up to 15 seconds for each to dispose and checks that no error
        ' reached the window loop meanwhile.
        AssertClosesWhenTheLoadEnds(Function() My.Forms.PurchaseOrderSearchForm, Function() My.Forms.PurchaseReturnSearchForm, Function() My.Forms.SearchPurchasesForm)
    End Sub

    <Fact>
    Public Sub AddSupplierSavesItsRegisterRowAndOpeningBalance()
        Try
            ' SupplierForm ticks the Credit radio button, so an opening balance of "1500" must
            ' land as a credit amount of 1500 in the supplier's OPENING BALANCE row of
            ' AccountRegister.
            Dim id = NewSupplier(Unique("Supplier"), "1500")
            Assert.Equal("ACTIVE", Scalar("Select Status from SupplierRegister where Id = @p0", id))
            Assert.Equal(1500D, CDec(Scalar("Select CrAmt from AccountRegister where AccountType = 'SUPPLIER' and AccountId = @p0 and TranType = 'OPENING BALANCE'", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseBillSavesItsItemsStockAndSerialAndPrints()
        ' Both names come from Unique, so this bill's supplier and item cannot match rows left in
        ' the data file by other tests.
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 120D)
            Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
            ' FillBill adds one line of 3 at 120, so its total box reads Val("3") * Val("120") =
            ' 360, which the saved TotalAmount is checked against below.
            Dim billNo = FillBill(bill, supplier, item, "3", "120")
            Using dlg As New Dialogs("Yes")
                bill.SaveButton.PerformClick()
                ' The Dialogs scope records every message box it answers, so the save's own
                ' confirmation text can be looked for in Shown.
                Assert.Contains(dlg.Shown, Function(s) s.Contains("Saved Successfully"))
            End Using
            Dim id = Scalar("Select Id from ProductPurchases where PBillNo = @p0", billNo)
            Assert.Equal(360D, CDec(Scalar("Select TotalAmount from ProductPurchases where Id = @p0", id)))
            ' The expected value is the string "3" compared as an object, so this passes only
            ' while Qty is read back from the data file as text.
            Assert.Equal("3", Scalar("Select Qty from PurchaseParticulars where PurchaseTranId = @p0", id))
            Assert.Equal(3D, CDec(Scalar("Select CrQty from ItemRegister where Type = 'PURCHASE' and TranId = @p0", id)))

            ' The serial number is entered on the bill's serials tab, which is selected and given
            ' a pump so its controls get filled before they are set.
            bill.TabControl.SelectedTab = bill.SerialsTabPage
            Dialogs.Pump()
            bill.SerialProductComboBox.SelectedIndex = 1
            ' Unique gives "SN" plus a space plus 8 hex characters, for example "SN 1A2B3C4D";
            ' removing the space makes it "SN1A2B3C4D".
            bill.SerialNoBox.Text = Unique("SN").Replace(" ", "")
            Using New Dialogs("Yes")
                bill.SerialSaveButton.PerformClick()
            End Using
            ' The serial box must be emptied by a successful save, and exactly one StockSerials
            ' row must then point at this bill's Id.
            Assert.Equal(bill.SerialNoBox.Text, "")
            Assert.Equal(1, CInt(Scalar("Select Count(*) from StockSerials where AccountType = 'PURCHASE' and AccountId = @p0", id)))

            ' Switching back to the first tab before printing puts the bill in the same state a
            ' user starts the print from.
            bill.TabControl.SelectedIndex = 0
            Using New Dialogs("Yes")
                bill.PrintButton.PerformClick()
                ' The fixture set DirectPrint = 1, so printing opens the print preview window; the
                ' 1.5-second pump lets that window load its document before its pages are counted.
                Dialogs.Pump(1500)
            End Using
            Assert.True(PreviewPages() > 0)
        Finally
            CloseForms()
        End Try
    End Sub


    ' A bill without a supplier is not saved
    <Fact>
    Public Sub PurchaseBillIsNotSavedWithoutASupplier()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 5D)
            Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
            Dim billNo = FillBill(bill, supplier, item, "1", "5")
            ' The supplier that FillBill typed is cleared after the line is added, so only the
            ' missing supplier can stop the save.
            bill.VendorComboBox.Text = ""
            Using New Dialogs("Yes")
                bill.SaveButton.PerformClick()
            End Using
            Assert.True(bill.VendorErrorIcon.Visible)
            ' The bill number that FillBill made is unique, so any row with it would have to come
            ' from this save.
            Assert.Equal(0, CInt(Scalar("Select Count(*) from ProductPurchases where PBillNo = @p0", billNo)))
        Finally
            CloseForms()
        End Try
    End Sub

    ' Each GST row of the summary is the tax on the lines at that rate, rounded once
    <Fact>
    Public Sub PurchaseBillTaxRowsAreTheTaxOnTheirLinesRoundedOnce()
        Dim supplier = Unique("Supplier"), first = Unique("Item"), second = Unique("Item")
        Try
            NewSupplier(supplier)
            ' Both items cost 10.03 so that per-line and whole-rate rounding of the tax differ;
            ' the rates set next make that difference show.
            NewProduct(first, 10.03D)
            NewProduct(second, 10.03D)
            ' The rates are stored as text, like NewProduct's zeros, and give both items CGST 9,
            ' SGST 9 and IGST 18.
            Scalar("Update ProductMaster set CGSTRate = '9', SGSTRate = '9', IgstRate = '18' where ProductName = @p0 or ProductName = @p1", first, second)
            Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
            ' Index 1 of the purchase type is the same choice that the GST shipping test makes for
            ' a GST bill.
            bill.PurchaseTypeComboBox.SelectedIndex = 1
            FillBill(bill, supplier, first, "1", "10.03")
            FillBill(bill, supplier, second, "1", "10.03")
            ' The summary grid's DataTable holds item lines and tax rows together; only rows whose
            ' Type is CGST, SGST or IGST are checked, and NotEmpty ensures that at least one
            ' exists.
            Dim taxRows = DirectCast(bill.PurchaseGrid.DataSource, DataTable).Rows.Cast(Of DataRow)().Where(Function(r) {"CGST", "SGST", "IGST"}.Contains(CStr(r("Type")))).ToList()
            Assert.NotEmpty(taxRows)
            For Each row In taxRows
                ' Two lines of 10.03 make 20.06. At 9%, 20.06 * 9 / 100 = 1.8054 rounds once to
                ' 1.81, while rounding each line first gives 0.90 + 0.90 = 1.80. At 18% the same
                ' sum gives 3.61, against 1.81 + 1.81 = 3.62 by line.
                Assert.Equal(Decimal.Round(20.06D * CDec(row("GstPercent")) / 100, 2), CDec(row("Amount")))
            Next
        Finally
            CloseForms()
        End Try
    End Sub

    ' Shipping without tax on a GST bill is still charged
    <Fact>
    Public Sub GstPurchaseBillSavesUntaxedShippingInItsTotal()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 50D)
            Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
            bill.PurchaseTypeComboBox.SelectedIndex = 1
            ' Two at 50 make 100; with 40 of shipping at tax rate "0", the saved total must be
            ' 140, so the untaxed shipping has to be added.
            Dim billNo = FillBill(bill, supplier, item, "2", "50")
            bill.ShippingCheckBox.Checked = True
            bill.ShippingAmountTextBox.Text = "40"
            bill.ShippingTaxComboBox.Text = "0"
            Using New Dialogs("Yes")
                bill.SaveButton.PerformClick()
            End Using
            Assert.Equal(140D, CDec(Scalar("Select TotalAmount from ProductPurchases where PBillNo = @p0", billNo)))
        Finally
            CloseForms()
        End Try
    End Sub

    ' A document whose total comes out whole after a line is added is saved with no round-off
    <Fact>
    Public Sub PurchaseDocumentsRoundOffFollowsTheLatestTotal()
        Dim supplier = Unique("Supplier"), odd = Unique("Item"), even = Unique("Item"), head = Unique("Head")
        ' The main window's round-off setting is kept here and put back in Finally, so the tests
        ' that follow see it unchanged.
        Dim roundOff = program.Dashboard.RoundOffTotalBillAmount
        program.Dashboard.RoundOffTotalBillAmount = True
        Try
            NewSupplier(supplier)
            ' 100.40 needs a round-off of -0.40; 99.60 more makes 200.00, which needs none.
            NewProduct(odd, 100.4D)
            NewProduct(even, 99.6D)
            ' The expense form needs an expense head to book under, so one is inserted straight
            ' into ExpenseMaster with this test's unique name.
            Scalar("Insert into ExpenseMaster (ExpenseName, CreatedBy, CreatedOn, Deleted) values (@p0, 'ADMIN', @p1, 0)", head, Now)
            ' Each tuple is (item name, price text); the order, return, notes and expense builders
            ' all add one line per tuple with quantity 1 and a total equal to its price.
            Dim lines = {(odd, "100.40"), (even, "99.60")}
            ' Each entry builds one document through its own window, saves it with Yes answered,
            ' and returns its total and round-off read back through Saved.
            Dim documents As New Dictionary(Of String, Func(Of String)) From {
                {"bill", Function()
                             Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
                             FillBill(bill, supplier, odd, "1", "100.40")
                             ' FillBill writes a fresh bill number on each call, so on this
                             ' two-line bill the number from the second call is the one that gets
                             ' saved and looked up.
                             Dim billNo = FillBill(bill, supplier, even, "1", "99.60")
                             Using New Dialogs("Yes")
                                 bill.SaveButton.PerformClick()
                             End Using
                             Return Saved("ProductPurchases where PBillNo = @p0", billNo)
                         End Function},
                {"order", Function()
                              Dim order = DirectCast(Open(program.Dashboard.ThirdMenuItem2), PurchaseOrderForm)
                              order.VendorCombo.Text = supplier
                              order.StateCombo.Text = "Maharashtra"
                              For Each line In lines
                                  order.ItemBox.Text = line.Item1
                                  order.UnitCombo.Text = "Nos"
                                  order.QuantityTextBox2.Text = "1"
                                  order.PurchasePriceTextBox2.Text = line.Item2
                                  order.TotalPriceTextBox2.Text = line.Item2
                                  order.AddButton2.PerformClick()
                              Next
                              Using New Dialogs("Yes")
                                  order.SaveButton2.PerformClick()
                              End Using
                              ' The supplier is new to this test and only one order is made for
                              ' it, so its name alone finds the order.
                              Return Saved("PurchaseOrders where SupplierName = @p0", supplier)
                          End Function},
                {"return", Function()
                               Dim form = DirectCast(Open(program.Dashboard.FirstMenuItem2), PurchaseReturnForm)
                               form.VendorComboBox.Text = supplier
                               form.StateCombo.Text = "Maharashtra"
                               form.BillNoBox.Text = Unique("R")
                               For Each line In lines
                                   form.ItemBox.Text = line.Item1
                                   form.UnitCombo.Text = "Nos"
                                   form.QuantityBox.Text = "1"
                                   form.PurchasePriceBox.Text = line.Item2
                                   form.TotalPriceBox.Text = line.Item2
                                   form.AddButton.PerformClick()
                               Next
                               Using New Dialogs("Yes")
                                   form.SaveButton.PerformClick()
                               End Using
                               ' The bill number is read from the box after the save and before
                               ' CloseForms runs, while the form still holds it.
                               Return Saved("ProductPurchaseReturns where RBillNo = @p0", form.BillNoBox.Text)
                           End Function},
                {"debit note", Function()
                                   ' The debit notes list is opened with Show over the main
                                   ' window, and its Add New button then opens the note window
                                   ' that is filled in here.
                                   Dim list = DirectCast(Opened(Sub() My.Forms.SearchDebitNotesForm.Show(program.Dashboard)), SearchDebitNotesForm)
                                   Dim note = DirectCast(Opened(Sub() list.AddNewButton.PerformClick()), SupplierDebitNoteForm)
                                   note.VendorComboBox.Text = supplier
                                   note.StateComboBox.Text = "Maharashtra"
                                   For Each line In lines
                                       note.ItemTextBox.Text = line.Item1
                                       note.UomComboBox.Text = "Nos"
                                       note.QuantityBox.Text = "1"
                                       note.PurchasePriceBox.Text = line.Item2
                                       note.TotalPriceBox.Text = line.Item2
                                       note.AddItemButton.PerformClick()
                                   Next
                                   Using New Dialogs("Yes")
                                       note.SaveButton.PerformClick()
                                   End Using
                                   ' Debit and credit notes share SuppCrDrNotes, so TranType tells
                                   ' this test's two notes for the one supplier apart.
                                   Return Saved("SuppCrDrNotes where TranType = 'DEBIT NOTE' and SupplierName = @p0", supplier)
                               End Function},
                {"credit note", Function()
                                    Dim list = DirectCast(Open(program.Dashboard.TwentyFirstMenuItem2), frmsearchsuppcreditnote)
                                    Dim note = DirectCast(Opened(Sub() list.btnadd.PerformClick()), SupplierCreditNoteForm)
                                    note.VendorComboBox.Text = supplier
                                    note.StateComboBox.Text = "Maharashtra"
                                    For Each line In lines
                                        note.ItemTextBox.Text = line.Item1
                                        note.UomComboBox.Text = "Nos"
                                        note.QuantityTextBox.Text = "1"
                                        note.PurchasePriceTextBox.Text = line.Item2
                                        note.TotalPriceTextBox.Text = line.Item2
                                        note.AddButton.PerformClick()
                                    Next
                                    Using New Dialogs("Yes")
                                        note.SaveButton.PerformClick()
                                    End Using
                                    Return Saved("SuppCrDrNotes where TranType = 'CREDIT NOTE' and SupplierName = @p0", supplier)
                                End Function},
                {"expense", Function()
                                Dim form = DirectCast(Open(program.Dashboard.FourteenthMenuItem2), IndirectExpenseForm)
                                form.TypeCombo.SelectedIndex = 1
                                form.VendorCombo.Text = supplier
                                ' Setting the supplier's Text raises no Leave event, so the form's
                                ' own handler is run by name to take the supplier's details as
                                ' leaving the box would.
                                Invoke(form, "OnSupplierLeave", EventArgs.Empty)
                                ' The state is chosen by index from FindStringExact, so the
                                ' combo's selection changes and not only its typed text.
                                form.StateCombo.SelectedIndex = form.StateCombo.FindStringExact("Maharashtra")
                                form.ExpenseCategoryComboBox.Text = head
                                For Each line In lines
                                    form.ItemBox.Text = line.Item1
                                    form.UnitOfMeasureCombo.Text = "Nos"
                                    form.QuantityTextBox.Text = "1"
                                    form.PurchasePriceBox.Text = line.Item2
                                    form.TotalPriceTextBox.Text = line.Item2
                                    ' Each expense line is given tax rate "0", so the two lines
                                    ' still add to exactly 200.00.
                                    form.ItemTaxCombo.Text = "0"
                                    form.AddButton.PerformClick()
                                Next
                                Using New Dialogs("Yes")
                                    form.SaveButton.PerformClick()
                                End Using
                                Return Saved("IndirectExpenses where SupplierName = @p0", supplier)
                            End Function}}
            Dim results As New List(Of String)
            For Each document In documents
                ' Each result reads as key, space, then Saved's text, for example "bill 200.00 ";
                ' CloseForms between documents keeps one document's windows from being taken for
                ' the next one's.
                results.Add(document.Key & " " & document.Value.Invoke())
                CloseForms()
            Next
            ' Both sides enumerate the same dictionary, so they are in the same order, and each
            ' key is expected with a total of 200.00 and an empty round-off.
            Assert.Equal(documents.Keys.Select(Function(k) k & " 200.00 "), results)
        Finally
            program.Dashboard.RoundOffTotalBillAmount = roundOff
            CloseForms()
        End Try
    End Sub

    ''' <summary>The saved total and round-off of the document the condition finds, as "200.00 -0.40" (no round-off shows as nothing).</summary>
    Private Shared Function Saved(tableAndCondition As String, value As String) As String
        ' The total is formatted as "0.00" and the round-off appended after a space; a null
        ' RoundOff adds nothing, because DBNull.Value.ToString() is an empty string, which gives
        ' "200.00 " for a whole total.
        Return Format(CDec(Scalar("Select TotalAmount from " & tableAndCondition, value)), "0.00") & " " & Scalar("Select RoundOff from " & tableAndCondition, value).ToString()
    End Function

    <Fact>
    Public Sub ManagePurchasesExportsPrintsAndDeletesABill()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 50D)
            ' SavedBill saves a 2 × 50 bill through the bill window, closes that window, and
            ' returns the Id as text for matching against the list's column 10.
            Dim id = SavedBill(supplier, item, "2", "50")
            Dim list = DirectCast(Open(program.Dashboard.MenuItem51), SearchPurchasesForm)
            ' The one-second pump lets the list's load fill the grid before rows are searched in
            ' it.
            Dialogs.Pump(1000)
            Dim sheet = ExportTo(Sub() list.ExcelButton.PerformClick())
            Assert.True(IO.File.Exists(sheet))
            ' The cell click on column 2 of the bill's row is run by name first, so the row is
            ' chosen before the print menu item is used.
            Invoke(list, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, Pick(list.DataGrid, 10, id)))
            Using New Dialogs("OK")
                list.PrintMenuItem.PerformClick()
                Dialogs.Pump(1500)
            End Using
            Assert.True(PreviewPages() > 0)
            ' The preview is closed so that the delete below runs with only the list over the main
            ' window.
            My.Forms.PrintPreviewForm2.Close()
            Using New Dialogs("Yes")
                ' Pick is called only for its effect of making the bill's row current, which the
                ' delete menu item acts on.
                Pick(list.DataGrid, 10, id)
                list.DeleteMenuItem.PerformClick()
            End Using
            ' The bill stays in ProductPurchases with Deleted set, so this list's delete marks the
            ' row and does not remove it.
            Assert.Equal(True, CBool(Scalar("Select Deleted from ProductPurchases where Id = @p0", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseOrderTakesAnItemFromTheLowStockPickerAndSaves()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 40D)
            Dim order = DirectCast(Open(program.Dashboard.ThirdMenuItem2), PurchaseOrderForm)
            order.VendorCombo.Text = supplier
            order.StateCombo.Text = "Maharashtra"
            Using dlg As New Dialogs("Yes")
                ' The Dialogs timer hands this action every modal window other than a message box
                ' on each tick; anything but the low-stock picker, or the picker before its grid
                ' has rows, is passed over until a later tick.
                dlg.OnDialog = Sub(f)
                                   Dim picker = TryCast(f, LowLevelStocksForm)
                                   If picker Is Nothing OrElse picker.ProductGrid.Rows.Count = 0 Then Return
                                   Dim row = Pick(picker.ProductGrid, 2, item)
                                   ' A double-click on column 1 of the item's row (found by its
                                   ' name in column 2) is how the picker hands an item back to the
                                   ' order.
                                   Invoke(picker, "DataGridView1_CellDoubleClick", New DataGridViewCellEventArgs(1, row))
                               End Sub
                ' The link's handler shows the picker modally, so this call returns only after the
                ' double-click above has closed it; the Dialogs timer keeps ticking inside the
                ' modal loop meanwhile.
                Invoke(order, "OpenSupplierDialog", New LinkLabelLinkClickedEventArgs(order.LowStockLink.Links(0)))
            End Using
            Assert.Equal(item, order.ItemBox.Text)
            order.QuantityTextBox2.Text = "4"
            ' Quantity 4 at the item's price of 40 makes 160, which is typed as the total and
            ' expected as the saved order total.
            order.TotalPriceTextBox2.Text = "160"
            order.AddButton2.PerformClick()
            Using New Dialogs("Yes")
                order.SaveButton2.PerformClick()
            End Using
            Assert.Equal(160D, CDec(Scalar("Select TotalAmount from PurchaseOrders where SupplierName = @p0", supplier)))
        Finally
            CloseForms()
        End Try
    End Sub


    <Fact>
    Public Sub ManageOrdersExportsConvertsToABillAndCloses()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 30D)
            ' Two orders for one supplier: 5 × 30 = 150 for the one converted to a bill, and 1 ×
            ' 30 for the one marked closed. SavedOrder returns the highest Id for the supplier, so
            ' the second call gets the newer order.
            Dim converted = SavedOrder(supplier, item, "5", "30"), closed = SavedOrder(supplier, item, "1", "30")
            Dim list = DirectCast(Open(program.Dashboard.FourthMenuItem2), PurchaseOrderSearchForm)
            Dialogs.Pump(1000)
            Assert.True(IO.File.Exists(ExportTo(Sub() list.ExportButton.PerformClick())))
            Using New Dialogs("Yes")
                ' Pick makes the row with the order Id in column 12 current, and the mark-closed
                ' menu item then acts on that row.
                Pick(list.OrdersGrid, 12, closed)
                list.MarkClosedMenuItem.PerformClick()
            End Using
            Assert.Equal(True, CBool(Scalar("Select isClosed from PurchaseOrders where Id = @p0", closed)))
            ' The cell click on the order to convert is run by name, so the convert menu item has
            ' an order to work on.
            Invoke(list, "OrdersGrid_CellClick", New DataGridViewCellEventArgs(2, Pick(list.OrdersGrid, 12, converted)))
            Dim bill = DirectCast(Opened(Sub() list.ConvertToBillMenuItem.PerformClick()), PurchaseEntryForm)
            ' The bill filled from the order still needs a bill number of its own; a unique one
            ' keeps it from clashing with other bills.
            bill.BillNoBox.Text = Unique("B")
            Using New Dialogs("Yes")
                bill.SaveButton.PerformClick()
            End Using
            ' The converted bill carries the order Id in POId with the order's total of 150, and
            ' the order itself is then marked closed.
            Assert.Equal(150D, CDec(Scalar("Select TotalAmount from ProductPurchases where POId = @p0", converted)))
            Assert.Equal(True, CBool(Scalar("Select isClosed from PurchaseOrders where Id = @p0", converted)))
        Finally
            CloseForms()
        End Try
    End Sub

    ' An order paid by cheque keeps its cheque number when it becomes a bill
    <Fact>
    Public Sub OrderPaidByChequeKeepsItsChequeNumberOnTheBill()
        Dim supplier = Unique("Supplier"), item = Unique("Item"), cheque = Unique("CHQ").Replace(" ", "")
        Try
            NewSupplier(supplier)
            NewProduct(item, 30D)
            ' The pay action runs after the line is added and before Save, filling a cheque
            ' payment of 20 with the unique cheque number as its transaction Id.
            Dim orderId = SavedOrder(supplier, item, "2", "30", Sub(order)
                                                                     order.PaymentModeCombo.SelectedItem = "Cheque"
                                                                     order.TransactionIdBox.Text = cheque
                                                                     order.PaidAmountBox.Text = "20"
                                                                 End Sub)
            Dim list = DirectCast(Open(program.Dashboard.FourthMenuItem2), PurchaseOrderSearchForm)
            Dialogs.Pump(1000)
            Invoke(list, "OrdersGrid_CellClick", New DataGridViewCellEventArgs(2, Pick(list.OrdersGrid, 12, orderId)))
            Dim bill = DirectCast(Opened(Sub() list.ConvertToBillMenuItem.PerformClick()), PurchaseEntryForm)
            ' The converted bill must show the order's cheque number before it is saved, and the
            ' payment that its save books must mention that number in its description.
            Assert.Equal(cheque, bill.TransactionIdTextBox.Text)
            bill.BillNoBox.Text = Unique("B")
            Using New Dialogs("Yes")
                bill.SaveButton.PerformClick()
            End Using
            Dim billId = CStr(Scalar("Select Id from ProductPurchases where POId = @p0", orderId))
            Assert.Contains(cheque, CStr(Scalar("Select Description from PaymentRegister where PBillId = @p0", billId)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseReturnSavesItsItemsAndPrints()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 25D)
            ' SavedReturn saves a 2 × 25 return, so the expected total is 50 and the one line's
            ' Qty is the text "2".
            Dim id = SavedReturn(supplier, item, "2", "25")
            Assert.Equal(50D, CDec(Scalar("Select TotalAmount from ProductPurchaseReturns where Id = @p0", id)))
            Assert.Equal("2", Scalar("Select Qty from PurchaseReturnParticulars where ReturnTranId = @p0", id))
            Dim form = DirectCast(Open(program.Dashboard.SecondMenuItem2), PurchaseReturnSearchForm)
            Dialogs.Pump(1000)
            ' The return's row (Id in column 10) is clicked by name to choose it for the print and
            ' export menu item, whose messages are answered OK.
            Invoke(form, "DataGridView_CellClick", New DataGridViewCellEventArgs(2, Pick(form.DataGridView, 10, id)))
            Using New Dialogs("OK")
                form.PrintExportMenuItem.PerformClick()
                Dialogs.Pump(1500)
            End Using
            Assert.True(PreviewPages() > 0)
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseListsBulkDeleteAsksThePasscodeOnceAndDeletesEveryTickedRow()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 10D)
            Dim bill = SavedBill(supplier, item, "1", "10")
            Dim purchaseReturn = SavedReturn(supplier, item, "1", "10")
            ' Two orders, because the order list is run twice below: once with a passcode and once
            ' with an empty one.
            Dim orders = {SavedOrder(supplier, item, "1", "10"), SavedOrder(supplier, item, "1", "10")}
            ' A second supplier with no documents of its own is the row deleted from the supplier
            ' list.
            Dim other = NewSupplier(Unique("Supplier"))
            ' The debit note and the expense are inserted straight into their tables, each with
            ' this test's supplier, and then found again by that supplier to get their Ids.
            Scalar("Insert into SuppCrDrNotes (NoteType, NoteNo, TranDate, SupplierName, TotalAmount, TranType, Deleted) values ('GST', '1', @p0, @p1, 45, 'DEBIT NOTE', 0)", Now.Date, supplier)
            Dim note = CStr(Scalar("Select Id from SuppCrDrNotes where TranType = 'DEBIT NOTE' and SupplierName = @p0", supplier))
            Scalar("Insert into IndirectExpenses (ExpenseType, TranDate, SupplierName, TotalAmount, Deleted) values ('GST', @p0, @p1, 236, 0)", Now.Date, supplier)
            Dim expense = CStr(Scalar("Select Id from IndirectExpenses where SupplierName = @p0", supplier))
            ' The windows opened by the Saved helpers are closed first, so each bulk delete shows
            ' its list over the main window alone.
            CloseForms()
            ' The array's elements are evaluated one by one, so each BulkDelete shows, uses and
            ' closes its list before the next My.Forms property is read; the fourth call therefore
            ' gets a new order list. Its empty code expects no passcode window at all. Only
            ' non-empty results, the failures, are kept.
            Dim failed = {
                BulkDelete(My.Forms.SearchPurchasesForm, Function(f) f.DataGrid, bill, "LinkDelete_LinkClicked", "Select count(*) from ProductPurchases where Id = @p0 and Deleted = 0", 10),
                BulkDelete(My.Forms.PurchaseReturnSearchForm, Function(f) f.DataGridView, purchaseReturn, "DeleteLink_LinkClicked", "Select count(*) from ProductPurchaseReturns where Id = @p0 and Deleted = 0", 10),
                BulkDelete(My.Forms.PurchaseOrderSearchForm, Function(f) f.OrdersGrid, orders(0), "DeleteLink_LinkClicked", "Select count(*) from PurchaseOrders where Id = @p0", 12),
                BulkDelete(My.Forms.PurchaseOrderSearchForm, Function(f) f.OrdersGrid, orders(1), "DeleteLink_LinkClicked", "Select count(*) from PurchaseOrders where Id = @p0", 12, ""),
                BulkDelete(My.Forms.SupplierSearchForm, Function(f) f.DataGridView1, other, "LinkDelete_LinkClicked", "Select count(*) from SupplierRegister where Id = @p0 and Deleted = 0", 8),
                BulkDelete(My.Forms.SearchDebitNotesForm, Function(f) f.NotesGrid, note, "LinkDelete_LinkClicked", "Select count(*) from SuppCrDrNotes where Id = @p0", 12),
                BulkDelete(My.Forms.GstExpenseSearchForm, Function(f) f.ExpenseGrid, expense, "DeleteLink_LinkClicked", "Select count(*) from IndirectExpenses where Id = @p0", 12)
            }.Where(Function(x) x <> "").ToList()
            ' All failures are joined into one message, so one run reports every list that went
            ' wrong.
            Assert.True(failed.Count = 0, String.Join(Environment.NewLine, failed))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub ManageReturnsExportsAndDeletesAReturn()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 10D)
            Dim id = SavedReturn(supplier, item, "1", "10")
            Dim list = DirectCast(Open(program.Dashboard.SecondMenuItem2), PurchaseReturnSearchForm)
            Dialogs.Pump(1000)
            Assert.True(IO.File.Exists(ExportTo(Sub() list.ExportButton.PerformClick())))
            Using New Dialogs("Yes")
                ' The return's row is made current, and the delete then marks it Deleted rather
                ' than removing it.
                Pick(list.DataGridView, 10, id)
                list.DeleteMenuItem.PerformClick()
            End Using
            Assert.Equal(True, CBool(Scalar("Select Deleted from ProductPurchaseReturns where Id = @p0", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierDebitNoteSavesAndItsListExportsAndDeletesIt()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 15D)
            ' The list is opened with Show over the main window, and its Add New button opens the
            ' debit note window on top of it.
            Dim list = DirectCast(Opened(Sub() My.Forms.SearchDebitNotesForm.Show(program.Dashboard)), SearchDebitNotesForm)
            Dim note = DirectCast(Opened(Sub() list.AddNewButton.PerformClick()), SupplierDebitNoteForm)
            note.VendorComboBox.Text = supplier
            note.StateComboBox.Text = "Maharashtra"
            note.ItemTextBox.Text = item
            note.UomComboBox.Text = "Nos"
            note.QuantityBox.Text = "3"
            note.PurchasePriceBox.Text = "15"
            note.TotalPriceBox.Text = "45"
            note.AddItemButton.PerformClick()
            Using New Dialogs("Yes")
                note.SaveButton.PerformClick()
            End Using
            ' The new supplier has exactly one debit note, so its Id is found by supplier name and
            ' TranType.
            Dim id = CStr(Scalar("Select Id from SuppCrDrNotes where TranType = 'DEBIT NOTE' and SupplierName = @p0", supplier))
            Assert.Equal(45D, CDec(Scalar("Select TotalAmount from SuppCrDrNotes where Id = @p0", id)))
            ' After the note closes, the one-second pump gives the list time to settle before it
            ' is exported and the note deleted from it.
            note.Close()
            Dialogs.Pump(1000)
            Assert.True(IO.File.Exists(ExportTo(Sub() list.ExportExcelButton.PerformClick())))
            Using New Dialogs("Yes")
                Pick(list.NotesGrid, 12, id)
                list.DeleteMenuItem.PerformClick()
            End Using
            ' Notes deleted from this list leave no row behind, unlike bills, returns and
            ' suppliers, which keep theirs with Deleted set.
            Assert.Equal(0, CInt(Scalar("Select Count(*) from SuppCrDrNotes where Id = @p0", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierCreditNoteSavesAndItsListExportsAndDeletesIt()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 20D)
            Dim list = DirectCast(Open(program.Dashboard.TwentyFirstMenuItem2), frmsearchsuppcreditnote)
            Dim note = DirectCast(Opened(Sub() list.btnadd.PerformClick()), SupplierCreditNoteForm)
            note.VendorComboBox.Text = supplier
            note.StateComboBox.Text = "Maharashtra"
            note.ItemTextBox.Text = item
            note.UomComboBox.Text = "Nos"
            note.QuantityTextBox.Text = "2"
            note.PurchasePriceTextBox.Text = "20"
            note.TotalPriceTextBox.Text = "40"
            note.AddButton.PerformClick()
            Using New Dialogs("Yes")
                note.SaveButton.PerformClick()
            End Using
            Dim id = CStr(Scalar("Select Id from SuppCrDrNotes where TranType = 'CREDIT NOTE' and SupplierName = @p0", supplier))
            Assert.Equal(40D, CDec(Scalar("Select TotalAmount from SuppCrDrNotes where Id = @p0", id)))
            note.Close()
            Dialogs.Pump(1000)
            Assert.True(IO.File.Exists(ExportTo(Sub() list.btnexcel.PerformClick())))
            Using New Dialogs("Yes")
                Pick(list.DataGridView1, 12, id)
                list.DeleteToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(0, CInt(Scalar("Select Count(*) from SuppCrDrNotes where Id = @p0", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierCreditNoteTakesNoGstinFromTheSupplierPickedBefore()
        Dim first = Unique("Supplier"), second = Unique("Supplier"), item = Unique("Item")
        Try
            ' Only the first supplier is given a GSTIN, set through its Id; the second is inserted
            ' straight into SupplierRegister without one.
            Scalar("Update SupplierRegister set Gstin = '27ABCDE1234F1Z5' where Id = @p0", NewSupplier(first))
            Scalar("Insert into SupplierRegister (CompanyName, City, State, TaxState, ContactNo, Status, Deleted) values (@p0, 'Pune', 'Maharashtra', 'Maharashtra', '9876543210', 'ACTIVE', 0)", second)
            NewProduct(item, 20D)
            Dim list = DirectCast(Open(program.Dashboard.TwentyFirstMenuItem2), frmsearchsuppcreditnote)
            Dim note = DirectCast(Opened(Sub() list.btnadd.PerformClick()), SupplierCreditNoteForm)
            ' The first supplier is picked before the second, so a GSTIN that the first pick
            ' filled in would still be there when the note saves for the second.
            note.VendorComboBox.SelectedIndex = note.VendorComboBox.FindStringExact(first)
            note.VendorComboBox.SelectedIndex = note.VendorComboBox.FindStringExact(second)
            note.StateComboBox.Text = "Maharashtra"
            note.ItemTextBox.Text = item
            note.UomComboBox.Text = "Nos"
            note.QuantityTextBox.Text = "1"
            note.PurchasePriceTextBox.Text = "20"
            note.TotalPriceTextBox.Text = "20"
            note.AddButton.PerformClick()
            Using New Dialogs("Yes")
                note.SaveButton.PerformClick()
            End Using
            ' Coalesce turns a null GSTIN into '', so both a null and an empty value pass; CObj
            ' makes the comparison object to object.
            Assert.Equal(CObj(""), Scalar("Select Coalesce(GSTIN, '') from SuppCrDrNotes where TranType = 'CREDIT NOTE' and SupplierName = @p0", second))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub ManageSuppliersExportsAndDeletesASupplier()
        Try
            Dim id = NewSupplier(Unique("Supplier"))
            Dim list = DirectCast(Open(program.Dashboard.SixthMenuItem2), SupplierSearchForm)
            Dialogs.Pump(1000)
            ' The export button and grid are reached through their underscore-named fields, as
            ' this form declares them.
            Assert.True(IO.File.Exists(ExportTo(Sub() list._btnexcel.PerformClick())))
            Using New Dialogs("Yes")
                ' Column 8 of the supplier list holds the Id.
                Pick(list.DataGridView1, 8, id)
                list.DeleteToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(True, CBool(Scalar("Select Deleted from SupplierRegister where Id = @p0", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub ManageSuppliersSelectAllTicksEveryRowAgainAfterANewSearch()
        Try
            NewSupplier(Unique("Supplier"))
            Dim list = DirectCast(Open(program.Dashboard.SixthMenuItem2), SupplierSearchForm)
            Dialogs.Pump(1000)
            ' The box is ticked once before the search so that it may already be ticked when the
            ' search ends.
            list._chkselect.Checked = True
            list._btnsearch.PerformClick()
            Dialogs.Pump(1000)
            ' Setting Checked to True raises CheckedChanged only when it was False, so every row
            ' must end up ticked whatever state the search left the box in.
            list._chkselect.Checked = True
            Assert.True(list._chkselect.Checked)
            ' Cell 0 of each row is the tick column, and every row must read True.
            Assert.All(list.DataGridView1.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.True(CBool(r.Cells(0).Value)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub PaymentOutPaysASupplierWithItsVoucherAndAStaffMember()
        Dim supplier = Unique("Supplier"), staff = Unique("EMP").Replace(" ", "")
        Try
            Dim id = NewSupplier(supplier)
            ' The staff member's EmpId and EmpName are both set to the same unique code, which is
            ' then used as the staff combo's SelectedValue.
            Scalar("Insert into EmployeeRegister (EmpId, EmpName, Status, Deleted) values (@p0, @p0, 'ACTIVE', 0)", staff)
            Dim pay = DirectCast(Open(program.Dashboard.Button01), PaymentOutForm)
            ' The supplier is set both by its numeric Id as SelectedValue and by name as Text, so
            ' the box holds the supplier either way.
            pay.SupplierComboBox.SelectedValue = CInt(id)
            pay.SupplierComboBox.Text = supplier
            pay.AmountTextBox.Text = "700"
            Using New Dialogs("Yes")
                ' The Print button both saves the payment and opens its receipt in
                ' PrintPreviewForm (not PrintPreviewForm2), whose page count is checked below.
                pay.PrintButton.PerformClick()
                Dialogs.Pump(1500)
            End Using
            ' Supplier payments are booked with AccountType 'SUPPLIER' and the supplier Id; the
            ' staff payment below uses 'EMPLOYEE' and the staff code.
            Assert.Equal(700D, CDec(Scalar("Select Amount from PaymentRegister where AccountType = 'SUPPLIER' and AccountId = @p0", id)))
            Assert.True(My.Forms.PrintPreviewForm.PdfViewer.PageCount > 0)
            My.Forms.PrintPreviewForm.Close()
            pay.MainTabControl.SelectedTab = pay.StaffTabPage
            pay.StaffComboBox.SelectedValue = staff
            pay.StaffAmountTextBox.Text = "300"
            Using New Dialogs("Yes")
                pay.StaffSaveButton.PerformClick()
            End Using
            Assert.Equal(300D, CDec(Scalar("Select Amount from PaymentRegister where AccountType = 'EMPLOYEE' and AccountId = @p0", staff)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierAccountPaymentSavesEditsAndDeletes()
        Try
            ' SupplierForm leaves the Add Supplier window open on the saved supplier, whose Id is
            ' read from its _supplierId field.
            Dim account = SupplierForm(Unique("Supplier"))
            Dim id = account._supplierId
            account.MainTabControl.SelectedTab = account.AccountsTab
            ' The payment window is opened from the supplier's accounts tab, which is selected
            ' first.
            Dim pay = DirectCast(Opened(Sub() account.PaymentButton.PerformClick()), PaymentForm3)
            pay.AmountTextBox.Text = "250"
            Using New Dialogs("Yes")
                pay.SaveButton.PerformClick()
            End Using
            ' The pause lets the payment grid reload with the new payment before its row is looked
            ' up by Id in column 4.
            Dialogs.Pump(1000)
            Dim paymentId = CStr(Scalar("Select Id from PaymentRegister where AccountType = 'SUPPLIER' and AccountId = @p0", id))
            Invoke(pay, "PaymentGrid_CellClick", New DataGridViewCellEventArgs(1, Pick(pay.PaymentGrid, 4, paymentId)))
            ' Clicking the row by name chooses the payment for the edit menu item, which opens the
            ' edit window.
            Dim edit = DirectCast(Opened(Sub() pay.EditMenuItem.PerformClick()), PaymentEditForm2)
            edit.AmountTextBox.Text = "275"
            Using New Dialogs("Yes")
                edit.SaveButton.PerformClick()
            End Using
            Assert.Equal(275D, CDec(Scalar("Select Amount from PaymentRegister where Id = @p0", paymentId)))
            Dialogs.Pump(1000)
            Using New Dialogs("Yes")
                ' The row is clicked again after the reload that follows the edit, since that
                ' reload can leave no row chosen; the delete must then remove the payment
                ' entirely.
                Invoke(pay, "PaymentGrid_CellClick", New DataGridViewCellEventArgs(1, Pick(pay.PaymentGrid, 4, paymentId)))
                pay.DeleteMenuItem.PerformClick()
            End Using
            Assert.Equal(0, CInt(Scalar("Select Count(*) from PaymentRegister where Id = @p0", paymentId)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierAdjustmentSavesAndEdits()
        Try
            Dim account = SupplierForm(Unique("Supplier"))
            Dim id = account._supplierId
            account.MainTabControl.SelectedTab = account.AccountsTab
            Dim adjust = DirectCast(Opened(Sub() account.AdjustmentsButton.PerformClick()), SupplierAdjustmentForm)
            ' A debit adjustment of 90 is saved, then edited to 95 through the edit window opened
            ' from the recent grid's row (Id in column 4).
            adjust.DebitRadio.Checked = True
            adjust.AmountTextBox.Text = "90"
            Using New Dialogs("Yes")
                adjust.SaveButton.PerformClick()
            End Using
            Dialogs.Pump(1000)
            Dim adjustmentId = CStr(Scalar("Select Id from AccountAdjustments where AccountType = 'SUPPLIER' and AccountId = @p0", id))
            Assert.Equal(90D, CDec(Scalar("Select AdjAmt from AccountAdjustments where Id = @p0", adjustmentId)))
            Invoke(adjust, "RecentGrid_CellClick", New DataGridViewCellEventArgs(1, Pick(adjust.RecentGrid, 4, adjustmentId)))
            Dim edit = DirectCast(Opened(Sub() adjust.EditMenuItem.PerformClick()), SupplierAdjustmentEditForm)
            edit.AmountBox.Text = "95"
            Using New Dialogs("Yes")
                edit.SaveButton.PerformClick()
            End Using
            Assert.Equal(95D, CDec(Scalar("Select AdjAmt from AccountAdjustments where Id = @p0", adjustmentId)))
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierAdjustmentsClosedWhileTheyLoadCloseWhenTheLoadEnds()
        Try
            ' A supplier window is open on a new supplier when the adjustment window is shown and
            ' closed at once.
            SupplierForm(Unique("Supplier"))
            AssertClosesWhenTheLoadEnds(Function() My.Forms.SupplierAdjustmentForm)
        Finally
            CloseForms()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseReturnsReportFindsAReturnBySupplierAndExportsIt()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 12D)
            ' The saved return is the only one for this unique supplier, so a keyword search by
            ' supplier must give exactly one row, with the supplier in column 2.
            SavedReturn(supplier, item, "1", "12")
            Dim report = DirectCast(Open(program.Dashboard.PurchaseReturnsToolStripMenuItem), SearchPurchaseReturnsForm)
            report.TxtKeyword.Text = supplier
            report.BtnSearch.PerformClick()
            Dialogs.Pump(1000)
            Assert.Equal(1, report.DataGridView1.Rows.Count)
            Assert.Equal(supplier, CStr(report.DataGridView1.Rows(0).Cells(2).Value))
            ' The export link is raised through its handler with the link's first Link as the
            ' event's argument.
            Assert.True(IO.File.Exists(ExportTo(Sub() Invoke(report, "BtnExport_LinkClicked", New LinkLabelLinkClickedEventArgs(report.BtnExport.Links(0))))))
        Finally
            CloseForms()
        End Try
    End Sub

    ' ---- helpers ----
    Private Shared Function Unique(prefix As String) As String
        ' The prefix, a space, and the first 8 hex digits of a new GUID in upper case, for example
        ' "Item 9F04C21A".
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    Private Function Open(item As Object) As Form
        ' PerformClick is called late bound, so both menu items and buttons (Button01) can be
        ' passed in.
        Return Opened(Sub() item.PerformClick())
    End Function

    ''' <summary>Runs the action and returns the window it opens.</summary>
    Private Shared Function Opened(action As Action) As Form
        ' The windows open before the action are the baseline; the first form missing from it is
        ' the one returned, and the caller's DirectCast then checks its type.
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        action()
        ' Up to 30 rounds of 100 ms, about 3 seconds, before the search gives up and throws.
        For i = 1 To 30
            Dialogs.Pump(100)
            Dim shown = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not before.Contains(f))
            If shown IsNot Nothing Then Return shown
        Next
        Throw New InvalidOperationException("No window opened")
    End Function

    ''' <summary>Closes a window and waits until it is gone (a window closes later while its worker runs).</summary>
    Private Shared Sub Shut(form As Form)
        ' This Shut hides the module's Shut inside this class: it does not assert, and only waits
        ' up to about 3 seconds for the window to hide.
        form.Close()
        For i = 1 To 30
            Dialogs.Pump(100)
            If Not form.Visible Then Exit For
        Next
    End Sub

    Private Sub CloseForms()
        ' Yes is answered to any question that a closing window asks, such as whether to leave
        ' unsaved work.
        Using New Dialogs("Yes")
            For i = 1 To 30
                ' A window closed in its own Load is disposed but left in OpenForms under Mono.
                Dim others = Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso Not x.IsDisposed).Reverse().ToList()
                ' Windows are closed newest first, so a child closes before the window it was
                ' opened from.
                If others.Count = 0 Then Exit For
                ' The check comes before the close in the 30th round, so at most 29 rounds of
                ' closing run before the still-open windows are named in the error.
                If i = 30 Then Throw New InvalidOperationException("Still open: " & String.Join(", ", others.Select(Function(f) f.Name)))
                others.ForEach(Sub(f) f.Close())
                Dialogs.Pump(100)
            Next
        End Using
    End Sub

    ''' <summary>The pages of the document that the print preview window shows.</summary>
    Private Shared Function PreviewPages() As Integer
        ' PrintPreviewForm2 is the preview that the bill, list and return prints open; the payment
        ' receipt uses PrintPreviewForm instead.
        Return My.Forms.PrintPreviewForm2.PdfViewer.PageCount
    End Function

    ''' <summary>A supplier through the Add Supplier form's own Save; returns its Id.</summary>
    Private Function NewSupplier(name As String, Optional openingBalance As String = "") As String
        Dim form = SupplierForm(name, openingBalance)
        ' The supplier window is closed before the Id is looked up by company name, which must be
        ' unique, as Unique makes it.
        Shut(form)
        Return CStr(Scalar("Select Id from SupplierRegister where CompanyName = @p0", name))
    End Function

    ''' <summary>The Add Supplier form after its own Save, open on the new supplier.</summary>
    Private Function SupplierForm(name As String, Optional openingBalance As String = "") As AccountsForm
        Dim form = DirectCast(Open(program.Dashboard.FifthMenuItem2), AccountsForm)
        form.CompanyNameTextBox.Text = name
        form.CityTextBox.Text = "Pune"
        form.StateComboBox.Text = "Maharashtra"
        form.TaxStateComboBox.Text = "Maharashtra"
        form.ContactNumberTextBox.Text = "9876543210"
        ' An empty string means no opening balance; the Credit radio button decides the side of
        ' any balance given.
        form.OpeningBalanceTextBox.Text = openingBalance
        ' Credit is ticked for every supplier, which is why an opening balance appears as CrAmt.
        form.CreditRadioButton.Checked = True
        Using New Dialogs("Yes")
            form.SaveButton.PerformClick()
        End Using
        Return form
    End Function

    ''' <summary>An item of the product master (the inventory forms keep it).</summary>
    Private Shared Sub NewProduct(name As String, price As Decimal)
        ' The price is stored as both sale and purchase price; the tax rates are the text '0',
        ' unit is 'Nos' and serial tracking is off, and tests that need tax update the rates
        ' afterwards.
        Scalar("Insert into ProductMaster (ProductName, PrintName, ProductCode, UoM, SalePrice, PurchasePrice, IgstRate, CGSTRate, SGSTRate, Type, ProductType, ReorderingLevel, Deleted, Status, SerialTracking, InternalProduct) values (@p0, @p0, @p0, 'Nos', @p1, @p1, '0', '0', '0', 'Product', 'General', '5', 0, 1, 0, 0)", name, price)
    End Sub

    ''' <summary>A purchase bill saved through the bill form's own Save; returns its Id.</summary>
    Private Function SavedBill(supplier As String, item As String, qty As String, price As String) As String
        Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
        Dim billNo = FillBill(bill, supplier, item, qty, price)
        Using New Dialogs("Yes")
            bill.SaveButton.PerformClick()
        End Using
        ' The bill window is closed and allowed to finish before the Id is read, so the list that
        ' a caller opens next does not meet it.
        Shut(bill)
        Return CStr(Scalar("Select Id from ProductPurchases where PBillNo = @p0", billNo))
    End Function

    ''' <summary>A purchase order saved through the order form's own Save, with its payment filled by pay where given; returns its Id.</summary>
    Private Function SavedOrder(supplier As String, item As String, qty As String, price As String, Optional pay As Action(Of PurchaseOrderForm) = Nothing) As String
        Dim order = DirectCast(Open(program.Dashboard.ThirdMenuItem2), PurchaseOrderForm)
        order.VendorCombo.Text = supplier
        order.StateCombo.Text = "Maharashtra"
        order.ItemBox.Text = item
        order.UnitCombo.Text = "Nos"
        order.QuantityTextBox2.Text = qty
        order.PurchasePriceTextBox2.Text = price
        ' Val reads the typed numbers, for example Val("5") * Val("30") = 150, so the total box
        ' reads "150".
        order.TotalPriceTextBox2.Text = CStr(Val(qty) * Val(price))
        order.AddButton2.PerformClick()
        ' With no pay action the order is saved without any payment details.
        pay?.Invoke(order)
        Using New Dialogs("Yes")
            order.SaveButton2.PerformClick()
        End Using
        Shut(order)
        ' The highest Id for the supplier is the order just saved, so two orders saved in a row
        ' for one supplier get different Ids.
        Return CStr(Scalar("Select Max(Id) from PurchaseOrders where SupplierName = @p0", supplier))
    End Function

    ''' <summary>A purchase return saved through the return form's own Save; returns its Id.</summary>
    Private Function SavedReturn(supplier As String, item As String, qty As String, price As String) As String
        Dim form = DirectCast(Open(program.Dashboard.FirstMenuItem2), PurchaseReturnForm)
        form.VendorComboBox.Text = supplier
        form.StateCombo.Text = "Maharashtra"
        form.BillNoBox.Text = Unique("R")
        form.ItemBox.Text = item
        form.UnitCombo.Text = "Nos"
        form.QuantityBox.Text = qty
        form.PurchasePriceBox.Text = price
        form.TotalPriceBox.Text = CStr(Val(qty) * Val(price))
        form.AddButton.PerformClick()
        Using New Dialogs("Yes")
            form.SaveButton.PerformClick()
        End Using
        ' The bill number is read before Shut, while the window still holds it.
        Dim billNo = form.BillNoBox.Text
        Shut(form)
        Return CStr(Scalar("Select Id from ProductPurchaseReturns where RBillNo = @p0", billNo))
    End Function

    ''' <summary>Makes the grid row whose cell in the column holds the value the current one, as a click does; returns its index.</summary>
    Private Shared Function Pick(grid As DataGridView, column As Integer, value As String) As Integer
        ' Cells are compared as text, so an Id must be given in the same form the grid shows it.
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(column).Value) = value)
        ' The error lists every row's cells, so a failed lookup shows what the grid held.
        If row Is Nothing Then Throw New Exception(value & " not in: " & String.Join("|", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))))
        ' The first visible cell is used because a hidden cell cannot be made current.
        grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        Return row.Index
    End Function

    ''' <summary>Runs a form's own event handler, as the event it handles does.</summary>
    Private Shared Sub Invoke(form As Form, handler As String, e As EventArgs)
        ' Only non-public instance methods are searched, and the form is passed as the sender; a
        ' Nothing argument is replaced with EventArgs.Empty.
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Presses an export button and answers the save dialog with a new file; returns the file's path.</summary>
    Private Shared Function ExportTo(press As Action) As String
        ' A new temporary .xlsx path is used each time, so an existing file cannot make the
        ' caller's File.Exists check pass.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               ' Only a modal window whose private "owner" field holds a
                               ' FileDialog is answered; any other window is passed over on each
                               ' tick.
                               Dim owner = TryCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), FileDialog)
                               If owner Is Nothing Then Return
                               Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
                               ' The path is typed into the dialog's file name box and its save
                               ' button pressed, through the dialog's own private fields, as a
                               ' user would.
                               DirectCast(field("fileNameComboBox"), ComboBox).Text = path
                               DirectCast(field("openSaveButton"), Button).PerformClick()
                           End Sub
            press()
        End Using
        Return path
    End Function

    ''' <summary>Supplier, place of supply, bill number and one line, as the user enters them; returns the bill number.</summary>
    Private Shared Function FillBill(bill As PurchaseEntryForm, supplier As String, item As String, qty As String, price As String) As String
        ' The supplier and state are written again on each call, so calling this twice on one bill
        ' only adds a second line and replaces the bill number.
        bill.VendorComboBox.Text = supplier
        bill.StateComboBox.Text = "Maharashtra"
        bill.BillNoBox.Text = Unique("B")
        bill.ItemNameBox.Text = item
        bill.UnitComboBox.Text = "Nos"
        bill.QuantityBox.Text = qty
        bill.PurchasePriceBox.Text = price
        ' The total is qty times price through Val, for example "1" and "10.03" give "10.03", and
        ' this total is what the line adds to the bill.
        bill.TotalPriceBox.Text = CStr(Val(qty) * Val(price))
        bill.AddButton.PerformClick()
        Return bill.BillNoBox.Text
    End Function
End Class
