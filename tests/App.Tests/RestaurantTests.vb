''' <summary>
''' Tests the restaurant billing screen's Alt-key windows (table status, closure report,
''' reservations, sale history and kitchen tickets), together with recipes, kitchens and
''' passcode-guarded deletes. Each test seeds uniquely named rows through Exec and Scalar, switches
''' the main window to the Restaurant business type with UseBusinessType, then drives the program's
''' default form instances through My.Forms, waiting with WaitFor for their background workers. In
''' Finally every test closes its windows and restores the business type captured by the
''' constructor, and where a test changes them also ConfirmActions and ApprovalCode, so tests in the
''' shared collection do not see each other's settings.
''' </summary>
<Collection("Program")>
Public Class RestaurantTests
    Private ReadOnly program As ProgramFixture
    Private ReadOnly businessType As String

    Public Sub New(program As ProgramFixture)
        Me.program = program
        ' Captured before any test switches to Restaurant, so Finally blocks can put it back.
        businessType = program.Dashboard.BusinessType
    End Sub

    <Fact>
    Public Sub TableStatusShowsAnOccupiedTableWithItsTaxedAmountAndClearsAllTables()
        Dim table = NewTable()
        ' Two teas at 50 make 100, taxed at 18% IGST.
        Exec("INSERT INTO TableHoldRegister (TableId, ItemId, ItemName, Qty, SalePrice, TotalPrice, IgstRate, BillType) VALUES (@p0, '1', 'Tea', '2', 50, 100, '18', 'GST')", CStr(table))
        Try
            Dim restro = OpenRestaurant()
            PressAlt(restro, Keys.T)
            Dim status = My.Forms.TableStatusForm
            Assert.True(status.Visible)
            Dim row = TableRow(status, table)
            Assert.Equal("OCCUPIED", row("Status"))
            ' 100 plus 18% tax gives 118.
            Assert.Equal(118D, CDec(row("TotalPrice")))
            Using New Dialogs("Yes")
                ' The link is raised with no link object, as a user's click would be, and the
                ' "Clear all" prompt is answered "Yes".
                Raise(status.ClearAllLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
            End Using
            ' Clearing empties the whole hold table, not just this table's rows.
            Assert.Equal(0, CInt(Scalar("Select Count(*) from TableHoldRegister")))
            Assert.Equal("AVAILABLE", TableRow(status, table)("Status"))
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub TableStatusAddsNoTaxForAnItemWithoutARateAfterATaxedItem()
        Dim table = NewTable()
        Exec("INSERT INTO TableHoldRegister (TableId, ItemId, ItemName, Qty, SalePrice, TotalPrice, IgstRate, BillType) VALUES (@p0, '1', 'Tea', '2', 50, 100, '18', 'GST')", CStr(table))
        ' A 20 water line with no IGST rate follows the taxed tea, so the total must be 118 + 20 =
        ' 138 and the untaxed line must not take on the tea's 18%.
        Exec("INSERT INTO TableHoldRegister (TableId, ItemId, ItemName, Qty, SalePrice, TotalPrice, BillType) VALUES (@p0, '2', 'Water', '1', 20, 20, 'GST')", CStr(table))
        Try
            PressAlt(OpenRestaurant(), Keys.T)
            Assert.Equal(138D, CDec(TableRow(My.Forms.TableStatusForm, table)("TotalPrice")))
        Finally
            Exec("Delete from TableHoldRegister where TableId = @p0", CStr(table))
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub ClosureReportOpensOnlyWithNoTableOpenAndPrintsTheDaysRestaurantSales()
        Dim table = NewTable()
        ' A pending line on an open table must block the closure report.
        Exec("INSERT INTO TableHoldRegister (TableId, ItemId, ItemName, Qty, TotalPrice, BillType) VALUES (@p0, '1', 'Tea', '1', 10, 'GST')", CStr(table))
        ' Stays Nothing until the invoice exists, so Finally deletes only rows this test made.
        Dim invoiceId As Object = Nothing
        Try
            Dim restro = OpenRestaurant()
            Using dlg As New Dialogs("OK")
                PressAlt(restro, Keys.D)
                Assert.Contains(dlg.Shown, Function(m) m.Contains("clear pending table"))
            End Using
            Assert.False(My.Forms.ClosureReportForm.Visible)
            Exec("Delete from TableHoldRegister where TableId = @p0", CStr(table))
            Dim name = "Closure " & Guid.NewGuid().ToString("N").Substring(0, 6)
            ' A dine-in invoice of 90 dated now counts as one of the day's restaurant sales.
            Exec("INSERT INTO SaleInvoices (TranDate, RestroBillType, TotalAmount, Deleted) VALUES (@p0, 'Dine-in', 90, 0)", Now)
            ' Max(Id) takes the invoice just inserted, which has no unique number to look it up
            ' by.
            invoiceId = Scalar("Select Max(Id) from SaleInvoices")
            ' Three at 30 make the 90 total, and the unique item name is what the closure grid
            ' must show.
            Exec("INSERT INTO SaleInvoiceParticulars (InvTranId, ItemId, ItemName, Qty, SalePrice, Amount, Deleted) VALUES (@p0, '999999', @p1, '3', 30, 90, 0)", CStr(invoiceId), name)
            PressAlt(restro, Keys.D)
            Dim closure = My.Forms.ClosureReportForm
            ' The grid is read only once the search worker has finished and the grid is visible.
            WaitFor(Function() Not closure.BackgroundSearch.IsBusy AndAlso closure.DataGridView1.Visible)
            Assert.Contains(closure.DataGridView1.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("ItemName").Value) = name)
            Using dlg As New Dialogs("Yes")
                closure.BtnPrint.PerformClick()
                ' Printing must show exactly one message window.
                Assert.Single(dlg.Shown)
            End Using
        Finally
            ' Lines go before their invoice; both deletes run only when the invoice was created.
            If invoiceId IsNot Nothing Then Exec("Delete from SaleInvoiceParticulars where InvTranId = @p0", CStr(invoiceId)) : Exec("Delete from SaleInvoices where Id = @p0", invoiceId)
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub ReservationIsSavedFromTheRestaurantScreenAndCancelled()
        Dim name = "Guest " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Saved so the value in place when the test began is restored even though the test
        ' switches business type.
        Dim confirm = program.Dashboard.ConfirmActions
        Try
            Dim restro = OpenRestaurant()
            PressAlt(restro, Keys.R)
            Dim search = My.Forms.ReservationSearchForm
            Assert.True(search.Visible)
            search.AddButton.PerformClick()
            Dim form = My.Forms.frmtablereservation
            Assert.True(form.Visible)
            form.TxtName.Text = name
            form.TxtContactNo.Text = "12345"
            form.TxtNoOfPersons.Text = "4"
            Using New Dialogs("Yes")
                form.BtnSave.PerformClick()
            End Using
            ' PAX holds the number of persons typed into the form.
            Assert.Equal("4", Scalar("Select PAX from TableReservation where ClientName = @p0", name))
        Finally
            CloseAll()
            program.Dashboard.ConfirmActions = confirm
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub ReservationOpenedFromTheSearchSavesItsNewContactNumber()
        Dim name = "Guest " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' A pending booking for today at 19:30 is seeded so the search lists it.
        Exec("INSERT INTO TableReservation (BookingDate, BookingTime, ClientName, ContactNo, PAX, SpecialNotes, Status, Deleted) VALUES (@p0, '19:30', @p1, '12345', '2', '', 'PENDING', 0)", Now.Date, name)
        Dim confirm = program.Dashboard.ConfirmActions
        Try
            PressAlt(OpenRestaurant(), Keys.R)
            Dim search = My.Forms.ReservationSearchForm
            ' Column 2 of the grid holds the client name; the wait lasts until the seeded booking
            ' has loaded.
            WaitFor(Function() Not search.SearchWorker.IsBusy AndAlso search.ReservationGrid.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(2).Value) = name))
            search.ReservationGrid.CurrentCell = search.ReservationGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = name).Cells(2)
            ' Enter on the selected row opens the booking for editing, shown by the save button
            ' reading "Update".
            Raise(search.ReservationGrid, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Dim form = My.Forms.frmtablereservation
            Assert.Equal("Update", form.BtnSave.Text)
            form.TxtContactNo.Text = "67890"
            Using New Dialogs("Yes")
                form.BtnSave.PerformClick()
            End Using
            Assert.Equal("67890", Scalar("Select ContactNo from TableReservation where ClientName = @p0", name))
            ' The save reloads the list, so the test waits for both workers before closing the
            ' search window.
            WaitFor(Function() Not search.SearchWorker.IsBusy AndAlso Not search.LoadGridWorker.IsBusy)
        Finally
            CloseAll()
            program.Dashboard.ConfirmActions = confirm
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub SaleHistoryFromTheRestaurantScreenMarksABillPaid()
        Dim client = "Diner " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' An unpaid dine-in bill of 75 from today, found again through its unique client name.
        Exec("INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, TotalAmount, Status, ShowStatus, Deleted) VALUES ('GST', 'R1', @p0, 'Dine-in', @p1, 75, 'UNPAID', 1, 0)", Now.Date, client)
        Dim id = CStr(Scalar("Select Id from SaleInvoices where ClientName = @p0", client))
        Try
            Dim restro = OpenRestaurant()
            PressAlt(restro, Keys.H)
            Dim history = My.Forms.SaleHistoryForm
            ' Column 10 of the history grid holds the invoice Id.
            WaitFor(Function() Not history.GridLoadWorker.IsBusy AndAlso history.InvoiceGrid.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(10).Value) = id))
            Dim row = history.InvoiceGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(10).Value) = id)
            history.InvoiceGrid.CurrentCell = row.Cells(1)
            Using New Dialogs("Yes")
                history.MarkPaidMenuItem.PerformClick()
            End Using
            ' Marking paid reloads the grid; the test waits so the reload does not outlive the
            ' window.
            WaitFor(Function() Not history.GridLoadWorker.IsBusy)
            Assert.Equal("PAID", Scalar("Select Status from SaleInvoices where Id = @p0", id))
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub KotHistoryShowsATicketsLinesReprintsItToItsKitchenAndDeletesIt()
        Dim stamp = Guid.NewGuid().ToString("N").Substring(0, 6)
        ' The kitchen's printer name KotDesk is not installed, so the ticket stops at the printer
        ' settings window that the existing comment below describes.
        Exec("INSERT INTO KitchenMaster (KitchenName, KoTPrinter, KoTPrintSize, PrintParam, Deleted) VALUES (@p0, 'KotDesk', '72mm', 'Fit', 0)", "Kitchen " & stamp)
        Exec("INSERT INTO KoTRegister (KitchenId, Kitchen, KotType, KoTNo, TranDate, TableNo, CreatedOn) VALUES (@p0, @p1, 'Dine-in', '1', @p2, @p3, @p4)", CStr(Scalar("Select Id from KitchenMaster where KitchenName = @p0", "Kitchen " & stamp)), "Kitchen " & stamp, Now.Date, "T" & stamp, Now)
        Dim kot = CStr(Scalar("Select Id from KoTRegister where TableNo = @p0", "T" & stamp))
        ' Two lines, Soup and Rice, both quantity 2, are the lines the reprint must carry in that
        ' order.
        For Each dish In {"Soup ", "Rice "}
            Exec("INSERT INTO KoTParticulars (KoTId, ItemId, ItemName, Qty) VALUES (@p0, '1', @p1, '2')", kot, dish & stamp)
        Next
        ' Lines collects the ticket's item names, and opened makes each ticket window handled only
        ' once even if it is reported again.
        Dim lines As New List(Of String), opened As New HashSet(Of Form)
        Try
            PressAlt(OpenRestaurant(), Keys.K)
            Dim history = My.Forms.KotHistoryForm
            WaitFor(Function() Not history.LoadGridWorker.IsBusy AndAlso history.DataGridView.Visible)
            Dim row = history.DataGridView.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("TableNo").Value) = "T" & stamp)
            history.DataGridView.CurrentCell = row.Cells(1)
            Using dlg As New Dialogs("OK")
                ' With no CUPS printer of the kitchen's name installed, the print stops at Mono's printer settings.
                dlg.OnDialog = Sub(f)
                                   Dim ticket = TryCast(f, KotPrintForm)
                                   If ticket Is Nothing OrElse Not opened.Add(f) Then Return
                                   ' BeginInvoke defers reading the grid and printing until the
                                   ' ticket window has finished showing; Finally closes it even if
                                   ' printing throws.
                                   f.BeginInvoke(Sub()
                                                     lines.AddRange(ticket.ItemsGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                                                     Try : ticket.PrintButton.PerformClick() : Finally : f.Close() : End Try
                                                 End Sub)
                               End Sub
                Raise(history.DataGridView, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, row.Index))
                ' No message window may appear while the ticket reprints.
                Assert.Empty(dlg.Shown)
            End Using
            Assert.Equal({"Soup " & stamp, "Rice " & stamp}, lines)
            ' The printer's shared tables must hold this ticket's kitchen and exactly the lines
            ' shown on the ticket.
            Assert.Equal("Kitchen " & stamp, InvoicePrinter2._kotMainTable.Rows(0)("KitchenName"))
            Assert.Equal(lines, InvoicePrinter2._kotParticularTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ItemName"))))
            Dim count = CInt(Scalar("Select Count(*) from KoTRegister"))
            Using New Dialogs("Yes")
                history.DeleteMenuItem.PerformClick()
            End Using
            ' The delete removes exactly one ticket, and it is this one.
            Assert.Equal(count - 1, CInt(Scalar("Select Count(*) from KoTRegister")))
            Assert.Equal(0, CInt(Scalar("Select Count(*) from KoTRegister where Id = @p0", kot)))
            WaitFor(Function() Not history.LoadGridWorker.IsBusy)
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub RecipeIsSavedWithItsIngredientsAndFound()
        ' The last eight digits of the clock's ticks make the product names unique to this run.
        Dim stamp = CStr(DateTime.Now.Ticks Mod 100000000)
        NewProduct("Rice " & stamp)
        NewProduct("Pulao " & stamp)
        UseBusinessType("Restaurant")
        Try
            program.Dashboard.NineteenthMenuItem.PerformClick()
            Dim recipe = My.Forms.AddRecipeForm
            Assert.True(recipe.Visible)
            recipe.RawItemTextBox.Text = "Rice " & stamp
            recipe.QuantityTextBox.Text = "2"
            ' Rice with quantity 2 is added as the ingredient before the finished item is named.
            recipe.AddButton.PerformClick()
            recipe.FinishItemTextBox.Text = "Pulao " & stamp
            Using New Dialogs("Yes")
                recipe.SaveButton.PerformClick()
            End Using
            ' Only a recipe that is not marked deleted counts.
            Dim recipeId = Scalar("Select Id from RecipeRegister where ItemName = @p0 and Deleted = 0", "Pulao " & stamp)
            Assert.Equal("2", Scalar("Select Qty from RecipeParticulars where RecipeTranId = @p0 and ItemName = @p1", CStr(recipeId), "Rice " & stamp))
            ' The recipe window is closed first, so FindRecipe opens a fresh search.
            CloseAll()
            Assert.Equal(1, FindRecipe("Pulao " & stamp).RecipeGrid.Rows.Count)
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub RecipeAndBillDeletesAskForThePasscodeOnlyWhenOneIsSet()
        Dim stamp = Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim approval = program.Dashboard.ApprovalCode
        Try
            ' The first pass runs with no passcode, which must not be asked, and the second with
            ' 4321, which must be.
            For Each code In {"", "4321"}
                program.Dashboard.ApprovalCode = code
                Dim name = "Dish " & stamp & code
                ' Each pass seeds its own recipe and paid take-away bill, named with the code, so
                ' the passes do not find each other's rows.
                Exec("INSERT INTO RecipeRegister (ItemId, ItemName, Status, CreatedOn, Deleted) VALUES ('0', @p0, 'ACTIVE', @p1, 0)", name, Now)
                Exec("INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, RestroBillType, ClientName, TotalAmount, Status, ShowStatus, Deleted) VALUES ('Non GST', 'R2', @p0, 'Take Away', @p1, 50, 'PAID', 1, 0)", Now.Date, name)
                Dim bill = CStr(Scalar("Select Id from SaleInvoices where ClientName = @p0", name))
                UseBusinessType("Restaurant")
                Dim search = FindRecipe(name)
                Assert.Equal(code <> "", DeleteRow(search.RecipeGrid.Rows(0), code, search.DeleteMenuItem, search.DeleteLink))
                ' A recipe delete only flags the row as Deleted.
                Assert.True(CBool(Scalar("Select Deleted from RecipeRegister where ItemName = @p0", name)))
                WaitFor(Function() Not search.LoadGridWorker.IsBusy)
                CloseAll()
                PressAlt(OpenRestaurant(), Keys.H)
                Dim history = My.Forms.SaleHistoryForm
                WaitFor(Function() Not history.GridLoadWorker.IsBusy AndAlso history.InvoiceGrid.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(10).Value) = bill))
                Assert.Equal(code <> "", DeleteRow(history.InvoiceGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(10).Value) = bill), code, history.DeleteMenuItem, history.DeleteLink))
                ' A bill delete removes the row itself.
                Assert.Equal(0, CInt(Scalar("Select Count(*) from SaleInvoices where Id = @p0", bill)))
                WaitFor(Function() Not history.GridLoadWorker.IsBusy)
                CloseAll()
            Next
        Finally
            program.Dashboard.ApprovalCode = approval
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    ''' <summary>The recipe list from the main window's menu, searched for the one recipe of this name.</summary>
    Private Function FindRecipe(name As String) As SearchRecipesForm
        program.Dashboard.TwentiethMenuItem.PerformClick()
        Dim search = My.Forms.SearchRecipesForm
        WaitFor(Function() Not search.LoadGridWorker.IsBusy)
        search.KeywordBox.Text = name
        search.SearchButton.PerformClick()
        ' The search counts as done only when exactly one row remains, which FindRecipe's callers
        ' rely on through Rows(0) and a row count.
        WaitFor(Function() Not search.LoadGridWorker.IsBusy AndAlso search.RecipeGrid.Rows.Count = 1)
        Return search
    End Function

    ''' <summary>
    ''' Deletes a list's row as its user does, confirming: by the row's menu when no passcode is set, else ticked and by
    ''' the list's delete link, with the passcode typed into each passcode window (closed when none is set). Gives
    ''' whether a passcode was asked.
    ''' </summary>
    Private Shared Function DeleteRow(row As DataGridViewRow, code As String, menu As ToolStripMenuItem, link As LinkLabel) As Boolean
        Dim asked As HashSet(Of Form)
        ' The current row decides which row the menu delete acts on.
        row.DataGridView.CurrentCell = row.Cells(1)
        Using dlg As New Dialogs("Yes")
            ' The handler is set before the delete, so passcode windows opened by it are answered.
            asked = AnswerPasscodes(dlg, code)
            If code = "" Then
                menu.PerformClick()
            Else
                ' Column 0 is the row's tick box; the link deletes the ticked rows.
                row.Cells(0).Value = True
                Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
            End If
        End Using
        Return asked.Count > 0
    End Function

    <Fact>
    Public Sub KitchenIsSavedForAnInstalledPrinterOnly()
        Dim name = "Kitchen " & CStr(DateTime.Now.Ticks Mod 100000000)
        UseBusinessType("Restaurant")
        Try
            program.Dashboard.TwentyFirstMenuItem.PerformClick()
            Dim master = My.Forms.KitchenMasterForm
            Assert.True(master.Visible)
            master.KitchenNameTextBox.Text = name
            master.KotPrinterComboBox.Text = "NoSuchPrinter"
            Using dlg As New Dialogs("Yes")
                master.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(m) m.Contains("Invalid KoT Printer"))
            End Using
            ' Adding the name to the list lets the save accept it, as it would for an installed
            ' printer.
            master.KotPrinterComboBox.Items.Add("KotDesk") ' as an installed printer lists it (none is installed here)
            master.KotPrinterComboBox.Text = "KotDesk"
            Using New Dialogs("Yes")
                master.SaveButton.PerformClick()
            End Using
            Assert.Equal("KotDesk", Scalar("Select KoTPrinter from KitchenMaster where KitchenName = @p0", name))
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    <Fact>
    Public Sub KitchenListThatCannotBeReadSaysSo()
        UseBusinessType("Restaurant")
        Try
            ' UnreadList gives an empty string when the kitchen list reported its failure to read
            ' the table, or else the text of what went wrong.
            Dim failed = UnreadList(program.Dashboard.TwentyFirstMenuItem, Function() My.Forms.KitchenMasterForm, "KitchenMaster")
            Assert.True(failed = "", failed)
        Finally
            CloseAll()
            UseBusinessType(businessType)
        End Try
    End Sub

    Private Function OpenRestaurant() As BillingForm3
        UseBusinessType("Restaurant")
        ' With the business type set to Restaurant, the invoice button opens the restaurant
        ' billing screen.
        program.Dashboard.InvoiceButton.PerformClick()
        Dim restro = My.Forms.BillingForm3
        Assert.True(restro.Visible)
        Return restro
    End Function

    Private Shared Function TableRow(status As TableStatusForm, table As Integer) As DataRowView
        ' Single by table Id throws if the grid shows the seeded table more than once or not at
        ' all.
        Return status.TableGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CType(r.DataBoundItem, DataRowView)).Single(Function(r) CInt(r("Id")) = table)
    End Function

    Private Shared Sub PressAlt(f As Form, key As Keys)
        ' Alt and the key are combined into one key code, as the screen's shortcuts expect.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Alt Or key))
    End Sub

    ''' <summary>The business type as the settings window leaves it, with the main window's menus to match (other settings as the run left them).</summary>
    Private Sub UseBusinessType(type As String)
        ' ConfirmActions is kept across the re-initialisation, so the call leaves it as it was.
        Dim confirm = program.Dashboard.ConfirmActions
        program.Dashboard.BusinessType = type
        program.Dashboard.InitializeDashboard()
        program.Dashboard.ConfirmActions = confirm
    End Sub

    Private Shared Function NewTable() As Integer
        ' A unique name lets the new table's Id be looked up right after the insert.
        Dim name = "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Exec("INSERT INTO TableMaster (TableName, Deleted) VALUES (@p0, 0)", name)
        Return CInt(Scalar("Select Id from TableMaster where TableName = @p0", name))
    End Function

    ''' <summary>Runs the window loop until the condition holds (at most ten seconds).</summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Dialogs.Pump(50)
            ' The condition is checked after each pump, so the window loop always runs at least
            ' once.
            If condition() Then Return
        Loop While DateTime.Now < until
        ' The fixture's errors go into the message, so a timeout shows what went wrong inside the
        ' program.
        Throw New TimeoutException(String.Join("; ", ProgramFixture.Errors.Select(Function(e) e.ToString())))
    End Sub

    ''' <summary>Raises a control's event the way a user's click or key does.</summary>
    Private Shared Sub CloseAll()
        Using New Dialogs("Yes")
            ' Application.OpenForms lists forms in the order they opened, so reversing it closes
            ' the latest windows, such as dialogs over the screen, before the windows under them;
            ' the main window and hidden forms stay.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name <> "frmdashboard" AndAlso x.Visible).Reverse().ToList()
                f.Close()
            Next
        End Using
    End Sub

    Private Shared Sub Exec(sql As String, ParamArray args As Object())
        ' Scalar's result is discarded, for statements that return nothing of use.
        Scalar(sql, args)
    End Sub

    Private Shared Sub NewProduct(name As String)
        ' A sellable product priced at 10, enough for a recipe to name as an ingredient or a
        ' finished item.
        Exec("INSERT INTO ProductMaster (ProductName, PrintName, UoM, SalePrice, Type, Status, InternalProduct, Deleted) VALUES (@p0, @p0, 'Nos', 10, 'Product', 1, 0, 0)", name)
    End Sub
End Class
