' Lists the undeleted payments recorded against one invoice, with their total. The caller sets
' _invoiceTranId and _titlePrefix before the form loads. Load then adds the prefix to the title
' and runs FillGrid, which queries PaymentRegister in Id order, shows either the grid or a
' no-records image, and sums Amount. Row painting numbers the rows in the first column, and Escape
' closes the form.
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class InvoicePaymentHistoryForm
    Private ConStr As String = BillingData.GetConnectionString()
    Private SqlConn As New SqlCeConnection(ConStr)
    ''' <summary>
    ''' This value is read once, by the query in FillGrid, when the form loads.
    ''' </summary>
    Friend _invoiceTranId As String = String.Empty
    Friend _titlePrefix As String = String.Empty

    Private Sub InvoicePaymentHistoryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Text = _titlePrefix & " - " & Text
        FillGrid()
    End Sub

    Private Sub FillGrid()
        Dim Sql As String
        Dim dt As New DataTable
        Dim sum As Decimal

        Sql = "Select TranDate, ReceiptNo, Amount, PaymentMode, PaymentRef, Remarks from PaymentRegister " &
              "WHERE InvoiceTranId = @TranId and Deleted = 0 ORDER By Id ASC"

        ' This local connection hides the SqlConn field and is disposed when the block ends.
        Using SqlConn As New SqlCeConnection(ConStr)
            Using command As New SqlCeCommand(Sql, SqlConn)
                command.Parameters.AddWithValue("TranId", _invoiceTranId)
                Using Adapt As New SqlCeDataAdapter(command)
                    dt = New DataTable
                    Adapt.Fill(dt)
                End Using
            End Using
        End Using

        ' An empty result shows the image in place of the grid.
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            PaymentGridView.Visible = False
        Else
            NoRecordsImage.Visible = False
            PaymentGridView.Visible = True
        End If
        PaymentGridView.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        PaymentGridView.RowTemplate.Height = 35
        PaymentGridView.DataSource = dt
        PaymentGridView.ClearSelection()

        'Sum of Amt
        sum = CDec(IIf(IsDBNull(dt.Compute("SUM(Amount)", "")),
                 "0",
                 dt.Compute("SUM(Amount)", "")))

        ' With no rows, SUM returns DBNull and the total falls back to 0. Otherwise, for example,
        ' 123456.5 shows as "1,23,456.50" under en-IN grouping.
        PaidLabel.Text = "Total :" & " " & Defaults.CurrencySymbol & " " & sum.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    Private Sub PaymentGridView_RowPrePaint(ByVal sender As Object, ByVal e As DataGridViewRowPrePaintEventArgs) Handles PaymentGridView.RowPrePaint
        ' Writes the 1-based row number into cell 0, so row index 0 shows 1. Comparing first
        ' avoids rewriting the cell on every repaint.
        If e.RowIndex >= 0 AndAlso Not Equals(PaymentGridView.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(PaymentGridView.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then PaymentGridView.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If
    End Sub

    Private Sub InvoicePaymentHistoryForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
End Class
