Imports System.Data.SqlServerCe
Imports System.Reflection

<Collection("Program")>
Public Class PurchasesTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    ' PUR-11
    <Fact>
    Public Sub AddSupplierSavesItsRegisterRowAndOpeningBalance()
        Try
            Dim id = NewSupplier(Unique("Supplier"), "1500")
            Assert.Equal("ACTIVE", Scalar("Select Status from SupplierRegister where Id = @p0", id))
            Assert.Equal(1500D, CDec(Scalar("Select CrAmt from AccountRegister where AccountType = 'SUPPLIER' and AccountId = @p0 and TranType = 'OPENING BALANCE'", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    ' PUR-01
    <Fact>
    Public Sub PurchaseBillSavesItsItemsStockAndSerialAndPrints()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 120D)
            Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
            Dim billNo = FillBill(bill, supplier, item, "3", "120")
            Using dlg As New Dialogs("Yes")
                bill.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(s) s.Contains("Saved Successfully"))
            End Using
            Dim id = Scalar("Select Id from ProductPurchases where PBillNo = @p0", billNo)
            Assert.Equal(360D, CDec(Scalar("Select TotalAmount from ProductPurchases where Id = @p0", id)))
            Assert.Equal("3", Scalar("Select Qty from PurchaseParticulars where PurchaseTranId = @p0", id))
            Assert.Equal(3D, CDec(Scalar("Select CrQty from ItemRegister where Type = 'PURCHASE' and TranId = @p0", id)))

            bill.TabControl.SelectedTab = bill.SerialsTabPage
            Dialogs.Pump()
            bill.SerialProductComboBox.SelectedIndex = 1
            bill.SerialNoBox.Text = Unique("SN").Replace(" ", "")
            Using New Dialogs("Yes")
                bill.SerialSaveButton.PerformClick()
            End Using
            Assert.Equal(bill.SerialNoBox.Text, "")
            Assert.Equal(1, CInt(Scalar("Select Count(*) from StockSerials where AccountType = 'PURCHASE' and AccountId = @p0", id)))

            bill.TabControl.SelectedIndex = 0
            Using New Dialogs("Yes")
                bill.PrintButton.PerformClick()
                Dialogs.Pump(1500)
            End Using
            Assert.True(PreviewPages() > 0)
        Finally
            CloseForms()
        End Try
    End Sub


    ' PUR-02
    <Fact>
    Public Sub ManagePurchasesExportsPrintsAndDeletesABill()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 50D)
            Dim id = SavedBill(supplier, item, "2", "50")
            Dim list = DirectCast(Open(program.Dashboard.MenuItem51), SearchPurchasesForm)
            Dialogs.Pump(1000)
            Dim sheet = ExportTo(Sub() list.ExcelButton.PerformClick())
            Assert.True(IO.File.Exists(sheet))
            Invoke(list, "DataGridView1_CellClick", New DataGridViewCellEventArgs(2, Pick(list.DataGrid, 10, id)))
            Using New Dialogs("OK")
                list.PrintMenuItem.PerformClick()
                Dialogs.Pump(1500)
            End Using
            Assert.True(PreviewPages() > 0)
            My.Forms.PrintPreviewForm2.Close()
            Using New Dialogs("Yes")
                Pick(list.DataGrid, 10, id)
                list.DeleteMenuItem.PerformClick()
            End Using
            Assert.Equal(True, CBool(Scalar("Select Deleted from ProductPurchases where Id = @p0", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    ' PUR-03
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
                dlg.OnDialog = Sub(f)
                                   Dim picker = TryCast(f, LowLevelStocksForm)
                                   If picker Is Nothing OrElse picker.ProductGrid.Rows.Count = 0 Then Return
                                   Dim row = Pick(picker.ProductGrid, 2, item)
                                   Invoke(picker, "DataGridView1_CellDoubleClick", New DataGridViewCellEventArgs(1, row))
                               End Sub
                Invoke(order, "OpenSupplierDialog", New LinkLabelLinkClickedEventArgs(order.LowStockLink.Links(0)))
            End Using
            Assert.Equal(item, order.ItemBox.Text)
            order.QuantityTextBox2.Text = "4"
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


    ' PUR-04
    <Fact>
    Public Sub ManageOrdersExportsConvertsToABillAndCloses()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 30D)
            Dim converted = SavedOrder(supplier, item, "5", "30"), closed = SavedOrder(supplier, item, "1", "30")
            Dim list = DirectCast(Open(program.Dashboard.FourthMenuItem2), PurchaseOrderSearchForm)
            Dialogs.Pump(1000)
            Assert.True(IO.File.Exists(ExportTo(Sub() list.ExportButton.PerformClick())))
            Using New Dialogs("Yes")
                Pick(list.OrdersGrid, 12, closed)
                list.MarkClosedMenuItem.PerformClick()
            End Using
            Assert.Equal(True, CBool(Scalar("Select isClosed from PurchaseOrders where Id = @p0", closed)))
            Invoke(list, "OrdersGrid_CellClick", New DataGridViewCellEventArgs(2, Pick(list.OrdersGrid, 12, converted)))
            list.ConvertToBillMenuItem.PerformClick()
            Dim bill = DirectCast(LastForm(), PurchaseEntryForm)
            bill.BillNoBox.Text = Unique("B")
            Using New Dialogs("Yes")
                bill.SaveButton.PerformClick()
            End Using
            Assert.Equal(150D, CDec(Scalar("Select TotalAmount from ProductPurchases where POId = @p0", converted)))
            Assert.Equal(True, CBool(Scalar("Select isClosed from PurchaseOrders where Id = @p0", converted)))
        Finally
            CloseForms()
        End Try
    End Sub

    ' PUR-05
    <Fact>
    Public Sub PurchaseReturnSavesItsItemsAndPrints()
        Dim supplier = Unique("Supplier"), item = Unique("Item")
        Try
            NewSupplier(supplier)
            NewProduct(item, 25D)
            Dim id = SavedReturn(supplier, item, "2", "25")
            Assert.Equal(50D, CDec(Scalar("Select TotalAmount from ProductPurchaseReturns where Id = @p0", id)))
            Assert.Equal("2", Scalar("Select Qty from PurchaseReturnParticulars where ReturnTranId = @p0", id))
            Dim form = DirectCast(Open(program.Dashboard.SecondMenuItem2), PurchaseReturnSearchForm)
            Dialogs.Pump(1000)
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

    ' PUR-06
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
                Pick(list.DataGridView, 10, id)
                list.DeleteMenuItem.PerformClick()
            End Using
            Assert.Equal(True, CBool(Scalar("Select Deleted from ProductPurchaseReturns where Id = @p0", id)))
        Finally
            CloseForms()
        End Try
    End Sub

    ' ---- helpers ----
    Private Shared Sub Log(s As String)
        IO.File.AppendAllText("/tmp/pur/open.txt", s & vbLf)
    End Sub

    Private Shared Function Unique(prefix As String) As String
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    Private Function Open(item As ToolStripItem) As Form
        item.PerformClick()
        Return LastForm()
    End Function

    Private Function LastForm() As Form
        Dialogs.Pump(500)
        Return Application.OpenForms.Cast(Of Form)().Last(Function(f) f IsNot program.Dashboard)
    End Function

    Private Sub CloseForms()
        Using New Dialogs("Yes")
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard).Reverse().ToList()
                f.Close()
            Next
            Dialogs.Pump()
        End Using
    End Sub

    Private Shared Function Scalar(sql As String, ParamArray values As Object()) As Object
        Using con As New SqlCeConnection(BillingData.GetConnectionString()), cmd As New SqlCeCommand(sql, con)
            con.Open()
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The pages of the document that the print preview window shows.</summary>
    Private Shared Function PreviewPages() As Integer
        Return My.Forms.PrintPreviewForm2.PdfViewer.PageCount
    End Function

    ''' <summary>A supplier through the Add Supplier form's own Save; returns its Id.</summary>
    Private Function NewSupplier(name As String, Optional openingBalance As String = "") As String
        Dim form = DirectCast(Open(program.Dashboard.FifthMenuItem2), AccountsForm)
        form.CompanyNameTextBox.Text = name
        form.CityTextBox.Text = "Pune"
        form.StateComboBox.Text = "Maharashtra"
        form.TaxStateComboBox.Text = "Maharashtra"
        form.ContactNumberTextBox.Text = "9876543210"
        form.OpeningBalanceTextBox.Text = openingBalance
        form.CreditRadioButton.Checked = True
        Using New Dialogs("Yes")
            form.SaveButton.PerformClick()
        End Using
        form.Close()
        Dialogs.Pump()
        Return CStr(Scalar("Select Id from SupplierRegister where CompanyName = @p0", name))
    End Function

    ''' <summary>An item of the product master (the inventory forms keep it).</summary>
    Private Shared Sub NewProduct(name As String, price As Decimal)
        Scalar("Insert into ProductMaster (ProductName, PrintName, ProductCode, UoM, SalePrice, PurchasePrice, IgstRate, CGSTRate, SGSTRate, Type, ProductType, ReorderingLevel, Deleted, Status, SerialTracking, InternalProduct) values (@p0, @p0, @p0, 'Nos', @p1, @p1, '0', '0', '0', 'Product', 'General', '5', 0, 1, 0, 0)", name, price)
    End Sub

    ''' <summary>A purchase bill saved through the bill form's own Save; returns its Id.</summary>
    Private Function SavedBill(supplier As String, item As String, qty As String, price As String) As String
        Dim bill = DirectCast(Open(program.Dashboard.MenuItem50), PurchaseEntryForm)
        Dim billNo = FillBill(bill, supplier, item, qty, price)
        Using New Dialogs("Yes")
            bill.SaveButton.PerformClick()
        End Using
        bill.Close()
        Dialogs.Pump()
        Return CStr(Scalar("Select Id from ProductPurchases where PBillNo = @p0", billNo))
    End Function

    ''' <summary>A purchase order saved through the order form's own Save; returns its Id.</summary>
    Private Function SavedOrder(supplier As String, item As String, qty As String, price As String) As String
        Dim order = DirectCast(Open(program.Dashboard.ThirdMenuItem2), PurchaseOrderForm)
        order.VendorCombo.Text = supplier
        order.StateCombo.Text = "Maharashtra"
        order.ItemBox.Text = item
        order.UnitCombo.Text = "Nos"
        order.QuantityTextBox2.Text = qty
        order.PurchasePriceTextBox2.Text = price
        order.TotalPriceTextBox2.Text = CStr(Val(qty) * Val(price))
        order.AddButton2.PerformClick()
        Using New Dialogs("Yes")
            order.SaveButton2.PerformClick()
        End Using
        order.Close()
        Dialogs.Pump()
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
        Dim billNo = form.BillNoBox.Text
        form.Close()
        Dialogs.Pump()
        Return CStr(Scalar("Select Id from ProductPurchaseReturns where RBillNo = @p0", billNo))
    End Function

    ''' <summary>Makes the grid row whose cell in the column holds the value the current one, as a click does; returns its index.</summary>
    Private Shared Function Pick(grid As DataGridView, column As Integer, value As String) As Integer
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(column).Value) = value)
        If row Is Nothing Then Throw New Exception(value & " not in: " & String.Join("|", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))))))
        grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        Return row.Index
    End Function

    ''' <summary>Runs a form's own event handler, as the event it handles does.</summary>
    Private Shared Sub Invoke(form As Form, handler As String, e As EventArgs)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Presses an export button and answers the save dialog with a new file; returns the file's path.</summary>
    Private Shared Function ExportTo(press As Action) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               Dim owner = TryCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), FileDialog)
                               If owner Is Nothing Then Return
                               Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
                               DirectCast(field("fileNameComboBox"), ComboBox).Text = path
                               DirectCast(field("openSaveButton"), Button).PerformClick()
                           End Sub
            press()
        End Using
        Return path
    End Function

    ''' <summary>Supplier, place of supply, bill number and one line, as the user enters them; returns the bill number.</summary>
    Private Shared Function FillBill(bill As PurchaseEntryForm, supplier As String, item As String, qty As String, price As String) As String
        bill.VendorComboBox.Text = supplier
        bill.StateComboBox.Text = "Maharashtra"
        bill.BillNoBox.Text = Unique("B")
        bill.ItemNameBox.Text = item
        bill.UnitComboBox.Text = "Nos"
        bill.QuantityBox.Text = qty
        bill.PurchasePriceBox.Text = price
        bill.TotalPriceBox.Text = CStr(Val(qty) * Val(price))
        bill.AddButton.PerformClick()
        Return bill.BillNoBox.Text
    End Function
End Class
