' UI tests drive the sale order, quotation, proforma, credit and debit note, sale return and
' discount scheme windows by setting control values, clicking buttons and invoking private
' handlers by name, then check the rows those windows write through Scalar queries. Each test
' opens its window from a dashboard menu item with Open and seeds its own data with NewProduct,
' NewInvoice or direct inserts. Product names get a random suffix, so queries find only the
' current test's rows. Every test that uses Try ends with CloseAll in its Finally block, so the
' next Open finds exactly one form of its type. Modal windows needing several actions are driven
' by InTurn step lists and recorded in Modals for disposal; shared settings a test changes are
' read first and written back in Finally.
Imports System.Reflection

''' <summary>
''' As an xUnit collection member, this class shares the single ProgramFixture instance with the
''' other classes in the "Program" collection, and its tests do not run in parallel with theirs.
''' </summary>
<Collection("Program")>
Public Class SalesDocs2Tests
    ''' <summary>
    ''' The running program under test, given by the collection fixture; its Dashboard supplies the
    ''' menu items that open each window and the settings some tests switch.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    ''' <summary>
    ''' Two of an item priced 100 give the 200 total checked below. Only Print is clicked, never
    ''' Save, so the order row must exist after the print path alone and a preview must be open.
    ''' </summary>
    <Fact>
    Public Sub SaleOrderIsSavedWithItsLine()
        Dim item = NewProduct("SO Item", 100)
        Dim form = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
        Try
            ' A guest client needs a typed name and a state. The name carries the product's random
            ' suffix, so the queries below match only this order.
            form.GuestRadioButton.Checked = True
            form.ClientTextBox.Text = "Walk In " & item
            form.StateBox.SelectedIndex = 1
            ' CommitSearchText is the form's own item lookup; AddLine runs it before the quantity
            ' is typed and Add is clicked.
            AddLine(form, form.ItemTextBox, item, "CommitSearchText", form.QuantityTextBox, "2", form.AddButton)
            Using New Dialogs("Yes")
                form.PrintButton.PerformClick()
            End Using
            AssertPreviewed()
            Assert.Equal(200D, CDec(Scalar("Select TotalAmount from SaleOrderRegister where ClientName = @p0", "Walk In " & item)))
            ' Qty is compared as text through ToString, so the stored value must render exactly as
            ' "2".
            Assert.Equal("2", Scalar("Select p.Qty from SaleOrderParticulars p join SaleOrderRegister r on p.OrderTranId = r.Id where r.ClientName = @p0", "Walk In " & item).ToString())
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Saving with no lines must be refused first. Two lines are then added, the second is edited
    ''' to 5 and the first deleted, so the saved order holds only the edited line: 5 × 100 = 500.
    ''' </summary>
    <Fact>
    Public Sub SaleOrderRefusesNoLinesAndSavesItsEditedAndRemainingLines()
        Dim item = NewProduct("SOE Item", 100)
        Dim form = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
        Try
            form.GuestRadioButton.Checked = True
            form.ClientTextBox.Text = "Walk In " & item
            form.StateBox.SelectedIndex = 1
            Using dlg As New Dialogs("Yes")
                ' The Dialogs scope collects the message text it sees in Shown, which the next
                ' line searches for the refusal.
                form.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(s) s.Contains("atleast one item"))
            End Using
            AddLine(form, form.ItemTextBox, NewProduct("SOE Other", 30), "CommitSearchText", form.QuantityTextBox, "1", form.AddButton)
            AddLine(form, form.ItemTextBox, item, "CommitSearchText", form.QuantityTextBox, "2", form.AddButton)
            ' Row 1 is the second line added, the test item at 100, because the "SOE Other" line
            ' at 30 went in first.
            PickRow(form.ItemsGrid, 1)
            ' Runs the grid handler as a cell click on row 1 would; the line editor it opens is
            ' then the only EditSaleOrderParticularsForm.
            Run(form, "SelectRowForItemPanel", form.ItemsGrid, New DataGridViewCellEventArgs(form.ItemsGrid.CurrentCell.ColumnIndex, 1))
            Dim editor = Application.OpenForms.OfType(Of EditSaleOrderParticularsForm)().Single()
            editor.QtyBox.Text = "5"
            editor.SaveButton.PerformClick()
            ' Row 0 is the "SOE Other" line; removing it leaves only the edited line.
            PickRow(form.ItemsGrid, 0)
            Using New Dialogs("Yes")
                ' The row's context menu handler runs and the menu is closed before Delete is
                ' clicked directly. The same scope covers the delete prompt and the save that
                ' follows.
                Run(form, "ShowRowContextMenu", form.ItemsGrid, New DataGridViewCellEventArgs(form.ItemsGrid.CurrentCell.ColumnIndex, 0))
                form.ItemContextMenu.Close()
                form.DeleteMenuItem.PerformClick()
                form.SaveButton.PerformClick()
            End Using
            ' 2 × 100 edited to 5 × 100 gives 500, and the deleted line's 30 is gone from the
            ' total.
            Assert.Equal(500D, CDec(Scalar("Select TotalAmount from SaleOrderRegister where ClientName = @p0", "Walk In " & item)))
            ' The remaining stored line must carry the test item's name, not the deleted "SOE
            ' Other" one.
            Assert.Equal(item, Scalar("Select p.ItemName from SaleOrderParticulars p join SaleOrderRegister r on p.OrderTranId = r.Id where r.ClientName = @p0", "Walk In " & item))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' With round-off on, the stored round-off must come from the final total, not from an earlier
    ''' one. The same lines are entered on a sale order and then on a quotation.
    ''' </summary>
    <Fact>
    Public Sub SaleOrderAndQuotationRoundOffFollowsTheLatestTotal()
        ' The dashboard setting is read first so the Finally block can put it back for later
        ' tests.
        Dim roundOff = program.Dashboard.RoundOffTotalBillAmount
        program.Dashboard.RoundOffTotalBillAmount = True
        Try
            ' 2 x 100.40 needs a round-off of 0.20; 2 x 99.60 more makes 400.00, which needs none.
            Dim odd = NewProduct("SOR Odd", 100.4D), even = NewProduct("SOR Even", 99.6D)
            Dim order = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
            order.GuestRadioButton.Checked = True
            order.ClientTextBox.Text = "Walk In " & odd
            order.StateBox.SelectedIndex = 1
            AddLine(order, order.ItemTextBox, odd, "CommitSearchText", order.QuantityTextBox, "2", order.AddButton)
            AddLine(order, order.ItemTextBox, even, "CommitSearchText", order.QuantityTextBox, "2", order.AddButton)
            Using New Dialogs("Yes")
                order.SaveButton.PerformClick()
            End Using
            ' The expected "400.00 " is the total, a space and an empty round-off. A round-off
            ' left over from the first line's 200.80 would show after the space.
            Assert.Equal("400.00 ", Format(CDec(Scalar("Select TotalAmount from SaleOrderRegister where ClientName = @p0", "Walk In " & odd)), "0.00") & " " & Scalar("Select RoundOff from SaleOrderRegister where ClientName = @p0", "Walk In " & odd))
            CloseAll()
            ' The order form is closed first, so only the quotation window is open when this Open
            ' looks for its form.
            Dim quote = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
            quote.RbGuest.Checked = True
            quote.TxtClient.Text = "Quote " & odd
            ' The quotation's state is given as text, while the sale order took a list index.
            quote.CmbState.Text = "Assam"
            AddLine(quote, quote.ItemBox, odd, "CommitSearchText", quote.QuantityBox, "2", quote.BtnAdd)
            AddLine(quote, quote.ItemBox, even, "CommitSearchText", quote.QuantityBox, "2", quote.BtnAdd)
            Using New Dialogs("Yes")
                quote.SaveButton.PerformClick()
            End Using
            Assert.Equal("400.00 ", Format(CDec(Scalar("Select TotalAmount from QuotationRegister where ClientName = @p0", "Quote " & odd)), "0.00") & " " & Scalar("Select RoundOff from QuotationRegister where ClientName = @p0", "Quote " & odd))
        Finally
            program.Dashboard.RoundOffTotalBillAmount = roundOff
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' With a monthly reset due, the first order of the month restarts the numbering; the second
    ''' must not restart it again, or both orders would share one number.
    ''' </summary>
    <Fact>
    Public Sub SaleOrdersAfterAMonthWithNoneRestartTheirNumbersOnce()
        ' Only the flag is read here, and only the flag is written back in Finally.
        Dim stored = Scalar("Select ResetSaleOrderSeqMonthly from AppSettings")
        ' Monthly reset on and its date two months past, as when no order was made last month.
        Scalar("Update AppSettings set ResetSaleOrderSeqMonthly = 1, SaleOrderIDResetDate = @p0", Today.AddMonths(-2))
        Try
            Dim item = NewProduct("SON Item", 100)
            ' Each client is saved as its own order of one item through a fresh form, closed
            ' before the next round opens another.
            For Each client In {"First " & item, "Second " & item}
                Dim order = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
                order.GuestRadioButton.Checked = True
                order.ClientTextBox.Text = client
                order.StateBox.SelectedIndex = 1
                AddLine(order, order.ItemTextBox, item, "CommitSearchText", order.QuantityTextBox, "1", order.AddButton)
                Using New Dialogs("Yes")
                    order.SaveButton.PerformClick()
                End Using
                CloseAll()
            Next
            ' Equal OrderNo values would mean the numbering restarted on each save rather than
            ' once.
            Assert.NotEqual(Scalar("Select OrderNo from SaleOrderRegister where ClientName = @p0", "First " & item), Scalar("Select OrderNo from SaleOrderRegister where ClientName = @p0", "Second " & item))
        Finally
            Scalar("Update AppSettings set ResetSaleOrderSeqMonthly = @p0", stored)
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Credit and debit notes, a proforma and a one click sale each reach 5 × 100.40 in steps, and
    ''' each must store the round-off of that final total. Each document is built by a lambda that
    ''' returns its saved total and round-off.
    ''' </summary>
    <Fact>
    Public Sub NotesProformaAndOneClickSaleRoundOffFollowsTheLatestTotal()
        Dim dash = program.Dashboard
        Dim roundOff = dash.RoundOffTotalBillAmount, confirm = dash.ConfirmActions, preview = dash.ShowPrintPreview ' the one click sale reloads the settings
        ' The database copy of the round-off setting is kept apart from the dashboard one, because
        ' the one click sale reads its settings from the table.
        Dim storedRoundOff = Scalar("Select RoundoffTotal from AppSettings")
        dash.RoundOffTotalBillAmount = True
        Try
            ' One item at 100.40 needs a round-off of -0.40; four more make 502.00, which needs none.
            Dim item = NewProduct("ROF Item", 100.4D)
            ' Two separate invoices of five at 100.40, one for each note, so each note can return
            ' all five units.
            Dim creditInvoice = NewInvoice(item, 5, 100.4D), debitInvoice = NewInvoice(item, 5, 100.4D)
            ' Each entry creates one document and returns the Saved string for it.
            Dim documents As New Dictionary(Of String, Func(Of String)) From {
                {"credit note", Function()
                                    Dim note = Open(Of CreditNoteForm)(dash.MenuItem43)
                                    Using New Dialogs("Yes")
                                        AddReturnLine(note.InvoiceNoComboBox, creditInvoice, note.ProductNameCombo, note.QuantityBox, note.AddButton)
                                        ' After the first line of one, the same invoice item is
                                        ' added again with four.
                                        note.ProductNameCombo.SelectedIndex = 1 : note.QuantityBox.Text = "4" : note.AddButton.PerformClick()
                                        note.SaveButton.PerformClick()
                                    End Using
                                    Return Saved("CreditNotes where InvoiceNo = @p0", creditInvoice)
                                End Function},
                {"debit note", Function()
                                   Dim note = Open(Of DebitNoteForm)(dash.MenuItem45)
                                   Using New Dialogs("Yes")
                                       AddReturnLine(note.InvoiceNoCombo, debitInvoice, note.ProductComboBox, note.QuantityTextBox, note.AddButton)
                                       note.ProductComboBox.SelectedIndex = 1 : note.QuantityTextBox.Text = "4" : note.AddButton.PerformClick()
                                       note.SaveButton.PerformClick()
                                   End Using
                                   Return Saved("DebitNotes where InvoiceNo = @p0", debitInvoice)
                               End Function},
                {"proforma", Function()
                                 Dim proforma = Open(Of ProformaInvoiceForm)(dash.MenuItem39)
                                 proforma.GuestRadioButton.Checked = True
                                 proforma.ClientTextBox.Text = "Proforma " & item
                                 proforma.StateComboBox.Text = "Assam"
                                 ' The proforma takes its item, unit and price typed in directly;
                                 ' two adds of 1 and 4 make the five units.
                                 For Each qty In {"1", "4"}
                                     proforma.ItemTextBox.Text = item
                                     proforma.UomComboBox.Text = "Nos"
                                     proforma.QuantityTextBox.Text = qty
                                     proforma.SalePriceTextBox.Text = "100.40"
                                     proforma.AddButton.PerformClick()
                                 Next
                                 Using New Dialogs("Yes")
                                     proforma.SaveButton.PerformClick()
                                 End Using
                                 Return Saved("PerformaInvoiceRegister where ClientName = @p0", "Proforma " & item)
                             End Function},
                {"one click sale", Function()
                                       ' The sale form loads the settings when shown, so the round-off setting is stored on for it.
                                       Scalar("Update AppSettings set RoundoffTotal = 1")
                                       ' Gives the item five units of opening stock, the quantity
                                       ' sold below.
                                       Scalar("Insert into ItemRegister (Type, TranDate, ItemId, Description, CrQty, Deleted) select 'OPENING STOCK', @p0, Id, 'Opening Stock', 5, 0 from ProductMaster where ProductName = @p1", Now.Date, item)
                                       ' The highest invoice Id before the sale, so Saved can find
                                       ' the new invoice as Id > it. The two invoices made above
                                       ' ensure Max(Id) is not null when CStr runs.
                                       Dim lastInvoice = CStr(Scalar("Select Max(Id) from SaleInvoices"))
                                       ' The sale form is opened as the one click sale: the
                                       ' dashboard's caller name and document number, the
                                       ' product's Id, are set before Show.
                                       dash.CallerForm = "Quick Sale"
                                       dash.DocumentNumber = CStr(Scalar("Select Id from ProductMaster where ProductName = @p0", item))
                                       My.Forms.SaleInvoiceForm.Show(dash)
                                       Dialogs.Pump(100)
                                       ' My.Forms returns the same default instance that was just
                                       ' shown, so the fields set here belong to the open window.
                                       Dim sale = My.Forms.SaleInvoiceForm
                                       sale.QtyBox.Text = "5"
                                       Using New Dialogs("Yes")
                                           sale.SaveButton2.PerformClick()
                                       End Using
                                       Return Saved("SaleInvoices where Id > @p0", lastInvoice)
                                   End Function}}
            ' The results follow the dictionary's own enumeration order, and the expected list is
            ' built from documents.Keys, so the two line up whatever that order is.
            Dim results As New List(Of String)
            For Each document In documents
                results.Add(document.Key & " " & document.Value.Invoke())
                CloseAll()
            Next
            ' Each expected entry ends with a space: the total of 502.00 needs no round-off, and
            ' Saved shows a missing round-off as nothing.
            Assert.Equal(documents.Keys.Select(Function(k) k & " 502.00 "), results)
        Finally
            ' The setting the one click sale lambda switched on is written back, along with the
            ' dashboard values read at the start.
            Scalar("Update AppSettings set RoundoffTotal = @p0", storedRoundOff)
            dash.RoundOffTotalBillAmount = roundOff : dash.ConfirmActions = confirm : dash.ShowPrintPreview = preview
            CloseAll()
        End Try
    End Sub

    ''' <summary>The saved total and round-off of the document the condition finds, as "502.00 -0.40" (no round-off shows as nothing).</summary>
    Private Shared Function Saved(tableAndCondition As String, value As String) As String
        ' Both queries share the same table-and-condition text with the value as @p0. The total is
        ' fixed to two decimals, while the round-off is used as its text, so a null round-off adds
        ' nothing after the space.
        Return Format(CDec(Scalar("Select TotalAmount from " & tableAndCondition, value)), "0.00") & " " & Scalar("Select RoundOff from " & tableAndCondition, value).ToString()
    End Function

    ''' <summary>
    ''' An item found by barcode on the quotation, or loaded by serial on the sale order, must leave
    ''' its suggestion handler attached once, so one keystroke runs it once, not once per load.
    ''' </summary>
    <Fact>
    Public Sub ItemLoadedByBarcodeOrSerialRunsTheSuggestionsOncePerKeystroke()
        Dim item = NewProduct("SOB Item", 40)
        Dim productId = Scalar("Select Id from ProductMaster where ProductName = @p0", item)
        ' The random eight-digit barcode keeps this test's code apart from others in the database;
        ' the serial number below is the same code prefixed with "S".
        Dim code = "B" & Unique.Next(10000000, 99999999)
        Scalar("Insert into BarcodeAutoSaved (ProductId, BarcodeId) values (@p0, @p1)", productId.ToString(), code)
        Scalar("Insert into StockSerials (SerialNo, ProductId, AccountType, Deleted, SalePrice) values (@p0, @p1, 'PURCHASE', 0, 40)", "S" & code, productId.ToString())
        Try
            Dim quote = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
            quote.TxtCode.Text = code
            Run(quote, "SearchAndFillItem")
            ' Checks two things at once: the looked-up item's name in the box and a handler count
            ' of exactly 1.
            Assert.Equal(item & " 1", quote.ItemBox.Text & " " & TimesRun(quote.ItemBox, "FilterSuggestions"))
            CloseAll()
            Dim order = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
            ' The sale order loads by the StockSerials row Id, not by the serial text.
            Run(order, "LoadProductById", Scalar("Select Id from StockSerials where SerialNo = @p0", "S" & code).ToString())
            Assert.Equal(item & " 1", order.ItemTextBox.Text & " " & TimesRun(order.ItemTextBox, "ShowProductSuggestions"))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>How many times one change of the box runs the form's handler of that name: the handlers attached to the box's events are kept in its Events list.</summary>
    Private Shared Function TimesRun(box As Control, handler As String) As Integer
        ' Component keeps every handler added to a control's events in its non-public Events list,
        ' read here through reflection.
        Dim events = DirectCast(GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box), ComponentModel.EventHandlerList)
        Dim count = 0
        Dim type = box.GetType()
        Do While type IsNot Nothing
            ' Event keys are private static Object fields, each declared on the class that owns
            ' the event, so every non-public static field of type Object on each level is tried as
            ' a key.
            For Each key In type.GetFields(BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.DeclaredOnly).Where(Function(f) f.FieldType Is GetType(Object))
                ' EventHandlerList gives Nothing for a key it holds no handlers under, so fields
                ' that are not event keys add nothing to the count.
                Dim attached = events(key.GetValue(Nothing))
                ' Counts each delegate in the combined handler whose method has the given name;
                ' the same handler attached twice counts 2.
                If attached IsNot Nothing Then count += attached.GetInvocationList().Count(Function(d) d.Method.Name = handler)
            Next
            ' Climbs to the base type, so events declared on TextBox, Control and the rest are
            ' counted too.
            type = type.BaseType
        Loop
        Return count
    End Function

    ''' <summary>
    ''' A saved order is found in the list, reopened, given one more line and saved, then deleted
    ''' from the list.
    ''' </summary>
    <Fact>
    Public Sub SaleOrderIsReopenedFromTheListUpdatedAndDeleted()
        Dim item = NewProduct("SOD Item", 20)
        ' Saves two of the item at 20, a total of 40.
        Dim client = SaveSaleOrder(item)
        ' The order form is closed so the one reopened from the list is the only SaleOrderForm
        ' open.
        CloseAll()
        Dim search = Open(Of SaleOrderSearchForm)(program.Dashboard.MenuItem42)
        Try
            Find(search, search.KeywordTextBox, client, search.SearchButton, search.LoadWorker, search.OrdersGrid, search.GridContextMenu, "OrdersGrid_CellClick")
            search.DetailsMenuItem.PerformClick()
            Dialogs.Pump(200)
            Dim order = Application.OpenForms.OfType(Of SaleOrderForm)().Single()
            Assert.Equal(item, order.ItemsTable.Rows.Cast(Of DataRow)().Single()("ItemName"))
            ' One more unit at 20 makes 3 × 20 = 60.
            AddLine(order, order.ItemTextBox, item, "CommitSearchText", order.QuantityTextBox, "1", order.AddButton)
            Using New Dialogs("Yes")
                order.SaveButton.PerformClick()
            End Using
            Assert.Equal(60D, CDec(Scalar("Select TotalAmount from SaleOrderRegister where ClientName = @p0", client)))
            order.Close()
            Dialogs.Pump(100)
            Using New Dialogs("Yes")
                search.DeleteMenuItem.PerformClick()
            End Using
            ' The count has no Deleted filter, so the list's delete must remove the order row
            ' itself.
            Assert.Equal(0, CInt(Scalar("Select count(*) from SaleOrderRegister where ClientName = @p0", client)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Selects the row's first visible cell, because setting CurrentCell to a hidden cell makes
    ''' DataGridView throw.
    ''' </summary>
    Private Shared Sub PickRow(grid As DataGridView, index As Integer)
        grid.CurrentCell = grid.Rows(index).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
    End Sub

    ''' <summary>
    ''' A saved order is searched, printed, exported to Excel and converted to an invoice; the
    ''' invoice must carry the order's single line.
    ''' </summary>
    <Fact>
    Public Sub SaleOrdersAreFoundPrintedExportedAndConverted()
        Dim item = NewProduct("SOS Item", 50)
        Dim client = SaveSaleOrder(item)
        ' SaveSaleOrder leaves its order form open, which does not disturb this Open, since Open
        ' looks only for the search form's type.
        Dim search = Open(Of SaleOrderSearchForm)(program.Dashboard.MenuItem42)
        Try
            search.KeywordTextBox.Text = client
            search.SearchButton.PerformClick()
            WaitFor(Function() Not search.LoadWorker.IsBusy)
            Assert.Equal(1, search.OrdersGrid.Rows.Count)
            ' The current cell and the handler's arguments both point to column 2 of row 0, so the
            ' handler acts on the row that is selected.
            search.OrdersGrid.CurrentCell = search.OrdersGrid.Rows(0).Cells(2)
            Run(search, "OrdersGrid_CellClick", search.OrdersGrid, New DataGridViewCellEventArgs(2, 0))
            search.GridContextMenu.Close()
            Using New Dialogs("OK")
                search.PrintMenuItem.PerformClick()
            End Using
            AssertPreviewed()
            ' The preview is closed so no preview window stays open while the remaining steps run.
            Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Close()
            ' The export file is named after the client in the temp folder; the SaveAs answer
            ' types this full path into the dialog.
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), client & ".xlsx")
            Using dlg As New Dialogs("Yes")
                dlg.OnDialog = SaveAs(file)
                search.ExcelButton.PerformClick()
            End Using
            Assert.True(IO.File.Exists(file))
            Using New Dialogs("OK")
                search.ConvertMenuItem.PerformClick()
                ' Messages are pumped inside the scope, so prompts raised while the invoice window
                ' opens are still handled.
                Dialogs.Pump(200)
            End Using
            Dim invoice = Application.OpenForms.OfType(Of InvoiceForm2)().Single()
            Assert.Equal(item, invoice.ItemsTable.Rows.Cast(Of DataRow)().Single()("ItemName"))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the items grid with no lines must not open the line editor.
    ''' </summary>
    <Fact>
    Public Sub SaleOrderTakesEnterOnAnEmptyItemList()
        Dim form = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
        Try
            ' Raise calls the grid's protected OnKeyDown, the same path a key press takes.
            Raise(form.ItemsGrid, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Empty(Application.OpenForms.OfType(Of EditSaleOrderParticularsForm)())
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Two lines of the same item in different units must stay separate rows rather than merge.
    ''' </summary>
    <Fact>
    Public Sub SaleOrderKeepsLinesOfTheSameItemInTwoUnitsApart()
        ' Defaults.ShowLogo is switched on for the second-unit tests and its stored value put back
        ' in Finally.
        Dim units = Defaults.ShowLogo
        Defaults.ShowLogo = True
        Try
            Dim item = NewProduct("SOU Item", 10)
            ' BOX is the first unit and PCS the second, at 12 PCS per BOX.
            Scalar("Update ProductMaster set UoM = 'BOX', SecondUnit = 'PCS', ConvFactor = 12 where ProductName = @p0", item)
            Dim form = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
            ' Unit index 0 adds one BOX and index 1 adds six PCS.
            For Each line In {New With {.Unit = 0, .Qty = "1"}, New With {.Unit = 1, .Qty = "6"}}
                form.ItemTextBox.Text = item
                Run(form, "CommitSearchText")
                form.UomBox.SelectedIndex = line.Unit
                form.QuantityTextBox.Text = line.Qty
                form.SalePriceTextBox.Text = "10"
                form.AddButton.PerformClick()
            Next
            ' Expects exactly two rows, in order, each keeping the unit and quantity it was added
            ' with.
            Assert.Equal({"BOX 1", "PCS 6"}, form.ItemsTable.Rows.Cast(Of DataRow)().Select(Function(r) r("UIUoM").ToString() & " " & r("UIQty").ToString()))
        Finally
            Defaults.ShowLogo = units
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' After the price box is emptied, switching the quotation to the second unit must leave no
    ''' price.
    ''' </summary>
    <Fact>
    Public Sub QuotationSwitchedToTheSecondUnitWithAnEmptyPriceShowsNoPrice()
        Dim units = Defaults.ShowLogo
        Defaults.ShowLogo = True
        Try
            Dim item = NewProduct("QSU Item", 10)
            Scalar("Update ProductMaster set UoM = 'BOX', SecondUnit = 'PCS', ConvFactor = 12 where ProductName = @p0", item)
            Dim quote = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
            quote.ItemBox.Text = item
            Run(quote, "CommitSearchText")
            quote.SalePriceBox.Text = ""
            quote.UnitOfMeasureCombo.SelectedIndex = 1
            ' Val turns both "" and "0" into 0, so either result passes, while a converted price
            ' would not.
            Assert.Equal("PCS 0", quote.UnitOfMeasureCombo.Text & " " & Val(quote.SalePriceBox.Text))
        Finally
            Defaults.ShowLogo = units
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A line added as 6 PCS and edited to 24 PCS must be stored as 2 BOX, while the display unit
    ''' stays PCS. The check is repeated on the sale order, quotation, delivery note and both
    ''' invoice forms.
    ''' </summary>
    <Fact>
    Public Sub SaleDocumentLineEditedInTheSecondUnitIsKeptInTheItemsFirstUnit()
        Dim units = Defaults.ShowLogo, business = program.Dashboard.BusinessType
        Defaults.ShowLogo = True
        Try
            Dim item = NewProduct("SOV Item", 10)
            Scalar("Update ProductMaster set UoM = 'BOX', SecondUnit = 'PCS', ConvFactor = 12 where ProductName = @p0", item)
            ' Gives the item 100 units of opening stock before the invoices are filled.
            Scalar("Insert into ItemRegister (Type, TranDate, ItemId, Description, CrQty, Deleted) select 'OPENING STOCK', @p0, Id, 'Opening Stock', 100, 0 from ProductMaster where ProductName = @p1", Now.Date, item)
            ' Adds PCS to the unit master.
            Scalar("Insert into UnitMaster (UnitName, Deleted) values ('PCS', 0)")
            Dim order = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
            ' The sale order's line editor names its quantity box QtyBox, so that name is passed;
            ' the other editors use the default QtyTextBox.
            Assert.Equal("BOX 2 PCS 24", EditedInTheSecondUnit(Of EditSaleOrderParticularsForm)(order, order.ItemTextBox, item, Nothing, order.UomBox, order.QuantityTextBox, order.AddButton, order.ItemsGrid, order.ItemsTable, "QtyBox"))
            CloseAll()
            Dim quote = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
            Assert.Equal("BOX 2 PCS 24", EditedInTheSecondUnit(Of QuotationParticularsEditForm)(quote, quote.ItemBox, item, Nothing, quote.UnitOfMeasureCombo, quote.QuantityBox, quote.BtnAdd, quote.DataGridView1, quote.dtItems))
            CloseAll()
            Dim note = Open(Of DeliveryNoteForm)(program.Dashboard.MenuItem37)
            Assert.Equal("BOX 2 PCS 24", EditedInTheSecondUnit(Of EditDeliveryChallanParticularsForm)(note, note.ItemTextBox, item, Nothing, note.UnitComboBox, note.QtyTextBox, note.AddButton, note.FirstGrid, note._itemsTable))
            CloseAll()
            Dim invoice = Open(Of InvoiceForm2)(program.Dashboard.MenuItem262)
            Assert.Equal("BOX 2 PCS 24", EditedInTheSecondUnit(Of InvoiceParticularsEditForm)(invoice, invoice.ItemTextBox, item, invoice.ItemList, invoice.UomComboBox, invoice.QuantityTextBox, invoice.AddButton, invoice.ItemsGrid, invoice.ItemsTable))
            CloseAll()
            ' With the business type "Professional", the same menu item opens InvoiceForm instead
            ' of InvoiceForm2; the stored type is written back in Finally.
            program.Dashboard.BusinessType = "Professional"
            Dim professional = Open(Of InvoiceForm)(program.Dashboard.MenuItem262)
            Assert.Equal("BOX 2 PCS 24", EditedInTheSecondUnit(Of ItemParticularsForm)(professional, professional.ItemTextBox, item, professional.ItemsListBox, professional.UomComboBox, professional.QtyTextBox, professional.AddButton, professional.ItemsGridView, professional._itemsTable))
        Finally
            Defaults.ShowLogo = units : program.Dashboard.BusinessType = business
            CloseAll()
        End Try
    End Sub

    ''' <summary>Adds six of the item in its second unit, found by the form's own lookup or picked from its suggestion list, opens
    ''' the line in the document's line editor as a double click does, saves it with 24 and gives the line's UoM, Qty, UIUoM and UIQty.</summary>
    Private Shared Function EditedInTheSecondUnit(Of T As Form)(form As Form, nameBox As TextBox, name As String, list As ListBox, unit As ComboBox, qty As TextBox, add As Button, grid As DataGridView, items As DataTable, Optional editorQty As String = "QtyTextBox") As String
        nameBox.Text = name
        ' Forms without a suggestion list run their own lookup; the others pick the list's first
        ' entry and raise a left click on it.
        If list Is Nothing Then
            Run(form, "CommitSearchText")
        Else
            list.SelectedIndex = 0
            Raise(list, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        End If
        ' Index 1 is the second unit, PCS.
        unit.SelectedIndex = 1
        qty.Text = "6"
        add.PerformClick()
        PickRow(grid, 0)
        ' Raises the grid's double click on row 0, which opens the form's line editor of type T.
        Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, 0))
        Dim editor = Application.OpenForms.OfType(Of T)().Single()
        ' Property getters are methods named get_ plus the property name, so the editor's quantity
        ' box and Save button are reached through Run by that name.
        DirectCast(Run(editor, "get_" & editorQty), TextBox).Text = "24"
        DirectCast(Run(editor, "get_SaveButton"), Button).PerformClick()
        Dim row = items.Rows(0)
        ' Reads the saved line from the form's items table, not from the database.
        Return String.Join(" ", row("UoM"), row("Qty"), row("UIUoM"), row("UIQty"))
    End Function

    ''' <summary>
    ''' One of three units sold at 40 is returned, so the note totals 40. Print saves the note and
    ''' opens its preview.
    ''' </summary>
    <Fact>
    Public Sub CreditNoteIsSavedAgainstAnInvoice()
        Dim invoiceNo = NewInvoice(NewProduct("CN Item", 40), 3, 40)
        Dim form = Open(Of CreditNoteForm)(program.Dashboard.MenuItem43)
        Try
            Using New Dialogs("Yes")
                AddReturnLine(form.InvoiceNoComboBox, invoiceNo, form.ProductNameCombo, form.QuantityBox, form.AddButton)
                form.PrintButton.PerformClick()
            End Using
            AssertPreviewed()
            ' The preview title must contain the stored note number in the " No. : …)" form.
            Assert.Contains(" No. : " & CStr(Scalar("Select NoteNo from CreditNotes where InvoiceNo = @p0", invoiceNo)) & ")", Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Text)
            Assert.Equal(40D, CDec(Scalar("Select TotalAmount from CreditNotes where InvoiceNo = @p0", invoiceNo)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Picking a client with GSTIN, address and mobile, then one with none of them, must clear
    ''' those boxes, not keep the first client's values. The credit note and the invoice form are
    ''' each checked.
    ''' </summary>
    <Fact>
    Public Sub CreditNoteAndInvoiceClientPickedAfterAnotherWithNoGstinAddressOrMobileShowsNone()
        Dim first = "CNC First " & Unique.Next(10000000, 99999999), second = "CNC Second " & Unique.Next(10000000, 99999999)
        ' The first client has address, mobile and GSTIN; the second, below, only its name and
        ' state.
        Scalar("Insert into ClientRegister (ClientId, RegDate, FullName, Address, MobileNo, GSTIN, State, Status, Deleted) values (@p0, @p1, @p0, 'Road 1', '9000000001', '07AAAAA0000A1Z5', 'Delhi', 'ACTIVE', 0)", first, Now.Date)
        Scalar("Insert into ClientRegister (ClientId, RegDate, FullName, State, Status, Deleted) values (@p0, @p1, @p0, 'Delhi', 'ACTIVE', 0)", second, Now.Date)
        Try
            Dim form = Open(Of CreditNoteForm)(program.Dashboard.MenuItem43)
            form.ClientRadioButton.Checked = True
            For Each client In {first, second}
                form.ClientComboBox.Text = client
                Run(form, "SearchClientByName")
            Next
            ' Three empty boxes join to "||".
            Assert.Equal("||", String.Join("|", form.ClientGstinTextBox.Text, form.AddressTextBox.Text, form.MobileTextBox.Text))
            CloseAll()
            Dim invoice = Open(Of InvoiceForm2)(program.Dashboard.MenuItem262)
            invoice.ClientRadioButton.Checked = True
            For Each client In {first, second}
                invoice.ClientComboBox.Text = client
                Run(invoice, "SearchClientsByName")
            Next
            Assert.Equal("||", String.Join("|", invoice.ClientGstinTextBox.Text, invoice.AddressTextBox.Text, invoice.MobileTextBox.Text))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A note saved through its form is found by invoice number in the list, previewed, exported
    ''' and deleted.
    ''' </summary>
    <Fact>
    Public Sub CreditNotesAreFoundPrintedExportedAndDeleted()
        ' The invoice and its note are made before the Try, so a failure here skips CloseAll.
        Dim invoiceNo = NewInvoice(NewProduct("CNS Item", 40), 3, 40)
        Dim note = Open(Of CreditNoteForm)(program.Dashboard.MenuItem43)
        Using New Dialogs("Yes")
            AddReturnLine(note.InvoiceNoComboBox, invoiceNo, note.ProductNameCombo, note.QuantityBox, note.AddButton)
            note.SaveButton.PerformClick()
        End Using
        Dim search = Open(Of CreditNoteSearchForm)(program.Dashboard.MenuItem44)
        Try
            Find(search, search.KeywordTextBox, invoiceNo, search.SearchButton, search.LoadGridWorker, search.ResultGrid, search.RowContextMenu, "ResultGrid_CellClick")
            search.PrintExportEmailMenuItem.PerformClick()
            AssertPreviewed()
            Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Close()
            AssertExported(search.ExportExcelButton)
            Using New Dialogs("Yes")
                search.DeleteMenuItem.PerformClick()
            End Using
            ' The count filters on Deleted = 0, so either removing the row or flagging it passes.
            Assert.Equal(0, CInt(Scalar("Select count(*) from CreditNotes where InvoiceNo = @p0 and Deleted = 0", invoiceNo)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Closing the credit note list while its first load runs must not dispose it at once; it must
    ''' close after the load ends, with no new errors.
    ''' </summary>
    <Fact>
    Public Sub CreditNoteListClosedWhileItLoadsClosesWhenTheLoadEnds()
        ' The fixture's error count before the test; only errors added after it fail the test.
        Dim errors = ProgramFixture.Errors.Count
        ' The menu item is clicked without a pump, so the list is still loading when Close is
        ' called.
        program.Dashboard.MenuItem44.PerformClick()
        Dim search = Application.OpenForms.OfType(Of CreditNoteSearchForm)().Single()
        search.Close()
        Assert.False(search.IsDisposed, "disposed while its list loads")
        WaitFor(Function() search.IsDisposed)
        ' On failure, the message lists the errors added during this test.
        Assert.True(search.IsDisposed AndAlso ProgramFixture.Errors.Count = errors, String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
    End Sub

    ''' <summary>
    ''' Two of three units sold at 30 are returned: 2 × 30 = 60.
    ''' </summary>
    <Fact>
    Public Sub DebitNoteIsSavedAgainstAnInvoice()
        Dim invoiceNo = NewInvoice(NewProduct("DN Item", 30), 3, 30)
        Dim form = Open(Of DebitNoteForm)(program.Dashboard.MenuItem45)
        Try
            Using New Dialogs("Yes")
                AddReturnLine(form.InvoiceNoCombo, invoiceNo, form.ProductComboBox, form.QuantityTextBox, form.AddButton, "2")
                form.PrintButton.PerformClick()
            End Using
            AssertPreviewed()
            Assert.Contains(" No. : " & CStr(Scalar("Select NoteNo from DebitNotes where InvoiceNo = @p0", invoiceNo)) & ")", Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Text)
            Assert.Equal(60D, CDec(Scalar("Select TotalAmount from DebitNotes where InvoiceNo = @p0", invoiceNo)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A debit note made through its form is found, previewed, exported and deleted from the debit
    ''' note list.
    ''' </summary>
    <Fact>
    Public Sub DebitNotesAreFoundPrintedExportedAndDeleted()
        Dim invoiceNo = NewInvoice(NewProduct("DNS Item", 30), 3, 30)
        Dim note = Open(Of DebitNoteForm)(program.Dashboard.MenuItem45)
        Using New Dialogs("Yes")
            AddReturnLine(note.InvoiceNoCombo, invoiceNo, note.ProductComboBox, note.QuantityTextBox, note.AddButton)
            note.SaveButton.PerformClick()
        End Using
        Dim search = Open(Of SearchDebitNoteForm)(program.Dashboard.MenuItem46)
        Try
            Find(search, search.KeywordTextBox, invoiceNo, search.SearchButton, search.LoadGridWorker, search.NotesGrid, search.RowContextMenu, "NotesGrid_CellClick")
            search.PrintExportMenuItem.PerformClick()
            AssertPreviewed()
            Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Close()
            AssertExported(search.ExportExcelButton)
            Using New Dialogs("Yes")
                search.DeleteMenuItem.PerformClick()
            End Using
            Assert.Equal(0, CInt(Scalar("Select count(*) from DebitNotes where InvoiceNo = @p0 and Deleted = 0", invoiceNo)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Two of three units sold at 25 are returned: 2 × 25 = 50.
    ''' </summary>
    <Fact>
    Public Sub SaleReturnIsSavedAgainstAnInvoice()
        Dim invoiceNo = NewInvoice(NewProduct("SR Item", 25), 3, 25)
        Dim form = Open(Of SaleReturnForm)(program.Dashboard.MenuItem47)
        Try
            Using New Dialogs("Yes")
                AddReturnLine(form.InvoiceNoComboBox, invoiceNo, form.ProductNameComboBox, form.QuantityTextBox, form.AddButton, "2")
                form.PrintButton.PerformClick()
            End Using
            AssertPreviewed()
            Assert.Equal(50D, CDec(Scalar("Select TotalAmount from SaleReturns where InvoiceNo = @p0", invoiceNo)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A return of 4 against 3 sold must be refused and no line added. The save that follows must
    ''' then be refused for having no lines.
    ''' </summary>
    <Fact>
    Public Sub SaleReturnRefusesMoreThanSoldAndNoLines()
        Dim invoiceNo = NewInvoice(NewProduct("SRR Item", 25), 3, 25)
        Dim form = Open(Of SaleReturnForm)(program.Dashboard.MenuItem47)
        Try
            Using dlg As New Dialogs("Yes")
                ' The quantity of 4 is past the 3 sold, so the form must reject this add.
                AddReturnLine(form.InvoiceNoComboBox, invoiceNo, form.ProductNameComboBox, form.QuantityTextBox, form.AddButton, "4")
                Assert.Equal(0, form.ItemsTable.Rows.Count)
                form.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(s) s.Contains("less than sold quantity"))
                Assert.Contains(dlg.Shown, Function(s) s.Contains("atleast one item"))
            End Using
            ' Neither refusal may leave a SaleReturns row for the invoice.
            Assert.Equal(0, CInt(Scalar("Select count(*) from SaleReturns where InvoiceNo = @p0", invoiceNo)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A second add of 2 on top of the 2 already added makes 4 against 3 sold, so it must be
    ''' refused and the first line stay at 2.
    ''' </summary>
    <Fact>
    Public Sub SaleReturnRefusesTheSameLineAddedAgainPastTheQuantitySold()
        Dim invoiceNo = NewInvoice(NewProduct("SRA Item", 25), 3, 25)
        Dim form = Open(Of SaleReturnForm)(program.Dashboard.MenuItem47)
        Try
            Using dlg As New Dialogs("Yes")
                AddReturnLine(form.InvoiceNoComboBox, invoiceNo, form.ProductNameComboBox, form.QuantityTextBox, form.AddButton, "2")
                form.ProductNameComboBox.SelectedIndex = 1
                form.QuantityTextBox.Text = "2"
                form.AddButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(s) s.Contains("less than sold quantity"))
            End Using
            Assert.Equal("2", form.ItemsTable.Rows.Cast(Of DataRow)().Single()("Qty").ToString())
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A return made through its form is found, previewed, exported and deleted from the sale
    ''' return list.
    ''' </summary>
    <Fact>
    Public Sub SaleReturnsAreFoundPrintedExportedAndDeleted()
        Dim invoiceNo = NewInvoice(NewProduct("SRS Item", 25), 3, 25)
        Dim note = Open(Of SaleReturnForm)(program.Dashboard.MenuItem47)
        Using New Dialogs("Yes")
            AddReturnLine(note.InvoiceNoComboBox, invoiceNo, note.ProductNameComboBox, note.QuantityTextBox, note.AddButton)
            note.SaveButton.PerformClick()
        End Using
        Dim search = Open(Of SearchSaleReturnsForm)(program.Dashboard.MenuItem48)
        Try
            Find(search, search.KeywordTextBox, invoiceNo, search.SearchButton, search.LoadWorker, search.ReturnsGrid, search.GridContextMenu, "ReturnsGrid_CellClick")
            search.PrintExportMenuItem.PerformClick()
            AssertPreviewed()
            Application.OpenForms.OfType(Of PrintPreviewForm2)().Single().Close()
            AssertExported(search.ExportButton)
            Using New Dialogs("Yes")
                search.DeleteMenuItem.PerformClick()
            End Using
            Assert.Equal(0, CInt(Scalar("Select count(*) from SaleReturns where InvoiceNo = @p0 and Deleted = 0", invoiceNo)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Saving a reopened return must keep the credit note tax row linked to it by Id: exactly one
    ''' row, neither removed nor doubled.
    ''' </summary>
    <Fact>
    Public Sub SaleReturnSavedAgainKeepsTheTaxCollectedOfACreditNoteWithItsId()
        Dim invoiceNo = NewInvoice(NewProduct("SRT Item", 25), 3, 25)
        Dim note = Open(Of SaleReturnForm)(program.Dashboard.MenuItem47)
        Using New Dialogs("Yes")
            AddReturnLine(note.InvoiceNoComboBox, invoiceNo, note.ProductNameComboBox, note.QuantityTextBox, note.AddButton)
            note.SaveButton.PerformClick()
        End Using
        Dim id = Scalar("Select Id from SaleReturns where InvoiceNo = @p0", invoiceNo).ToString()
        ' Links a tax-collected row to the return through TranId with the type 'CREDIT NOTE'.
        Scalar("Insert into TCSRegister (TranDate, DocumentNo, TranType, TotalValue, TotalTaxCollected, TranId) values (@p0, 'CN-1', 'CREDIT NOTE', 100, 1, @p1)", Now.Date, id)
        Dim search = Open(Of SearchSaleReturnsForm)(program.Dashboard.MenuItem48)
        Try
            Find(search, search.KeywordTextBox, invoiceNo, search.SearchButton, search.LoadWorker, search.ReturnsGrid, search.GridContextMenu, "ReturnsGrid_CellClick")
            ' The details item reopens the return in SaleReturnForm, whose Save is clicked next.
            search.DetailsMenuItem.PerformClick()
            Dialogs.Pump(100)
            Using New Dialogs("Yes")
                Application.OpenForms.OfType(Of SaleReturnForm)().Single().SaveButton.PerformClick()
            End Using
            ' Waits for the list's worker before reading the database.
            WaitFor(Function() Not search.LoadWorker.IsBusy)
            ' UpdatedOn being set shows the save went through as an update of the same row.
            Assert.NotNull(Scalar("Select UpdatedOn from SaleReturns where Id = @p0", id))
            Assert.Equal(1, CInt(Scalar("Select count(*) from TCSRegister where TranId = @p0 and TranType = 'CREDIT NOTE'", id)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A percent scheme is saved and the item is put in it through the add-items window. It is then
    ''' taken out through the delete-items window, leaving no mapped items.
    ''' </summary>
    <Fact>
    Public Sub DiscountSchemeIsSavedAndItemsPutInAndTakenOut()
        Dim item = NewProduct("DS Item", 80)
        Dim scheme = "Scheme " & item
        Dim form = Open(Of AddDiscountSchemeForm)(program.Dashboard.MenuItem012)
        Try
            ' Saves the scheme with quantity 2 and value 10 and maps the item once.
            Dim id = SaveSchemeAndAddItem(form, scheme, "2", "10", item)
            Assert.Equal(item, Scalar("Select p.ProductName from SchemeMappedItems m join ProductMaster p on p.Id = m.ItemId where m.SchemeId = @p0", id))
            Using dlg As New Dialogs("Yes")
                ' Two steps on the delete window: once its list has loaded, tick the first row and
                ' run the Remove link; then close the window once the worker is idle and no mapped
                ' items remain.
                dlg.OnDialog = InTurn(Function(f) TickAndRun(f, CType(f, DeleteDiscountItemsForm).SearchWorker, CType(f, DeleteDiscountItemsForm).ItemsGridView, "RemoveLinkLabel_LinkClicked"),
                                      Function(f) CloseWhen(f, CType(f, DeleteDiscountItemsForm).SearchWorker, Function() Mapped(id) = 0))
                form.DeleteItemsButton.PerformClick()
            End Using
            Assert.Equal(0, Mapped(id))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Saves the scheme form as a percent scheme of that name, quantity and value, and puts the item in it through
    ''' the add-items window; gives the saved scheme's id.</summary>
    Private Function SaveSchemeAndAddItem(form As AddDiscountSchemeForm, scheme As String, qty As String, value As String, item As String) As Object
        form.NameTextBox.Text = scheme
        form.QtyTextBox.Text = qty
        form.ValueTextBox.Text = value
        ' The OK scope answers the message raised by Save.
        Using New Dialogs("OK")
            form.SaveButton.PerformClick()
        End Using
        ' Shows the mapped items tab before Add Items is clicked.
        form.MainTabControl.SelectedTab = form.MappedItemsTab
        ' Finds the saved scheme by name, type 'Percent' and value; a scheme saved under any other
        ' type or value gives no id.
        Dim id = Scalar("Select Id from DiscountSchemes where SchemeName = @p0 and SchemeType = 'Percent' and DiscountValue = @p1", scheme, value)
        Using dlg As New Dialogs("Yes")
            ' The first step types the keyword, clicks Search and returns True at once, so the
            ' tick step waits for a later call while the search runs.
            dlg.OnDialog = InTurn(Function(f)
                                      CType(f, AddItemsToSchemeForm).KeywordTextBox.Text = item
                                      CType(f, AddItemsToSchemeForm).SearchButton.PerformClick()
                                      Return True
                                  End Function,
                                  Function(f) TickAndRun(f, CType(f, AddItemsToSchemeForm).BackgroundSearch, CType(f, AddItemsToSchemeForm).ItemsGridView, "LinkAdd_LinkClicked"),
                                  Function(f) CloseWhen(f, CType(f, AddItemsToSchemeForm).BackgroundSearch, Function() Mapped(id) = 1))
            form.AddItemsButton.PerformClick()
        End Using
        Return id
    End Function

    ''' <summary>
    ''' Another scheme whose name starts with this one's name already holds the item; the new scheme
    ''' must still get its own mapping.
    ''' </summary>
    <Fact>
    Public Sub ItemInASchemeWhoseNameStartsWithThisOneIsStillAddedToThisOne()
        Dim item = NewProduct("DSP Item", 80)
        Dim scheme = "Scheme " & item
        ' The older scheme is named this scheme's name plus " Plus" and runs ten days.
        Scalar("Insert into DiscountSchemes (TranDate, StartDate, EndDate, SchemeType, SchemeName, Deleted) values (@p0, @p0, @p1, 'Percent', @p2, 0)", Now.Date, Now.Date.AddDays(10), scheme & " Plus")
        ' Maps the item to the older scheme, looked up by its name.
        Scalar("Insert into SchemeMappedItems (SchemeId, ItemId) select (Select Id from DiscountSchemes where SchemeName = @p0), Id from ProductMaster where ProductName = @p1", scheme & " Plus", item)
        Dim form = Open(Of AddDiscountSchemeForm)(program.Dashboard.MenuItem012)
        Try
            Dim id = SaveSchemeAndAddItem(form, scheme, "1", "5", item)
            Assert.Equal(1, Mapped(id))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A scheme named like an existing one must be refused, leaving the one row.
    ''' </summary>
    <Fact>
    Public Sub DiscountSchemeOfATakenNameIsRefused()
        Dim scheme = "Scheme " & NewProduct("DSD Item", 10)
        ' The existing scheme with the taken name.
        Scalar("Insert into DiscountSchemes (TranDate, StartDate, EndDate, SchemeType, SchemeName) values (@p0, @p0, @p0, 'Percent', @p1)", Now.Date, scheme)
        Dim form = Open(Of AddDiscountSchemeForm)(program.Dashboard.MenuItem012)
        Try
            form.NameTextBox.Text = scheme
            form.QtyTextBox.Text = "1"
            form.ValueTextBox.Text = "5"
            Using dlg As New Dialogs("Yes")
                form.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(s) s.Contains("already exist"))
            End Using
            Assert.Equal(1, CInt(Scalar("Select count(*) from DiscountSchemes where SchemeName = @p0", scheme)))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A scheme ending in ten days lists as ACTIVE, is exported, and on delete loses both its row
    ''' and its mapped items.
    ''' </summary>
    <Fact>
    Public Sub DiscountSchemesAreFoundExportedAndDeletedWithTheirItems()
        Dim scheme = "Scheme " & NewProduct("DSS Item", 10)
        Scalar("Insert into DiscountSchemes (TranDate, StartDate, EndDate, SchemeType, SchemeName, QtySymbol, Qty, FreeQty, DiscountValue, ApplyTo, Remarks) values (@p0, @p0, @p1, 'Percent', @p2, '>=', '1', '0', '5', 'Selected Items', '')", Now.Date, Now.Date.AddDays(10), scheme)
        Dim id = Scalar("Select Id from DiscountSchemes where SchemeName = @p0", scheme)
        ' Substring(7) strips the seven characters of "Scheme " to get back the product name.
        Scalar("Insert into SchemeMappedItems (SchemeId, ItemId) select @p0, Id from ProductMaster where ProductName = @p1", id, scheme.Substring(7))
        Dim search = Open(Of DiscountSchemeSearchForm)(program.Dashboard.MenuItem022)
        Try
            Find(search, search.KeywordTextBox, scheme, search.SearchButton, search.LoadWorker, search.DataGrid, search.ContextMenu, "DataGrid_CellClick")
            ' Column 2 of the found row is the status.
            Assert.Equal("ACTIVE", search.DataGrid.Rows(0).Cells(2).Value)
            AssertExported(search.ExcelButton)
            Using New Dialogs("Yes")
                search.DeleteMenuItem.PerformClick()
            End Using
            Assert.Equal(0, CInt(Scalar("Select count(*) from DiscountSchemes where Id = @p0", id)))
            Assert.Equal(0, Mapped(id))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' A scheme whose end date is today must be listed under the Expired filter.
    ''' </summary>
    <Fact>
    Public Sub ExpiredSchemesListASchemeEndingToday()
        Dim scheme = "Scheme " & NewProduct("DSE Item", 10)
        Scalar("Insert into DiscountSchemes (TranDate, StartDate, EndDate, SchemeType, SchemeName) values (@p0, @p0, @p0, 'Percent', @p1)", Now.Date, scheme)
        Dim search = Open(Of DiscountSchemeSearchForm)(program.Dashboard.MenuItem022)
        Try
            ' The first load ends before the filter changes, so the search below runs with the
            ' filter set.
            WaitFor(Function() Not search.LoadWorker.IsBusy)
            search.FilterComboBox.SelectedItem = "Expired"
            Find(search, search.KeywordTextBox, scheme, search.SearchButton, search.LoadWorker, search.DataGrid, search.ContextMenu, "DataGrid_CellClick")
            Assert.Equal("EXPIRED", search.DataGrid.Rows(0).Cells(2).Value)
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the items mapped to the scheme; 0 after a delete, 1 after one add.
    ''' </summary>
    Private Shared Function Mapped(schemeId As Object) As Integer
        Return CInt(Scalar("Select count(*) from SchemeMappedItems where SchemeId = @p0", schemeId))
    End Function

    ''' <summary>Acts on the program's modal window in steps: each step runs on a later tick, and again until it returns True (the window is closed after ten seconds of trying).</summary>
    Private Shared Function InTurn(ParamArray steps As Func(Of Form, Boolean)()) As Action(Of Form)
        ' i, running and since are shared by every call of the returned action: the current step,
        ' a re-entry guard and when the step last advanced.
        Dim i = 0, running = False, since = DateTime.Now
        Return Sub(f)
                   ' A step that clicks or pumps messages can invoke the action again before it
                   ' returns; those calls return at once. Once all steps are done, or the time ran
                   ' out, later calls do nothing.
                   If running OrElse i >= steps.Length Then Return
                   ' Records the window so CloseAll disposes it.
                   If Not Modals.Contains(f) Then Modals.Add(f)
                   running = True
                   Try
                       If steps(i)(f) Then
                           i += 1
                           ' Restarting the clock gives each step its own ten seconds.
                           since = DateTime.Now
                       ElseIf DateTime.Now > since.AddSeconds(10) Then
                           ' On timeout, i is set past the last step so no more steps run, and the
                           ' window is closed.
                           i = steps.Length
                           f.Close()
                       End If
                   Finally
                       running = False
                   End Try
               End Sub
    End Function

    ''' <summary>Once the list's worker is idle, ticks its first row and runs the link's handler on it.</summary>
    Private Shared Function TickAndRun(f As Form, worker As ComponentModel.BackgroundWorker, grid As DataGridView, handler As String) As Boolean
        ' Returns False while the list is still loading or empty, so InTurn tries again on a later
        ' call.
        If worker.IsBusy OrElse grid.Rows.Count = 0 Then Return False
        ' Ticks the first cell of row 0 and makes it the current cell before the link's handler
        ' runs.
        grid.Rows(0).Cells(0).Value = True
        grid.CurrentCell = grid.Rows(0).Cells(0)
        ' The handler is queued on the window, so it runs after this step has returned and InTurn
        ' has cleared its guard.
        f.BeginInvoke(Sub() Run(f, handler, Nothing, Nothing))
        Return True
    End Function

    ''' <summary>
    ''' Closes the window only once its worker is idle and the done check holds; otherwise returns
    ''' False to be tried again.
    ''' </summary>
    Private Shared Function CloseWhen(f As Form, worker As ComponentModel.BackgroundWorker, done As Func(Of Boolean)) As Boolean
        If worker.IsBusy OrElse Not done() Then Return False
        f.Close()
        Return True
    End Function

    ''' <summary>Picks the invoice by typing its number and moving on, then its first item, and adds it with the quantity.</summary>
    Private Shared Sub AddReturnLine(invoiceBox As ComboBox, invoiceNo As String, itemBox As ComboBox, qtyBox As Control, add As Button, Optional qty As String = "1")
        invoiceBox.Focus()
        invoiceBox.Text = invoiceNo
        itemBox.Focus()
        ' Index 1 is taken as the invoice's first item.
        itemBox.SelectedIndex = 1
        qtyBox.Text = qty
        add.PerformClick()
    End Sub

    ''' <summary>Searches a list form for the keyword, waits for its worker and clicks the single row found.</summary>
    Private Shared Sub Find(list As Form, keywordBox As TextBox, keyword As String, search As Button, worker As ComponentModel.BackgroundWorker, grid As DataGridView, menu As ContextMenuStrip, cellClick As String)
        ' The list may still be loading when it opens, so the first wait comes before the keyword
        ' is typed.
        WaitFor(Function() Not worker.IsBusy)
        keywordBox.Text = keyword
        search.PerformClick()
        WaitFor(Function() Not worker.IsBusy)
        ' Exactly one row must match; the keyword carries the test's random suffix.
        Assert.Equal(1, grid.Rows.Count)
        ' Column 2 and row 0 are both the current cell and the handler's arguments, so the context
        ' menu items act on that row.
        grid.CurrentCell = grid.Rows(0).Cells(2)
        Run(list, cellClick, grid, New DataGridViewCellEventArgs(2, 0))
        menu.Close()
    End Sub

    ''' <summary>Exports the list to an Excel file through its button and the Save As dialog.</summary>
    Private Shared Sub AssertExported(excel As Button)
        ' A fresh name in the temp folder, so no earlier file can make the check pass.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = SaveAs(file)
            excel.PerformClick()
        End Using
        ' FileInfo.Length throws when the file is missing, so a missing export fails the test as
        ' surely as an empty one.
        Assert.True(New IO.FileInfo(file).Length > 0)
    End Sub

    ''' <summary>A saved walk-in invoice of the item, as the invoice form stores one; gives its number.</summary>
    Private Shared Function NewInvoice(item As String, qty As Integer, price As Decimal) As String
        ' "INV-" plus the first eight hex digits of a new Guid, uppercased.
        Dim no = "INV-" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        ' The header's subtotal and total are both qty × price; for example, three at 40 give 120.
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, SubTotalAmount, TotalAmount, AccountType, Deleted, DocTaxMethod, ClientState) values (@p0, @p1, 'Non GST', @p2, @p3, @p3, 'CASH', 0, '0', 'Andhra Pradesh')", Now.Date, no, "Buyer " & item, qty * price)
        ' The header's Id links the line row through InvTranId.
        Dim id = CInt(Scalar("Select Id from SaleInvoices where InvoiceNo = @p0", no))
        ' Item Id and name come from ProductMaster by name, so the product must exist first. Tax
        ' rates are zero, and the unit and quantity are repeated as UIUoM and UIQty.
        Scalar("Insert into SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Amount, CGSTRate, SGSTRate, IGSTRate, Discount, Deleted, UIUoM, UIQty) " &
               "select @p0, @p1, '1', Id, ProductName, @p2, 'Nos', @p3, @p4, '0', '0', '0', '0', 0, 'Nos', @p2 from ProductMaster where ProductName = @p5", id, no, qty.ToString(), price, qty * price, item)
        Return no
    End Function

    ''' <summary>Answers a Save As dialog with the given file.</summary>
    Private Shared Function SaveAs(file As String) As Action(Of Form)
        Return Sub(f)
                   ' Only the window titled "Save As" is answered; other windows pass through
                   ' untouched.
                   If f.Text <> "Save As" Then Return
                   ' The file type box lists patterns such as "(*.", so the first ComboBox without
                   ' one is taken as the file name box.
                   AllControls(f).OfType(Of ComboBox)().First(Function(c) Not c.Text.Contains("(*.")).Text = file
                   AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
               End Sub
    End Function


    ''' <summary>
    ''' Polls the condition for up to ten seconds, pumping messages 50 ms at a time. It does not
    ''' fail on timeout; the caller's asserts do.
    ''' </summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(10)
        Do While Not condition() AndAlso DateTime.Now < until
            Dialogs.Pump(50)
        Loop
        ' One more pump after the loop handles messages queued as the condition turned true.
        Dialogs.Pump(50)
    End Sub

    ''' <summary>Saves a walk-in sale order of two of the item through the sale order form, and gives its customer's name.</summary>
    Private Function SaveSaleOrder(item As String) As String
        Dim form = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
        form.GuestRadioButton.Checked = True
        form.ClientTextBox.Text = "Walk In " & item
        form.StateBox.SelectedIndex = 1
        AddLine(form, form.ItemTextBox, item, "CommitSearchText", form.QuantityTextBox, "2", form.AddButton)
        Using New Dialogs("Yes")
            form.SaveButton.PerformClick()
        End Using
        Return form.ClientTextBox.Text
    End Function

    ''' <summary>The print preview that the document's Print opened shows the rendered document.</summary>
    Private Shared Sub AssertPreviewed()
        Dialogs.Pump(200)
        Dim preview = Application.OpenForms.OfType(Of PrintPreviewForm2)().Single()
        Assert.True(preview.PdfViewer.PageCount > 0)
    End Sub

    ''' <summary>
    ''' Shared across tests to draw the eight-digit suffixes that keep names apart.
    ''' </summary>
    Private Shared ReadOnly Unique As New Random()

    ''' <summary>
    ''' Returns the full name, prefix plus a random eight-digit suffix. The price is both the sale
    ''' and purchase price, the unit is Nos and every tax rate is zero.
    ''' </summary>
    Private Function NewProduct(prefix As String, price As Decimal) As String
        Dim name = prefix & " " & Unique.Next(10000000, 99999999)
        Scalar("Insert into ProductMaster (ProductName, PrintName, UoM, SalePrice, PurchasePrice, IgstRate, CGSTRate, SGSTRate, CessRate, Type, ProductType, Deleted, Status) values (@p0, @p0, 'Nos', @p1, @p1, '0', '0', '0', '0', 'General', 'Product', 0, 1)", name, price)
        Return name
    End Function

    ''' <summary>
    ''' Single throws unless exactly one form of type T is open after the click, which is why each
    ''' test ends with CloseAll.
    ''' </summary>
    Private Function Open(Of T As Form)(item As ToolStripMenuItem) As T
        item.PerformClick()
        Dialogs.Pump(100)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Fills an item line as the user does: the name, its details loaded by the form's own lookup, the quantity, then Add.</summary>
    Private Shared Sub AddLine(form As Form, nameBox As Control, name As String, lookup As String, qtyBox As Control, qty As String, add As Button)
        nameBox.Text = name
        Run(form, lookup)
        qtyBox.Text = qty
        add.PerformClick()
    End Sub

    ''' <summary>The program's modal windows that the tests acted on: the program leaves them undisposed, with their owner set.</summary>
    Private Shared ReadOnly Modals As New List(Of Form)

    ''' <summary>
    ''' Disposes the recorded modal windows, then closes every visible window except the dashboard
    ''' and HomeForm, answering any prompts raised on close.
    ''' </summary>
    Private Sub CloseAll()
        Modals.ForEach(Sub(f) f.Dispose())
        Modals.Clear()
        Using New Dialogs("Yes")
            ' The list is copied with ToList first, since closing forms changes
            ' Application.OpenForms while it would be enumerated.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso x.Visible AndAlso x.Name <> "HomeForm").ToList()
                f.Close()
            Next
            ' The pump runs inside the scope, so prompts raised while the windows close are still
            ' answered.
            Dialogs.Pump(100)
        End Using
    End Sub
End Class
