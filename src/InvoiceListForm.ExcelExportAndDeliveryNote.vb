' Exports the invoices currently shown on the form to an .xlsx workbook through EPPlus. It also
' hands the selected invoice to the delivery-note form and prints a stored invoice by reading its
' SaleInvoices row. The export depends on form state held elsewhere in the class: the dt table and
' its view, frmDate and _toDate for the file name, and the ReportRange flag, which turns the
' export off when True. LoadInvoice uses the shared _connection and passes what it reads to
' PrintInvoiceDirect with Defaults.InvoiceTemplate.
Imports System.Data.SqlServerCe
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Partial Public Class InvoiceListForm
    Inherits System.Windows.Forms.Form

    Private frmDate As Date
    Private ReportRange As Boolean

    Private Sub ExportToExcel(sender As Object, e As EventArgs) Handles ExcelButton.Click
        ' The export runs only when ReportRange is False; otherwise the click does nothing.
        If Me.ReportRange = False Then
            Dim dialog As DialogResult = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Any answer other than No goes ahead with the export.
            If dialog <> Windows.Forms.DialogResult.No Then
                Dim dt1 As New DataTable
                ' DefaultView.ToTable copies the rows as the view currently filters and sorts
                ' them, so the sheet matches the view rather than the whole of dt.
                dt1 = Me.dt.DefaultView.ToTable
                dt1.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
                dt1.Columns.Remove("Id")
                dt1.Columns.Remove("ShowStatus")
                Dim i As Integer = 0
                ' Serial numbers start at 1 and follow the view's row order, so the third exported
                ' row gets "3".
                Dim j As String = 1
                For Each x As DataRow In dt1.Rows
                    dt1.Rows(i)("SNo") = j
                    j += 1
                    i += 1
                Next
                i = 0
                'changing ordinal
                dt1.Columns("Status").SetOrdinal(1)
                dt1.Columns("InvoiceType").SetOrdinal(2)
                dt1.Columns("InvoiceNo").SetOrdinal(3)
                ' TranDate at ordinal 4 becomes column 5 (E), which gets the date format and the
                ' "Date" header.
                dt1.Columns("TranDate").SetOrdinal(4)
                dt1.Columns("ClientName").SetOrdinal(5)
                dt1.Columns("MobileNo").SetOrdinal(6)
                dt1.Columns("Address").SetOrdinal(7)
                dt1.Columns("ClientGSTIN").SetOrdinal(8)
                dt1.Columns("ClientState").SetOrdinal(9)
                ' TotalAmount at ordinal 10 becomes column 11 (K), the one formatted as "0.00";
                ' DueDate and CreatedOn follow in L and M as dates.
                dt1.Columns("TotalAmount").SetOrdinal(10)
                dt1.Columns("DueDate").SetOrdinal(11)
                dt1.Columns("CreatedOn").SetOrdinal(12)

                Try
                    Dim pck As New ExcelPackage
                    Dim table As ExcelWorksheet = pck.Workbook.Worksheets.Add("Invoices")
                    ' Passing True writes the DataTable column names into row 1, and the
                    ' assignments below then replace them with display labels.
                    table.Cells("A1").LoadFromDataTable(dt1, True)
                    table.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
                    table.Column(5).Style.Numberformat.Format = "dd-MMM-yy"
                    table.Column(12).Style.Numberformat.Format = "dd-MMM-yy"
                    table.Column(13).Style.Numberformat.Format = "dd-MMM-yy"
                    table.Column(11).Style.Numberformat.Format = "0.00"
                    table.Column(1).Width = 15
                    table.Column(2).Width = 15
                    table.Column(3).Width = 15
                    table.Column(4).Width = 15
                    table.Column(5).Width = 15
                    table.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
                    table.Column(6).Width = 40
                    table.Column(7).Width = 15
                    table.Column(8).Width = 40
                    table.Column(9).Width = 15
                    table.Column(10).Width = 25
                    table.Column(11).Width = 15
                    table.Column(12).Width = 15
                    table.Column(13).Width = 15
                    table.Cells("A1").Value = "SNo."
                    table.Cells("B1").Value = "Status"
                    table.Cells("C1").Value = "Type"
                    table.Cells("D1").Value = "Invoice No."
                    table.Cells("E1").Value = "Date"
                    table.Cells("F1").Value = "Customer Name"
                    table.Cells("G1").Value = "Contact No."
                    table.Cells("H1").Value = "Address"
                    table.Cells("I1").Value = "GSTIN"
                    table.Cells("J1").Value = "Place of Supply"
                    table.Cells("K1").Value = "Total Amount"
                    table.Cells("L1").Value = "Due Date"
                    table.Cells("M1").Value = "Created On"
                    ' The range covers all of row 1 out to Excel's last column, so the header
                    ' styling reaches past column M as well.
                    Dim allRange As ExcelRange = table.Cells("A1:XFD1")
                    allRange.Style.Font.Bold = True
                    allRange.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    allRange.Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    allRange.Style.Fill.PatternType = ExcelFillStyle.Solid
                    allRange.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                    Dim dialog1 As New SaveFileDialog()
                    ' Dashes become underscores, so the suggested name looks like
                    ' Invoices_dd_MM_yyyy_to_dd_MM_yyyy.
                    Dim frmDateStr As String = Format(frmDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim toDateStr As String = Format(_toDate, "dd-MM-yyyy").Replace("-", "_")
                    dialog1.FileName = "Invoices_" + frmDateStr + "_to_" + toDateStr
                    dialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    dialog1.FilterIndex = 1

                    ' The file is written only when the user confirms the save dialog. It is then
                    ' opened with the application associated with its extension.
                    If dialog1.ShowDialog() = DialogResult.OK Then
                        Dim fs As IO.FileStream = IO.File.Create(dialog1.FileName)
                        fs.Close()
                        ' GetAsByteArray renders the whole package, and WriteAllBytes replaces
                        ' whatever the file already held.
                        IO.File.WriteAllBytes(dialog1.FileName, pck.GetAsByteArray)
                        fs.Dispose()
                        Cursor = Cursors.Default
                        Process.Start(dialog1.FileName)
                    End If
                    Cursor = Cursors.Default
                    allRange.Dispose()
                    table.Dispose()
                    pck.Dispose()
                Catch ex As Exception
                    Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub OpenDeliveryNoteGenerator(sender As Object, e As EventArgs) Handles ConvertToDeliveryNoteMenuItem2.Click
        ' The delivery-note form opens only when it is not already visible, so a second click
        ' while it is showing is ignored.
        If DeliveryNoteForm.Visible = False Then
            ' The selected invoice id and the caller tag are assigned on DashboardForm before Show
            ' is called. After that, this form closes itself.
            DashboardForm.DocumentNumber = _selectedInvoiceId
            DashboardForm.CallerForm = "Generate From Invoice"
            DeliveryNoteForm.Show(DashboardForm)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads one SaleInvoices row by its Id and prints it. Columns that are DBNull keep the
    ''' defaults declared below.
    ''' </summary>
    Private Sub LoadInvoice(ByVal id As String)
        Dim invType As String = String.Empty
        Dim custName As String = String.Empty
        Dim ClientId As String = String.Empty
        Dim invCode As String = String.Empty
        Dim docTaxMethod As Integer = 0
        Dim igstAmt As Decimal = 0
        Dim cgstAmt As Decimal = 0
        Dim discAmt As Decimal = 0
        ' A missing row leaves every value at its default and returns without printing anything.
        Dim sqlGetInv As String = "Select * from SaleInvoices where Id = @Id"

        Dim cmd As New SqlCeCommand(sqlGetInv, _connection)
        cmd.Parameters.AddWithValue("Id", id)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read Then
            If reader("InvoiceType") IsNot DBNull.Value Then
                invType = reader("InvoiceType").ToString
                invCode = invType
            End If
            If reader("AccountId") IsNot DBNull.Value Then
                custName = reader("AccountId").ToString
            End If
            If reader("DiscountAmt") IsNot DBNull.Value Then
                ' Val takes the leading numeric part of the text, so "12.50" gives 12.5 and text
                ' with no leading number gives 0.
                discAmt = Val(reader("DiscountAmt"))
            End If
            If reader("CgstAmt") IsNot DBNull.Value Then
                cgstAmt = Val(reader("CgstAmt"))
            End If
            If reader("IgstAmt") IsNot DBNull.Value Then
                igstAmt = Val(reader("IgstAmt"))
            End If
            If reader("DocTaxMethod") IsNot DBNull.Value Then
                docTaxMethod = reader("DocTaxMethod")
            End If
            ' ClientId is set to the invoice's own id, not to AccountId; custName is what carries
            ' the AccountId value.
            ClientId = id
        Else
            reader.Close()
            Exit Sub
        End If
        reader.Close()

        ' A non-empty AccountId prints the invoice in CLIENT mode. Without one, the call below
        ' prints it in COUNTER mode with an empty customer name.
        If custName <> String.Empty Then
            PrintInvoiceDirect(Defaults.InvoiceTemplate, invType, "CLIENT", custName, ClientId, invCode, docTaxMethod, igstAmt, cgstAmt, discAmt)
            Exit Sub
        End If
        PrintInvoiceDirect(Defaults.InvoiceTemplate, invType, "COUNTER", custName, ClientId, invCode, docTaxMethod, igstAmt, cgstAmt, discAmt)
    End Sub

End Class
