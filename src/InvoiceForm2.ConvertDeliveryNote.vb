' Fills this invoice form from a saved delivery note, given the note's Id. The note's header row
' sets the client, address, shipping, discount, total and reference controls. Its item rows that
' are not deleted are then adjusted and added to ItemsTable, which is bound to ItemsGrid before
' the invoice number and tax layout are refreshed. The shared _sqlConnection is opened and closed
' within the load, while the item rows are read through a separate connection built from
' _connectionString. The remaining handlers open the reminder, payment history and GST calculator
' dialogs; the first two receive _alternateRedeemRate as the document identifier.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

#Region "Load Function"
    ''' <summary>
    ''' An empty Id shows an error and closes the form without touching the database. Otherwise
    ''' _sqlConnection.Open is called unconditionally, so the shared connection must already be
    ''' closed when this runs, or ADO.NET raises an exception.
    ''' </summary>
    Private Sub LoadTransactionDetails(ByVal DeliveryNoteId As String)
        If DeliveryNoteId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        Else
            _sqlConnection.Open()
            Dim LastPurInvId As String = String.Empty
            Dim LastPurInvId2 As String = String.Empty
            Dim SerialNumbers As String = String.Empty
            Dim query As String = "Select * from DeliveryNoteRegister where Id = @Id"
            Dim cmd As New SqlCeCommand(query, _sqlConnection)
            cmd.Parameters.AddWithValue("Id", DeliveryNoteId)
            Dim dtr As SqlCeDataReader = cmd.ExecuteReader
            ' When no header row matches the Id, the header controls keep their current values,
            ' but the item rows are still loaded below.
            If dtr.Read Then
                If Not dtr("NoteType") Is DBNull.Value Then
                    ' FindStringExact returns -1 when no entry matches, which leaves the combo
                    ' with no selection. The combo is disabled in either case, so the note type
                    ' cannot be changed on the converted invoice.
                    TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(dtr("NoteType"))
                    TypeComboBox.Enabled = False
                End If
                If Not dtr("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = dtr("MobileNo").ToString()
                End If
                ' A non-null AccountId marks a registered client and selects the client radio
                ' button. Without one, the note is treated as a guest sale and the name goes into
                ' the free-text box instead.
                If Not dtr("AccountId") Is DBNull.Value Then
                    ClientRadioButton.Checked = True
                    If Not dtr("ClientName") Is DBNull.Value Then
                        ' The handler is detached so that setting Text, which can change the
                        ' selected index, does not run OnClientChanged. It is reattached straight
                        ' after, and the balance is then shown explicitly for the stored
                        ' AccountId.
                        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                        ClientComboBox.Text = dtr("ClientName").ToString()
                        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                        Dim CName As String = dtr("ClientName").ToString
                        Dim ClientId As String = dtr("AccountId").ToString
                        ShowAccountBalance(ClientId)
                    End If
                Else
                    GuestRadioButton.Checked = True
                    If Not dtr("ClientName") Is DBNull.Value Then
                        ClientNameTextBox.Text = dtr("ClientName").ToString()
                        Dim CName As String = dtr("ClientName").ToString
                    End If
                End If
                If Not dtr("State") Is DBNull.Value Then
                    StateComboBox.Text = dtr("State").ToString()
                End If
                If Not dtr("Address") Is DBNull.Value Then
                    AddressTextBox.Text = dtr("Address").ToString()
                End If
                If Not dtr("ClientGSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = dtr("ClientGSTIN").ToString()
                End If
                If Not dtr("DeliveryTerms") Is DBNull.Value Then
                    DeliveryTermsTextBox.Text = dtr("DeliveryTerms").ToString()
                End If
                If Not dtr("Remarks") Is DBNull.Value Then
                    RemarksTextBox.Text = dtr("Remarks").ToString()
                End If
                ' A stored shipping amount ticks the shipping box. The shipping tax rate is only
                ' applied when an amount exists.
                If Not dtr("ShippingAmt") Is DBNull.Value Then
                    ShippingCheckBox.Checked = True
                    ShippingAmountTextBox.Text = dtr("ShippingAmt").ToString()
                    If Not dtr("ShippingTaxRate") Is DBNull.Value Then
                        ShippingTaxComboBox.Text = dtr("ShippingTaxRate").ToString()
                    End If
                End If
                If Not dtr("DiscountAmt") Is DBNull.Value Then
                    ' The discount handler is detached for the same reason, so that loading the
                    ' saved amount does not fire OnDiscountTextChanged.
                    RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                    DiscountAllAmountTextBox.Text = dtr("DiscountAmt").ToString
                    AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                End If
                If Not dtr("TotalAmount") Is DBNull.Value Then
                    _totalAmount = CDec(dtr("TotalAmount"))
                End If
                If Not dtr("DocReference") Is DBNull.Value Then
                    ReferenceCheckBox.Checked = True
                    If Not dtr("DocReferenceNo") Is DBNull.Value Then
                        ReferenceTextBox.Text = dtr("DocReferenceNo").ToString()
                    End If
                End If
            End If
            ' The reader must be closed here before the shared connection is closed further down.
            dtr.Close()
            ' Only rows with Deleted = 0 are loaded, ordered by Id, so the serial numbers S
            ' (starting at 1) follow the order in which the items were saved.
            query = "SELECT * from DeliveryNoteParticulars where NoteTranId = @Id and Deleted = 0 Order By Id ASC"
            Dim ItemDataTable As New DataTable
            Using adapter As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, adapter)
                    command.Parameters.AddWithValue("@Id", DeliveryNoteId)
                    Using dataadapter As New SqlCeDataAdapter(command)
                        dataadapter.Fill(ItemDataTable)
                    End Using
                End Using
            End Using
            _sqlConnection.Close()
            Dim S As Integer = 1
            Dim PurItemId As String = String.Empty
            Dim PurItemName As String = String.Empty
            Dim PurUnit As String = String.Empty
            Dim PurQty As String = String.Empty
            Dim PurRatePU As String = String.Empty
            Dim PurDiscPerc As String = String.Empty
            Dim PurDisc As String = String.Empty
            Dim PurAmount As String = String.Empty
            Dim PurCGSTRate As String = String.Empty
            Dim PurSGSTRate As String = String.Empty
            Dim PurIGSTRate As String = String.Empty
            Dim PurDesc As String = String.Empty
            Dim PurDescPrefix As String = String.Empty
            Dim PurMRP As String = String.Empty
            Dim PurCess As String = String.Empty
            Dim UIUnit As String = String.Empty
            Dim UIQty As String = String.Empty
            ' Each row's working strings are reset and then read from the columns, so no value can
            ' carry over from the previous row.
            For Each Row As DataRow In ItemDataTable.Rows
                PurItemId = String.Empty
                PurItemName = String.Empty
                PurUnit = String.Empty
                PurQty = String.Empty
                PurRatePU = String.Empty
                PurDisc = String.Empty
                PurAmount = String.Empty
                PurCGSTRate = String.Empty
                PurSGSTRate = String.Empty
                PurIGSTRate = String.Empty
                PurDesc = String.Empty
                PurDescPrefix = String.Empty
                PurMRP = String.Empty
                PurCess = String.Empty
                UIUnit = String.Empty
                UIQty = String.Empty
                PurItemId = Row("ItemId").ToString()
                PurItemName = Row("ItemName").ToString
                PurUnit = Row("Unit").ToString
                PurQty = Row("Qty").ToString
                PurRatePU = Row("SalePrice").ToString
                PurDisc = Row("Discount").ToString
                PurAmount = Row("Amount").ToString
                PurCGSTRate = Row("CGSTRate").ToString
                PurSGSTRate = Row("SGSTRate").ToString
                PurIGSTRate = Row("IGSTRate").ToString
                PurDesc = Row("Description").ToString
                PurMRP = Row("MRP").ToString
                PurCess = Row("CessRate").ToString
                UIUnit = Row("UIUoM").ToString
                UIQty = Row("UIQty").ToString
                ' A null or empty UI unit falls back to the stored Unit. UIQty below falls back to
                ' Qty in the same way.
                If Row("UIUoM") Is DBNull.Value Then
                    UIUnit = PurUnit
                Else
                    If Row("UIUoM").ToString = "" Then
                        UIUnit = PurUnit
                    End If
                End If

                If Row("UIQty") Is DBNull.Value Then
                    UIQty = PurQty
                Else
                    If Row("UIQty").ToString = "" Then
                        UIQty = PurQty
                    End If
                End If
                ' With no description, the printed text is just the item name. Otherwise the name
                ' is followed by a newline and the description when Defaults.ShowBarcode is True,
                ' or when IsPrintDescEnabled returns True for this item.
                If PurDesc = "" Then
                    PurDescPrefix = PurItemName
                Else
                    If Defaults.ShowBarcode = True Then
                        PurDescPrefix = PurItemName & Environment.NewLine & PurDesc
                    Else
                        If AppUtilities.IsPrintDescEnabled(PurItemId) = False Then
                            PurDescPrefix = PurItemName
                        Else
                            PurDescPrefix = PurItemName & Environment.NewLine & PurDesc
                        End If
                    End If
                End If
                ' Despite its name, PurDiscPerc holds the discounted unit rate, with Discount
                ' treated as a percentage. For example, rate 200 with discount 10 gives 20 off, so
                ' 180.00 after rounding to 2 places. An empty or zero discount keeps the rate
                ' unchanged.
                If PurDisc = String.Empty OrElse Val(PurDisc) = 0 Then
                    PurDiscPerc = PurRatePU
                Else
                    Dim Total1 As New Decimal((Val(PurRatePU) * Val(PurDisc)) / 100)
                    Dim Total2 As New Decimal(Val(PurRatePU) - Total1)
                    PurDiscPerc = Decimal.Round(Total2, 2)
                End If
                ' The values are positional and must follow ItemsTable's column order. Val turns
                ' an empty MRP into 0, whereas ItemId, SalePrice and the discounted rate go
                ' through CInt and CDec.
                ItemsTable.Rows.Add(S, CInt(PurItemId), PurItemName, PurUnit, PurQty, CDec(PurRatePU), PurAmount, PurCGSTRate, PurSGSTRate, PurIGSTRate, PurDisc, PurDesc, PurDescPrefix, String.Empty, CDec(PurDiscPerc), Val(PurMRP), String.Empty, PurCess, 0, UIUnit, UIQty)
                S += 1
            Next
            ' The grid is bound only after every row has been added. The invoice number and tax
            ' layout are then refreshed for the current GstMode.
            ItemsGrid.DataSource = ItemsTable
            ItemsGrid.ClearSelection()
            GenerateInvoiceNumber(GstMode)
            ApplyTaxLayout()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Clicking a cell in the second grid clears any selection in the main items grid.
    ''' </summary>
    Private Sub ItemsGrid2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid2.CellClick
        ItemsGrid.ClearSelection()
    End Sub

    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        ' Both values are set on the default DashboardForm instance before the reminder dialog is
        ' shown modally.
        My.Forms.DashboardForm.DocumentType = "INVOICE"
        My.Forms.DashboardForm.DocumentNumber = _alternateRedeemRate
        Dim ComponentForm As New ReminderForm
        ComponentForm.ShowDialog()
    End Sub

    Private Sub PaymentHistoryButton_Click(sender As Object, e As EventArgs) Handles PaymentHistoryButton.Click
        ' The payment history dialog is given _customerCode as its title prefix and
        ' _alternateRedeemRate as the invoice transaction Id.
        Dim PaymentHistory As New InvoicePaymentHistoryForm With {._titlePrefix = _customerCode, ._invoiceTranId = _alternateRedeemRate}
        PaymentHistory.ShowDialog()
    End Sub

    Private Sub GstCalculatorButton_Click(sender As Object, e As EventArgs) Handles CalculatorButton.Click
        Dim Calculator As New GstCalculatorForm
        ' Passing Me makes this form the owner of the modal calculator dialog.
        Calculator.ShowDialog(Me)
    End Sub
End Class
