Imports System.Data.SqlServerCe

<Collection("Program")>
Public Class SalesDocumentsTests
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub QuotationOpenedFromTheMenuIsSavedWithItsLines()
        Dim item = NewProduct(100D)
        Dim client = "Quote " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            program.Dashboard.MenuItem322.PerformClick()
            Dim form = My.Forms.QuotationForm
            Try
                form.RbGuest.Checked = True
                form.TxtClient.Text = client
                form.CmbState.Text = "Assam"
                AddLine(form.ItemBox, form.UnitOfMeasureCombo, form.QuantityBox, form.SalePriceBox, form.BtnAdd, item, "2", "100")
                IO.File.WriteAllText("/tmp/sd/dbg0.txt", form.CmbState.Text & "|" & form.TxtClient.Text & "|" & form.ErrorState.Visible & form.ErrorClient.Visible & form.ErrorMobile.Visible & form.ErrorShipping.Visible & form.ShippingTaxErrorIcon.Visible & form.DocReferenceErrorIcon.Visible & " rows=" & form.DataGridView1.RowCount & " open=" & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & ":" & f.Visible)))
                form.SaveButton.PerformClick()
                IO.File.AppendAllText("/tmp/sd/dbg0.txt", vbLf & form.CmbState.Text & "|" & form.TxtClient.Text & "|" & form.ErrorState.Visible & form.ErrorClient.Visible & form.ErrorMobile.Visible & form.ErrorShipping.Visible & form.ShippingTaxErrorIcon.Visible & form.DocReferenceErrorIcon.Visible)
            Finally
                If Not form.IsDisposed Then form.Close()
            End Try
            IO.File.WriteAllText("/tmp/sd/dbg.txt", String.Join(vbLf, dlg.Shown) & vbLf & String.Join(vbLf & "----" & vbLf, ProgramFixture.Errors.Select(Function(x) x.ToString())))
            Assert.Equal("200.00", Scalar("Select SubTotalAmount from QuotationRegister where ClientName = @p", client))
            Assert.Equal(2D, CDec(Scalar("Select Qty from QuotationParticulars p join QuotationRegister r on p.QuotTranId = r.Id where r.ClientName = @p", client)))
        End Using
    End Sub


    <Fact>
    Public Sub ProformaInvoiceOpenedFromTheMenuIsSavedWithItsLines()
        Dim item = NewProduct(100D)
        Dim client = "Proforma " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            program.Dashboard.MenuItem39.PerformClick()
            Dim form = My.Forms.ProformaInvoiceForm
            Try
                form.GuestRadioButton.Checked = True
                form.ClientTextBox.Text = client
                form.StateComboBox.Text = "Assam"
                AddLine(form.ItemTextBox, form.UomComboBox, form.QuantityTextBox, form.SalePriceTextBox, form.AddButton, item, "3", "100")
                form.SaveButton.PerformClick()
            Finally
                If Not form.IsDisposed Then form.Close()
            End Try
            Dbg(dlg)
            Assert.Equal("300.00", Scalar("Select SubTotalAmount from PerformaInvoiceRegister where ClientName = @p", client))
        End Using
    End Sub

    <Fact>
    Public Sub DeliveryNoteOpenedFromTheMenuIsSavedWithItsLines()
        Dim item = NewProduct(100D)
        Dim client = "Challan " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using dlg As New Dialogs("Yes")
            program.Dashboard.MenuItem37.PerformClick()
            Dim form = My.Forms.DeliveryNoteForm
            Try
                form.GuestRadio.Checked = True
                form.ClientTextBox.Text = client
                form.StateComboBox.Text = "Assam"
                AddLine(form.ItemTextBox, form.UnitComboBox, form.QtyTextBox, form.SalePriceTextBox, form.AddButton, item, "4", "100")
                form.SaveButton.PerformClick()
            Finally
                If Not form.IsDisposed Then form.Close()
            End Try
            Dbg(dlg)
            Assert.Equal("400.00", Scalar("Select SubTotalAmount from DeliveryNoteRegister where ClientName = @p", client))
        End Using
    End Sub

    Private Shared Sub Dbg(dlg As Dialogs)
        IO.File.AppendAllText("/tmp/sd/dbg.txt", "=====" & vbLf & String.Join(vbLf, dlg.Shown) & vbLf & String.Join(vbLf & "----" & vbLf, ProgramFixture.Errors.Select(Function(x) x.ToString())) & vbLf)
        ProgramFixture.Errors.Clear()
    End Sub

    Private Shared Function NewProduct(price As Decimal) As String
        Dim name = "Item " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using con As New SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            Dim cmd As New SqlCeCommand("Insert into ProductMaster (ProductName, UoM, SalePrice, PurchasePrice, IgstRate, CGSTRate, SGSTRate, Type, Status, Deleted, InternalProduct) values (@n, 'PCS', @p, @pp, '18', '9', '9', 'Product', 1, 0, 0)", con)
            cmd.Parameters.AddWithValue("@n", name)
            cmd.Parameters.AddWithValue("@p", price)
            cmd.Parameters.AddWithValue("@pp", price / 2)
            cmd.ExecuteNonQuery()
        End Using
        Return name
    End Function

    Private Shared Sub AddLine(itemBox As TextBox, unit As ComboBox, qty As TextBox, price As TextBox, add As Button, item As String, quantity As String, rate As String)
        itemBox.Text = item
        unit.Text = "PCS"
        qty.Text = quantity
        price.Text = rate
        add.PerformClick()
    End Sub

    Private Shared Function Scalar(sql As String, Optional p As Object = Nothing) As String
        Using con As New SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            Dim cmd As New SqlCeCommand(sql, con)
            If p IsNot Nothing Then cmd.Parameters.AddWithValue("@p", p)
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function
End Class
