' Tests the billing program's sale documents by driving their forms through controls and menu
' items against the SQL CE database, then reading the results back with SQL. Helpers create
' uniquely named products, open an invoice form and add an item through its suggestion list,
' answer Save As dialogs, and wait on the list form's background workers. Printing and mail are
' caught on this machine: a fake lp placed first on PATH records its arguments, and a one-shot
' loopback SMTP listener records what the client sends. Each test runs inside a Dialogs scope and,
' in its Finally, closes every form except the dashboard and restores the dashboard settings it
' changed, because that dashboard is shared by the whole "Program" collection.
Imports System.Data.SqlServerCe

<Collection("Program")>
Public Class SalesInvoiceTests
    ''' <summary>
    ''' Dashboard fixture shared by every test in the "Program" collection; settings changed on it
    ''' carry over to later tests unless they are put back.
    ''' </summary>
    Private ReadOnly program As ProgramFixture
    ''' <summary>
    ''' Shared initializer, so FakeLp runs once, when the class is first used, and changes PATH for
    ''' the whole test process; holds the path of the file that collects lp's arguments.
    ''' </summary>
    Private Shared ReadOnly Printed As String = FakeLp()

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub NewInvoiceSavesTheSale()
        Dim item = NewItem()
        Using dlg As New Dialogs("Yes")
            Try
                Dim inv = OpenInvoice(item, "2")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                ' Default item price 150 times quantity 2 gives 300 as the saved total.
                Assert.Equal(300D, CDec(Scalar("Select TotalAmount from SaleInvoices where InvoiceNo = @p0", no)))
                Assert.Equal("2", Scalar("Select Qty from SaleInvoiceParticulars where InvoiceNo = @p0", no))
                ' The payment's remarks end with the invoice number followed by ")", so the LIKE
                ' pattern is "%" & number & ")"; the sum shows the full 300 was recorded as paid.
                Assert.Equal(300D, CDec(Scalar("Select Sum(Amount) from PaymentRegister where Remarks like @p0", "%" & no & ")")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PrintedInvoiceIsPrintedExportedAndMailed()
        Dim item = NewItem()
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pdf")
        Dim port As Integer
        ' CatchMail fills port before it returns, so the email setup row written next already
        ' points at the listening socket.
        Dim mail = CatchMail(port)
        Using con As New SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            ' Replaces every EmailSetup row with an active account on localhost with SSL off, so
            ' the program talks plain SMTP to the test listener.
            Dim cmd As New SqlCeCommand("Delete from EmailSetup; Insert into EmailSetup (Active, EmailAddress, SMTPOut, Port, UserName, Password, SSL) values (1, 'shop@example.com', 'localhost', @p, 'shop', 'secret', 0)", con)
            cmd.Parameters.AddWithValue("p", port.ToString())
            cmd.ExecuteNonQuery()
        End Using
        ' The dashboard is told to reload its mail settings so the row written above takes effect
        ' before the preview's email icon is used.
        program.Dashboard.LoadEmailSetup()
        ' Forms already filled and sent; HashSet.Add returns False for a form seen before, so a
        ' send form that comes back through the callback is not filled and clicked twice.
        Dim answered As New HashSet(Of Form)
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               ' The empty Then branch means a Save As dialog is answered with the
                               ' pdf path and nothing else is done for it.
                               If SaveAs(f, pdf) Then
                               ElseIf TypeOf f Is SendEmailForm AndAlso answered.Add(f) Then
                                   CType(f, SendEmailForm).SendToTextBox.Text = "buyer@example.com"
                                   CType(f, SendEmailForm).MessageTextBox.Text = "Your invoice is attached."
                                   ' BeginInvoke lets the callback return before Send is clicked,
                                   ' so the click runs later on the form's own message loop.
                                   f.BeginInvoke(New Action(AddressOf CType(f, SendEmailForm).SendButton.PerformClick))
                               End If
                           End Sub
            Try
                Dim inv = OpenInvoice(item, "2")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.PrintButton.PerformClick()
                ' Printing an invoice opens PrintPreviewForm2, whose title must carry the invoice
                ' number.
                Dim pv = My.Forms.PrintPreviewForm2
                Assert.Contains(no, pv.Text)
                Raise(pv.PrintIcon, "OnClick", EventArgs.Empty)
                ' The fake lp wrote its arguments to the Printed file; "-n 1" is lp's option for
                ' one copy.
                Assert.Contains("-n 1", IO.File.ReadAllText(Printed))
                Raise(pv.ExportIcon, "OnClick", EventArgs.Empty)
                Dim text = PdfText(pdf)
                Assert.Contains(no, text)
                Assert.Contains(item, text, StringComparison.OrdinalIgnoreCase)
                Raise(pv.EmailIcon, "OnClick", EventArgs.Empty)
                ' Waits up to ten seconds for the SMTP conversation to end with QUIT or a closed
                ' stream.
                Assert.True(mail.Wait(10000))
                Assert.Contains("RCPT TO:<buyer@example.com>", mail.Result)
                ' The message body is recorded too, so the attachment name, the invoice number
                ' with its dashes taken out plus ".pdf", shows up in the text.
                Assert.Contains(no.Replace("-", "") & ".pdf", mail.Result)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HeldInvoiceIsRecalledAndTheHoldListCleared()
        Dim item = NewItem()
        Using dlg As New Dialogs("Yes")
            Try
                Dim inv = OpenInvoice(item, "3")
                ' A client name with the item's unique name lets the hold list row for this test
                ' be found among rows left by other tests.
                inv.ClientNameTextBox.Text = "Walk-in " & item
                inv.HoldButton.PerformClick()
                ' Holding the invoice empties its item table, ready for the next sale.
                Assert.Equal(0, inv.ItemsTable.Rows.Count)
                inv.SearchHoldButton.PerformClick()
                Dim list = My.Forms.HoldInvoicesForm
                ' The hold list's second column holds the client name.
                Dim row = list.ItemsGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "Walk-in " & item)
                ' Double-clicking the row recalls the held invoice, hides the hold list and puts
                ' its lines back into the invoice.
                Raise(list.ItemsGrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row.Index))
                Assert.False(list.Visible)
                Assert.Equal(item, CStr(inv.ItemsTable.Rows(0)("ItemName")), ignoreCase:=True)
                Assert.Equal("3", CStr(inv.ItemsTable.Rows(0)("Qty")))
                ' Holding again leaves at least one held record so the clear-all step below has
                ' something to remove.
                inv.HoldButton.PerformClick()
                Assert.NotEqual("0", Scalar("Select Count(*) from HoldParticulars"))
                inv.SearchHoldButton.PerformClick()
                Raise(My.Forms.HoldInvoicesForm.ClearAllLink, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                ' These counts cover all held documents in the database, not just this test's, so
                ' clear-all must remove every held record.
                Assert.Equal("0", Scalar("Select Count(*) from HoldDocuments"))
                Assert.Equal("0", Scalar("Select Count(*) from HoldParticulars"))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ProfessionalInvoiceIsSavedForANewOneAndPrinted()
        Dim item = NewItem()
        Using dlg As New Dialogs("Yes")
            Try
                ' "Professional" makes the same menu item open InvoiceForm instead of
                ' InvoiceForm2; the Finally sets it back to "General".
                program.Dashboard.BusinessType = "Professional"
                program.Dashboard.MenuItem262.PerformClick()
                Dim inv = My.Forms.InvoiceForm
                Assert.True(inv.Visible)
                Dim no As String = Nothing
                ' The same form is used twice: quantity 4 is saved with Save-and-new, which leaves
                ' the form open for quantity 1, which is then saved by printing.
                For Each qty In {"4", "1"}
                    inv.ItemTextBox.Text = item
                    inv.ItemsListBox.SelectedIndex = 0
                    Raise(inv.ItemsListBox, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                    inv.QtyTextBox.Text = qty
                    inv.AddButton.PerformClick()
                    inv.StateComboBox.SelectedIndex = inv.StateComboBox.FindStringExact("Delhi")
                    no = inv.InvoiceNumberTextBox.Text
                    If qty = "4" Then inv.SaveNewButton.PerformClick() Else inv.PrintButton.PerformClick()
                    ' With the default price of 150 the expected totals are 600 for four units and
                    ' 150 for one, showing the Print button also saved its invoice.
                    Assert.Equal(150D * CDec(qty), CDec(Scalar("Select TotalAmount from SaleInvoices where InvoiceNo = @p0", no)))
                Next
                ' After the loop, no holds the second invoice's number, which the print preview
                ' title must show.
                Assert.Contains(no, My.Forms.PrintPreviewForm2.Text)
            Finally
                program.Dashboard.BusinessType = "General"
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ProfessionalInvoiceGivesFreeUnitsForWholeSetsOnly()
        ' Price 100 so the free-unit arithmetic comes out in round numbers.
        Dim item = NewItem(100)
        ' Buy-2-get-1 scheme running from today to ten days ahead; its name is the item's unique
        ' name so the next insert can find it.
        Scalar("Insert into DiscountSchemes (TranDate, StartDate, EndDate, SchemeType, SchemeName, QtySymbol, Qty, FreeQty, DiscountValue, ApplyTo, Remarks) values (@p0, @p0, @p1, 'Buy X Get X Free', @p2, '=', '2', '1', '', 'All', '')", Now.Date, Now.Date.AddDays(10), item)
        ' The cross join pairs this scheme with this product only, because both are matched on the
        ' same unique name.
        Scalar("Insert into SchemeMappedItems (SchemeId, ItemId) select S.Id, P.Id from DiscountSchemes S, ProductMaster P where S.SchemeName = @p0 and P.ProductName = @p0", item)
        Using New Dialogs("Yes")
            Try
                Dim inv = AddToProfessionalInvoice(item, "5")
                ' Buy 2 get 1: five units hold one whole set, so one unit of five is free.
                Assert.Equal(400D, CDec(inv._itemsTable.Rows(0)("TotalPrice")))
            Finally
                program.Dashboard.BusinessType = "General"
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ProfessionalInvoiceRemovesTheLineSelectedInASortedGrid()
        ' Two lines with serial numbers 1 and 2 in the order they were added.
        Dim first = NewItem(), second = NewItem()
        Using New Dialogs("Yes")
            Try
                AddToProfessionalInvoice(first, "1")
                Dim inv = AddToProfessionalInvoice(second, "1")
                ' A descending sort on SNo puts the second item in the grid's first row while the
                ' data table keeps its insertion order, so grid row 0 no longer matches table row
                ' 0.
                inv.ItemsGridView.Sort(inv.ItemsGridView.Columns("SNo"), ComponentModel.ListSortDirection.Descending)
                inv.ItemsGridView.CurrentCell = inv.ItemsGridView.Rows(0).Cells("SNo")
                ' Delete on the current cell must remove the second item's row from the table;
                ' Single() also checks that exactly one line is left.
                Raise(inv.ItemsGridView, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                Assert.Equal(first, CStr(inv._itemsTable.Rows.Cast(Of DataRow)().Single()("ItemName")), ignoreCase:=True)
            Finally
                program.Dashboard.BusinessType = "General"
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceRoundOffFollowsTheLatestTotal()
        ' The current round-off setting is kept so the Finally can restore it.
        Dim roundOff = program.Dashboard.RoundOffTotalBillAmount
        program.Dashboard.RoundOffTotalBillAmount = True
        Dim odd = NewItem(100.4D), even = NewItem(99.6D)
        Using New Dialogs("Yes")
            Try
                ' 2 x 100.40 needs a round-off of 0.20; 2 x 99.60 more makes 400.00, which needs none.
                OpenInvoice(odd, "2")
                Dim inv = OpenInvoice(even, "2")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                ' Total and round-off are joined with a space; the expected text ends with that
                ' space alone, so RoundOff must read back empty, as a null column does through
                ' Convert.ToString, for the 400.00 total.
                Assert.Equal("400.00 ", Format(CDec(Scalar("Select TotalAmount from SaleInvoices where InvoiceNo = @p0", no)), "0.00") & " " & Scalar("Select RoundOff from SaleInvoices where InvoiceNo = @p0", no))
                ' Closes the general invoice before the same sale is built in the professional
                ' form.
                CloseForms()
                AddToProfessionalInvoice(odd, "2")
                Dim pro = AddToProfessionalInvoice(even, "2")
                pro.StateComboBox.SelectedIndex = pro.StateComboBox.FindStringExact("Delhi")
                no = pro.InvoiceNumberTextBox.Text
                pro.SaveNewButton.PerformClick()
                Assert.Equal("400.00 ", Format(CDec(Scalar("Select TotalAmount from SaleInvoices where InvoiceNo = @p0", no)), "0.00") & " " & Scalar("Select RoundOff from SaleInvoices where InvoiceNo = @p0", no))
            Finally
                program.Dashboard.RoundOffTotalBillAmount = roundOff
                program.Dashboard.BusinessType = "General"
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceAmountDiscountTakesEachUnitItsShare()
        Using New Dialogs("Yes")
            Try
                ' One item at 100 bought twice, a total of 200.
                Dim inv = OpenInvoice(NewItem(100), "2")
                Run(inv, "ApplyDiscount", "AMOUNT", "20")
                ' 20 off a total of 200 is 10%, so each unit of 100 is sold at 90.
                Assert.Equal(90D, CDec(inv.ItemsTable.Rows(0)("FinalSalePrice")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ScannedSerialWithNoProductFallsBackToTheSavedBarcode()
        Dim item = NewItem()
        ' Random eight-character suffix keeps the serial apart from serials written by other
        ' tests.
        Dim code = "SN" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The serial row names no product and has no price, so with product prices for serials on, the scan asks the
        ' product's price list before it falls back to the barcode saved for the product.
        Scalar("Insert into StockSerials (SerialNo, AccountType, AccountId, Deleted) values (@p0, 'PURCHASE', '1', 0)", code)
        Scalar("Insert into BarcodeAutoSaved (ProductId, BarcodeId, AccountType) select Id, @p1, 'PRODUCT' from ProductMaster where ProductName = @p0", item, code)
        ' The price-list setting is kept so the Finally can restore it.
        Dim priceList = program.Dashboard.UseProductPriceList
        program.Dashboard.UseProductPriceList = True
        ' Dialogs is built with "OK" here, not "Yes"; dlg.Shown feeds the failure messages below
        ' with whatever dialogs appeared.
        Using dlg As New Dialogs("OK")
            Try
                program.Dashboard.MenuItem262.PerformClick()
                Dim inv = My.Forms.InvoiceForm2
                ' The tagging mode makes Enter in the code box look the text up as a tag.
                inv.TaggingRadioButton.Checked = True
                inv.CodeTextBox.Text = code
                Raise(inv.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(String.Equals(item, inv.ItemTextBox.Text, StringComparison.OrdinalIgnoreCase), inv.ItemTextBox.Text & " | " & String.Join(" | ", dlg.Shown))
                CloseForms()
                program.Dashboard.BusinessType = "Professional"
                program.Dashboard.MenuItem262.PerformClick()
                Dim pro = My.Forms.InvoiceForm
                pro.TagTypeBox.SelectedItem = "Item Tag"
                pro.CodeTextBox.Text = code
                Raise(pro.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Assert.True(String.Equals(item, pro.ItemTextBox.Text, StringComparison.OrdinalIgnoreCase), pro.ItemTextBox.Text & " | " & String.Join(" | ", dlg.Shown))
                ' The other sale documents make the same scan.
                program.Dashboard.BusinessType = "General"
                ' Each document is opened fresh: open forms are closed, the menu is clicked and
                ' messages are pumped for 100 ms so the form is ready before it is found with
                ' Single().
                Dim open = Sub(menu As ToolStripMenuItem)
                               CloseForms()
                               menu.PerformClick()
                               Dialogs.Pump(100)
                           End Sub
                ' Each entry opens one sale document, scans the serial and returns the item box's
                ' text; quotation and sale order have their lookup run by name instead of through
                ' an Enter key press.
                Dim scans As New Dictionary(Of String, Func(Of String)) From {
                    {"quotation", Function()
                                      open(program.Dashboard.MenuItem322)
                                      Dim f = Application.OpenForms.OfType(Of QuotationForm)().Single()
                                      f.TxtCode.Text = code
                                      Run(f, "SearchAndFillItem")
                                      Return f.ItemBox.Text
                                  End Function},
                    {"sale order", Function()
                                       open(program.Dashboard.MenuItem41)
                                       Dim f = Application.OpenForms.OfType(Of SaleOrderForm)().Single()
                                       f.CodeTextBox.Text = code
                                       Run(f, "LookupBarcode")
                                       Return f.ItemTextBox.Text
                                   End Function},
                    {"delivery note", Function()
                                          open(program.Dashboard.MenuItem37)
                                          Dim f = Application.OpenForms.OfType(Of DeliveryNoteForm)().Single()
                                          f.TaggingRadio.Checked = True
                                          f.CodeTextBox.Text = code
                                          Raise(f.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                          Return f.ItemTextBox.Text
                                      End Function},
                    {"proforma", Function()
                                     open(program.Dashboard.MenuItem39)
                                     Dim f = Application.OpenForms.OfType(Of ProformaInvoiceForm)().Single()
                                     f.TaggingRadioButton.Checked = True
                                     f.CodeTextBox.Text = code
                                     Raise(f.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                     Return f.ItemTextBox.Text
                                 End Function}}
                ' Checks every document in turn; the key names the document in the failure
                ' message.
                For Each scan In scans
                    Dim shown = scan.Value.Invoke()
                    Assert.True(String.Equals(item, shown, StringComparison.OrdinalIgnoreCase), scan.Key & ": " & shown & " | " & String.Join(" | ", dlg.Shown))
                Next
            Finally
                program.Dashboard.UseProductPriceList = priceList
                program.Dashboard.BusinessType = "General"
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ScannedItemLeavesTheSuggestionListShutOnTheNextLookup()
        Dim item = NewItem()
        Dim id = Scalar("Select Id from ProductMaster where ProductName = @p0", item)
        ' Random.Next's upper bound is exclusive, so the code always has five digits; the loop
        ' draws again until no product already uses it.
        Dim productCode = New Random().Next(10000, 99999).ToString()
        Do While Scalar("Select Count(*) from ProductMaster where ProductCode = @p0", productCode) <> "0"
            productCode = New Random().Next(10000, 99999).ToString()
        Loop
        ' Type is set to 'Product' on this item, which NewItem created as a 'Service'.
        Scalar("Update ProductMaster set ProductCode = @p1, Type = 'Product' where Id = @p0", id, productCode)
        Dim serial = "SN" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' This serial, unlike the one in the fallback test, names its product and carries a sale
        ' price of 150.
        Scalar("Insert into StockSerials (SerialNo, ProductId, AccountType, AccountId, SalePrice, Deleted) values (@p0, @p1, 'PURCHASE', '1', 150, 0)", serial, id)
        Dim serialId = Scalar("Select Id from StockSerials where SerialNo = @p0", serial)
        ' A saved barcode "BC" plus the serial, mapped to the same product.
        Scalar("Insert into BarcodeAutoSaved (ProductId, BarcodeId, AccountType) values (@p0, @p1, 'PRODUCT')", id, "BC" & serial)
        ' The six scale-barcode settings are kept in this order so the Finally can put each back.
        Dim scale = {program.Dashboard.BarcodeStartChar, program.Dashboard.ItemCodeStart, program.Dashboard.ItemCodeStop, program.Dashboard.WeightStart, program.Dashboard.WeightStop, program.Dashboard.BarcodeDigits}
        Using dlg As New Dialogs("OK")
            Try
                ' A serial picked from the chooser twice: the second fill of the item box must not open its suggestions.
                program.Dashboard.MenuItem262.PerformClick()
                Dim inv = My.Forms.InvoiceForm2
                ' Loading the same serial twice fills the item box twice; its suggestion list must
                ' stay shut after the second fill.
                Run(inv, "LoadStockItem", serialId)
                Run(inv, "LoadStockItem", serialId)
                Assert.False(inv.ItemList.Visible, "serial picked twice")
                CloseForms()
                ' In the professional invoice, a saved barcode, a picked serial or a scale barcode, each followed by an
                ' item code: the item code's fill of the item box must not open its suggestions.
                program.Dashboard.BusinessType = "Professional"
                ' With these settings a scale barcode is 13 characters starting with "21";
                ' ItemCodeStart 2 and ItemCodeStop 7 line up with the five-digit product code
                ' right after the prefix.
                program.Dashboard.BarcodeStartChar = "21" : program.Dashboard.ItemCodeStart = "2" : program.Dashboard.ItemCodeStop = "7"
                program.Dashboard.WeightStart = "7" : program.Dashboard.WeightStop = "12" : program.Dashboard.BarcodeDigits = "13"
                program.Dashboard.MenuItem262.PerformClick()
                Dim pro = My.Forms.InvoiceForm
                Dim scans As New Dictionary(Of String, Action) From {
                    {"saved barcode", Sub()
                                          pro.TagTypeBox.SelectedItem = "Item Tag"
                                          pro.CodeTextBox.Text = "BC" & serial
                                          Raise(pro.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                      End Sub},
                    {"picked serial", Sub() Run(pro, "LoadProductDetails", serialId)},
                    {"scale barcode", Sub()
                                          pro.TagTypeBox.SelectedItem = "Item Tag"
                                          ' "21" plus five code digits plus "012500" makes the 13
                                          ' characters that BarcodeDigits asks for.
                                          pro.CodeTextBox.Text = "21" & productCode & "012500"
                                          Raise(pro.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                                      End Sub}}
                ' After each way of filling the item box, a lookup by item code fills it again,
                ' and that second fill must leave ItemsListBox hidden.
                For Each scan In scans
                    scan.Value.Invoke()
                    Assert.True(String.Equals(item, pro.ItemTextBox.Text, StringComparison.OrdinalIgnoreCase), scan.Key & ": " & pro.ItemTextBox.Text & " | " & String.Join(" | ", dlg.Shown))
                    pro.TagTypeBox.SelectedItem = "Item Code"
                    pro.CodeTextBox.Text = productCode
                    Raise(pro.CodeTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    Assert.False(pro.ItemsListBox.Visible, scan.Key)
                Next
            Finally
                program.Dashboard.BarcodeStartChar = scale(0) : program.Dashboard.ItemCodeStart = scale(1) : program.Dashboard.ItemCodeStop = scale(2)
                program.Dashboard.WeightStart = scale(3) : program.Dashboard.WeightStop = scale(4) : program.Dashboard.BarcodeDigits = scale(5)
                program.Dashboard.BusinessType = "General"
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceListMarksPaidPrintsClonesAndDeletesAnInvoice()
        Dim item = NewItem()
        Using dlg As New Dialogs("Yes")
            Try
                Dim inv = OpenInvoice(item, "1")
                ' Nothing paid, so the saved invoice starts as UNPAID.
                inv.InvoiceAmountPaidTextBox.Text = "0"
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                Dim id = Scalar("Select Id from SaleInvoices where InvoiceNo = @p0", no)
                Assert.Equal("UNPAID", Scalar("Select Status from SaleInvoices where Id = @p0", id))
                program.Dashboard.MenuItem272.PerformClick()
                Dim list = My.Forms.InvoiceListForm
                list.KeywordTextBox.Text = no
                ' Search waits out any running grid load, searches, and waits again, so the grid
                ' holds only this invoice.
                Search(list)
                Assert.Equal(1, list.ResultsGrid.RowCount)
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                ' Clicking a cell in the single result row picks it before the context menu items
                ' act on it.
                Raise(list.ResultsGrid, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                list.MarkAsPaidMenuItem.PerformClick()
                Search(list)
                Assert.Equal("PAID", Scalar("Select Status from SaleInvoices where Id = @p0", id))
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                list.PrintExportEmailMenuItem.PerformClick()
                Assert.Contains(no, My.Forms.PrintPreviewForm2.Text)
                My.Forms.PrintPreviewForm2.Close()
                ' The clone opens in InvoiceForm2 with the same items under a new invoice number.
                list.CreateInvoiceCloneMenuItem2.PerformClick()
                Assert.Equal(item, CStr(My.Forms.InvoiceForm2.ItemsTable.Rows(0)("ItemName")), ignoreCase:=True)
                Assert.NotEqual(no, My.Forms.InvoiceForm2.InvoiceNoTextBox.Text)
                My.Forms.InvoiceForm2.Close()
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                list.DeleteMenuItem.PerformClick()
                Assert.Equal("0", Scalar("Select Count(*) from SaleInvoices where Id = @p0", id))
                ' Lets any grid load still running finish before the Finally closes the list.
                Do While list.LoadGridWorker.IsBusy
                    Dialogs.Pump(50)
                Loop
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PointsLeftInANewerEarningAreNotRaisedByAnOlderExpiredOne()
        Dim client = "P" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Older batch of 50 points that expired 35 days ago.
        Scalar("Insert into PointsEarned (TranDate, TranType, ClientID, PointsEarned, ExpiringOn) values (@p0, 'SALE', @p1, 50, @p2)", Now.Date.AddDays(-400), client, Now.Date.AddDays(-35))
        ' Newer batch of 100 points valid for a year.
        Scalar("Insert into PointsEarned (TranDate, TranType, ClientID, PointsEarned, ExpiringOn) values (@p0, 'SALE', @p1, 100, @p2)", Now.Date, client, Now.Date.AddDays(365))
        Scalar("Insert into SpentPoints (TranDate, ClientId, PointsUsed) values (@p0, @p1, 120)", Now.Date, client)
        Using inv As New InvoiceForm2
            ' Of the 120 spent, 50 match the older batch and 70 come out of the newer 100, leaving
            ' 30; the expired batch must not add to what is left.
            Assert.Equal(30D, inv.GetAvailablePoints(client))
        End Using
    End Sub

    <Fact>
    Public Sub OpenedInvoiceShowsItsPaymentHistory()
        Dim item = NewItem()
        Dim paid As String = Nothing
        Using dlg As New Dialogs("Yes")
            ' Records the payment history form's row count and total label once, then closes it so
            ' the test can go on.
            dlg.OnDialog = Sub(f)
                               If TypeOf f Is InvoicePaymentHistoryForm AndAlso paid Is Nothing Then
                                   Dim h = CType(f, InvoicePaymentHistoryForm)
                                   paid = h.PaymentGridView.RowCount & " " & h.PaidLabel.Text
                                   h.Close()
                               End If
                           End Sub
            Try
                Dim inv = OpenInvoice(item, "2")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                program.Dashboard.MenuItem272.PerformClick()
                Dim list = My.Forms.InvoiceListForm
                list.KeywordTextBox.Text = no
                Search(list)
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                Raise(list.ResultsGrid, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                list.DetailsMenuItem.PerformClick()
                Assert.Equal(no, My.Forms.InvoiceForm2.InvoiceNoTextBox.Text)
                My.Forms.InvoiceForm2.PaymentHistoryButton.PerformClick()
                ' Two units at 150 paid in full give one payment line totalling 300.00 after the
                ' currency symbol.
                Assert.Equal("1 Total : " & Defaults.CurrencySymbol & " 300.00", paid)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ThermalBillIsShownAndItsPrintWantsAPrinter()
        Dim item = NewItem()
        ' The current invoice print type is kept so the Finally can restore it.
        Dim kind = Scalar("Select PrintInvType from AppSettings")
        Using dlg As New Dialogs("OK")
            Try
                Dim inv = OpenInvoice(item, "2")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                ' Switching to the "80mm" type after saving makes the list's print action open the
                ' thermal preview, InvoicePrintPreview.
                Scalar("Update AppSettings set PrintInvType = @p0", "80mm")
                program.Dashboard.MenuItem272.PerformClick()
                Dim list = My.Forms.InvoiceListForm
                list.KeywordTextBox.Text = no
                Search(list)
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                Raise(list.ResultsGrid, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                list.PrintExportEmailMenuItem.PerformClick()
                Assert.True(My.Forms.InvoicePrintPreview.PdfViewer.PageCount > 0)
                My.Forms.InvoicePrintPreview.PrintButton.PerformClick()
                ' Pumping messages lets the printer message appear and be recorded in dlg.Shown.
                Dialogs.Pump()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("configure printer for bill"))
            Finally
                Scalar("Update AppSettings set PrintInvType = @p0", kind)
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EWayBillPdfIsFetchedAndExportedFromTheProfessionalInvoice()
        Dim item = NewItem()
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pdf")
        Dim ewb = "EWB" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Random port for the local HTTP server; the GSPDocRegister row below points the e-way
        ' bill URL at it.
        Dim port = New Random().Next(20000, 60000)
        Dim server As New Net.HttpListener
        server.Prefixes.Add("http://localhost:" & port & "/")
        server.Start()
        ' Serves exactly one request, answering with a body that starts like a PDF and ends with
        ' the bill number.
        Dim served = Task.Run(Sub()
                                  Dim ctx = server.GetContext()
                                  Dim body = Text.Encoding.ASCII.GetBytes("%PDF-1.4 " & ewb)
                                  ctx.Response.OutputStream.Write(body, 0, body.Length)
                                  ctx.Response.Close()
                              End Sub)
        Dim named As String = Nothing
        Dim export As Form = Nothing
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               ' The export form is kept so the Finally can dispose it.
                               If TypeOf f Is PdfPrintExportForm Then export = f
                               ' The Save As dialog's suggested file name is recorded the first
                               ' time it appears, before SaveAs overwrites it, so it can be
                               ' compared with the bill number.
                               If f.Text = "Save As" AndAlso named Is Nothing Then named = f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text
                               If SaveAs(f, pdf) Then
                               ElseIf TypeOf f Is PdfPrintExportForm AndAlso CType(f, PdfPrintExportForm).BtnExport.Enabled AndAlso named Is Nothing Then
                                   f.BeginInvoke(New Action(Sub() Raise(CType(f, PdfPrintExportForm).BtnExport, "OnClick", EventArgs.Empty)))
                               ElseIf TypeOf f Is PdfPrintExportForm AndAlso IO.File.Exists(pdf) Then
                                   f.Close()
                               End If
                           End Sub
            Try
                Dim inv = OpenInvoice(item, "1")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                Dim id = Scalar("Select Id from SaleInvoices where InvoiceNo = @p0", no)
                ' Marks the saved invoice as having an e-way bill so the professional form offers
                ' to print it.
                Scalar("Update SaleInvoices set EWayBillGenerated = 1, EWayBillNo = @p1 where Id = @p0", id, ewb)
                Scalar("Insert into GSPDocRegister (LinkType, LinkID, EDocType, EWayBillNo, EWayBillURL, Status) values ('INVOICE', @p0, 'EWAY BILL', @p1, @p2, 'Generated')", id, ewb, "http://localhost:" & port & "/" & ewb)
                program.Dashboard.BusinessType = "Professional"
                program.Dashboard.MenuItem272.PerformClick()
                Dim list = My.Forms.InvoiceListForm
                list.KeywordTextBox.Text = no
                Search(list)
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                Raise(list.ResultsGrid, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                list.DetailsMenuItem.PerformClick()
                ' The list's details action opens InvoiceForm because BusinessType is now
                ' "Professional".
                My.Forms.InvoiceForm.PrintEWayBillMenuItem.PerformClick()
                Assert.True(served.Wait(5000))
                Assert.Equal(ewb, named)
                ' The saved file holds exactly the bytes the local server sent.
                Assert.Equal("%PDF-1.4 " & ewb, IO.File.ReadAllText(pdf))
            Finally
                program.Dashboard.BusinessType = "General"
                ' Closes the listener even when the request never came, freeing the port.
                server.Close()
                CloseForms()
                ' Disposes the export form kept by the callback, if one appeared.
                export?.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceWithABlankOrTakenNumberIsRefused()
        Dim item = NewItem()
        Using dlg As New Dialogs("Yes")
            Try
                Dim inv = OpenInvoice(item, "1")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                ' The first invoice is saved with quantity 1 and its number is kept.
                inv.Close()
                inv = OpenInvoice(item, "5")
                ' A blank number is tried first, then the number already taken, and both saves
                ' must be refused.
                inv.InvoiceNoTextBox.Text = " "
                inv.SaveButton.PerformClick()
                inv.InvoiceNoTextBox.Text = no
                inv.SaveButton.PerformClick()
                ' Lets the refusal messages be shown and recorded.
                Dialogs.Pump()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Enter Valid Invoice Number"))
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Invoice Number Already Exist"))
                ' Only the first invoice holds the number, still with its quantity of 1, not the 5
                ' of the refused one.
                Assert.Equal("1", Scalar("Select Count(*) from SaleInvoices where InvoiceNo = @p0", no))
                Assert.Equal("1", Scalar("Select Qty from SaleInvoiceParticulars where InvoiceNo = @p0", no))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    ''' <summary>Runs the invoice list's search and waits for its worker.</summary>
    Private Shared Sub Search(list As InvoiceListForm)
        ' A grid load still running from opening the list is awaited first, so the search click is
        ' not lost or overtaken by that load.
        Do While list.LoadGridWorker.IsBusy
            Dialogs.Pump(50)
        Loop
        list.SearchButton.PerformClick()
        Do While list.LoadGridWorker.IsBusy
            Dialogs.Pump(50)
        Loop
    End Sub

    <Fact>
    Public Sub InvoiceListExportsPrintsSelectedAndMakesAChallan()
        Dim item = NewItem()
        Dim xlsx = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using dlg As New Dialogs("Yes")
            ' Every dialog goes through SaveAs, which answers only the Save As dialog, with the
            ' xlsx path.
            dlg.OnDialog = Sub(f) SaveAs(f, xlsx)
            Try
                Dim inv = OpenInvoice(item, "1")
                Dim no = inv.InvoiceNoTextBox.Text
                inv.SaveButton.PerformClick()
                program.Dashboard.MenuItem272.PerformClick()
                Dim list = My.Forms.InvoiceListForm
                list.KeywordTextBox.Text = no
                Search(list)
                list.ExcelButton.PerformClick()
                Assert.True(New IO.FileInfo(xlsx).Length > 0)
                ' The length of the lp argument file before printing; printing must make it grow.
                Dim before = IO.File.ReadAllText(Printed).Length
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                ' Ticking the first column's cell marks this row for the print-selected link.
                list.ResultsGrid.Rows(0).Cells(0).Value = True
                Raise(list.LinkPrint, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                ' Printing runs on PrintWorker; the loop waits for it before the argument file is
                ' read.
                Do While list.PrintWorker.IsBusy
                    Dialogs.Pump(50)
                Loop
                Assert.True(IO.File.ReadAllText(Printed).Length > before)
                list.ResultsGrid.CurrentCell = list.ResultsGrid.Rows(0).Cells(2)
                Raise(list.ResultsGrid, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                list.ConvertToDeliveryNoteMenuItem2.PerformClick()
                ' Converting to a delivery note hides the list and opens DeliveryNoteForm with the
                ' invoice's items.
                Assert.False(list.Visible)
                Assert.Equal(item, CStr(My.Forms.DeliveryNoteForm._itemsTable.Rows(0)("ItemName")), ignoreCase:=True)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    ''' <summary>Answers the program's Save As dialog with the given file, once its folder view has loaded.</summary>
    Private Shared Function SaveAs(dialog As Form, file As String) As Boolean
        ' Returns False for any other form, and also while some ListView in the dialog is still
        ' empty, leaving the dialog for a later callback once its folder view has items.
        If dialog.Text <> "Save As" OrElse dialog.Controls.OfType(Of ListView)().Any(Function(v) v.Items.Count = 0) Then Return False
        ' The editable combo box is the file name box.
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
        Return True
    End Function

    ''' <summary>Opens a new invoice from the main window's menu and adds the item through the item box's suggestion list.</summary>
    Private Function OpenInvoice(item As String, qty As String) As InvoiceForm2
        ' The menu item opens InvoiceForm2 only while BusinessType is "General"; the tests that
        ' change it set it back in their Finally.
        program.Dashboard.MenuItem262.PerformClick()
        Dim inv = My.Forms.InvoiceForm2
        Assert.True(inv.Visible)
        inv.ItemTextBox.Text = item
        ' The first suggestion is taken as the item; the unique name from NewItem keeps products
        ' from other tests from matching what was typed.
        inv.ItemList.SelectedIndex = 0
        Raise(inv.ItemList, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        inv.QuantityTextBox.Text = qty
        inv.AddButton.PerformClick()
        ' A state is required for the sale; each invoice here is made for Delhi.
        inv.StateComboBox.SelectedIndex = inv.StateComboBox.FindStringExact("Delhi")
        Return inv
    End Function

    ''' <summary>Opens the professional invoice from the main window's menu (or keeps it open) and adds the item through the item box's suggestion list.</summary>
    Private Function AddToProfessionalInvoice(item As String, qty As String) As InvoiceForm
        ' Sets "Professional" and leaves it set; the callers restore "General" in their Finally.
        program.Dashboard.BusinessType = "Professional"
        ' If the professional invoice is already open, clicking the menu again keeps that same
        ' form, so lines can be added one call at a time.
        program.Dashboard.MenuItem262.PerformClick()
        Dim inv = My.Forms.InvoiceForm
        Assert.True(inv.Visible)
        inv.ItemTextBox.Text = item
        inv.ItemsListBox.SelectedIndex = 0
        Raise(inv.ItemsListBox, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        inv.QtyTextBox.Text = qty
        inv.AddButton.PerformClick()
        Return inv
    End Function

    ''' <summary>
    ''' Default price 150 is the figure most tests' expected totals are built on.
    ''' </summary>
    Private Shared Function NewItem(Optional price As Decimal = 150) As String
        ' "Item " plus eight hex characters of a new GUID keeps names unique across tests that
        ' share the database.
        Dim name = "Item " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using con As New SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            ' Inserted as a 'Service' with 18% IGST split 9% CGST and 9% SGST, an opening stock of
            ' 100 and not deleted.
            Dim cmd As New SqlCeCommand("Insert into ProductMaster (ProductName, PrintName, UoM, SalePrice, Type, IgstRate, CGSTRate, SGSTRate, OpeningStock, Deleted) values (@n, @n, 'Nos', @p, 'Service', '18', '9', '9', 100, 0)", con)
            cmd.Parameters.AddWithValue("n", name)
            cmd.Parameters.AddWithValue("p", price)
            cmd.ExecuteNonQuery()
        End Using
        Return name
    End Function

    ''' <summary>Raises a control's event as the user's click or key does.</summary>
    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As String
        ' Convert.ToString turns a null result into an empty string and numbers into text, so
        ' callers compare against strings such as "0" or "1"; tests also pass insert and update
        ' statements, whose result is ignored.
        Return Convert.ToString(TestSupport.Scalar(sql, values))
    End Function

    ''' <summary>An lp ahead of CUPS' on the path, which keeps its arguments in the file it returns.</summary>
    Private Shared Function FakeLp() As String
        ' A fresh temporary folder named by a GUID holds the script and its argument file.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        ' The script appends each argument followed by a space to the args file, so repeated print
        ' runs accumulate and a later read can compare lengths.
        IO.File.WriteAllText(IO.Path.Combine(dir, "lp"), "#!/bin/sh" & vbLf & "printf '%s ' ""$@"" >> """ & dir & "/args""" & vbLf)
        ' The args file starts empty, so the file exists before any print has run.
        IO.File.WriteAllText(IO.Path.Combine(dir, "args"), "")
        ' The script must be executable before it is found on PATH; waiting for chmod keeps the
        ' first print from racing it.
        Diagnostics.Process.Start("chmod", "+x " & IO.Path.Combine(dir, "lp")).WaitForExit()
        ' The folder goes first on PATH with a ":" separator, so "lp" resolves to this script
        ' ahead of any system lp.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return IO.Path.Combine(dir, "args")
    End Function

    ''' <summary>An SMTP server on this machine for one message; gives back what the client sent.</summary>
    Private Shared Function CatchMail(ByRef port As Integer) As Task(Of String)
        ' Port 0 lets the operating system pick a free port on the loopback address, which is read
        ' back into port.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        ' The listener is started before the task runs, so a client that connects early waits in
        ' the backlog.
        Return Task.Run(Function()
                            Dim sent As New Text.StringBuilder
                            ' AutoFlush sends each reply as soon as it is written; SMTP replies
                            ' end with CRLF.
                            Using client = listener.AcceptTcpClient(), reader As New IO.StreamReader(client.GetStream()), writer As New IO.StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                                ' The 220 greeting is sent first, as an SMTP client waits for it
                                ' before its first command.
                                writer.WriteLine("220 ready")
                                Dim inData = False
                                Do
                                    Dim line = reader.ReadLine()
                                    If line Is Nothing Then Exit Do
                                    ' Every line from the client is kept, message body included,
                                    ' which lets the tests search for the recipient and attachment
                                    ' name.
                                    sent.AppendLine(line)
                                    If inData Then
                                        ' While inside DATA, only the lone "." that ends the
                                        ' message gets a reply, the 250 acceptance.
                                        If line = "." Then inData = False : writer.WriteLine("250 OK")
                                    ElseIf line = "DATA" Then
                                        ' 354 tells the client to send the message body.
                                        inData = True : writer.WriteLine("354 go on")
                                    ElseIf line = "QUIT" Then
                                        ' QUIT ends the conversation; any other command gets a
                                        ' plain 250.
                                        writer.WriteLine("221 bye") : Exit Do
                                    Else
                                        writer.WriteLine("250 OK")
                                    End If
                                Loop
                            End Using
                            ' The listener stops after the one conversation, so it handles one
                            ' message only.
                            listener.Stop()
                            Return sent.ToString()
                        End Function)
    End Function

    Private Sub CloseForms()
        ' ToList takes a snapshot, because closing a form removes it from Application.OpenForms
        ' and changing that collection while enumerating it would throw; the dashboard and hidden
        ' forms are left alone.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso x.Visible).ToList()
            f.Close()
        Next
    End Sub
End Class
