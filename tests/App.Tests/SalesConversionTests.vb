' Drives each sales document that can become an invoice (quotation, proforma, delivery note and
' sale order) through the program's own forms. It then checks in the database that the converted
' invoice is saved and, where the source has an isClosed flag, that the source is closed. Each
' test makes a fresh product with NewProduct and builds the source document under a guest client
' named after it. It picks that row in the search list with ClickRow and hands the InvoiceForm2
' that opens to SaveInvoice for the shared checks. Open and SaveInvoice demand exactly one form of
' their type, so every test ends in CloseAll.
Imports System.Reflection

<Collection("Program")>
Public Class SalesConversionTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub QuotationIsConvertedIntoASavedInvoiceAndClosed()
        Try
            Dim item = NewProduct()
            Dim form = Open(Of QuotationForm)(program.Dashboard.MenuItem322)
            form.RbGuest.Checked = True
            form.TxtClient.Text = "Quote " & item
            form.CmbState.Text = "Assam"
            ' Every source document holds two of the item at 100, so the invoice that SaveInvoice
            ' checks must show SubTotalAmount 2 × 100 = 200.
            AddLine(form.ItemBox, form.UnitOfMeasureCombo, form.QuantityBox, form.SalePriceBox, form.BtnAdd, item, "2", "100")
            ' Saving inside a Dialogs("Yes") scope lets any prompt the save raises be answered
            ' instead of blocking the test.
            Using New Dialogs("Yes")
                form.SaveButton.PerformClick()
            End Using
            Dim search = Open(Of SearchQuotationForm)(program.Dashboard.MenuItem332)
            ClickRow(search.QuotationGrid, "Quote " & item, search.ItemContextMenu)
            search.ConvertInvoiceMenuItem.PerformClick()
            SaveInvoice("Quote " & item, item, 200D)
            ' The quotation is found by its unique client name, and the bit column reads back
            ' through Scalar as the text "True".
            Assert.Equal("True", Scalar("Select isClosed from QuotationRegister where ClientName = @p0", "Quote " & item))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ProformaIsConvertedIntoASavedInvoiceAndClosed()
        Try
            Dim item = NewProduct()
            Dim form = Open(Of ProformaInvoiceForm)(program.Dashboard.MenuItem39)
            form.GuestRadioButton.Checked = True
            form.ClientTextBox.Text = "Proforma " & item
            form.StateComboBox.Text = "Assam"
            AddLine(form.ItemTextBox, form.UomComboBox, form.QuantityTextBox, form.SalePriceTextBox, form.AddButton, item, "2", "100")
            Using New Dialogs("Yes")
                form.SaveButton.PerformClick()
            End Using
            Dim search = Open(Of ProformaInvoiceSearchForm)(program.Dashboard.MenuItem40)
            ClickRow(search.InvoiceGrid, "Proforma " & item, search.InvoiceContextMenu)
            search.ConvertMenuItem.PerformClick()
            SaveInvoice("Proforma " & item, item, 200D)
            Assert.Equal("True", Scalar("Select isClosed from PerformaInvoiceRegister where ClientName = @p0", "Proforma " & item))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryNoteIsConvertedIntoASavedInvoice()
        Try
            Dim item = NewProduct()
            ' NewDeliveryNote closes its form when done, so the search list opened next is the
            ' only form of its type.
            Dim client = NewDeliveryNote(item, "Challan " & item)
            Dim search = Open(Of DeliveryNoteSearchForm)(program.Dashboard.MenuItem38)
            ClickRow(search.DeliveryGrid, client, search.GridContextMenu)
            search.ConvertMenuItem.PerformClick()
            SaveInvoice(client, item, 200D)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub TwoDeliveryNotesAreMergedIntoOneSavedInvoice()
        Try
            Dim first = NewProduct(), second = NewProduct()
            ' The second note reuses the first note's client name, so Merge finds and ticks both
            ' rows under one customer.
            Dim client = NewDeliveryNote(first, "Merge " & first)
            NewDeliveryNote(second, client)
            Merge(client)
            Dim invoice = Application.OpenForms.OfType(Of InvoiceForm2)().Single()
            ' Ordering by the Boolean key n = second puts the first item (False) ahead of the
            ' second (True), so the comparison with {first, second} does not depend on the order
            ' of the table rows.
            Assert.Equal({first, second}, invoice.ItemsTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ItemName"))).OrderBy(Function(n) n = second))
            invoice.ClientNameTextBox.Text = client
            invoice.StateComboBox.Text = "Assam"
            ' Two notes of 2 × 100 each give an expected subtotal of 400.
            SaveInvoice(client, first, 400D)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SaleOrderIsConvertedIntoASavedInvoiceAndClosed()
        Try
            Dim item = NewProduct()
            Dim form = Open(Of SaleOrderForm)(program.Dashboard.MenuItem41)
            form.GuestRadioButton.Checked = True
            form.ClientTextBox.Text = "Order " & item
            ' The state is picked here by index instead of by text.
            form.StateBox.SelectedIndex = 1
            form.ItemTextBox.Text = item
            ' CommitSearchText is invoked through reflection, whatever its visibility, to commit
            ' the typed item name. No price is typed, so the expected total of 200 relies on the
            ' product's stored SalePrice of 100 being used for the 2 units.
            form.GetType().GetMethod("CommitSearchText", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, Nothing)
            form.QuantityTextBox.Text = "2"
            form.AddButton.PerformClick()
            Using New Dialogs("Yes")
                form.SaveButton.PerformClick()
            End Using
            CloseAll()
            Dim search = Open(Of SaleOrderSearchForm)(program.Dashboard.MenuItem42)
            ClickRow(search.OrdersGrid, "Order " & item, search.GridContextMenu)
            search.ConvertMenuItem.PerformClick()
            SaveInvoice("Order " & item, item, 200D)
            Assert.Equal("True", Scalar("Select isClosed from SaleOrderRegister where ClientName = @p0", "Order " & item))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DeliveryNotesOfDifferentTypesAreNotMerged()
        Try
            ' A fresh product name serves only as a unique suffix for the client. The two notes
            ' differ in type, GST against Non GST.
            Dim client = NewDeliveryNote(NewProduct(), "Mixed " & NewProduct(), "GST")
            NewDeliveryNote(NewProduct(), client, "Non GST")
            ' The merge must report a message mentioning the same type, and no merged invoice form
            ' may be left visible.
            Assert.Contains(Merge(client), Function(m) m.Contains("same type only"))
            Assert.Empty(Application.OpenForms.OfType(Of InvoiceForm2)().Where(Function(f) f.Visible))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Ticks the customer's notes in the delivery note list and merges them through its link; gives the messages shown.</summary>
    Private Function Merge(client As String) As List(Of String)
        Dim search = Open(Of DeliveryNoteSearchForm)(program.Dashboard.MenuItem38)
        ' Waits until the list shows the client's row before ticking, since its rows can arrive
        ' after the form opens.
        FindRow(search.DeliveryGrid, client)
        For Each row In search.DeliveryGrid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Convert.ToString(c.Value) = client))
            ' Column 0 is the tick column. Every row with any cell equal to the client is ticked,
            ' so both notes of a merge are selected.
            row.Cells(0).Value = True
        Next
        Using dlg As New Dialogs("Yes")
            ' The link's private click handler is called directly with the link as sender and no
            ' event args. The pump that follows gives the invoice form or the messages time to
            ' appear.
            search.GetType().GetMethod("LinkMergedInvoice_LinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(search, {search.MergeInvoiceLink, Nothing})
            Dialogs.Pump(200)
            Return dlg.Shown
        End Using
    End Function

    ''' <summary>The invoice form that the conversion opened holds the document's customer and item; saving it stores the invoice with its total.</summary>
    Private Shared Sub SaveInvoice(client As String, item As String, total As Decimal)
        ' Gives the conversion's invoice form time to open; Single then fails if none or several
        ' are open.
        Dialogs.Pump(200)
        Dim invoice = Application.OpenForms.OfType(Of InvoiceForm2)().Single()
        Assert.Equal(client, invoice.ClientNameTextBox.Text)
        Assert.Contains(item, invoice.ItemsTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ItemName"))))
        ' The invoice number is read before saving because every database check below looks the
        ' invoice up by it.
        Dim no = invoice.InvoiceNoTextBox.Text
        invoice.InvoiceAmountPaidTextBox.Text = total.ToString()
        ' The line count is taken before the save and compared with the stored particulars, for
        ' example 2 after a two-note merge.
        Dim lines = invoice.ItemsTable.Rows.Count
        Using New Dialogs("Yes")
            invoice.SaveButton.PerformClick()
        End Using
        Assert.Equal(client, Scalar("Select ClientName from SaleInvoices where InvoiceNo = @p0", no))
        Assert.Equal(total, CDec(Scalar("Select SubTotalAmount from SaleInvoices where InvoiceNo = @p0", no)))
        Assert.Equal(lines.ToString(), Scalar("Select count(*) from SaleInvoiceParticulars where InvoiceNo = @p0", no))
        ' ProgramFixture.Errors must stay empty. CloseAll clears it, so each test sees only the
        ' errors raised since the last clean-up.
        Assert.Empty(ProgramFixture.Errors)
    End Sub

    ''' <summary>
    ''' Saves a guest note of two of the item at 100 under the given client, optionally of a given
    ''' type. It closes the forms and returns the client name, so a caller can add a second note for
    ''' the same client.
    ''' </summary>
    Private Function NewDeliveryNote(item As String, client As String, Optional type As String = Nothing) As String
        Dim form = Open(Of DeliveryNoteForm)(program.Dashboard.MenuItem37)
        If type IsNot Nothing Then form.TypeComboBox.SelectedItem = type
        form.GuestRadio.Checked = True
        form.ClientTextBox.Text = client
        form.StateComboBox.Text = "Assam"
        AddLine(form.ItemTextBox, form.UnitComboBox, form.QtyTextBox, form.SalePriceTextBox, form.AddButton, item, "2", "100")
        Using New Dialogs("Yes")
            form.SaveButton.PerformClick()
        End Using
        CloseAll()
        Return client
    End Function

    Private Shared ReadOnly Unique As New Random()

    Private Shared Function NewProduct() As String
        ' A random eight-digit suffix keeps the product names, and the client names built from
        ' them, distinct between tests.
        Dim name = "Item " & Unique.Next(10000000, 99999999)
        ' The tax rates are zero here, so the invoice subtotal asserted later equals the plain
        ' line totals.
        Scalar("Insert into ProductMaster (ProductName, UoM, SalePrice, PurchasePrice, IgstRate, CGSTRate, SGSTRate, Type, Status, Deleted, InternalProduct) values (@p0, 'PCS', 100, 60, '0', '0', '0', 'Product', 1, 0, 0)", name)
        Return name
    End Function

    Private Shared Sub AddLine(itemBox As TextBox, unit As ComboBox, qty As TextBox, price As TextBox, add As Button, item As String, quantity As String, rate As String)
        itemBox.Text = item
        unit.Text = "PCS"
        qty.Text = quantity
        price.Text = rate
        add.PerformClick()
    End Sub

    ''' <summary>
    ''' Pumping after the click lets the form show. Single throws unless exactly one form of type T
    ''' is open.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(item As ToolStripMenuItem) As T
        item.PerformClick()
        Dialogs.Pump(100)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    ''' <summary>Clicks the list's row of the given customer, as the user picks it before a menu command.</summary>
    Private Shared Sub ClickRow(grid As DataGridView, text As String, menu As ContextMenuStrip)
        ' Column 2 is made current and OnCellClick is raised through reflection, so the grid's
        ' CellClick handlers run as for a real click. The context menu is then closed, and the
        ' caller clicks its items directly.
        Dim row = FindRow(grid, text)
        grid.CurrentCell = row.Cells(2)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(2, row.Index)})
        menu.Close()
    End Sub

    Private Shared Function FindRow(grid As DataGridView, text As String) As DataGridViewRow
        ' Polls for up to 10 seconds, pumping messages for 100 ms on each pass. A row matches when
        ' the text of any of its cells equals the key exactly. On timeout the test fails, naming
        ' the key.
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Dialogs.Pump(100)
            Dim row = grid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Convert.ToString(c.Value) = text))
            If row IsNot Nothing Then Return row
        Loop While DateTime.Now < until
        Throw New Xunit.Sdk.XunitException("No row for " & text)
    End Function

    ''' <summary>
    ''' Returns the first value as text. Convert.ToString turns a null or DBNull into an empty
    ''' string.
    ''' </summary>
    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As String
        Return Convert.ToString(TestSupport.Scalar(sql, values))
    End Function

    Private Sub CloseAll()
        ' Errors are cleared first. Every visible form except the dashboard is then closed under a
        ' "Yes" scope. ToList takes a copy because closing forms changes Application.OpenForms
        ' during the loop.
        ProgramFixture.Errors.Clear()
        Using New Dialogs("Yes")
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso x.Visible).ToList()
                f.Close()
            Next
            Dialogs.Pump(100)
        End Using
    End Sub
End Class
