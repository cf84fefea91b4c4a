Imports SqlServerCe = System.Data.SqlServerCe

<Collection("Program")>
Public Class PosRestaurantTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub PosBillIsSavedWithItsLinesStockAndPayment()
        Dim name = "PosItem " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim itemId = NewProduct(name, 100)
        Dim dash = program.Dashboard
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
                                                  If TypeOf f Is QuantityDialog2 Then CType(f, QuantityDialog2).QuantityBox.Text = "2" : CType(f, QuantityDialog2).BtnOk.PerformClick()
                                              End Sub)
                ClickCell(pos.ItemsGrid, 0)
            End Using
            Assert.Equal(1, pos.ParticularsTable.Rows.Count)
            Assert.Equal(200D, pos.GrandTotal)
            Using dlg As New Dialogs("OK")
                dlg.OnDialog = Sub(f) Once(f, Sub()
                                                  If TypeOf f Is PaymentForm2 Then CType(f, PaymentForm2).AmountBox1.Text = "500" : CType(f, PaymentForm2).SaveButton.PerformClick()
                                              End Sub)
                pos.GenerateButton.PerformClick()
                Assert.Empty(dlg.Shown)
            End Using
            Assert.Equal(0, pos.ParticularsTable.Rows.Count)
            Dim invoiceId = Scalar("Select InvTranId from SaleInvoiceParticulars where ItemId = @p0", itemId)
            Assert.Equal(200D, CDec(Scalar("Select TotalAmount from SaleInvoices where Id = @p0", invoiceId)))
            Assert.Equal("PAID", Scalar("Select Status from SaleInvoices where Id = @p0", invoiceId))
            Assert.Equal(200D, CDec(Scalar("Select Amount from PaymentRegister where InvoiceTranId = @p0", invoiceId)))
            Assert.Equal(2D, CDec(Scalar("Select DrQty from ItemRegister where ItemId = @p0 and Type = 'SALE'", itemId)))
        Finally
            CloseAll()
            dash.BusinessType = "General"
        End Try
    End Sub

    <Fact>
    Public Sub OneClickSaleSavesAPaidCashInvoiceForTheChosenQuickSaleItem()
        Dim name = "Quick " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim itemId = NewProduct(name, 50)
        Exec("Update ProductMaster set QuickSale = 1 where Id = @p0", itemId)
        Dim dash = program.Dashboard
        Try
            Raise(dash.OneClickImage, "OnClick", EventArgs.Empty)
            Dim quick = My.Forms.QuickSaleForm
            Dim row = WaitFor(Function() quick.ProductGrid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(0).Value) = name))
            quick.ProductGrid.CurrentCell = row.Cells(0)
            Raise(quick.ProductGrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row.Index))
            Dim sale = My.Forms.SaleInvoiceForm
            Assert.True(sale.Visible)
            sale.QtyBox.Text = "3"
            Using dlg As New Dialogs("Yes")
                sale.SaveButton2.PerformClick()
            End Using
            Assert.False(sale.Visible)
            Dim invoiceId = Scalar("Select InvTranId from SaleInvoiceParticulars where ItemId = @p0", itemId)
            Assert.Equal(150D, CDec(Scalar("Select TotalAmount from SaleInvoices where Id = @p0", invoiceId)))
            Assert.Equal("PAID", Scalar("Select Status from SaleInvoices where Id = @p0", invoiceId))
            Assert.Equal(150D, CDec(Scalar("Select Amount from PaymentRegister where InvoiceTranId = @p0", invoiceId)))
        Finally
            If My.Forms.QuickSaleForm.Visible Then Raise(dash.OneClickImage, "OnClick", EventArgs.Empty) : Dialogs.Pump(1000)
            CloseAll()
        End Try
    End Sub

    Private ReadOnly handled As New HashSet(Of Form)

    ''' <summary>Acts once on each modal window the program shows.</summary>
    Private Sub Once(f As Form, act As Action)
        If handled.Add(f) Then act()
    End Sub

    ''' <summary>Runs the window loop until the condition gives a value (at most ten seconds).</summary>
    Private Shared Function WaitFor(Of T)(condition As Func(Of T)) As T
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Dialogs.Pump(50)
            Dim value = condition()
            If value IsNot Nothing AndAlso Not value.Equals(False) Then Return value
        Loop While DateTime.Now < until
        Throw New TimeoutException(String.Join("; ", ProgramFixture.Errors.Select(Function(e) e.ToString())))
    End Function

    ''' <summary>Raises a control's event the way a user's click does.</summary>
    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Private Shared Sub ClickCell(grid As DataGridView, row As Integer, Optional col As Integer = 0)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    Private Shared Sub CloseAll()
        Using New Dialogs("Yes")
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name <> "frmdashboard" AndAlso x.Visible).ToList()
                f.Close()
            Next
        End Using
    End Sub

    Private Shared Function NewProduct(name As String, price As Decimal, Optional igst As String = "") As Integer
        Exec("INSERT INTO ProductMaster (ProductName, PrintName, UoM, SalePrice, Type, IgstRate, CGSTRate, SGSTRate, Status, InternalProduct, Deleted) VALUES (@p0, @p0, 'Nos', @p1, 'Service', @p2, @p3, @p3, 1, 0, 0)", name, price, igst, If(igst = "", "", CStr(Val(igst) / 2)))
        Return CInt(Scalar("Select Id from ProductMaster where ProductName = @p0", name))
    End Function

    Private Shared Function Scalar(sql As String, ParamArray args As Object()) As Object
        Using con As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            Dim cmd As New SqlServerCe.SqlCeCommand(sql, con)
            For i = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Sub Exec(sql As String, ParamArray args As Object())
        Scalar(sql, args)
    End Sub
End Class
