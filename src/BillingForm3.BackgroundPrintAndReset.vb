' Runs PDF printing on a background worker, clears the order form between orders, and looks up a
' client id by name and mobile number. The worker reads form fields such as _fileContent,
' _printerName and _copyCount, which must be set before it starts. When it completes, the form,
' sender and event arguments are handed to another object. FindClientId opens and closes the
' shared connection itself.
Imports System.Data.SqlServerCe
Imports System.ComponentModel

Partial Public Class BillingForm3
    Inherits System.Windows.Forms.Form

    Private _customerName As String
    Private _printerName As String

    Private Sub ExportInBackground(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundPrintWorker.DoWork
        ' Val turns the copy count into a number, so "3 copies" gives "3", and text that does not
        ' start with a number gives "0".
        PdfPrinting.PrintPdf(_fileContent, True, _printerName, _databaseName, _reportTitleText, _password, CStr(Val(_copyCount)))
    End Sub
    Private Sub OnExportCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundPrintWorker.RunWorkerCompleted
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub
    Friend Sub ResetOrderForm()
        _customerCode = String.Empty
        _customerName = String.Empty
        _employeeId = String.Empty

        ' ClearTable reads the selected table before the index goes back to 0, because otherwise
        ' it would clear the first entry instead.
        If _orderType = "Dine-in" Then
            ClearTable(CStr(TableComboBox.SelectedValue), CStr(CType(TableComboBox.SelectedItem, DataRowView)("TableName")), False)
            TableComboBox.SelectedIndex = 0
            ServedByComboBox.SelectedIndex = 0
        End If
        MobileTextBox.Text = ""
        ClientComboBox.Text = ""
        AddressBox.Text = ""
        ' The handler is detached so that emptying the discount box does not trigger
        ' RefreshIfAmountSet. RecalculateTotals runs once, after the items are cleared.
        RemoveHandler DiscountAllTextBox.TextChanged, AddressOf RefreshIfAmountSet
        DiscountAllTextBox.Text = ""
        AddHandler DiscountAllTextBox.TextChanged, AddressOf RefreshIfAmountSet

        _orderItems.Clear()
        ParticularsGrid.Refresh()
        RecalculateTotals()
        ItemSearchBox.Focus()
    End Sub

    ''' <summary>
    ''' Called once every table has been cleared: the table choice goes back to none, which
    ''' empties the order of the table shown. A take-away order, with no table chosen, stays.
    ''' </summary>
    Friend Sub AvailableTable()
        TableComboBox.SelectedIndex = 0
    End Sub

    Public Function FindClientId(ByVal fullName As String, ByVal mobileNo As String) As Object
        ' Open throws if the connection is already open, and because Open sits outside Try,
        ' nothing is closed on that path.
        _connection.Open()
        Dim clientId As String = String.Empty
        Dim dr As SqlCeDataReader = Nothing
        Try
        Dim query As String
        query = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim cmd As New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("@MobileNo", mobileNo)
        cmd.Parameters.AddWithValue("@FullName", fullName)
        dr = cmd.ExecuteReader()
        ' Only the first matching row is read. No match and a null ClientId both return an empty
        ' string.
        If dr.Read() Then
            If dr.Item("ClientId") IsNot DBNull.Value Then
                clientId = dr.Item("ClientId").ToString()
            Else
                clientId = String.Empty
            End If

        Else
            clientId = String.Empty
        End If
        Finally
            ' Closing here, even after a failed query, lets the next lookup open the connection
            ' again.
            If dr IsNot Nothing Then dr.Close()
            _connection.Close()
        End Try
        Return clientId
    End Function
End Class
