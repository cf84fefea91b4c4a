' Drives the program's customer, cash, bank, capital, asset, loan, expense, reminder and payment
' windows end to end against the program's own data file. Each test seeds rows with plain SQL
' through Exec, opens a window the way a menu, button or link would, fills its controls, runs its
' handlers by name, and then reads the data file back or inspects grids and labels. The Dialogs
' object each test holds records the messages shown; OnModal queues work for one type of modal
' window on that window's own loop, and WaitUntil pumps messages until a background worker goes
' idle. Every test closes all windows but the dashboard in Finally, after putting back any
' dashboard setting it changed, such as ApprovalCode or ConfirmActions.
Imports System.Data.SqlServerCe

''' <summary>
''' Tests in the Program collection share one fixture and xUnit runs them one at a time, since all
''' of them drive the same default form instances and data file.
''' </summary>
<Collection("Program")>
Public Class CustomersAccountsTests
    ''' <summary>
    ''' The shared fixture; its Dashboard owns the windows shown here and holds settings such as
    ''' ApprovalCode that tests change and restore.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    ''' <summary>One value from the program's data file.</summary>
    ''' <summary>Runs a statement on the program's data file.</summary>
    Private Shared Sub Exec(sql As String, ParamArray values() As Object)
        ' A connection is opened and disposed on each call, so every seeded row is written before
        ' any form reads the file.
        Using con As New SqlCeConnection(BillingData.GetConnectionString()), cmd As New SqlCeCommand(sql, con)
            ' Values bind by position as @p0, @p1 and so on; a statement may use one parameter
            ' twice, as NewCustomer does with @p0.
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A customer as the customer form saves one; its ClientId is its name.</summary>
    Private Shared Function NewCustomer(name As String, mobile As String) As String
        ' The name fills both ClientId and FullName; the row is ACTIVE, credit-allowed, not
        ' deleted and registered today, with a fixed address and Delhi as state.
        Exec("INSERT INTO ClientRegister (ClientId, RegDate, FullName, Address, MobileNo, State, Status, CreditAllowed, Deleted) VALUES (@p0, @p1, @p0, 'Road 1', @p2, 'Delhi', 'ACTIVE', 1, 0)", name, Now.Date, mobile)
        Return name
    End Function

    ''' <summary>Runs a form's own event handler, as its control would.</summary>
    Private Shared Sub Run(target As Object, handler As String, Optional e As EventArgs = Nothing)
        ' Searches public and non-public instance methods by exact name; when no method matches, m
        ' is Nothing and the next line throws.
        Dim m = target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
        ' A handler with no parameters gets none; any other gets the form itself as sender, plus
        ' the given arguments or EventArgs.Empty when none are passed.
        m.Invoke(target, If(m.GetParameters().Length = 0, Nothing, {target, If(e, EventArgs.Empty)}))
    End Sub

    Private Shared Sub WaitUntil(done As Func(Of Boolean))
        ' Fifteen seconds at most; on timeout it returns quietly, and the caller's next assertion
        ' reports what did not happen.
        Dim until = Now.AddSeconds(15)
        Do Until done() OrElse Now > until
            ' Pumping between checks lets window messages and BackgroundWorker completions run on
            ' this thread, which is what lets IsBusy turn false.
            Dialogs.Pump(50)
        Loop
    End Sub

    ''' <summary>The customer's own form, opened as the customer search opens it.</summary>
    Private Function OpenCustomer(id As String) As CustomerAccountForm
        ' Set before Show, so the id is in place when the form is shown; returning the default
        ' instance means later My.Forms lookups reach the same window.
        My.Forms.DashboardForm.SelectedId = id
        My.Forms.CustomerAccountForm.Show(program.Dashboard)
        Return My.Forms.CustomerAccountForm
    End Function

    ''' <summary>A customer template as the import form reads it: a header row, then one row a customer.</summary>
    Private Shared Function CustomerSheet(ParamArray rows()() As String) As String
        ' A fresh GUID name in the temp folder, so runs never clash; the caller deletes the file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xlsx")
        Using pkg As New OfficeOpenXml.ExcelPackage()
            Dim sheet = pkg.Workbook.Worksheets.Add("Customers")
            ' Only the first header cell is written; the data rows follow from row 2.
            sheet.Cells(1, 1).Value = "FULL NAME"
            For r = 0 To rows.Length - 1
                For c = 0 To rows(r).Length - 1
                    ' Input row r goes to sheet row r + 2 and value c to column c + 1, because
                    ' sheet cells count from 1 and row 1 is the header.
                    sheet.Cells(r + 2, c + 1).Value = rows(r)(c)
                Next
            Next
            pkg.SaveAs(New IO.FileInfo(file))
        End Using
        Return file
    End Function

    ''' <summary>A bank account as the add-bank form saves one.</summary>
    Private Shared Sub NewBank(name As String, opening As Decimal)
        ' Every seeded bank has the same bank name and account number, with its opening balance on
        ' the Cr side.
        Exec("INSERT INTO BankMaster (AccountName, BankName, AccountNo, OpeningBalance, BalanceType, Deleted) VALUES (@p0, 'First Bank', '101', @p1, 'Cr', 0)", name, opening)
    End Sub

    ''' <summary>The amount of a balance label such as "Rs 1,200.00 Cr", negative when it reads Dr.</summary>
    Private Shared Function Amount(label As String) As Decimal
        ' Expects exactly three space-separated words: currency symbol, amount, side.
        Dim parts = label.Split(" "c)
        ' en-IN parsing reads grouped amounts such as 1,25,000.00. "Rs 1,200.00 Dr" gives -1200
        ' and "Rs 1,200.00 Cr" gives 1200, while "Rs -50.00 Dr" stays -50 instead of flipping back
        ' to 50.
        Return Decimal.Parse(parts(1), Globalization.NumberStyles.Any, Globalization.CultureInfo.GetCultureInfo("en-IN")) * If(parts(2) = "Dr" AndAlso Not parts(1).StartsWith("-"), -1, 1)
    End Function

    ''' <summary>Acts once on each modal window of the given type that the program shows, from the window's own message loop.</summary>
    Private Shared Sub OnModal(Of T As Form)(dlg As Dialogs, act As Action(Of T))
        ' Forms already acted on, so a window reported again by the dialog hook is not driven a
        ' second time.
        Dim seen As New List(Of Form)
        ' Assigning replaces the hook set by any earlier OnModal on the same Dialogs, so only the
        ' latest action is live.
        dlg.OnDialog = Sub(d)
                           If TypeOf d Is T AndAlso Not seen.Contains(d) Then
                               seen.Add(d)
                               ' BeginInvoke queues the action on the modal window's own message
                               ' loop, so it runs once the window is up, not inside the hook call.
                               d.BeginInvoke(Sub() act(DirectCast(d, T)))
                           End If
                       End Sub
    End Sub

    ''' <summary>Closes every window the test opened, leaving the main window alone.</summary>
    Private Shared Sub CloseForms()
        ' The list is rebuilt on each call, since closing one window can open or leave others; the
        ' main window is known by its Name.
        Dim others = Function() Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name <> "frmdashboard").ToList()
        WaitUntil(Function()
                      ' Closes every other window and pumps once before counting again; WaitUntil
                      ' gives up after fifteen seconds.
                      others().ForEach(Sub(f) f.Close())
                      Dialogs.Pump(50)
                      Return others().Count = 0
                  End Function)
    End Sub

    <Fact>
    Public Sub TransferAndLoanListsClosedWhileTheyLoadCloseWhenTheLoadEnds()
        ' Passed as functions so each default instance is fetched only when the check needs it.
        AssertClosesWhenTheLoadEnds(Function() My.Forms.CashTransferSearchForm, Function() My.Forms.SearchCustomerLoansForm)
    End Sub

    <Fact>
    Public Sub NewClientSavesTheCustomerAndItsOpeningBalance()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.NewClientMenuItem.PerformClick()
                Dim f = My.Forms.CustomerAccountForm
                ' On failure the message lists each open window's name followed by its visibility.
                Assert.True(f.Visible, String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name & x.Visible)))
                f.NameTextBox.Text = "Cust Kumar 32"
                f.AddressTextBox.Text = "1 Main Road"
                f.ContactTextBox.Text = "9876500032"
                f.StateComboBox.Text = f.StateComboBox.Items(0).ToString()
                f.OpeningBalanceBox.Text = "150"
                ' The Debit side puts the 150 opening into DrAmt of the OPENING BALANCE ledger
                ' entry, which the last assertion reads.
                f.DebitRadio.Checked = True
                f.ProfileSaveButton.PerformClick()
                ' The form chooses the ClientId, so the id is found through the name typed above.
                Dim id = Scalar("Select ClientId from ClientRegister where FullName = @p0", "Cust Kumar 32")
                Assert.NotNull(id)
                Assert.Equal(150D, CDec(Scalar("Select DrAmt from AccountRegister where AccountId = @p0 and TranType = 'OPENING BALANCE'", id)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub SearchAndManageClientsFindsAndDeletesTheCustomer()
        Dim id = NewCustomer("Cust Kumar 33", "9876500033")
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.SearchClientsMenuItem.PerformClick()
                Dim f = My.Forms.SearchCustomersForm
                ' The list's first load must end before the keyword search runs on the same
                ' worker.
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy)
                f.KeywordTextBox.Text = "Cust Kumar 33"
                f.SearchButton.PerformClick()
                ' Waits for the worker to finish and for the grid to hold exactly the one match.
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy AndAlso f.ClientsGrid.Rows.Count = 1)
                ' Column 1 holds the ClientId; column 0 holds the tick box.
                Assert.Equal(id, f.ClientsGrid.Rows(0).Cells(1).Value)
                f.ClientsGrid.Rows(0).Cells(0).Value = True
                ' Enabled by hand because the handler is run directly with this link's arguments,
                ' not through a click.
                f.DeleteLink.Links(0).Enabled = True
                Run(f, "DeleteLink_LinkClicked", New LinkLabelLinkClickedEventArgs(f.DeleteLink.Links(0)))
                ' Delete sets Deleted to True and keeps the row.
                Assert.Equal(True, Scalar("Select Deleted from ClientRegister where ClientId = @p0", id))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SearchAndManageClientsBulkDeleteAsksThePasscodeOnceAndReportsTheClientsDeleted()
        ' A six-character random tag keeps the search from matching customers of earlier runs.
        Dim tag = "Bulk " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim ids = {NewCustomer(tag & " A", "9876500241"), NewCustomer(tag & " B", "9876500242")}
        Dim approval = program.Dashboard.ApprovalCode
        Using dlg As New Dialogs("Yes")
            Try
                ' The old code saved above is put back in Finally.
                program.Dashboard.ApprovalCode = "4321"
                ' Set up before the search, so every passcode prompt during the delete is answered
                ' with 4321 and recorded in asked.
                Dim asked = AnswerPasscodes(dlg, "4321", True)
                program.Dashboard.SearchClientsMenuItem.PerformClick()
                Dim f = My.Forms.SearchCustomersForm
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy)
                f.KeywordTextBox.Text = tag
                f.SearchButton.PerformClick()
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy AndAlso f.ClientsGrid.Rows.Count = 2)
                For Each row As DataGridViewRow In f.ClientsGrid.Rows
                    row.Cells(0).Value = True
                Next
                f.DeleteLink.Links(0).Enabled = True
                Run(f, "DeleteLink_LinkClicked", New LinkLabelLinkClickedEventArgs(f.DeleteLink.Links(0)))
                Dim deleted = CInt(Scalar("Select count(*) from ClientRegister where ClientId in (@p0, @p1) and Deleted = 1", ids(0), ids(1)))
                ' Each success message must give the number of clients actually deleted;
                ' Assert.All passes when there are no messages, so the count is also checked on
                ' its own below.
                Assert.All(dlg.Shown.Where(Function(s) s.Contains("deleted successfully")), Sub(s) Assert.Equal("Success: " & deleted & " client(s) deleted successfully!!", s))
                ' Two ticked clients cost one passcode prompt, not one each.
                Assert.Single(asked)
                Assert.Equal(2, deleted)
            Finally
                program.Dashboard.ApprovalCode = approval
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SearchAndManageClientsSelectAllTicksEveryRowAgainAfterANewSearch()
        Dim tag = "Tick " & Guid.NewGuid().ToString("N").Substring(0, 6)
        NewCustomer(tag & " A", "9876500243")
        Using New Dialogs("Yes")
            Try
                program.Dashboard.SearchClientsMenuItem.PerformClick()
                Dim f = My.Forms.SearchCustomersForm
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy)
                f.KeywordTextBox.Text = tag
                f.SearchButton.PerformClick()
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy AndAlso f.ClientsGrid.Rows.Count = 1)
                f.SelectAllCheckBox.Checked = True
                ' A new search reloads the grid with unticked rows.
                f.SearchButton.PerformClick()
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy AndAlso f.ClientsGrid.Rows.Count = 1)
                ' Setting Checked to True on a box that is already checked raises no
                ' CheckedChanged, so the rows end up ticked only if the new search cleared the box
                ' first.
                f.SelectAllCheckBox.Checked = True
                Assert.True(f.SelectAllCheckBox.Checked)
                Assert.All(f.ClientsGrid.Rows.Cast(Of DataGridViewRow)(), Sub(r) Assert.True(CBool(r.Cells(0).Value)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CustomerLedgerRunsTheBalanceFromTheOpeningEntries()
        Dim id = NewCustomer("Cust Kumar 34", "9876500034")
        ' A 400 sale sixty days ago on the debit side; the next line adds a 100 payment today on
        ' the credit side.
        Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Sale', 400, 'Sale', '1')", id, Now.Date.AddDays(-60))
        Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Cash Payment', 100, 'Payments', '1')", id, Now.Date)
        Using dlg As New Dialogs("Yes")
            Try
                Dim f = OpenCustomer(id)
                f.MainTabControl.SelectedTab = f.AccountsTab
                ' The ledger loads on its worker when the Accounts tab is chosen, and rows appear
                ' once it ends.
                WaitUntil(Function() Not f.AccountLoadWorker.IsBusy AndAlso f.AccountsGrid.Rows.Count > 0)
                Dim rows = f.AccountsGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CDec(r.Cells(4).Value)).ToList()
                ' Column 4 is the running balance with debits negative: -400 after the sale, -300
                ' after the 100 payment, and -300 again on the last row.
                Assert.Equal({-400D, -300D, -300D}, rows)
                Assert.Contains("-300.00", f.AccountBalanceLabel.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CustomerLedgerListsTheEntriesOfItsFirstDay()
        Dim id = NewCustomer("Cust Kumar 45", "9876500045")
        ' Same entries as the test above, except the sale is thirty days back.
        Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Sale', 400, 'Sale', '1')", id, Now.Date.AddDays(-30))
        Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Cash Payment', 100, 'Payments', '1')", id, Now.Date)
        Using dlg As New Dialogs("Yes")
            Try
                Dim f = OpenCustomer(id)
                f.MainTabControl.SelectedTab = f.AccountsTab
                WaitUntil(Function() Not f.AccountLoadWorker.IsBusy AndAlso f.AccountsGrid.Rows.Count > 0)
                Dim rows = f.AccountsGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(1).Value.ToString() & " " & CDec(r.Cells(4).Value).ToString("0")).ToList()
                ' Here the sale is a row of its own after a zero opening: 0, then -400, then -300
                ' after the payment, closing at -300.
                Assert.Equal({"Opening Balance 0", "Sale -400", "Cash Payment -300", "Closing Balance -300"}, rows)
                ' The payment list picked from today, at the picker's time of day, still lists today's payment.
                Exec("INSERT INTO PaymentRegister (AccountType, AccountId, TranDate, Description, Amount, Deleted) VALUES ('CLIENT', @p0, @p1, 'Cash Payment', 100, 0)", id, Now.Date)
                f.MainTabControl.SelectedTab = f.PaymentHistoryTab
                f.PaymentHistoryFromPicker.Value = Now
                f.PaymentHistorySearchButton.PerformClick()
                Assert.Equal(1, f.PaymentHistoryGrid.Rows.Count)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LedgerFromTheLedgerButtonIsExportedToPdfAndExcel()
        ' The slash in the name tests how export file names and report titles handle it.
        Dim id = NewCustomer("Cust Kumar 42/B", "9876500042")
        Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Sale', 400, 'Sale', '1')", id, Now.Date)
        Using dlg As New Dialogs("Yes")
            Try
                ' Set before the click, so the ledger chooser the button opens as a modal gets the
                ' customer choice.
                OnModal(Of LedgerSelectForm)(dlg, Sub(s) s.ClientButton.PerformClick())
                Raise(program.Dashboard.Button08, "OnClick", EventArgs.Empty)
                Dim search = My.Forms.SearchLedgerForm
                WaitUntil(Function() Not search.SearchWorker.IsBusy)
                ' Part of the name is enough for the search to find Cust Kumar 42/B.
                search.SearchTextBox.Text = "Cust Kumar 42"
                search.SearchButton.PerformClick()
                WaitUntil(Function() Not search.SearchWorker.IsBusy AndAlso search.ResultsGrid.Rows.Count = 1)
                ' Column 0 of row 0 is the match; the row's context menu is closed before its View
                ' Ledger item is clicked.
                Run(search, "ResultsGrid_CellClick", New DataGridViewCellEventArgs(0, 0))
                search.RowContextMenu.Close()
                search.ViewLedgerMenuItem.PerformClick()
                Dim ledger = My.Forms.LedgerReportForm
                ' The grid becomes visible only when the ledger search has results to show.
                WaitUntil(Function() Not ledger.SearchWorker.IsBusy AndAlso ledger.ResultsGrid.Visible)
                For Each export In {(ledger.PdfExportButton, ".pdf"), (ledger.ExcelExportButton, ".xlsx")}
                    Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & export.Item2)
                    Dim proposed As String = Nothing
                    ' Form matches any modal, here the save dialog the export button opens; its
                    ' file-name box is the first combo box the user can type into.
                    OnModal(Of Form)(dlg, Sub(f)
                                              Dim name = AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                                              ' The name the program proposed is kept for the
                                              ' check below before the box is overwritten with the
                                              ' temp path.
                                              proposed = name.Text
                                              name.Text = file
                                              AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                          End Sub)
                    Raise(export.Item1, "OnClick", EventArgs.Empty)
                    ' A non-empty file at the typed path shows the export wrote where the dialog
                    ' said.
                    Assert.True(New IO.FileInfo(file).Length > 0, String.Join("|", dlg.Shown))
                    ' In the proposed name the slash becomes an underscore: Cust Kumar 42/B gives
                    ' a name starting Cust Kumar 42_B_Ledger_.
                    Assert.StartsWith("Cust Kumar 42_B_Ledger_", proposed)
                    ' Inside the PDF the title keeps the name as entered, slash included.
                    If export.Item2 = ".pdf" Then Assert.Contains("Cust Kumar 42/B - Ledger Report", PdfText(file))
                Next
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ReceivePaymentCreditsTheCustomerAndAdvancesTheReceiptNumber()
        Dim id = NewCustomer("Cust Kumar 35", "9876500035")
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.Button02.PerformClick()
                Dim f = My.Forms.ClientPaymentForm
                ' Clearing first makes the next assignment a real change, so SelectedIndexChanged
                ' fires even if that customer was already selected.
                f.ClientComboBox.SelectedIndex = -1
                f.ClientComboBox.SelectedIndex = f.ClientComboBox.FindStringExact("Cust Kumar 35")
                ' The customer's mobile number is filled in from the selection.
                Assert.Equal("9876500035", f.MobileTextBox.Text)
                f.AmountTextBox.Text = "500"
                f.SaveButton.PerformClick()
                ' The payment is written twice: once to PaymentRegister and once as a Payments
                ' credit in the customer's ledger.
                Assert.Equal(500D, CDec(Scalar("Select Amount from PaymentRegister where AccountId = @p0", id)))
                Assert.Equal(500D, CDec(Scalar("Select CrAmt from AccountRegister where AccountId = @p0 and TranType = 'Payments'", id)))
                ' The payment is given a receipt number.
                Assert.False(String.IsNullOrEmpty(CStr(Scalar("Select ReceiptNo from PaymentRegister where AccountId = @p0", id))))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ReceivePaymentPickerListsEachCustomerWhoseNameStartsWithTheChosenOne()
        ' This unique name is a prefix of the second customer's name, so picking it matches both.
        Dim name = "Pick " & Guid.NewGuid().ToString("N").Substring(0, 6)
        NewCustomer(name, "9876500037")
        NewCustomer(name & " Jr", "9876500038")
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.Button02.PerformClick()
                Dim f = My.Forms.ClientPaymentForm
                ' Picking this exact name opens the customer picker instead of loading the
                ' customer at once.
                f.ClientComboBox.SelectedIndex = f.ClientComboBox.FindStringExact(name)
                Dim picker = My.Forms.SelectCustomerForm
                Assert.True(picker.Visible)
                ' Sorted longest first so the check does not depend on the grid's row order: the
                ' name ending in Jr comes before the bare name.
                Assert.Equal({name & " Jr", name}, picker.CustomerGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).OrderByDescending(Function(n) n.Length))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OnAccountPaymentFromTheCustomerAccountIsSaved()
        Dim id = NewCustomer("Cust Kumar 36", "9876500036")
        Using dlg As New Dialogs("Yes")
            Try
                Dim account = OpenCustomer(id)
                account.MainTabControl.SelectedTab = account.AccountsTab
                ' Opens the payment window for the customer that the account form shows.
                account.PaymentButton.PerformClick()
                Dim f = My.Forms.CustomerPaymentForm
                f.AmountTextBox.Text = "250"
                f.SaveButton.PerformClick()
                Assert.Equal(250D, CDec(Scalar("Select Amount from PaymentRegister where AccountId = @p0", id)))
                ' A new customer has no other ledger entries, so the only credit row is this
                ' payment's.
                Assert.Equal(250D, CDec(Scalar("Select CrAmt from AccountRegister where AccountId = @p0", id)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EditingACardPaymentShowsItsModeAndReference()
        ' The mode is stored as the word Card and the reference as 54321.
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, PaymentMode, PaymentRef, AccountType, FullName, Deleted) VALUES (@p0, 300, 'Card', '54321', 'CLIENT', 'Card Payer', 0)", Now.Date)
        Using dlg As New Dialogs("Yes")
            Try
                ' DocumentNumber tells the edit form which payment to load; Max(Id) takes the
                ' newest of any Card Payer rows left by earlier runs.
                My.Forms.DashboardForm.DocumentNumber = Scalar("Select Max(Id) from PaymentRegister where FullName = 'Card Payer'").ToString()
                My.Forms.EditPaymentForm.Show(program.Dashboard)
                Dim f = My.Forms.EditPaymentForm
                ' The stored word Card appears as the Card Payment item.
                Assert.Equal("Card Payment", f.PaymentModeCombo.SelectedItem)
                Assert.Equal("54321", f.TransactionIdBox.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeletingAnInvoiceFromTheCustomerAccountRemovesEachOfItsPaymentsLedgerEntries()
        Dim id = NewCustomer("Cust Kumar 43", "9876500043")
        ' A 300 invoice for the customer, listed on its Invoices tab.
        Exec("INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, AccountId, AccountType, SubTotalAmount, TotalAmount, Deleted) VALUES ('Invoice', 'INV43', @p0, @p1, 'CLIENT', 300, 300, 0)", Now.Date, id)
        Dim invoiceId = Scalar("Select Id from SaleInvoices where AccountId = @p0", id).ToString()
        For Each paid In {100D, 200D}
            ' Two payments of 100 and 200 are tied to the invoice through InvoiceTranId.
            Exec("INSERT INTO PaymentRegister (TranDate, Amount, AccountType, AccountId, InvoiceTranId, Deleted) VALUES (@p0, @p1, 'CLIENT', @p2, @p3, 0)", Now.Date, paid, id, invoiceId)
            ' Each payment's ledger credit carries that payment's Id as TranId, read with Max(Id)
            ' right after its insert.
            Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Cash Payment', @p2, 'Payments', @p3)", id, Now.Date, paid, Scalar("Select Max(Id) from PaymentRegister").ToString())
        Next
        Using dlg As New Dialogs("Yes")
            Try
                Dim account = OpenCustomer(id)
                account.MainTabControl.SelectedTab = account.InvoicesTab
                ' Column 1 of row 0 is the invoice; its context menu is closed before the Delete
                ' item is clicked.
                Run(account, "ShowInvoiceContextMenu", New DataGridViewCellEventArgs(1, 0))
                account.InvoiceContextMenu.Close()
                account.DeleteInvoiceMenuItem.PerformClick()
                Assert.Null(Scalar("Select Id from SaleInvoices where AccountId = @p0", id))
                ' Both payments' ledger credits go with the invoice, not just the invoice row.
                Assert.Null(Scalar("Select Id from AccountRegister where AccountId = @p0 and TranType = 'Payments'", id))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CustomerInvoicesShowOnlyTheDaysOfThePickedRange()
        Dim id = NewCustomer("Cust Kumar 44", "9876500044")
        For Each day In {-12, -8, -4}
            ' Invoices 12, 8 and 4 days back, numbered INV44/12, INV44/8 and INV44/4.
            Exec("INSERT INTO SaleInvoices (InvoiceType, InvoiceNo, TranDate, AccountId, AccountType, SubTotalAmount, TotalAmount, Deleted) VALUES ('Invoice', @p0, @p1, @p2, 'CLIENT', 100, 100, 0)", "INV44/" & -day, Now.Date.AddDays(day), id)
        Next
        Using dlg As New Dialogs("OK")
            Try
                Dim account = OpenCustomer(id)
                account.MainTabControl.SelectedTab = account.InvoicesTab
                account.InvoicesFromPicker.Value = Now.AddDays(-11)
                ' The range from eleven to five days back holds only the invoice from eight days
                ' back.
                account.InvoiceToPicker.Value = Now.AddDays(-5)
                account.InvoiceSearchButton.PerformClick()
                ' Column 2 holds the invoice number.
                Assert.Equal({"INV44/8"}, account.InvoiceGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AccountAdjustmentFromTheCustomerAccountIsSaved()
        Dim id = NewCustomer("Cust Kumar 37", "9876500037")
        Using dlg As New Dialogs("Yes")
            Try
                Dim account = OpenCustomer(id)
                account.MainTabControl.SelectedTab = account.AccountsTab
                account.AdjustmentsButton.PerformClick()
                Dim f = My.Forms.AccountAdjustmentForm
                ' A credit note puts the 75 on the credit side of the ledger, with AdjType Credit
                ' Note.
                f.CreditNoteRadio.Checked = True
                f.AmountTextBox.Text = "75"
                f.SaveButton.PerformClick()
                Assert.Equal("Credit Note", Scalar("Select AdjType from AccountAdjustments where AccountId = @p0", id))
                Assert.Equal(75D, CDec(Scalar("Select CrAmt from AccountRegister where AccountId = @p0", id)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WriteOffOnACommaDecimalMachineCreditsTheWholeBalance()
        Dim id = NewCustomer("Cust Kumar 46", "9876500046")
        ' A 125.5 debit to be written off.
        Exec("INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, DrAmt, TranType, TranId) VALUES ('CLIENT', @p0, @p1, 'Sale', 125.5, 'Sale', '1')", id, Now.Date)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Using dlg As New Dialogs("Yes")
            Try
                Dim account = OpenCustomer(id)
                ' Switched to de-DE only after the form is open, so only the write-off handler
                ' runs with a comma as decimal separator.
                Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("de-DE")
                Run(account, "OnWriteOffClick")
                Threading.Thread.CurrentThread.CurrentCulture = culture
                ' The whole 125.5 must be credited, and the balance then comes to zero.
                Assert.Equal(125.5D, CDec(Scalar("Select CrAmt from AccountRegister where AccountId = @p0 and Description = 'Account Write-Off'", id)))
                Assert.Equal(0D, BillingData.GetAccountBalance(id, "CLIENT"))
            Finally
                ' Set back again in case the handler threw before the earlier restore.
                Threading.Thread.CurrentThread.CurrentCulture = culture
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PaymentDueAlertIsSavedAndEdited()
        Dim id = NewCustomer("Cust Kumar 38", "9876500038")
        Using dlg As New Dialogs("Yes")
            Try
                Dim account = OpenCustomer(id)
                account.MainTabControl.SelectedTab = account.AlertsTab
                account.AlertPayTypeCombo.SelectedIndex = 0
                account.AlertAmountBox.Text = "300"
                account.AlertSaveButton.PerformClick()
                Dim alertId = Scalar("Select Id from AlertRegister where AccountId = @p0", id)
                Assert.Equal(300D, CDec(Scalar("Select Amount from AlertRegister where Id = @p0", alertId)))
                ' Column 1 of row 0 is the saved alert; the menu item opens its editor.
                Run(account, "ShowAlertMenu", New DataGridViewCellEventArgs(1, 0))
                account.AlertMenuItem.PerformClick()
                Dim editor = My.Forms.AlertEditForm
                ' Only the part before any decimal point is compared, so 300 and 300.00 both pass.
                Assert.Equal("300", editor.AmountTextBox.Text.Split("."c)(0))
                editor.AmountTextBox.Text = "350"
                editor.SaveButton.PerformClick()
                ' Saving from the editor changes the same alert row rather than adding one.
                Assert.Equal(350D, CDec(Scalar("Select Amount from AlertRegister where Id = @p0", alertId)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub CustomerLoanSplitsTheAmountIntoMonthlyInstalmentsAndPrintsTheSchedule()
        Dim id = NewCustomer("Cust Kumar 39", "9876500039")
        Using dlg As New Dialogs("Yes")
            Try
                My.Forms.SearchCustomerLoansForm.Show(program.Dashboard)
                Dim search = My.Forms.SearchCustomerLoansForm
                ' The search window's first load ends before its add button is used.
                WaitUntil(Function() Not search.BackgroundLoadGrid.IsBusy)
                search.btnadd.PerformClick()
                Dim f = My.Forms.CustomerLoanForm
                ' Cleared first so that picking the customer is a real selection change.
                f.CustomerComboBox.SelectedIndex = -1
                f.CustomerComboBox.SelectedIndex = f.CustomerComboBox.FindStringExact("Cust Kumar 39")
                Assert.Equal("9876500039", f.ContactNoBox.Text)
                f.LoanAccountNameBox.Text = "Gold Loan"
                f.LoanAmountBox.Text = "1000"
                f.EmiCountBox.Text = "3"
                f.SaveButton.PerformClick()
                Dim loanId = Scalar("Select Id from LoanRegister where ClientId = @p0", id)
                Dim emis As New List(Of Decimal)
                ' Read in Id order, the order in which the schedule was written.
                Using con As New SqlCeConnection(BillingData.GetConnectionString()), cmd As New SqlCeCommand("Select EMIAmt from LoanSchedule where LoanTranId = @p0 Order By Id", con)
                    cmd.Parameters.AddWithValue("@p0", loanId.ToString())
                    con.Open()
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            emis.Add(CDec(r(0)))
                        End While
                    End Using
                End Using
                ' 1000 / 3 rounds to 333.33 for the first two instalments, and the last takes the
                ' rest: 1000 - 666.66 = 333.34.
                Assert.Equal({333.33D, 333.33D, 333.34D}, emis)
                ' The loan amount is debited to the customer's ledger under Loan Account.
                Assert.Equal(1000D, CDec(Scalar("Select DrAmt from AccountRegister where AccountId = @p0 and TranType = 'Loan Account'", id)))
                Run(f, "PrintScheduleLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                ' The print button is enabled once the schedule report is ready; the message lists
                ' dialogs and fixture errors.
                Assert.True(My.Forms.PrintPreviewForm.PrintButton.Enabled, String.Join("|", dlg.Shown) & String.Join("|", ProgramFixture.Errors))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SearchAndManageCustomerLoansDeletesTheLoanAndItsSchedule()
        Dim id = NewCustomer("Cust Kumar 40", "9876500040")
        ' A pending 500 loan in one instalment, with the customer id as both ClientName and
        ' ClientId.
        Exec("INSERT INTO LoanRegister (TranDate, ContactNo, ClientName, ClientId, LoanId, LoanAcName, LoanAmount, NoofEMI, MonthlyEMI, Status, Deleted) VALUES (@p0, '9876500040', @p1, @p1, '940', 'Car Loan 40', 500, 1, 500, 'PENDING', 0)", Now.Date, id)
        Dim loanId = Scalar("Select Id from LoanRegister where ClientId = @p0", id)
        ' Its one schedule row refers to the loan by the text of its Id.
        Exec("INSERT INTO LoanSchedule (LoanTranId, EMIDate, EMIType, EMIAmt, PaidAmt, Status) VALUES (@p0, @p1, 'Installment', 500, 0, 'UNPAID')", loanId.ToString(), Now.Date)
        Using dlg As New Dialogs("Yes")
            Try
                My.Forms.SearchCustomerLoansForm.Show(program.Dashboard)
                Dim f = My.Forms.SearchCustomerLoansForm
                WaitUntil(Function() Not f.BackgroundLoadGrid.IsBusy)
                f.txtkeyword.Text = "Car Loan 40"
                f.btnsearch.PerformClick()
                WaitUntil(Function() Not f.BackgroundLoadGrid.IsBusy AndAlso f.DataGridView1.Rows.Count = 1)
                f.DataGridView1.Rows(0).Cells(0).Value = True
                Run(f, "LinkDelete_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Assert.Null(Scalar("Select Id from LoanRegister where Id = @p0", loanId))
                ' Unlike customers, the loan and its schedule rows are removed, not flagged.
                Assert.Null(Scalar("Select Id from LoanSchedule where LoanTranId = @p0", loanId.ToString()))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub ImportCustomersAddsEachRowWithItsOpeningBalance()
        ' Both names are in lower case, and the second row's balance carries a group separator.
        Dim file = CustomerSheet({"cust kumar 41", "Road 41", "Pune", "Maharashtra", "India", "411001", "", "", "9876500041", "", "", "", "", "", "", "-120.5", "Y", "900"},
                                 {"cust kumar 141", "Road 141", "Pune", "Maharashtra", "India", "411001", "", "", "9876500141", "", "", "", "", "", "", "-1,250.50", "N", ""})
        Using dlg As New Dialogs("OK")
            Try
                My.Forms.ImportCustomersForm.Show(program.Dashboard)
                Dim f = My.Forms.ImportCustomersForm
                f.FilePathTextBox.Text = file
                ' The preview reads the sheet on a worker, and the grid shows when it ends.
                f.ShowPreviewButton.PerformClick()
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy AndAlso f.PreviewGrid.Visible)
                ' The import options appear for a sheet whose rows all pass; the message lists
                ' dialogs if they are missing.
                Assert.True(f.ImportOptionsGroupBox.Visible, String.Join("|", dlg.Shown))
                f.IgnoreExistingRadio.Checked = True
                f.ImportButton.PerformClick()
                ' The form closes itself when the import is done.
                WaitUntil(Function() f.IsDisposed)
                Dim id = Scalar("Select ClientId from ClientRegister where MobileNo = '9876500041'")
                ' The lower-case name from the sheet is saved with each word capitalised.
                Assert.Equal("Cust Kumar 41", Scalar("Select FullName from ClientRegister where ClientId = @p0", id))
                ' A negative sheet balance becomes a debit opening: -120.5 gives DrAmt 120.5.
                Assert.Equal(120.5D, CDec(Scalar("Select DrAmt from AccountRegister where AccountId = @p0 and TranType = 'OPENING BALANCE'", id)))
                id = Scalar("Select ClientId from ClientRegister where MobileNo = '9876500141'")
                ' -1,250.50 with its group separator is read as 1250.5.
                Assert.Equal(1250.5D, CDec(Scalar("Select DrAmt from AccountRegister where AccountId = @p0 and TranType = 'OPENING BALANCE'", id)))
            Finally
                CloseForms()
                IO.File.Delete(file)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ImportCustomersRefusesRowsWithoutRequiredFieldsOrWithARepeatedMobile()
        ' Row C leaves the address empty; rows D and E share one mobile number.
        Dim file = CustomerSheet({"Cust Kumar 41 C", "", "", "Delhi", "", "", "", "", "9876500142"},
                                 {"Cust Kumar 41 D", "Road", "", "Delhi", "", "", "", "", "9876500143"},
                                 {"Cust Kumar 41 E", "Road", "", "Delhi", "", "", "", "", "9876500143"})
        Using dlg As New Dialogs("OK")
            Try
                My.Forms.ImportCustomersForm.Show(program.Dashboard)
                Dim f = My.Forms.ImportCustomersForm
                f.FilePathTextBox.Text = file
                f.ShowPreviewButton.PerformClick()
                WaitUntil(Function() Not f.LoadGridWorker.IsBusy AndAlso f.PreviewGrid.Visible)
                ' All three rows count as invalid: C for the missing address, and both D and E for
                ' the repeated mobile.
                Assert.Equal("Invalid : 3", f.InvalidRecordsLabel.Text)
                ' With invalid rows the import options stay hidden and the errors label shows
                ' instead.
                Assert.False(f.ImportOptionsGroupBox.Visible)
                Assert.True(f.ErrorsLabel.Visible)
            Finally
                CloseForms()
                IO.File.Delete(file)
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub CashBookTransfersCashToABankAndTakesAdjustments()
        NewBank("Bank Cashbook", 0)
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.CashBookMenuItem.PerformClick()
                Dim f = My.Forms.CashBookReportForm
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                ' The cash total before any transfer, as a signed amount.
                Dim before = Amount(f.lbltotal.Text)
                OnModal(Of CashBankTransferForm)(dlg, Sub(t)
                                                          t.AccountComboBox.SelectedItem = "Bank Cashbook"
                                                          t.AmountTextBox.Text = "100"
                                                          t.SaveButton.PerformClick()
                                                      End Sub)
                Run(f, "btntransfer_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                ' Moving 100 from cash to the bank lowers the cash total by 100.
                Assert.Equal(before - 100D, Amount(f.lbltotal.Text))
                ' The bank side of the transfer is saved as a Credit Amount adjustment of 100.
                Assert.Equal(100D, CDec(Scalar("Select AdjAmt from AccountAdjustments where AccountType = 'BANK' and AccountId = 'Bank Cashbook' and AdjType = 'Credit Amount'")))
                OnModal(Of AccountAdjustmentForm2)(dlg, Sub(a)
                                                            a.CreditRadioButton.Checked = True
                                                            a.AmountTextBox.Text = "40"
                                                            a.SaveButton.PerformClick()
                                                            ' Closed after saving so the modal returns and the
                                                            ' cash book reloads.
                                                            a.Close()
                                                        End Sub)
                Run(f, "btnacadjustments_Click")
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                ' The 40 credit raises cash again: before - 100 + 40 = before - 60.
                Assert.Equal(before - 60D, Amount(f.lbltotal.Text))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CashAdjustmentClosedWhileItsListReloadsClosesWhenTheLoadEnds()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.CashBookMenuItem.PerformClick()
                Dim f = My.Forms.CashBookReportForm
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                ' Only errors raised during this test count.
                Dim errors = ProgramFixture.Errors.Count
                Dim adjustment As AccountAdjustmentForm2 = Nothing
                ' After this time, any further report of the adjustment window disposes it.
                Dim closedAt = Now.AddSeconds(15)
                ' The list is reloaded as a save reloads it and Escape is pressed at once; a form that is
                ' still open when the reload has long ended is disposed, so that the dialog returns.
                dlg.OnDialog = Sub(d)
                                   If Not TypeOf d Is AccountAdjustmentForm2 Then Return
                                   If adjustment Is Nothing Then
                                       adjustment = DirectCast(d, AccountAdjustmentForm2)
                                       d.BeginInvoke(Sub()
                                                         ' Runs on the adjustment window's own loop: waits
                                                         ' for its first load, reloads as a save does, then
                                                         ' presses Escape while that reload runs.
                                                         WaitUntil(Function() Not adjustment.LoadWorker.IsBusy)
                                                         adjustment.RefreshAdjustments()
                                                         Raise(adjustment, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                                     End Sub)
                                   ElseIf Now > closedAt Then
                                       ' A window still open long after the reload is disposed, so
                                       ' the modal call returns and the test can finish.
                                       d.Dispose()
                                   End If
                               End Sub
                Run(f, "btnacadjustments_Click")
                ' No error may reach the fixture while the window closes during its reload.
                Assert.True(ProgramFixture.Errors.Count = errors, String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CashBookMonthwiseChartTakesTheCashDrawingsOffTheMonth()
        ' 1000 of capital brought in as cash and 400 drawn as cash, both in May 2004, well away
        ' from other tests' dates.
        Exec("INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode) VALUES ('Partner May', 'Partner May', @p0, 'Capital Introduced', 1000, 'Cash')", New Date(2004, 5, 10))
        Exec("INSERT INTO CapitalAcRegister (CapitalAcId, CapitalAcName, TranDate, TranType, Amount, PayMode) VALUES ('Partner May', 'Partner May', @p0, 'Drawings', 400, 'Cash')", New Date(2004, 5, 12))
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.CashBookMenuItem.PerformClick()
                Dim f = My.Forms.CashBookReportForm
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                f.dtpfrom.Value = New Date(2004, 5, 1)
                f.dtpupto.Value = New Date(2004, 5, 31)
                f.btnsearch.PerformClick()
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                Run(f, "btnmonth_Click")
                ' May's point reads 1000 - 400 = 600.
                Assert.EndsWith(" 600.00", f.Chart1.Series("Series1").Points.Single(Function(p) p.Label.StartsWith("May :")).Label)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CashBookOpensWithTheClosingOfTheDayBeforeALoanProcessingFeePaidInCash()
        ' A 50 processing fee paid in cash on 20 May 2005, with no principal or interest.
        Exec("INSERT INTO LoanAcRegister (LoanAcId, LoanAcName, TranDate, TranType, PrincipalAmt, InterestAmt, TotalAmt, PayMode) VALUES ('Fee Loan', 'Fee Loan', @p0, 'Processing Fee', 0, 0, 50, 'Cash')", New Date(2005, 5, 20))
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.CashBookMenuItem.PerformClick()
                Dim f = My.Forms.CashBookReportForm
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                Dim closing As New List(Of Decimal)
                ' One single-day search for the fee's day and one for the day after.
                For Each day In {20, 21}
                    f.dtpfrom.Value = New Date(2005, 5, day)
                    f.dtpupto.Value = New Date(2005, 5, day)
                    f.btnsearch.PerformClick()
                    WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                    closing.Add(Amount(f.lbltotal.Text))
                Next
                ' Nothing happens on the 21st, so it must close where the 20th closed, fee
                ' included; that holds only if the 20th's closing carries into the 21st's opening.
                Assert.Equal(closing(0), closing(1))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BankBookTransfersToAnotherBankAndToCash()
        NewBank("Bank Alpha", 1000)
        NewBank("Bank Beta", 0)
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.MenuItem062.PerformClick()
                Dim f = My.Forms.BankAccountForm
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' Found by name because other tests add banks to the same grid.
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Bank Alpha").Index
                Run(f, "CategoryGrid_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                Assert.Equal(1000D, Amount(f.BalanceLabel.Text))
                OnModal(Of BankTransferForm)(dlg, Sub(t)
                                                      t.AccountCombo.SelectedItem = "Bank Beta"
                                                      t.AmountBox.Text = "300"
                                                      t.SaveButton.PerformClick()
                                                  End Sub)
                ' Alpha sends 300 to Beta: 1000 - 300 = 700.
                Run(f, "BankToBankLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                Assert.Equal(700D, Amount(f.BalanceLabel.Text))
                OnModal(Of CashBankTransferForm)(dlg, Sub(t)
                                                          t.AmountTextBox.Text = "200"
                                                          t.SaveButton.PerformClick()
                                                      End Sub)
                ' Then 200 to cash: 700 - 200 = 500.
                Run(f, "TransferLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                Assert.Equal(500D, Amount(f.BalanceLabel.Text))
                ' Beta's side is a Credit Amount adjustment of 300.
                Assert.Equal(300D, CDec(Scalar("Select AdjAmt from AccountAdjustments where AccountId = 'Bank Beta' and AdjType = 'Credit Amount'")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub DeletedBankAdjustmentLeavesTheBankBookBalance()
        NewBank("Bank Omega", 1000)
        ' A 100 debit adjustment on a bank opened at 1000.
        Exec("INSERT INTO AccountAdjustments (AccountType, AccountId, AdjType, AdjAmt, AdjDate, Remarks, Deleted) VALUES ('BANK', 'Bank Omega', 'Debit Amount', 100, @p0, '', 0)", Now.Date)
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.MenuItem062.PerformClick()
                Dim f = My.Forms.BankAccountForm
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Bank Omega").Index
                Run(f, "CategoryGrid_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' 1000 - 100 = 900 while the adjustment stands.
                Assert.Equal(900D, Amount(f.BalanceLabel.Text))
                OnModal(Of AccountAdjustmentForm2)(dlg, Sub(a)
                                                            ' Inside the adjustment window: wait for its list,
                                                            ' open the menu on row 0, delete, then close so the
                                                            ' modal returns.
                                                            WaitUntil(Function() Not a.LoadWorker.IsBusy)
                                                            Run(a, "AdjustmentsGrid_CellClick", New DataGridViewCellEventArgs(1, 0))
                                                            a.RowContextMenu.Close()
                                                            a.DeleteMenuItem.PerformClick()
                                                            a.Close()
                                                        End Sub)
                Run(f, "AdjustmentsButton_Click")
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' The adjustment row is removed, and the balance goes back to the 1000 opening.
                Assert.Equal(0, CInt(Scalar("Select Count(*) from AccountAdjustments where AccountId = 'Bank Omega'")))
                Assert.Equal(1000D, Amount(f.BalanceLabel.Text))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BankAndCashTransfersAskFirstWhenConfirmationsAreOn()
        NewBank("Bank Kappa", 500)
        NewBank("Bank Lambda", 0)
        Dim confirm = program.Dashboard.ConfirmActions
        ' Every confirmation is answered No, so no transfer goes ahead.
        Using dlg As New Dialogs("No")
            Try
                program.Dashboard.ConfirmActions = True
                program.Dashboard.MenuItem062.PerformClick()
                Dim f = My.Forms.BankAccountForm
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Bank Kappa").Index
                Run(f, "CategoryGrid_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                OnModal(Of BankTransferForm)(dlg, Sub(t)
                                                      t.AccountCombo.SelectedItem = "Bank Lambda"
                                                      t.AmountBox.Text = "50"
                                                      t.SaveButton.PerformClick()
                                                      ' A refused save leaves the window open, so it is
                                                      ' closed here to let the modal return.
                                                      If t.Visible Then t.Close()
                                                  End Sub)
                Run(f, "BankToBankLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                OnModal(Of CashBankTransferForm)(dlg, Sub(t)
                                                          t.AmountTextBox.Text = "20"
                                                          t.SaveButton.PerformClick()
                                                          If t.Visible Then t.Close()
                                                      End Sub)
                Run(f, "TransferLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                ' One confirmation for the bank-to-bank transfer and one for the transfer to cash.
                Assert.Equal(2, dlg.Shown.Where(Function(m) m.Contains("Are you sure to transfer")).Count())
                ' Neither bank gained an adjustment row.
                Assert.Equal(0, CInt(Scalar("Select Count(*) from AccountAdjustments where AccountId in ('Bank Kappa', 'Bank Lambda')")))
            Finally
                program.Dashboard.ConfirmActions = confirm
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BankMasterAddsABankAccountAndRefusesATakenName()
        Using dlg As New Dialogs("OK")
            Try
                program.Dashboard.MenuItem20.PerformClick()
                Dim f = My.Forms.BankAccountForm
                ' The same name twice; the second save is refused.
                For Each name In {"Bank Gamma", "Bank Gamma"}
                    OnModal(Of AddBankAccountForm)(dlg, Sub(a)
                                                            a.AccountNameTextBox.Text = name
                                                            a.OpeningBalanceTextBox.Text = "250"
                                                            a.SaveButton.PerformClick()
                                                            If a.Visible Then a.Close()
                                                        End Sub)
                    Run(f, "AddBankAccountLabel_Click")
                Next
                ' One row for the name, it shows in the grid, and the refusal appeared once.
                Assert.Equal(1, CInt(Scalar("Select Count(*) from BankMaster where AccountName = 'Bank Gamma'")))
                Assert.Contains(f.CategoryGrid.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = "Bank Gamma")
                Assert.Single(dlg.Shown.Where(Function(m) m.Contains("already exist")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BankAddedWithAnOpeningBalanceIsNoOverdraftInTheBankBook()
        Using dlg As New Dialogs("OK")
            Try
                program.Dashboard.MenuItem062.PerformClick()
                Dim f = My.Forms.BankAccountForm
                OnModal(Of AddBankAccountForm)(dlg, Sub(a)
                                                        a.AccountNameTextBox.Text = "Bank Delta"
                                                        a.OpeningBalanceTextBox.Text = "400"
                                                        a.SaveButton.PerformClick()
                                                    End Sub)
                Run(f, "AddBankAccountLabel_Click")
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Bank Delta").Index
                Run(f, "CategoryGrid_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' The balance reads +400; Amount makes a Dr reading negative, so an overdraft
                ' would fail here.
                Assert.Equal(400D, Amount(f.BalanceLabel.Text))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExpenseMasterAddsAnExpenseHeadAndRefusesATakenName()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.MenuItem12.PerformClick()
                Dim f = My.Forms.ExpenseMasterForm
                ' A new head, the same head again, then an empty name.
                For Each name In {"Head Rent", "Head Rent", ""}
                    f.NameTextBox.Text = name
                    f.SaveButtonControl.PerformClick()
                Next
                ' One row for the name, one already-exist refusal for the duplicate and one
                ' mandatory refusal for the blank.
                Assert.Equal(1, CInt(Scalar("Select Count(*) from ExpenseMaster where ExpenseName = 'Head Rent'")))
                Assert.Single(dlg.Shown.Where(Function(m) m.Contains("already exist")))
                Assert.Single(dlg.Shown.Where(Function(m) m.Contains("mandatory")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OtherExpenseIsSavedUnderAKnownHeadOnly()
        Exec("INSERT INTO ExpenseMaster (ExpenseName, CreatedBy, CreatedOn, Deleted) VALUES ('Head Power', 'ADMIN', @p0, 0)", Now)
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.AddExpenseButton.PerformClick()
                My.Forms.ExpenseTypeForm.OtherExpenseButton.PerformClick()
                Dim f = My.Forms.ExpenseDetailsForm
                ' The unknown head first, then the known one, with the same other fields.
                For Each head In {"Head Unknown", "Head Power"}
                    f.ExpenseTypeComboBox.Text = head
                    f.AmountTextBox.Text = "75"
                    f.PaidToTextBox.Text = "Power Board"
                    f.PayModeComboBox.SelectedIndex = 1
                    f.PaidByComboBox.Text = "Admin"
                    f.SaveButton.PerformClick()
                Next
                Assert.Contains(dlg.Shown, Function(m) m.Contains("Invalid Expense Type"))
                ' The saved expense refers to its head through the head's Id in Type.
                Assert.Equal(75D, CDec(Scalar("Select r.Amount from ExpenseRegister r inner join ExpenseMaster m on r.Type = m.Id where m.ExpenseName = 'Head Power' and r.PaidTo = 'Power Board'")))
                ' One row only: the refused save wrote nothing.
                Assert.Equal(1, CInt(Scalar("Select Count(*) from ExpenseRegister where PaidTo = 'Power Board'")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GstExpenseBillIsSavedWithItsLineAndTax()
        Exec("INSERT INTO ExpenseMaster (ExpenseName, CreatedBy, CreatedOn, Deleted) VALUES ('Head Stationery', 'ADMIN', @p0, 0)", Now)
        Exec("INSERT INTO SupplierRegister (CompanyName, Address, TaxState, Status, Deleted) VALUES ('Paper House', 'Road 2', 'Delhi', 'ACTIVE', 0)")
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.FourteenthMenuItem2.PerformClick()
                Dim f = My.Forms.IndirectExpenseForm
                f.TypeCombo.SelectedIndex = 1
                f.VendorCombo.Text = "Paper House"
                ' Run by hand, as leaving the supplier box would; setting Text moves no focus.
                Run(f, "OnSupplierLeave")
                f.StateCombo.SelectedIndex = f.StateCombo.FindStringExact("Delhi")
                f.ExpenseCategoryComboBox.Text = "Head Stationery"
                f.ItemBox.Text = "Copier Paper"
                f.UnitOfMeasureCombo.Text = "PCS"
                f.QuantityTextBox.Text = "2"
                f.PurchasePriceBox.Text = "50"
                ' 2 at 50 each makes the 100 typed here.
                f.TotalPriceTextBox.Text = "100.00"
                ' 18 percent tax on the line: 100 + 18 = 118.
                f.ItemTaxCombo.Text = "18"
                f.AddButton.PerformClick()
                ' The total row's first cell reads TOTAL AMOUNT with a trailing space.
                Dim total = f.ItemsGrid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).FormattedValue) = "TOTAL AMOUNT ")
                Assert.True(total.Cells(0).Style.Font.Bold)
                f.SaveButton.PerformClick()
                Assert.Equal(118D, CDec(Scalar("Select TotalAmount from IndirectExpenses where SupplierName = 'Paper House'")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GstPaymentNeedsEachTaxPartAndAddsToTheTaxTotal()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.NineteenthMenuItem2.PerformClick()
                Dim f = My.Forms.TaxPaymentForm
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                OnModal(Of PaymentForm)(dlg, Sub(p)
                                                 p.AmountTextBox.Text = "500"
                                                 p.RemarksTextBox.Text = "GST return paid"
                                                 ' This first save has no tax split and is refused
                                                 ' with the CGST, SGST and IGST message.
                                                 p.SaveButton.PerformClick()
                                                 p.CgstTextBox.Text = "250"
                                                 p.SgstTextBox.Text = "250"
                                                 p.IgstTextBox.Text = "0"
                                                 ' 250 + 250 + 0 make up the 500, and this save goes
                                                 ' through.
                                                 p.SaveButton.PerformClick()
                                             End Sub)
                f.btnadd.PerformClick()
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                Assert.Single(dlg.Shown.Where(Function(m) m.Contains("CGST, SGST and IGST")))
                Assert.Equal(250D, CDec(Scalar("Select CGSTAmt from TaxPayRegister where TaxAcId = 'GST' and Remarks = 'GST return paid'")))
                ' The tax total label includes the 500 paid.
                Assert.Contains("500.00", f.lblbalance.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CapitalAccountTakesCapitalLessDrawingsAndRefusesATakenName()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.MenuItem072.PerformClick()
                Dim f = My.Forms.CapitalAccountForm
                For i = 1 To 2
                    ' The same account name in both rounds; the second save is refused.
                    OnModal(Of AddCapitalAccountForm)(dlg, Sub(a)
                                                               a.AcNameTextBox.Text = "Partner Ajay"
                                                               a.SaveButton.PerformClick()
                                                               If a.Visible Then a.Close()
                                                           End Sub)
                    Run(f, "lbladdcapitalac_Click")
                Next
                Assert.Single(dlg.Shown.Where(Function(m) m.Contains("already exist")))
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Partner Ajay").Index
                Run(f, "DataGridViewCategory_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                OnModal(Of CapitalEntryForm)(dlg, Sub(c)
                                                      c.AmountTextBox.Text = "1000"
                                                      c.PayModeComboBox.SelectedIndex = 1
                                                      c.SaveButton.PerformClick()
                                                  End Sub)
                f.AddCapitalButton.PerformClick()
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                OnModal(Of DrawingForm)(dlg, Sub(d)
                                                 d.AmountBox.Text = "200"
                                                 d.SaveButton.PerformClick()
                                             End Sub)
                ' A drawing of 200 against the 1000 capital.
                Run(f, "btndrawing_Click", New LinkLabelLinkClickedEventArgs(Nothing))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' 1000 - 200 = 800.
                Assert.EndsWith(" 800.00", f.BalanceLabel.Text)
                ' Clicking the account again reloads it and still shows 800.
                Run(f, "DataGridViewCategory_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                Assert.EndsWith(" 800.00", f.BalanceLabel.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub AssetAccountTakesDepreciationAndShowsTheProfitOnSale()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.MenuItem082.PerformClick()
                Dim f = My.Forms.AssetAccountForm
                OnModal(Of AddAssetForm)(dlg, Sub(a)
                                                  a.AssetNameBox.Text = "Asset Van"
                                                  a.OpeningBalanceBox.Text = "10000"
                                                  a.SaveButton.PerformClick()
                                              End Sub)
                Run(f, "lbllinkaddass_Click")
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Asset Van").Index
                Run(f, "DataGridViewCategory_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                OnModal(Of AssetDepreciateForm)(dlg, Sub(d)
                                                         d.AmountTextBox.Text = "3000"
                                                         d.SaveButton.PerformClick()
                                                     End Sub)
                Run(f, "btndep_Click")
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' 10000 - 3000 depreciation = 7000.
                Assert.EndsWith(" 7,000.00", f.BalanceLabel.Text)
                OnModal(Of AssetSaleForm)(dlg, Sub(s)
                                                   s.AmountTextBox.Text = "8000"
                                                   s.CustomerNameTextBox.Text = "Van Buyer"
                                                   s.SaveButton.PerformClick()
                                               End Sub)
                Run(f, "btnsell_Click")
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' Sold for 8000 against a book value of 7000: a profit of 1000.
                Assert.Equal("Profit on Sale : " & Defaults.CurrencySymbol & " 1,000.00", f.BalanceLabel.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoanAccountBalanceIsTheOpeningAndTopUpsLessThePayments()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.MenuItem092.PerformClick()
                Dim f = My.Forms.LoanAccountForm
                OnModal(Of AddLoanAccountForm)(dlg, Sub(a)
                                                        a.AccountNameTextBox.Text = "Loan Truck"
                                                        a.BankNameTextBox.Text = "First Bank"
                                                        a.OpeningBalanceTextBox.Text = "5000"
                                                        a.SaveButton.PerformClick()
                                                    End Sub)
                Run(f, "AddLoanAccountLabel_Click")
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Loan Truck").Index
                Run(f, "CategoryGrid_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                OnModal(Of LoanPaymentForm)(dlg, Sub(p)
                                                     p.PrincipalTextBox.Text = "1200"
                                                     p.SaveButton.PerformClick()
                                                 End Sub)
                f.AddPaymentButton.PerformClick()
                WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                ' A principal payment of 1200: 5000 - 1200 = 3800.
                Assert.EndsWith(" 3,800.00", f.BalanceLabel.Text)
                OnModal(Of TopUpForm)(dlg, Sub(t)
                                               t.AmountTextBox.Text = "500"
                                               t.SaveButton.PerformClick()
                                           End Sub)
                Run(f, "LoanTopUpLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                ' A top-up of 500: 3800 + 500 = 4300.
                Assert.EndsWith(" 4,300.00", f.BalanceLabel.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LoanAndTaxPaymentDeletesAskForThePasscodeOnlyWhenOneIsSet()
        ' A random stamp keeps this run's account names and remarks apart from those of earlier
        ' runs.
        Dim stamp = New Random().Next(100000, 999999).ToString()
        Dim approval = program.Dashboard.ApprovalCode
        Using dlg As New Dialogs("Yes")
            Try
                ' First with no passcode set, then with 4321.
                For Each code In {"", "4321"}
                    ' Each round starts from the saved code, so the account and top-up are made
                    ' under the usual setting; the round's code is set just before the deletes.
                    program.Dashboard.ApprovalCode = approval
                    ' Appending the code gives each round its own account name.
                    Dim name = "Loan Del " & stamp & code
                    program.Dashboard.MenuItem092.PerformClick()
                    Dim f = My.Forms.LoanAccountForm
                    OnModal(Of AddLoanAccountForm)(dlg, Sub(a)
                                                            a.AccountNameTextBox.Text = name
                                                            a.BankNameTextBox.Text = "First Bank"
                                                            a.OpeningBalanceTextBox.Text = "5000"
                                                            a.SaveButton.PerformClick()
                                                        End Sub)
                    Run(f, "AddLoanAccountLabel_Click")
                    Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = name).Index
                    WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                    Run(f, "CategoryGrid_CellClick", New DataGridViewCellEventArgs(0, row))
                    WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                    OnModal(Of TopUpForm)(dlg, Sub(t)
                                                   t.AmountTextBox.Text = "500"
                                                   t.SaveButton.PerformClick()
                                               End Sub)
                    Run(f, "LoanTopUpLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                    WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                    Dim remark = "Tax Del " & stamp & code
                    ' A 100 GST payment marked by its remark, deleted later in this round.
                    Exec("INSERT INTO TaxPayRegister (TaxAcId, TaxAcName, TranDate, RefNo, PayMode, Amount, Remarks, CreatedBy, CreatedOn) VALUES ('GST', 'GST', @p0, '', 'Cash', 100, @p1, 'ADMIN', @p0)", Now.Date, remark)

                    program.Dashboard.ApprovalCode = code
                    Dim asked As HashSet(Of Form)
                    ' From here on, each passcode window is answered with the round's code and
                    ' recorded.
                    asked = AnswerPasscodes(dlg, code)
                    ' Column 1 names the entry type.
                    Dim topUp = f.LedgerGrid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(1).Value) = "Loan Top Up")
                    Assert.True(topUp IsNot Nothing, String.Join(" | ", dlg.Shown))
                    Run(f, "LedgerGrid_CellClick", New DataGridViewCellEventArgs(0, topUp.Index))
                    Run(f, "DeleteMenuItem_Click")
                    WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                    Assert.True(CInt(Scalar("Select count(*) from LoanAcRegister where LoanAcId = @p0 and TranType = 'Loan Top Up'", name)) = 0, String.Join(" | ", dlg.Shown))
                    Run(f, "DeleteLoanButton_Click")
                    WaitUntil(Function() Not f.BackgroundSearchWorker.IsBusy)
                    ' Deleting the loan removes the account and all of its ledger rows.
                    Assert.Equal(0, CInt(Scalar("Select count(*) from LoanAccountMaster where LoanAcId = @p0", name)))
                    Assert.Equal(0, CInt(Scalar("Select count(*) from LoanAcRegister where LoanAcId = @p0", name)))
                    ' With 4321 set, deleting the top-up and then the loan each asked once; with
                    ' no code, nothing asked.
                    Assert.Equal(If(code = "", 0, 2), asked.Count)
                    CloseForms()

                    program.Dashboard.NineteenthMenuItem2.PerformClick()
                    Dim tax = My.Forms.TaxPaymentForm
                    WaitUntil(Function() Not tax.BackgroundSearch.IsBusy)
                    ' Column 4 holds the remark.
                    Dim paid = tax.DataGridView1.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(4).Value) = remark)
                    Assert.True(paid IsNot Nothing, String.Join(" | ", dlg.Shown))
                    Run(tax, "dtgrid_CellMouseClick", New DataGridViewCellEventArgs(0, paid.Index))
                    Run(tax, "DeleteToolStripMenuItem_Click")
                    WaitUntil(Function() Not tax.BackgroundSearch.IsBusy)
                    Assert.Equal(0, CInt(Scalar("Select count(*) from TaxPayRegister where Remarks = @p0", remark)))
                    ' With the code set, the tax payment delete asked a third time.
                    Assert.Equal(If(code = "", 0, 3), asked.Count)
                    CloseForms()
                Next
            Finally
                program.Dashboard.ApprovalCode = approval
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OtherIncomeIsAddedToItsAccountTotal()
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.MenuItem242.PerformClick()
                Dim f = My.Forms.OtherIncomeForm
                OnModal(Of OtherIncomeAccountForm)(dlg, Sub(a)
                                                            a.AccountNameTextBox.Text = "Income Rent"
                                                            a.SaveButton.PerformClick()
                                                        End Sub)
                Run(f, "lblencddetails_Click")
                Dim row = f.CategoryGrid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Income Rent").Index
                Run(f, "DataGridViewCategory_CellClick", New DataGridViewCellEventArgs(0, row))
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                OnModal(Of AddOtherIncomeForm)(dlg, Sub(a)
                                                        a.AmountTextBox.Text = "650"
                                                        a.CustomerNameTextBox.Text = "Tenant One"
                                                        a.SaveButton.PerformClick()
                                                    End Sub)
                f.AddIncomeButton.PerformClick()
                WaitUntil(Function() Not f.BackgroundSearch.IsBusy)
                ' A new account's total is just the 650.
                Assert.EndsWith(" 650.00", f.BalanceLabel.Text)
                Assert.Equal(650D, CDec(Scalar("Select Amount from OtherIncomeAcRegister where CustomerName = 'Tenant One'")))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub CashTransferSearchFindsTransfersByNameAndAsksForAName()
        ' Both rows contain Ravi Ten, but only the first is a cash transfer.
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, AccountType, FullName, Deleted) VALUES (@p0, 90, 'CASH TRANSFER', 'Transfer Ravi Ten', 0)", Now.Date)
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, AccountType, FullName, Deleted) VALUES (@p0, 90, 'CLIENT', 'Client Ravi Ten', 0)", Now.Date)
        Using dlg As New Dialogs("OK")
            Try
                My.Forms.CashTransferSearchForm.Show(program.Dashboard)
                Dim f = My.Forms.CashTransferSearchForm
                WaitUntil(Function() Not f.LoadWorker.IsBusy)
                ' An empty keyword only prompts for a name.
                f.SearchButton.PerformClick()
                Assert.Single(dlg.Shown.Where(Function(m) m.Contains("Enter either full or partial name")))
                f.KeywordTextBox.Text = "Ravi Ten"
                f.SearchButton.PerformClick()
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                ' The client payment with the same words is left out.
                Assert.Equal({"Transfer Ravi Ten"}, f.TransfersGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CashTransferSearchAndResetRunOneListAtATimeUnderItsHeading()
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, AccountType, FullName, Deleted) VALUES (@p0, 90, 'CASH TRANSFER', 'Transfer Ravi Eleven', 0)", Now.Date)
        Using dlg As New Dialogs("OK")
            Try
                My.Forms.CashTransferSearchForm.Show(program.Dashboard)
                Dim f = My.Forms.CashTransferSearchForm
                WaitUntil(Function() Not f.LoadWorker.IsBusy)
                f.KeywordTextBox.Text = "Ravi Eleven"
                f.SearchButton.PerformClick()
                ' Reset is pressed while the search runs, and the search's rows and heading are
                ' what remain.
                f.ResetButton.PerformClick()
                WaitUntil(Function() Not f.SearchWorker.IsBusy AndAlso Not f.LoadWorker.IsBusy)
                Assert.Equal("Search Result(s)", f.RecentTransfersGroup.Text)
                Assert.Equal({"Transfer Ravi Eleven"}, f.TransfersGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)))
                ' This time reset comes first and the search at once after it, so the recent
                ' list's heading is what remains.
                f.ResetButton.PerformClick()
                f.KeywordTextBox.Text = "Ravi Eleven"
                f.SearchButton.PerformClick()
                WaitUntil(Function() Not f.SearchWorker.IsBusy AndAlso Not f.LoadWorker.IsBusy)
                Assert.Equal("Recent Cash Transfer(s)", f.RecentTransfersGroup.Text)
                ' Each of the two clicks made during a running load showed the busy message.
                Assert.Equal(2, dlg.Shown.Where(Function(m) m.Contains("application busy")).Count())
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GstExpenseSearchFindsTheBillByItsItemAndDeletesItWithItsLines()
        Exec("INSERT INTO IndirectExpenses (ExpenseType, TranDate, SupplierName, TotalAmount, Deleted) VALUES ('GST', @p0, 'Ink Mart', 236, 0)", Now)
        Dim id = Scalar("Select Max(Id) from IndirectExpenses where SupplierName = 'Ink Mart'").ToString()
        ' One 200 line for a toner cartridge, tied to the bill by the text of its Id.
        Exec("INSERT INTO IndirectExpParticulars (IndirectTranId, ItemName, Amount, Deleted) VALUES (@p0, 'Toner Cartridge', 200, 0)", id)
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.FifteenthMenuItem2.PerformClick()
                Dim f = My.Forms.GstExpenseSearchForm
                WaitUntil(Function() Not f.LoadWorker.IsBusy)
                ' The search matches on an item name in the bill's lines.
                f.KeywordTextBox.Text = "Toner Cartridge"
                f.SearchButton.PerformClick()
                WaitUntil(Function() Not f.LoadWorker.IsBusy)
                ' Column 12 holds the bill's Id.
                Assert.Equal({id}, f.ExpenseGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(12).Value.ToString()))
                f.ExpenseGrid.Rows(0).Cells(0).Value = True
                f.ExpenseGrid.CurrentCell = f.ExpenseGrid.Rows(0).Cells(0)
                Run(f, "DeleteLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                ' The bill is looked up by its numeric Id and its lines by IndirectTranId as text;
                ' both are gone.
                Assert.Null(Scalar("Select Id from IndirectExpenses where Id = @p0", CInt(id)))
                Assert.Null(Scalar("Select Id from IndirectExpParticulars where IndirectTranId = @p0", id))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RemindersListClosedWhileItLoadsClosesWhenTheLoadEnds()
        ' Passed as a function so the default instance is fetched only when the check needs it.
        AssertClosesWhenTheLoadEnds(Function() My.Forms.ReminderListForm)
    End Sub

    <Fact>
    Public Sub RemindersListDismissesAndDeletesTheTickedReminder()
        ' One random tag for both reminders, so the searches find only these two.
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        For Each word In {"Dismiss", "Delete"}
            ' Reminders due today, not repeating and not dismissed.
            Exec("INSERT INTO ReminderRegister (Message, ReminderDate, RepeatAfter, Repeat, Dismissed, CreatedBy, CreatedOn) VALUES (@p0, @p1, '0', 0, 0, 'ADMIN', @p1)", word & " " & tag, Now.Date)
        Next
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.RemindersMenuItem.PerformClick()
                Dim f = My.Forms.ReminderListForm
                For Each word In {"Dismiss", "Delete"}
                    WaitUntil(Function() Not f.BackgroundLoadWorker.IsBusy)
                    f.KeywordTextBox.Text = word & " " & tag
                    f.SearchButton.PerformClick()
                    WaitUntil(Function() Not f.BackgroundLoadWorker.IsBusy AndAlso f.ReminderGrid.Rows.Count = 1)
                    f.ReminderGrid.Rows(0).Cells(0).Value = True
                    f.ReminderGrid.CurrentCell = f.ReminderGrid.Rows(0).Cells(1)
                    ' Runs DismissLink_LinkClicked in the first round, DeleteLink_LinkClicked in
                    ' the second.
                    Run(f, word & "Link_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Next
                WaitUntil(Function() Not f.BackgroundLoadWorker.IsBusy)
                ' Dismissing keeps the reminder and sets Dismissed.
                Assert.Equal(True, Scalar("Select Dismissed from ReminderRegister where Message = @p0", "Dismiss " & tag))
                Assert.Null(Scalar("Select Id from ReminderRegister where Message = @p0", "Delete " & tag))
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RemindersListBulkDeleteAsksThePasscodeOnceAndReportsTheRemindersDeleted()
        Dim tag = "Bulk " & Guid.NewGuid().ToString("N").Substring(0, 8)
        For Each part In {"A", "B"}
            Exec("INSERT INTO ReminderRegister (Message, ReminderDate, RepeatAfter, Repeat, Dismissed, CreatedBy, CreatedOn) VALUES (@p0, @p1, '0', 0, 0, 'ADMIN', @p1)", tag & " " & part, Now.Date)
        Next
        Dim approval = program.Dashboard.ApprovalCode
        Using dlg As New Dialogs("Yes")
            Try
                program.Dashboard.ApprovalCode = "4321"
                ' Each passcode window is answered with 4321 and recorded.
                Dim asked = AnswerPasscodes(dlg, "4321", True)
                program.Dashboard.RemindersMenuItem.PerformClick()
                Dim f = My.Forms.ReminderListForm
                WaitUntil(Function() Not f.BackgroundLoadWorker.IsBusy)
                f.KeywordTextBox.Text = tag
                f.SearchButton.PerformClick()
                WaitUntil(Function() Not f.BackgroundLoadWorker.IsBusy AndAlso f.ReminderGrid.Rows.Count = 2)
                For Each row As DataGridViewRow In f.ReminderGrid.Rows
                    row.Cells(0).Value = True
                Next
                f.ReminderGrid.CurrentCell = f.ReminderGrid.Rows(0).Cells(1)
                Run(f, "DeleteLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                WaitUntil(Function() Not f.BackgroundLoadWorker.IsBusy)
                ' Both reminders start with the tag, so the number deleted is 2 minus those still
                ' found.
                Dim deleted = 2 - CInt(Scalar("Select count(*) from ReminderRegister where Message like @p0", tag & "%"))
                ' Every success message must give that count; Assert.All passes when there are
                ' none, so the count is also checked below.
                Assert.All(dlg.Shown.Where(Function(s) s.Contains("deleted successfully")), Sub(s) Assert.Equal("Success: " & deleted & " reminder(s) deleted successfully!!", s))
                ' One passcode prompt for both reminders.
                Assert.Single(asked)
                Assert.Equal(2, deleted)
            Finally
                program.Dashboard.ApprovalCode = approval
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EditingAStaffCardPaymentSavesItAsCardWithItsReference()
        ' A 400 card payment to a staff member, reference 98765.
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, PaymentMode, PaymentRef, Description, AccountType, AccountId, FullName, Deleted) VALUES (@p0, 400, 'Card', '98765', 'Card Payment', 'EMPLOYEE', 'EMP-CARD', 'Staff Card Payee', 0)", Now.Date)
        Using dlg As New Dialogs("Yes")
            Try
                Dim id = Scalar("Select Max(Id) from PaymentRegister where FullName = 'Staff Card Payee'").ToString()
                My.Forms.DashboardForm.DocumentNumber = id
                My.Forms.PaymentEditForm.Show(program.Dashboard)
                Dim f = My.Forms.PaymentEditForm
                Assert.Equal("Card Payment", f.PaymentModeComboBox.SelectedItem)
                f.AmountTextBox.Text = "450"
                f.UpdateButton.PerformClick()
                ' Saving reloads the staff payment list, and the test waits for that load.
                WaitUntil(Function() Not My.Forms.StaffPaymentForm.BackgroundLoadGrid.IsBusy)
                Assert.Equal("Card", Scalar("Select PaymentMode from PaymentRegister where Id = @p0", CInt(id)))
                ' Changing only the amount leaves the mode and reference as they were.
                Assert.Equal("98765", Scalar("Select PaymentRef from PaymentRegister where Id = @p0", CInt(id)))
                Assert.Equal(450D, CDec(Scalar("Select Amount from PaymentRegister where Id = @p0", CInt(id))))
            Finally
                CloseForms()
                ' Setting a My.Forms entry to Nothing drops the default instance, so the next
                ' access creates a new window.
                My.Forms.StaffPaymentForm = Nothing
                My.Forms.StaffAccountForm = Nothing
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PaymentTenderRefusedForItsChangeKeepsTheFirstTenderForTheCorrectedSave()
        Using dlg As New Dialogs("OK")
            Dim f As New PaymentForm2()
            Try
                f._billAmount = 450D
                f.Show(program.Dashboard)
                f.AmountBox1.Text = "50"
                f.AmountBox2.Text = "500"
                ' 50 + 500 = 550 against a 450 bill leaves cash of 450 - 550 = -100, which the
                ' form refuses with the negative cash message.
                f.SaveButton.PerformClick()
                Assert.Single(dlg.Shown.Where(Function(m) m.Contains("Cash amount cannot be in negative")))
                f.AmountBox2.Text = "400"
                ' The first 50 tender survives the refusal.
                Assert.Equal(50D, f._cashAmount1)
                ' With the second tender now 400, the total paid is 50 + 400 = 450, the bill.
                Assert.Equal(450D, f._totalPaid)
            Finally
                f.Dispose()
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PaymentOutReportComparesWithThePreviousPeriodsOutflows()
        Exec("INSERT INTO SupplierRegister (CompanyName, Address, TaxState, Status, Deleted) VALUES ('Supplier Of 2001', 'Road 4', 'Delhi', 'ACTIVE', 0)")
        Dim supplier = CInt(Scalar("Select Max(Id) from SupplierRegister where CompanyName = 'Supplier Of 2001'"))
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, PaymentMode, AccountType, AccountId, Deleted) VALUES (@p0, 100, 'Cash', 'SUPPLIER', @p1, 0)", New Date(2001, 1, 5), supplier.ToString())
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, PaymentMode, AccountType, AccountId, Deleted) VALUES (@p0, 150, 'Cash', 'SUPPLIER', @p1, 0)", New Date(2001, 1, 15), supplier.ToString())
        ' A client receipt, an inflow, on the same day as the first supplier payment.
        Exec("INSERT INTO PaymentRegister (TranDate, Amount, PaymentMode, AccountType, FullName, Deleted) VALUES (@p0, 1000, 'Cash', 'CLIENT', 'Receipt In 2001', 0)", New Date(2001, 1, 5))
        Using dlg As New Dialogs("OK")
            Try
                My.Forms.PaymentOutReportForm.Show(program.Dashboard)
                Dim f = My.Forms.PaymentOutReportForm
                WaitUntil(Function() Not f.SearchWorker.IsBusy)
                f.FromDatePicker.Value = New Date(2001, 1, 11)
                ' 11 to 20 January 2001 holds the 150 payment.
                f.ToDatePicker.Value = New Date(2001, 1, 20)
                f.SearchButton.PerformClick()
                ' The total label reads --- until results arrive.
                WaitUntil(Function() Not f.SearchWorker.IsBusy AndAlso f.TotalLabel.Text <> "---")
                ' The ten days before the range hold the 100 payment, so outflow rose by 150 - 100
                ' = 50; the client receipt is not counted.
                Assert.StartsWith("Your payments outflow increased by 50", f.QuickInfoLabel2.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SupplierPaymentLoadsTheFirstListedSupplierWhenPicked()
        Exec("INSERT INTO SupplierRegister (CompanyName, ContactNo, Address, TaxState, Status, Deleted) VALUES ('Newest Supplier Co', '9811100011', 'Road 3', 'Delhi', 'ACTIVE', 0)")
        Using dlg As New Dialogs("Yes")
            Try
                My.Forms.PaymentOutForm.Show(program.Dashboard)
                Dim f = My.Forms.PaymentOutForm
                f.SupplierComboBox.SelectedIndex = f.SupplierComboBox.FindStringExact("Newest Supplier Co")
                ' The new supplier is first in the list.
                Assert.Equal(0, f.SupplierComboBox.SelectedIndex)
                ' Picking it fills in its mobile number.
                Assert.Equal("9811100011", f.MobileTextBox.Text)
            Finally
                CloseForms()
            End Try
        End Using
    End Sub
End Class
