' Collects a sale amount for one product and hands it, with that product's GST rate and a
' deduct-GST choice, to whichever document form opened this dialog. On load the product name and
' the calling document's type are taken from two DashboardForm properties and then cleared. The
' product's IGST rate is then read from ProductMaster. The amount box only accepts a decimal
' number with at most two places. OK passes trimmed amount, rate and checkbox state to a method on
' the form matching the document type, then closes.
Imports System.Data.SqlServerCe

Public Class SalePriceForm
    '------------Db Connection Code -----------------------------------------------------------'
    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' One connection per form instance, opened and closed around each query rather than held open.
    ''' </summary>
    Dim connection As New SqlCeConnection(connectionString)

    Dim productName As String = String.Empty
    Dim documentType As String = String.Empty
    ''' <summary>
    ''' Stays empty if the product has no row or a null rate, and is then passed on as an empty
    ''' string.
    ''' </summary>
    Dim gstRate As String = String.Empty

    Private Sub SalePriceForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The product name arrives in DocumentType and the document type in DocumentNumber;
        ' clearing each after reading means the values are consumed by this open only.
        productName = My.Forms.DashboardForm.DocumentType
        My.Forms.DashboardForm.DocumentType = String.Empty
        documentType = My.Forms.DashboardForm.DocumentNumber
        My.Forms.DashboardForm.DocumentNumber = String.Empty
        ' Must run after productName is set, since the query filters on it.
        LoadGstRate()
        SignLabel.Text = Defaults.CurrencySymbol
    End Sub
    Private Sub LoadGstRate()
        ' Opened before the Try, so a failed Open skips the Finally; once open, the Finally closes
        ' it even if the query throws.
        connection.Open()
        Try
            Dim query As String = "Select IGSTRate from ProductMaster where ProductName = @Name and Deleted = 0"
            Using cmd4 As New SqlCeCommand(query, connection)
                cmd4.Parameters.AddWithValue("Name", productName)
                Using reader As SqlCeDataReader = cmd4.ExecuteReader
                    ' Only the first matching non-deleted row is used; with no match the checkbox
                    ' keeps its designer text.
                    If reader.Read = True Then
                        If reader("IGSTRate") Is DBNull.Value = False Then
                            gstRate = reader("IGSTRate").ToString
                            GstCheckBox.Text = "Deduct " & gstRate & "%"
                        End If
                    End If
                    reader.Close()
                End Using
            End Using
        Finally
            connection.Close()
        End Try
    End Sub

    Private Sub AmountTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AmountTextBox.KeyPress
        ' Lets through digits, control keys such as Backspace, and the decimal point; anything
        ' else is swallowed.
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        ElseIf AmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If AmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True AndAlso AmountTextBox.SelectionStart > AmountTextBox.Text.IndexOf(".") Then
            ' Caps decimals at two when typing after the point: for "12.34" the length is 5 and
            ' the point is at index 2, so 5 - 2 = 3 and a further digit is rejected.
            If AmountTextBox.Text.Length - AmountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' A document type with no matching Case sends nothing, but the form still closes below.
        Select Case documentType
            Case "Invoice"
                My.Forms.InvoiceForm2.SetDiscountAmount(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Invoice Particular Edit"
                My.Forms.InvoiceParticularsEditForm.SupplySalePriceFromCalc(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Invoice Pro Particular Edit"
                My.Forms.ItemParticularsForm.CalculateSalePrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Expert Invoice"
                My.Forms.InvoiceForm.CalculateSalePrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Quotation"
                My.Forms.QuotationForm.ApplyDiscountAmount(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Quotation Particular Edit"
                My.Forms.QuotationParticularsEditForm.ApplyCalculatedSalePrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Proforma Invoice"
                My.Forms.ProformaInvoiceForm.SetRateFromAmount(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Proforma Invoice Particular Edit"
                My.Forms.ProformaParticularForm.ApplyCalculatedSalePrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "One Click Sale"
                My.Forms.SaleInvoiceForm.ComputeUnitPrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Delivery Note"
                My.Forms.DeliveryNoteForm.UpdateRate(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Delivery Note Particular Edit"
                My.Forms.EditDeliveryChallanParticularsForm.ApplySalePriceFromTotal(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Sale Return"
                My.Forms.SaleReturnForm.UpdateSalePrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Sale Return Particular Edit"
                My.Forms.SaleReturnParticularsForm.ApplySalePriceFromAmount(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Sale Order"
                My.Forms.SaleOrderForm.ApplyDiscountToPrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
            Case "Sale Order Particular Edit"
                My.Forms.EditSaleOrderParticularsForm.ApplyCalculatedSalePrice(Trim(AmountTextBox.Text), gstRate, GstCheckBox.Checked)
        End Select

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without passing any value back to the calling form.
    ''' </summary>
    Private Sub CancelOptionButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelOptionButton.Click
        Me.Close()
    End Sub

    Private Sub CloseLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseLabel.Click
        Me.Close()
    End Sub
End Class
