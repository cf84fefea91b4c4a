' Exercises the quotation, proforma invoice and delivery note forms and the sales search lists
' through their controls, through private handlers called by reflection and through hooks on modal
' windows, then checks the stored rows with Scalar queries. Document tests build their source with
' NewQuotation, NewProforma or NewDeliveryNote, each for a guest client named after a fresh
' product. Each builder then runs a finish action that edits, prints or saves inside a Dialogs
' scope. List tests locate rows with FindRow and ClickRow, which wait for the list's rows to
' appear. Tests covering several lists collect failure texts and assert once, and each test ends
' in CloseAll so the form lookups find exactly one form of each type.
Imports System.Reflection

<Collection("Program")>
Public Class SalesDocs1Tests
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub SalesListsClosedWhileTheyLoadCloseWhenTheLoadEnds()
        ' Each list is passed as a function because My.Forms creates a new default instance once
        ' the previous one is disposed, so reading it later yields a live form.
        AssertClosesWhenTheLoadEnds(Function() My.Forms.DeliveryNoteSearchForm, Function() My.Forms.ProformaInvoiceSearchForm, Function() My.Forms.SearchQuotationForm)
    End Sub

    <Fact>
    Public Sub QuotationFromTheMenuIsSavedAndPrinted()
        Try
            Dim item = NewProduct()
            Dim client = NewQuotation(item, Sub(f)
                                                ' Editing the first line to quantity 3 at the rate
                                                ' of 100 makes the stored subtotal and the TOTAL
                                                ' AMOUNT row 3 × 100 = 300.
                                                EditFirstLine(Of QuotationParticularsEditForm)(f.DataGridView1, "3")
                                                f.PrintButton.PerformClick()
                                            End Sub)
            AssertPreviewed()
            Assert.Equal(300D, CDec(Scalar("Select SubTotalAmount from QuotationRegister where ClientName = @p0", client)))
            Assert.Equal("3", Scalar("Select p.Qty from QuotationParticulars p join QuotationRegister r on p.QuotTranId = r.Id where r.ClientName = @p0", client))
            Assert.Equal(300D, CDec(Scalar("Select s.TotalAmount from QuotationSubTotals s join QuotationRegister r on s.QuotationTranId = r.Id where r.ClientName = @p0 and s.TotalName = 'TOTAL AMOUNT'", client)))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub QuotationSaveIsRefusedWithoutAClientItemsOrAKnownState()
        Try
            ' A random eight-character client name lets the final count prove that none of the
            ' attempts was saved.
            Dim client = "Refused " & Guid.NewGuid().ToString("N").Substring(0, 8)
            Dim form = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
            form.RbGuest.Checked = True
            form.CmbState.Text = "Assam"
            Using dlg As New Dialogs("Yes")
                form.SaveButton.PerformClick()
                ' With no client, the first save shows only the client error icon. The alert check
                ' below expects no User Alert from this attempt.
                Assert.True(form.ErrorClient.Visible)
                form.TxtClient.Text = client
                ' The client is now set but there is no item, so this save must raise the
                ' missing-item alert.
                form.SaveButton.PerformClick()
                AddLine(form.ItemBox, form.UnitOfMeasureCombo, form.QuantityBox, form.SalePriceBox, form.BtnAdd, NewProduct(), "1", "100")
                ' A state text that is not in the list must raise the place-of-supply alert, even
                ' though a line is now present.
                form.CmbState.Text = "Nowhere"
                form.SaveButton.PerformClick()
                Dialogs.Pump(100)
                ' Only messages that start with User Alert are compared, in the order they were
                ' shown, so other prompts answered by the scope do not affect the check.
                Assert.Equal({"User Alert: Please add atleast one item in quotation!!", "User Alert: Invalid Place of Supply (State)!!"}, dlg.Shown.Where(Function(m) m.StartsWith("User Alert")))
            End Using
            Assert.Equal("0", Scalar("Select count(*) from QuotationRegister where ClientName = @p0", client))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub QuotationListEditsPrintsClosesExportsAndDeletesAQuotation()
        Try
            Dim item = NewProduct()
            Dim client = NewQuotation(item, Sub(f) f.SaveButton.PerformClick())
            Dim search = Open(Of SearchQuotationForm)(program.Dashboard.MenuItem332)
            ClickRow(search.QuotationGrid, client, search.ItemContextMenu)
            ' Details reopens the saved quotation in a QuotationForm, which must be the only one
            ' open.
            search.DetailsMenuItem.PerformClick()
            Dim form = Application.OpenForms.OfType(Of QuotationForm)().Single()
            ' Adds 1 × 50 to the existing 2 × 100, so the saved subtotal becomes 200 + 50 = 250. A
            ' count of 1 shows that the save updated the quotation rather than adding a second
            ' one.
            AddLine(form.ItemBox, form.UnitOfMeasureCombo, form.QuantityBox, form.SalePriceBox, form.BtnAdd, item, "1", "50")
            Using New Dialogs("Yes")
                form.SaveButton.PerformClick()
            End Using
            Assert.Equal("1", Scalar("Select count(*) from QuotationRegister where ClientName = @p0", client))
            Assert.Equal(250D, CDec(Scalar("Select SubTotalAmount from QuotationRegister where ClientName = @p0", client)))
            ' ClickRow is repeated before each menu command, as a user picks the row again.
            ClickRow(search.QuotationGrid, client, search.ItemContextMenu)
            search.PrintMenuItem.PerformClick()
            AssertPreviewed()
            Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Close()
            Using dlg As New Dialogs("Yes")
                ClickRow(search.QuotationGrid, client, search.ItemContextMenu)
                search.MarkClosedMenuItem.PerformClick()
                Assert.Equal("True", Scalar("Select isClosed from QuotationRegister where ClientName = @p0", client))
                Dim file = IO.Path.Combine(IO.Path.GetTempPath(), client & ".xlsx")
                ' The Excel export opens a Save As window. The one-shot handler fills it with a
                ' temp file named after the client, and the file's existence shows the export
                ' wrote it.
                dlg.OnDialog = Once(Of Form)(Sub(f) SaveAs(f, file))
                search.ExcelButton.PerformClick()
                Assert.True(IO.File.Exists(file))
                ' The handler is cleared, so the windows raised by the delete are left to the
                ' scope alone.
                dlg.OnDialog = Nothing
                ClickRow(search.QuotationGrid, client, search.ItemContextMenu)
                search.DeleteMenuItem.PerformClick()
                Assert.Equal("0", Scalar("Select count(*) from QuotationRegister where ClientName = @p0", client))
            End Using
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub QuotationListConvertsAQuotationIntoAProformaInvoice()
        Try
            Dim client = NewQuotation(NewProduct(), Sub(f) f.SaveButton.PerformClick())
            Dim search = Open(Of SearchQuotationForm)(program.Dashboard.MenuItem332)
            ClickRow(search.QuotationGrid, client, search.ItemContextMenu)
            ' Converting opens a ProformaInvoiceForm holding the quotation's single line. Saving
            ' it stores a proforma under the same client with subtotal 2 × 100 = 200.
            search.ConvertProformaMenuItem.PerformClick()
            Dim proforma = Application.OpenForms.OfType(Of ProformaInvoiceForm)().Single()
            Assert.Equal(1, proforma.ItemsGrid.RowCount)
            Using New Dialogs("Yes")
                proforma.SaveButton.PerformClick()
            End Using
            Assert.Equal(200D, CDec(Scalar("Select SubTotalAmount from PerformaInvoiceRegister where ClientName = @p0", client)))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SalesListsBulkDeleteAsksThePasscodeOnceAndDeletesEveryTickedRow()
        ' The tag makes the inserted client names unique to this run, for example "Order Bulk "
        ' followed by eight hex digits.
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim quote = NewQuotation(NewProduct(), Sub(f) f.SaveButton.PerformClick())
        Dim proforma = NewProforma(NewProduct(), Sub(f) f.SaveButton.PerformClick())
        CloseAll()
        Dim name = Function(kind As String) kind & " Bulk " & tag
        ' Lists without a builder here get their rows inserted directly. Each row is dated today,
        ' uses the client name as its number and is stored with Deleted 0.
        Scalar("Insert into SaleOrderRegister (OrderType, OrderNo, TranDate, ClientName, TotalAmount, isClosed, Deleted) values ('GST', @p1, @p0, @p1, 100, 0, 0)", Now.Date, name("Order"))
        Scalar("Insert into CreditNotes (NoteType, NoteNo, TranDate, ClientName, TotalAmount, Deleted) values ('GST', @p1, @p0, @p1, 100, 0)", Now.Date, name("Credit"))
        Scalar("Insert into DebitNotes (NoteType, NoteNo, TranDate, ClientName, TotalAmount, Deleted) values ('GST', @p1, @p0, @p1, 100, 0)", Now.Date, name("Debit"))
        Scalar("Insert into SaleReturns (ReturnType, ReturnNo, TranDate, ClientName, TotalAmount, Deleted) values ('GST', @p1, @p0, @p1, 100, 0)", Now.Date, name("Return"))
        Scalar("Insert into TableReservation (BookingDate, BookingTime, ClientName, ContactNo, PAX, SpecialNotes, Status, Deleted) values (@p0, '19:30', @p1, '12345', '2', '', 'PENDING', 0)", Now.Date, name("Table"))
        Scalar("Insert into LoanRegister (TranDate, ContactNo, ClientName, ClientId, LoanId, LoanAcName, LoanAmount, NoofEMI, MonthlyEMI, Status, Deleted) values (@p0, '9876500040', @p1, '0', '940', 'Car Loan', 500, 1, 500, 'PENDING', 0)", Now.Date, name("Loan"))
        ' Each BulkDelete call returns an empty string on success or a failure text. The checks
        ' for sale returns and reservations count only rows with Deleted = 0, so a row flagged as
        ' deleted counts as removed there. Credit notes and loans use differently named delete
        ' handlers.
        Dim failed = {
            BulkDelete(My.Forms.SearchQuotationForm, Function(f) f.QuotationGrid, quote, "DeleteLink_LinkClicked", "Select count(*) from QuotationRegister where ClientName = @p0"),
            BulkDelete(My.Forms.ProformaInvoiceSearchForm, Function(f) f.InvoiceGrid, proforma, "DeleteLink_LinkClicked", "Select count(*) from PerformaInvoiceRegister where ClientName = @p0"),
            BulkDelete(My.Forms.SaleOrderSearchForm, Function(f) f.OrdersGrid, name("Order"), "DeleteLink_LinkClicked", "Select count(*) from SaleOrderRegister where ClientName = @p0"),
            BulkDelete(My.Forms.CreditNoteSearchForm, Function(f) f.ResultGrid, name("Credit"), "deletequotation_LinkClicked", "Select count(*) from CreditNotes where ClientName = @p0"),
            BulkDelete(My.Forms.SearchDebitNoteForm, Function(f) f.NotesGrid, name("Debit"), "DeleteLink_LinkClicked", "Select count(*) from DebitNotes where ClientName = @p0"),
            BulkDelete(My.Forms.SearchSaleReturnsForm, Function(f) f.ReturnsGrid, name("Return"), "DeleteLink_LinkClicked", "Select count(*) from SaleReturns where ClientName = @p0 and Deleted = 0"),
            BulkDelete(My.Forms.ReservationSearchForm, Function(f) f.ReservationGrid, name("Table"), "DeleteLink_LinkClicked", "Select count(*) from TableReservation where ClientName = @p0 and Deleted = 0"),
            BulkDelete(My.Forms.SearchCustomerLoansForm, Function(f) f.DataGridView1, name("Loan"), "LinkDelete_LinkClicked", "Select count(*) from LoanRegister where ClientName = @p0")
        }.Where(Function(x) x <> "").ToList()
        ' Every list is tried before the assertion, so the message names each failing list, one
        ' per line.
        Assert.True(failed.Count = 0, String.Join(Environment.NewLine, failed))
    End Sub

    <Fact>
    Public Sub SalesListsSelectAllTicksEveryRowAgainAfterANewSearch()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim quote = NewQuotation(NewProduct(), Sub(f) f.SaveButton.PerformClick())
        Dim proforma = NewProforma(NewProduct(), Sub(f) f.SaveButton.PerformClick())
        Dim challan = NewDeliveryNote(NewProduct(), Sub(f) f.SaveButton.PerformClick())
        CloseAll()
        Dim name = Function(kind As String) kind & " Tick " & tag
        Scalar("Insert into SaleOrderRegister (OrderType, OrderNo, TranDate, ClientName, TotalAmount, isClosed, Deleted) values ('GST', @p1, @p0, @p1, 100, 0, 0)", Now.Date, name("Order"))
        Scalar("Insert into CreditNotes (NoteType, NoteNo, TranDate, ClientName, TotalAmount, Deleted) values ('GST', @p1, @p0, @p1, 100, 0)", Now.Date, name("Credit"))
        Scalar("Insert into SaleReturns (ReturnType, ReturnNo, TranDate, ClientName, TotalAmount, Deleted) values ('GST', @p1, @p0, @p1, 100, 0)", Now.Date, name("Return"))
        Scalar("Insert into LoanRegister (TranDate, ContactNo, ClientName, ClientId, LoanId, LoanAcName, LoanAmount, NoofEMI, MonthlyEMI, Status, Deleted) values (@p0, '9876500041', @p1, '0', '941', 'Car Loan', 500, 1, 500, 'PENDING', 0)", Now.Date, name("Loan"))
        ' SelectAllAgain takes selectors for the grid, the select-all box and the search button
        ' because each form names them differently; the loans list uses chkselect and btnsearch.
        Dim failed = {
            SelectAllAgain(My.Forms.SearchQuotationForm, Function(f) f.QuotationGrid, Function(f) f.SelectAllCheckBox, Function(f) f.SearchButton, quote),
            SelectAllAgain(My.Forms.ProformaInvoiceSearchForm, Function(f) f.InvoiceGrid, Function(f) f.SelectAllCheckBox, Function(f) f.SearchButton, proforma),
            SelectAllAgain(My.Forms.SaleOrderSearchForm, Function(f) f.OrdersGrid, Function(f) f.SelectAllCheckBox, Function(f) f.SearchButton, name("Order")),
            SelectAllAgain(My.Forms.DeliveryNoteSearchForm, Function(f) f.DeliveryGrid, Function(f) f.SelectCheckBox, Function(f) f.SearchButton, challan),
            SelectAllAgain(My.Forms.CreditNoteSearchForm, Function(f) f.ResultGrid, Function(f) f.SelectAllCheckBox, Function(f) f.SearchButton, name("Credit")),
            SelectAllAgain(My.Forms.SearchSaleReturnsForm, Function(f) f.ReturnsGrid, Function(f) f.SelectAllCheckBox, Function(f) f.SearchButton, name("Return")),
            SelectAllAgain(My.Forms.SearchCustomerLoansForm, Function(f) f.DataGridView1, Function(f) f.chkselect, Function(f) f.btnsearch, name("Loan"))
        }.Where(Function(x) x <> "").ToList()
        Assert.True(failed.Count = 0, String.Join(Environment.NewLine, failed))
    End Sub

    ''' <summary>
    ''' Shows the list, ticks its select-all box, runs a new search and ticks the box again, as the user does; gives what
    ''' went wrong, or nothing when the box stays ticked with every row; closes the list.
    ''' </summary>
    Private Shared Function SelectAllAgain(Of T As Form)(list As T, grid As Func(Of T, DataGridView), box As Func(Of T, CheckBox), search As Func(Of T, Button), key As String) As String
        Using New Dialogs("Yes")
            list.Show(My.Forms.DashboardForm)
            For Each pass In {1, 2}
                ' Each pass waits for the list's loads and then for the key row, so the second
                ' pass works on the rows the new search brought back.
                WaitForLoads(list)
                Dim row = FindRow(grid(list), key)
                ' The current cell moves to the first visible cell after the tick column, as a
                ' click on the row's text leaves it.
                grid(list).CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.ColumnIndex > 0 AndAlso c.Visible)
                box(list).Checked = True
                ' Only the first pass searches; the second pass ticks the box on the reloaded
                ' rows.
                If pass = 1 Then search(list).PerformClick()
            Next
            ' Success needs the box still ticked and column 0 true on every row. CBool of an empty
            ' cell gives False, so a single unticked row fails the check. The failure text names
            ' the list and the box's final state.
            Dim result = If(box(list).Checked AndAlso grid(list).Rows.Cast(Of DataGridViewRow)().All(Function(r) CBool(r.Cells(0).Value)), "", list.Name & ": select-all after a new search leaves the box " & box(list).Checked)
            Shut(list)
            Return result
        End Using
    End Function

    <Fact>
    Public Sub RecurringInvoiceIsSetAndResetOnAQuotation()
        Try
            Dim client = NewQuotation(NewProduct(), Sub(f) f.SaveButton.PerformClick())
            Dim search = Open(Of SearchQuotationForm)(program.Dashboard.MenuItem332)
            ClickRow(search.QuotationGrid, client, search.ItemContextMenu)
            search.DetailsMenuItem.PerformClick()
            Dim form = Application.OpenForms.OfType(Of QuotationForm)().Single()
            Using dlg As New Dialogs("Yes")
                ' Clicking Recurring opens RecurringSettingForm. The one-shot handler, posted to
                ' that window's loop, sets 30 days and applies, after which the click returns and
                ' the stored flags can be read.
                dlg.OnDialog = Once(Of RecurringSettingForm)(Sub(f)
                                                                 f.AfterDaysTextBox.Text = "30"
                                                                 f.ApplyButton.PerformClick()
                                                             End Sub)
                form.RecurringButton.PerformClick()
                Assert.Equal("True", Scalar("Select isRecurring from QuotationRegister where ClientName = @p0", client))
                Assert.Equal("30", Scalar("Select DueFreq from QuotationRegister where ClientName = @p0", client))
                ' A new Once handler is needed because the first one has already fired. This one
                ' calls the private deactivate handler with no sender and no args.
                dlg.OnDialog = Once(Of RecurringSettingForm)(Sub(f) Run(f, "DeactivateLink_LinkClicked", Nothing, Nothing))
                form.RecurringButton.PerformClick()
                Assert.Equal("False", Scalar("Select isRecurring from QuotationRegister where ClientName = @p0", client))
            End Using
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub RecurringInvoiceOnTheThirtyFirstIsMadeInAShorterMonth()
        Try
            Dim client = NewQuotation(NewProduct(), Sub(f) f.SaveButton.PerformClick())
            ' The due day is the 31st, starting from January 31 of last year. One invoice must be
            ' made and RecurringDate must move by AddMonths(1), which clamps to the last day of
            ' February (28 or 29).
            Dim due As New Date(Now.Year - 1, 1, 31)
            Scalar("Update QuotationRegister set isRecurring = 1, DueType = 'On Selected Day', DueFreq = '31', RecurringDate = @p1 where ClientName = @p0", client, due)
            InvoiceService.ProcessRecurringQuotations()
            Assert.Equal("1", Scalar("Select count(*) from SaleInvoices where ClientName = @p0", client))
            Assert.Equal(due.AddMonths(1), CDate(Scalar("Select RecurringDate from QuotationRegister where ClientName = @p0", client)))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryNoteFromTheMenuIsSavedAndPrinted()
        Try
            Dim client = NewDeliveryNote(NewProduct(), Sub(f)
                                                           ' Editing the first line to 3 at the rate of 100
                                                           ' gives a stored subtotal of 300 and a particulars
                                                           ' quantity of "3".
                                                           EditFirstLine(Of EditDeliveryChallanParticularsForm)(f.FirstGrid, "3")
                                                           f.PrintButton.PerformClick()
                                                       End Sub)
            AssertPreviewed()
            Assert.Equal(300D, CDec(Scalar("Select SubTotalAmount from DeliveryNoteRegister where ClientName = @p0", client)))
            Assert.Equal("3", Scalar("Select p.Qty from DeliveryNoteParticulars p join DeliveryNoteRegister r on p.NoteTranId = r.Id where r.ClientName = @p0", client))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryNoteListPrintsExportsAndDeletesANote()
        Try
            Dim item = NewProduct()
            Dim client = NewDeliveryNote(item, Sub(f) f.SaveButton.PerformClick())
            Dim search = Open(Of DeliveryNoteSearchForm)(program.Dashboard.MenuItem38)
            ClickRow(search.DeliveryGrid, client, search.GridContextMenu)
            search.PrintMenuItem.PerformClick()
            AssertPreviewed()
            Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Close()
            Using dlg As New Dialogs("Yes")
                Dim file = IO.Path.Combine(IO.Path.GetTempPath(), client & ".xlsx")
                dlg.OnDialog = Once(Of Form)(Sub(f) SaveAs(f, file))
                search.ExcelButton.PerformClick()
                Assert.True(IO.File.Exists(file))
                dlg.OnDialog = Nothing
                ClickRow(search.DeliveryGrid, client, search.GridContextMenu)
                ' The delete must show a message naming the client as "issued to '…'" and must
                ' remove the note's row.
                search.DeleteMenuItem.PerformClick()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("issued to '" & client & "'"))
                Assert.Equal("0", Scalar("Select count(*) from DeliveryNoteRegister where ClientName = @p0", client))
            End Using
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryNoteStoresNoRoundOffOnceItsTotalIsWhole()
        ' The dashboard's round-off setting is saved, forced on, and restored in Finally, so later
        ' tests see it unchanged.
        Dim roundOff = program.Dashboard.RoundOffTotalBillAmount
        program.Dashboard.RoundOffTotalBillAmount = True
        Try
            Dim item = NewProduct()
            Dim form = Open(Of DeliveryNoteForm)(program.Dashboard.MenuItem37)
            form.GuestRadio.Checked = True
            form.ClientTextBox.Text = "Challan " & item
            form.StateComboBox.Text = "Assam"
            ' One unit at 10.5, edited to quantity 2, gives 2 × 10.5 = 21, a whole total. No
            ' RoundOff may therefore be stored, and a NULL reads back through Convert.ToString as
            ' the empty string the check expects.
            AddLine(form.ItemTextBox, form.UnitComboBox, form.QtyTextBox, form.SalePriceTextBox, form.AddButton, item, "1", "10.5")
            EditFirstLine(Of EditDeliveryChallanParticularsForm)(form.FirstGrid, "2")
            Using New Dialogs("Yes")
                form.SaveButton.PerformClick()
            End Using
            Assert.Equal(21D, CDec(Scalar("Select TotalAmount from DeliveryNoteRegister where ClientName = @p0", "Challan " & item)))
            Assert.Equal("", Convert.ToString(Scalar("Select RoundOff from DeliveryNoteRegister where ClientName = @p0", "Challan " & item)))
        Finally
            program.Dashboard.RoundOffTotalBillAmount = roundOff
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryNoteAddsUpLinesEnteredInTheSecondUnit()
        ' Both settings are saved here and restored in Finally. DecimalQuantityEnabled is switched
        ' off for the test.
        Dim units = Defaults.ShowLogo, decimals = program.Dashboard.DecimalQuantityEnabled
        Defaults.ShowLogo = True : program.Dashboard.DecimalQuantityEnabled = False
        Try
            Dim item = NewProduct()
            ' The item is now sold by the BOX, with PCS as its second unit at 12 per box.
            Scalar("Update ProductMaster set UoM = 'BOX', SecondUnit = 'PCS', ConvFactor = 12 where ProductName = @p0", item)
            Dim form = Open(Of DeliveryNoteForm)(program.Dashboard.MenuItem37)
            ' The same line is entered twice using the second entry of the unit list: 6 + 6 = 12
            ' PCS, which at 12 per BOX must add up to one line of quantity 1.
            For i = 1 To 2
                form.ItemTextBox.Text = item
                ' CommitSearchText is called through reflection so the typed name is committed
                ' before the unit is picked.
                Run(form, "CommitSearchText")
                form.UnitComboBox.SelectedIndex = 1
                form.QtyTextBox.Text = "6"
                form.SalePriceTextBox.Text = "10"
                form.AddButton.PerformClick()
            Next
            Assert.Equal(1D, CDec(form._itemsTable.Rows(0)("Qty")))
        Finally
            Defaults.ShowLogo = units : program.Dashboard.DecimalQuantityEnabled = decimals
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub QuotationMarginViewShowsTheProfitOverCost()
        Try
            Dim form = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
            AddLine(form.ItemBox, form.UnitOfMeasureCombo, form.QuantityBox, form.SalePriceBox, form.BtnAdd, NewProduct(), "2", "100")
            Dim profit As String = Nothing
            Using dlg As New Dialogs("Yes")
                dlg.OnDialog = Once(Of ProfitabilityForm)(Sub(f)
                                                              ' Pumping inside the window gives it time to fill
                                                              ' its total before the label is read.
                                                              Dialogs.Pump(1500)
                                                              profit = f.TotalLabel.Text
                                                              f.Close()
                                                          End Sub)
                form.ProfitButton.PerformClick()
            End Using
            ' A sale of 2 × 100 = 200 against a cost of 2 × 60 = 120 leaves 80, and 80 / 120 =
            ' 66.67 %. The margin is therefore taken over cost; over the 200 sale it would be 40
            ' %.
            Assert.EndsWith(" 80.00 (66.67 %)", profit)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ProformaInvoiceFromTheMenuIsSavedAndPrinted()
        Try
            Dim client = NewProforma(NewProduct(), Sub(f)
                                                       EditFirstLine(Of ProformaParticularForm)(f.ItemsGrid, "3")
                                                       f.PrintButton.PerformClick()
                                                   End Sub)
            AssertPreviewed()
            Assert.Equal(300D, CDec(Scalar("Select SubTotalAmount from PerformaInvoiceRegister where ClientName = @p0", client)))
            Assert.Equal("3", Scalar("Select p.Qty from PerformaInvParticulars p join PerformaInvoiceRegister r on p.PInvTranId = r.Id where r.ClientName = @p0", client))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub QuotationLineWithAPriceOfOnlyAPointIsRefusedByItsEditor()
        Try
            Dim client = NewQuotation(NewProduct(), Sub(f)
                                                        ' A price of just "." must show the editor's price
                                                        ' error icon. The editor is closed without saving,
                                                        ' so the stored line keeps quantity 2 instead of 3.
                                                        Dim editor = EditFirstLine(Of QuotationParticularsEditForm)(f.DataGridView1, "3", ".")
                                                        Assert.True(editor.SalePriceErrorIcon.Visible)
                                                        editor.Close()
                                                        f.SaveButton.PerformClick()
                                                    End Sub)
            Assert.Equal("2", Scalar("Select p.Qty from QuotationParticulars p join QuotationRegister r on p.QuotTranId = r.Id where r.ClientName = @p0", client))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ProformaSavesTheShippingAmountLastTypedAtANilShippingTax()
        Try
            Dim client = NewProforma(NewProduct(), Sub(f)
                                                       ' Shipping of 50 is typed, the tax is set to 0, and
                                                       ' then 80 is typed. The stored amount must be the
                                                       ' last one typed, 80, not the value that was current
                                                       ' when the tax was picked.
                                                       f.TypeComboBox.SelectedIndex = 1
                                                       f.ShippingCheckBox.Checked = True
                                                       f.ShippingAmountTextBox.Text = "50"
                                                       f.ShippingTaxComboBox.Text = "0"
                                                       f.ShippingAmountTextBox.Text = "80"
                                                       f.SaveButton.PerformClick()
                                                   End Sub)
            Assert.Equal(80D, CDec(Scalar("Select ShippingAmt from PerformaInvoiceRegister where ClientName = @p0", client)))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ProformaAddsUpLinesEnteredInTheSecondUnit()
        Dim units = Defaults.ShowLogo, decimals = program.Dashboard.DecimalQuantityEnabled
        Defaults.ShowLogo = True : program.Dashboard.DecimalQuantityEnabled = False
        Try
            Dim item = NewProduct()
            Scalar("Update ProductMaster set UoM = 'BOX', SecondUnit = 'PCS', ConvFactor = 12 where ProductName = @p0", item)
            Dim form = Open(Of ProformaInvoiceForm)(program.Dashboard.MenuItem39)
            For i = 1 To 2
                form.ItemTextBox.Text = item
                ' LoadProductByName is called through reflection so the product and its units are
                ' loaded before the second unit is picked.
                Run(form, "LoadProductByName", item)
                form.UomComboBox.SelectedIndex = 1
                form.QuantityTextBox.Text = "6"
                form.SalePriceTextBox.Text = "10"
                form.AddButton.PerformClick()
            Next
            ' Both entries must merge into one row of dtCloneTable: 12 PCS at 12 per BOX gives
            ' quantity 1.
            Assert.Equal(1, form.dtCloneTable.Rows.Count)
            Assert.Equal(1D, CDec(form.dtCloneTable.Rows(0)("Qty")))
        Finally
            Defaults.ShowLogo = units : program.Dashboard.DecimalQuantityEnabled = decimals
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SerialPickedFromTheChooserLeavesTheSuggestionListShutOnTheNextItemCode()
        Dim item = NewProduct()
        Dim id = Scalar("Select Id from ProductMaster where ProductName = @p0", item)
        ' A five-digit code is drawn until no product holds it, then given to the new item, so the
        ' code lookup can match only this product.
        Dim productCode = New Random().Next(10000, 99999).ToString()
        Do While Scalar("Select Count(*) from ProductMaster where ProductCode = @p0", productCode) <> "0"
            productCode = New Random().Next(10000, 99999).ToString()
        Loop
        Scalar("Update ProductMaster set ProductCode = @p1 where Id = @p0", id, productCode)
        Dim serial = "SN" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' A stock serial tied to the product lets each form load the product by the serial's id.
        Scalar("Insert into StockSerials (SerialNo, ProductId, AccountType, AccountId, SalePrice, Deleted) values (@p0, @p1, 'PURCHASE', '1', 150, 0)", serial, id)
        Dim serialId = Scalar("Select Id from StockSerials where SerialNo = @p0", serial)
        Try
            ' A serial picked from the chooser, then an item code: the item code's fill of the item box must not open
            ' its suggestions.
            Using dlg As New Dialogs("Yes")
                Dim note = Open(Of DeliveryNoteForm)(program.Dashboard.MenuItem37)
                ' Loading by serial id through reflection fills the item box with the product
                ' name, as a pick from the chooser does.
                Run(note, "LoadProduct", serialId)
                Assert.Equal(item, note.ItemTextBox.Text)
                note.CodeRadio.Checked = True
                note.CodeTextBox.Text = productCode
                ' Enter is raised through the protected OnKeyDown so the code box's KeyDown
                ' handlers run. The assertion messages carry the item box text and every dialog
                ' shown, to explain a failure.
                Raise(note.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(item = note.ItemTextBox.Text, "delivery note: " & note.ItemTextBox.Text & " | " & String.Join(" | ", dlg.Shown))
                Assert.False(note.ItemsListBox.Visible, "delivery note")
            End Using
            ' The delivery note form is closed before the proforma half starts.
            CloseAll()
            Using dlg As New Dialogs("Yes")
                Dim proforma = Open(Of ProformaInvoiceForm)(program.Dashboard.MenuItem39)
                Run(proforma, "LoadProductBySerial", serialId)
                Assert.Equal(item, proforma.ItemTextBox.Text)
                proforma.CodeRadioButton.Checked = True
                proforma.CodeTextBox.Text = productCode
                Raise(proforma.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(item = proforma.ItemTextBox.Text, "proforma: " & proforma.ItemTextBox.Text & " | " & String.Join(" | ", dlg.Shown))
                Assert.False(proforma.ItemsListBox.Visible, "proforma")
            End Using
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ProformaListPrintsExportsAndClosesAProforma()
        Try
            Dim client = NewProforma(NewProduct(), Sub(f) f.SaveButton.PerformClick())
            Dim search = Open(Of ProformaInvoiceSearchForm)(program.Dashboard.MenuItem40)
            ClickRow(search.InvoiceGrid, client, search.InvoiceContextMenu)
            ' The Print/Export command must open a rendered preview; the export and the closed
            ' flag are checked after it in turn.
            search.PrintExportMenuItem.PerformClick()
            AssertPreviewed()
            Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Close()
            Using dlg As New Dialogs("Yes")
                Dim file = IO.Path.Combine(IO.Path.GetTempPath(), client & ".xlsx")
                dlg.OnDialog = Once(Of Form)(Sub(f) SaveAs(f, file))
                search.ExportButton.PerformClick()
                Assert.True(IO.File.Exists(file))
            End Using
            ' Marking the proforma closed runs under its own scope, separate from the export's
            ' Save As handler.
            Using New Dialogs("Yes")
                ClickRow(search.InvoiceGrid, client, search.InvoiceContextMenu)
                search.MarkClosedMenuItem.PerformClick()
            End Using
            Assert.Equal("True", Scalar("Select isClosed from PerformaInvoiceRegister where ClientName = @p0", client))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Saves a guest quotation of two of the item at 100 through the quotation form opened from the menu.</summary>
    Private Function NewQuotation(item As String, finish As Action(Of QuotationForm)) As String
        Dim form = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
        form.RbGuest.Checked = True
        form.TxtClient.Text = "Quote " & item
        form.CmbState.Text = "Assam"
        AddLine(form.ItemBox, form.UnitOfMeasureCombo, form.QuantityBox, form.SalePriceBox, form.BtnAdd, item, "2", "100")
        ' finish runs inside a Dialogs scope, so a save or print it triggers has its prompts
        ' answered. The returned name is the key the tests query by.
        Using New Dialogs("Yes")
            finish(form)
        End Using
        Return "Quote " & item
    End Function

    ''' <summary>
    ''' Builds a proforma the same way: a guest client "Proforma " plus the item, two of the item at
    ''' 100, and finish run under a Dialogs scope.
    ''' </summary>
    Private Function NewProforma(item As String, finish As Action(Of ProformaInvoiceForm)) As String
        Dim form = Open(Of ProformaInvoiceForm)(program.Dashboard.MenuItem39)
        form.GuestRadioButton.Checked = True
        form.ClientTextBox.Text = "Proforma " & item
        form.StateComboBox.Text = "Assam"
        AddLine(form.ItemTextBox, form.UomComboBox, form.QuantityTextBox, form.SalePriceTextBox, form.AddButton, item, "2", "100")
        Using New Dialogs("Yes")
            finish(form)
        End Using
        Return "Proforma " & item
    End Function

    ''' <summary>
    ''' Builds a delivery note the same way, for the client "Challan " plus the item. finish decides
    ''' whether the note is only saved or also edited and printed.
    ''' </summary>
    Private Function NewDeliveryNote(item As String, finish As Action(Of DeliveryNoteForm)) As String
        Dim form = Open(Of DeliveryNoteForm)(program.Dashboard.MenuItem37)
        form.GuestRadio.Checked = True
        form.ClientTextBox.Text = "Challan " & item
        form.StateComboBox.Text = "Assam"
        AddLine(form.ItemTextBox, form.UnitComboBox, form.QtyTextBox, form.SalePriceTextBox, form.AddButton, item, "2", "100")
        Using New Dialogs("Yes")
            finish(form)
        End Using
        Return "Challan " & item
    End Function

    Private Shared Function NewProduct() As String
        ' Eight hex digits of a new Guid keep names distinct. The tests here compare
        ' SubTotalAmount with quantity × 100 despite the 18/9/9 tax rates.
        Dim name = "Item " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Scalar("Insert into ProductMaster (ProductName, UoM, SalePrice, PurchasePrice, IgstRate, CGSTRate, SGSTRate, Type, Status, Deleted, InternalProduct) values (@p0, 'PCS', 100, 60, '18', '9', '9', 'Product', 1, 0, 0)", name)
        Return name
    End Function

    ''' <summary>Fills an item line as the user types it and presses Add.</summary>
    Private Shared Sub AddLine(itemBox As TextBox, unit As ComboBox, qty As TextBox, price As TextBox, add As Button, item As String, quantity As String, rate As String)
        itemBox.Text = item
        unit.Text = "PCS"
        qty.Text = quantity
        price.Text = rate
        add.PerformClick()
    End Sub

    Private Shared Function Open(Of T As Form)(item As ToolStripMenuItem) As T
        item.PerformClick()
        Dialogs.Pump(100)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Opens the document's first line in its line editor, as a double click does, and saves it with the quantity (and the price, where given); gives the editor.</summary>
    Private Shared Function EditFirstLine(Of T As Form)(grid As DataGridView, qty As String, Optional price As String = Nothing) As T
        ' OnCellDoubleClick is raised through reflection on row 0, column 2, so the grid's
        ' double-click handler opens the line editor of type T.
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(2, 0)})
        Dim editor = Application.OpenForms.OfType(Of T)().Single()
        ' The editor's controls are reached through their property getters by name. The price is
        ' entered before the quantity and the save.
        If price IsNot Nothing Then DirectCast(Run(editor, "get_SalePriceTextBox"), TextBox).Text = price
        DirectCast(Run(editor, "get_QtyTextBox"), TextBox).Text = qty
        DirectCast(Run(editor, "get_SaveButton"), Button).PerformClick()
        Return editor
    End Function

    ''' <summary>Clicks the list's row of the given customer, as the user picks it before a menu command.</summary>
    Private Shared Sub ClickRow(grid As DataGridView, text As String, menu As ContextMenuStrip)
        Dim row = FindRow(grid, text)
        grid.CurrentCell = row.Cells(2)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(2, row.Index)})
        menu.Close()
    End Sub

    ''' <summary>Waits for the list's worker to show the row that holds the text.</summary>
    Private Shared Function FindRow(grid As DataGridView, text As String) As DataGridViewRow
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Dialogs.Pump(100)
            Dim row = grid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Convert.ToString(c.Value) = text))
            If row IsNot Nothing Then Return row
        Loop While DateTime.Now < until
        Throw New Xunit.Sdk.XunitException("No row for " & text)
    End Function

    ''' <summary>Acts once on the program's modal window of the given kind, from the window's own message loop, so
    ''' that the message boxes it raises are answered.</summary>
    Private Shared Function Once(Of T As Form)(act As Action(Of T)) As Action(Of Form)
        Dim done = False
        Return Sub(f)
                   ' Once it has fired, or for a window of another type, the handler does nothing.
                   ' To act on a further window, OnDialog must be given a new Once.
                   If done OrElse Not TypeOf f Is T Then Return
                   done = True
                   ' The flag is set before posting, so a second window of the same type is left
                   ' alone. BeginInvoke defers the action until the window's own message loop runs
                   ' it.
                   f.BeginInvoke(New MethodInvoker(Sub() act(DirectCast(f, T))))
               End Sub
    End Function

    ''' <summary>Answers the program's Save As window with the given file.</summary>
    Private Shared Sub SaveAs(dialog As Form, file As String)
        Dim controls = AllControls(dialog).ToList()
        ' The file name goes into the plain ComboBox whose text holds no "(*" pattern, which
        ' leaves out the file-type filter box. The exact type test excludes subclasses of
        ' ComboBox.
        controls.OfType(Of ComboBox)().Single(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*")).Text = file
        controls.OfType(Of Button)().Single(Function(b) b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>The print preview that the document's Print opened shows the rendered document.</summary>
    Private Shared Sub AssertPreviewed()
        ' Gives the preview time to render. Single requires exactly one open preview, and a
        ' PageCount above 0 shows that the document was rendered into it.
        Dialogs.Pump(200)
        Assert.True(Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().PdfViewer.PageCount > 0)
    End Sub

    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As String
        ' Gives the first column of the first row as text, or an empty string for NULL.
        Return Convert.ToString(TestSupport.Scalar(sql, values))
    End Function

    Private Sub CloseAll()
        ' Recorded errors are dropped, and then every visible form other than the dashboard is
        ' closed from a copied list while a "Yes" scope answers any closing prompt.
        ProgramFixture.Errors.Clear()
        Using New Dialogs("Yes")
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso x.Visible).ToList()
                f.Close()
            Next
            Dialogs.Pump(100)
        End Using
    End Sub

    <Fact>
    Public Sub RecurringInvoiceOfAQuotationInTheCompanysOwnStateIsNoIgstInvoice()
        ' Defaults.SmtpHost is set to "Assam", the same text as the quotation's state, and
        ' restored in Finally.
        Dim state = Defaults.SmtpHost
        Defaults.SmtpHost = "Assam"
        Try
            Dim client = NewQuotation(NewProduct(), Sub(f) f.SaveButton.PerformClick())
            ' The quotation is made due today with DueFreq 1, so ProcessRecurringQuotations turns
            ' it into an invoice whose lines must not be marked as IGST.
            Scalar("Update QuotationRegister set isRecurring = 1, DueType = 'On Selected Day', DueFreq = '1', RecurringDate = @p1 where ClientName = @p0", client, Now.Date)
            InvoiceService.ProcessRecurringQuotations()
            Assert.Equal("False", Scalar("Select p.IsIGSTInvoice from SaleInvoiceParticulars p join SaleInvoices i on p.InvTranId = i.Id where i.ClientName = @p0", client))
        Finally
            Defaults.SmtpHost = state
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SalesListsThatCannotBeReadSaySo()
        Try
            ' Each UnreadList call, given the menu item, the list and a table name, returns an
            ' empty string or a failure text. All three results are gathered and asserted
            ' together.
            Dim failed = {
                UnreadList(program.Dashboard.MenuItem38, Function() My.Forms.DeliveryNoteSearchForm, "DeliveryNoteRegister"),
                UnreadList(program.Dashboard.MenuItem40, Function() My.Forms.ProformaInvoiceSearchForm, "PerformaInvoiceRegister"),
                UnreadList(program.Dashboard.MenuItem332, Function() My.Forms.SearchQuotationForm, "QuotationRegister")
            }.Where(Function(x) x <> "").ToList()
            Assert.True(failed.Count = 0, String.Join(Environment.NewLine, failed))
        Finally
            CloseAll()
        End Try
    End Sub
End Class
