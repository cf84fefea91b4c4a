' Runs the billing form around one invoice: clearing it for a new sale, laying out the tax and
' non-tax controls from the dashboard's default invoice type, and loading a saved invoice with its
' client, payments, reward points and line items for editing. ResetForm and LoadInvoice fill the
' same form fields: invoice id and number, the two payment slots, the points values and AccountId.
' The picture and panel clicks open report and lookup forms only after a UserRights check. The
' keyboard shortcuts open the same forms directly. Printing runs on PrintWorker, whose DoWork
' handler passes the stored print settings to PdfPrinting. Handlers on the client and discount
' controls are detached while code sets their text and reattached afterwards, so filling them from
' code does not run the user-input logic.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Partial Public Class BillingForm2
    Inherits Form

    ''' <summary>
    ''' Cleared to empty by ResetForm and set to the id passed to LoadInvoice, which is also the key
    ''' for the SpentPoints, PaymentRegister and SaleInvoiceParticulars lookups.
    ''' </summary>
    Dim _invoiceTranId As String
    ''' <summary>
    ''' Taken from the invoice's InvoiceNo column only when that column is not null.
    ''' </summary>
    Dim _invoiceNo As String
    Dim _invoiceDate As Date
    ''' <summary>
    ''' Always one of "GST", "Bill of Supply" or "Non GST" once ApplyInvoiceKindLayout or a
    ''' successful LoadInvoice has run.
    ''' </summary>
    Friend InvoiceKind As String
    ''' <summary>
    ''' Read from TotalAmount when LoadInvoice finds the invoice row.
    ''' </summary>
    Dim _invoiceTotal As Decimal
    ''' <summary>
    ''' Holds the Id of the second PaymentRegister row, set only when that row's Amount is not null.
    ''' </summary>
    Dim Payment2Id As String
    ''' <summary>
    ''' Read by PrintInBackground on the worker thread, so these must be set before PrintWorker is
    ''' started.
    ''' </summary>
    Dim PrintPrinterName As String
    Dim PrintPaperSize As String
    Dim PrintLayout As String
    Dim _hasHeldItems As Boolean

    ''' <summary>
    ''' Runs on the BackgroundWorker thread. PrintCopies goes through Val and then CStr, so "2
    ''' copies" is sent as "2" and text with no leading number is sent as "0".
    ''' </summary>
    Private Sub PrintInBackground(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles PrintWorker.DoWork
        PdfPrinting.PrintPdf(PrintData, PrintPreview, PrintPrinterName, PrintTitle, PrintPaperSize, PrintLayout, CStr(Val(PrintCopies)))
    End Sub

    ''' <summary>
    ''' Completion is passed to NumericTypes.Execute along with the form, the worker and the
    ''' completion arguments, plus a fixed integer.
    ''' </summary>
    Private Sub OnPrintCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles PrintWorker.RunWorkerCompleted
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new sale. It clears the invoice identity, the client fields, the
    ''' discount, the line items, both payment slots and the points state. The layout is re-applied
    ''' before the item table is emptied, and totals are recomputed only after the table is empty.
    ''' </summary>
    Private Sub ResetForm()
        _invoiceTranId = String.Empty
        _invoiceNo = String.Empty
        MobileBox.Text = ""
        ClientComboBox.Text = ""
        ' The discount TextChanged handler is detached while the box is emptied, so
        ' HandleDiscountLeave does not run on the cleared value. It is reattached right after.
        RemoveHandler DiscountAmountBox.TextChanged, AddressOf HandleDiscountLeave
        DiscountAmountBox.Text = ""
        AddHandler DiscountAmountBox.TextChanged, AddressOf HandleDiscountLeave
        ClientInfoLabel.Visible = False
        ' LoadInvoice may have hidden one invoice-type button, widened the other and turned
        ' Generate red. This restores the default layout.
        ApplyInvoiceKindLayout()
        ParticularsTable.Clear()
        ParticularsGrid.Refresh()
        ' Runs after ParticularsTable.Clear, so the tax totals are worked out from an empty table.
        RefreshTaxTotals()
        ItemSearchBox.Focus()

        ' Assigning Nothing sets BalanceDue to its type's default value. LoadInvoice adds payment
        ' amounts onto it.
        BalanceDue = Nothing
        ' These are the slots LoadInvoice fills from the first two PaymentRegister rows.
        Payment2Ref = String.Empty
        Payment2Amount = String.Empty
        Payment2Mode = String.Empty
        Payment1Ref = String.Empty
        Payment1Amount = String.Empty
        Payment1Mode = String.Empty

        ' AccountId is cleared with the points values because LoadInvoice reads SpentPoints only
        ' when AccountId is not empty.
        PointsUsed = String.Empty
        AccountId = String.Empty
        PointsUsed = String.Empty
        PointValue = String.Empty

    End Sub

    ''' <summary>
    ''' Sets InvoiceKind and arranges the two invoice-type buttons and the tax labels from
    ''' DashboardForm.DefaultInvoiceType. Both buttons are first made visible at their split widths,
    ''' which undoes any full-width layout set earlier by this method or by LoadInvoice.
    ''' </summary>
    Private Sub ApplyInvoiceKindLayout()
        GenerateButton.BackColor = Color.Green
        GstButton.Visible = True
        NonGstButton.Visible = True
        NonGstButton.Width = 250
        GstButton.Location = New Point(248, 0)
        GstButton.Width = 251

        ' "GST" gives either a GST invoice or a Bill of Supply depending on BillType, and "Bill of
        ' Supply" forces that kind. Any other value, including an empty one, falls to "Non GST".
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"

                NonGstButton.ForeColor = Color.Black
                NonGstButton.BackColor = Color.Gainsboro
                NonGstButton.Image = ImageResources.IconPosBill18Black
                GstButton.ForeColor = Color.White
                GstButton.BackColor = Color.FromArgb(0, 100, 200)
                GstButton.Image = ImageResources.IconPostInvoice18White
                ' A BillType of 0 or 1 keeps a GST invoice with the CGST and SGST labels shown.
                ' Any other value, for example 2, gives a Bill of Supply with those labels hidden.
                If BillType = 1 Or BillType = 0 Then
                    InvoiceKind = "GST"
                    CgstLabel.Visible = True
                    CgstAmountLabel.Visible = True
                    SgstLabel.Visible = True
                    SgstAmountLabel.Visible = True
                    ' With the CGST and SGST labels shown, the discount and round-off labels move
                    ' right to x=141/205. When the tax labels are hidden, they sit at x=12/78.
                    DiscountLabel.Location = New Point(141, 13)
                    DiscountAmountLabel.Location = New Point(205, 11)
                    RoundOffLabel.Location = New Point(141, 37)
                    RoundOffAmountLabel.Location = New Point(205, 35)

                Else
                    InvoiceKind = "Bill of Supply"
                    CgstLabel.Visible = False
                    CgstAmountLabel.Visible = False
                    SgstLabel.Visible = False
                    SgstAmountLabel.Visible = False
                    DiscountLabel.Location = New Point(12, 13)
                    DiscountAmountLabel.Location = New Point(78, 11)
                    RoundOffLabel.Location = New Point(12, 37)
                    RoundOffAmountLabel.Location = New Point(78, 35)

                End If
                ' The Generate caption is set after the If, so it reads "Generate Tax Invoice" for
                ' both GST and Bill of Supply.
                GenerateButton.Text = "Generate Tax Invoice"

            Case "Bill of Supply"
                InvoiceKind = "Bill of Supply"

                NonGstButton.ForeColor = Color.Black
                NonGstButton.BackColor = Color.Gainsboro
                NonGstButton.Image = ImageResources.IconPosBill18Black
                GstButton.ForeColor = Color.White
                GstButton.BackColor = Color.FromArgb(0, 100, 200)
                GstButton.Image = ImageResources.IconPostInvoice18White
                CgstLabel.Visible = False
                CgstAmountLabel.Visible = False
                SgstLabel.Visible = False
                SgstAmountLabel.Visible = False
                DiscountLabel.Location = New Point(12, 13)
                DiscountAmountLabel.Location = New Point(78, 11)
                RoundOffLabel.Location = New Point(12, 37)
                RoundOffAmountLabel.Location = New Point(78, 35)
                GenerateButton.Text = "Generate Tax Invoice"
            ' Every default type other than the two named ones is treated as a non-GST bill, with
            ' the NonGst button highlighted instead of the GST one.
            Case Else
                InvoiceKind = "Non GST"

                GstButton.ForeColor = Color.Black
                GstButton.BackColor = Color.Gainsboro
                GstButton.Image = ImageResources.IconPosInvoice18Black
                NonGstButton.ForeColor = Color.White
                NonGstButton.BackColor = Color.FromArgb(0, 100, 200)
                NonGstButton.Image = ImageResources.IconPosBill18White
                CgstLabel.Visible = False
                CgstAmountLabel.Visible = False
                SgstLabel.Visible = False
                SgstAmountLabel.Visible = False
                DiscountLabel.Location = New Point(12, 13)
                DiscountAmountLabel.Location = New Point(78, 11)
                RoundOffLabel.Location = New Point(12, 37)
                RoundOffAmountLabel.Location = New Point(78, 35)
                GenerateButton.Text = "Generate Bill"
        End Select

        ' When the dashboard does not allow the type to change, the other button is hidden and the
        ' remaining one is stretched to 499, roughly the width of both. Only the GST button is
        ' moved to x=0. The NonGst button keeps its location and is only widened.
        If My.Forms.DashboardForm.AllowInvoiceTypeChange = False Then

            If My.Forms.DashboardForm.DefaultInvoiceType = "GST" OrElse My.Forms.DashboardForm.DefaultInvoiceType = "Bill of Supply" Then

                NonGstButton.Visible = False
                GstButton.Location = New Point(0, 0)
                GstButton.Width = 499

            Else

                GstButton.Visible = False
                NonGstButton.Width = 499

            End If
        End If
    End Sub

    ''' <summary>
    ''' The prompt appears only when LstHoldCstFlg and ConfirmActions are both true, because AndAlso
    ''' stops before MessageBox.Show otherwise. Answering No cancels the close and skips the
    ''' dashboard refresh. In every other case the dashboard's invoice summary is refreshed as the
    ''' form closes.
    ''' </summary>
    Private Sub ConfirmClose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If LstHoldCstFlg AndAlso My.Forms.DashboardForm.ConfirmActions AndAlso MessageBox.Show("Closing will clear holded items. Are you sure to close billing?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            e.Cancel = True
            Exit Sub
        End If
        My.Forms.DashboardForm.RefreshInvoiceSummary()
    End Sub

    ''' <summary>
    ''' When focus leaves the mobile box, this looks up a non-deleted client by the trimmed number.
    ''' A blank box skips the database entirely. The shared _connection must be closed on entry,
    ''' because Open is called on it directly.
    ''' </summary>
    Private Sub LoadClientByMobile(ByVal sender As Object, ByVal e As System.EventArgs) Handles MobileBox.Leave
        If Trim(MobileBox.Text) <> "" Then

            _connection.Open()
            Dim cmd As New SqlCeCommand("Select ClientId, FullName, State, GSTIN, Address from ClientRegister where MobileNo = @MobileNo and Deleted = 0", _connection)
            cmd.Parameters.AddWithValue("MobileNo", Trim(MobileBox.Text))
            Dim rod As SqlCeDataReader = cmd.ExecuteReader
            ' Only the first matching row is read, so if two clients share a mobile number the
            ' first one returned is used.
            If rod.Read Then
                If rod.Item("FullName") IsNot DBNull.Value Then
                    ' ClientComboBox_SelectedIndexChanged is detached while the name is set, so
                    ' filling the box from this lookup does not start the client-selection logic.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
                    ClientComboBox.Text = rod.Item("FullName").ToString
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
                End If


                ' The balance is shown for the matched client even when that client has no name.
                ShowClientBalance(rod.Item("ClientId").ToString)

            End If
            ' The reader is closed before the shared connection, so the connection is free for the
            ' next method that opens it.
            rod.Close()

            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Modifiers is compared for equality, so each shortcut fires only with exactly that modifier.
    ''' For example, Ctrl+Shift+P does not trigger the Ctrl+P action. Every matched shortcut sets
    ''' Handled.
    ''' </summary>
    Private Sub HandleShortcutKeys(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            GenerateButton.PerformClick()
            e.Handled = True
        End If

        ' The dashboard is focused before Close, so it is the window left active when this form
        ' goes.
        If e.KeyCode = Keys.F4 And e.Modifiers = Keys.Alt Then
            My.Forms.DashboardForm.Focus()
            Close()
            e.Handled = True
        End If

        If e.KeyCode = Keys.A And e.Modifiers = Keys.Alt Then
            If My.Forms.SearchCustomersForm.Visible = False Then
                ' CallerForm is set before Show, so it already holds "PoS" when the customer
                ' search form opens. An already-visible form is left as it is.
                My.Forms.DashboardForm.CallerForm = "PoS"
                My.Forms.SearchCustomersForm.Show(Me)
            End If
            e.Handled = True
        End If

        If e.KeyCode = Keys.C And e.Modifiers = Keys.Alt Then
            If My.Forms.CashBookReportForm.Visible = False Then
                My.Forms.CashBookReportForm.Show(Me)
            End If
            e.Handled = True
        End If

        If e.KeyCode = Keys.R And e.Modifiers = Keys.Alt Then

            If My.Forms.ItemwiseSalesReportForm.Visible = False Then
                My.Forms.ItemwiseSalesReportForm.Show(Me)
            End If
            e.Handled = True
        End If

        ' Alt+X does the same full reset as the clear and new clicks.
        If e.KeyCode = Keys.X And e.Modifiers = Keys.Alt Then
            ResetForm()
            e.Handled = True
        End If

        If e.KeyCode = Keys.H And e.Modifiers = Keys.Alt Then
            If My.Forms.InvoiceListForm.Visible = False Then
                My.Forms.DashboardForm.CallerForm = "PoS"
                My.Forms.InvoiceListForm.Show(Me)
            End If
            e.Handled = True

        End If

    End Sub


    ''' <summary>
    ''' Clicking the back picture and the bottom panel both close the form, which goes through
    ''' ConfirmClose.
    ''' </summary>
    Private Sub OnCloseClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click
        Close()
    End Sub

    Private Sub OnExitClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BottomPanel.Click
        Close()
    End Sub

    ''' <summary>
    ''' The remove picture and the GST panel both start a new sale through ResetForm.
    ''' </summary>
    Private Sub OnClearClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemovePictureBox.Click
        ResetForm()
    End Sub

    Private Sub OnNewClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GstPanel.Click
        ResetForm()
    End Sub

    Private Sub ShowItemwiseSaleReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPictureBox.Click
        ' The card's image and its panel share the same permission key and behaviour. Keep the
        ' two handlers in step.
        If UserRights.IsAllowed("itemwise_sale_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.ItemwiseSalesReportForm.Visible = False Then
                My.Forms.ItemwiseSalesReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors ShowItemwiseSaleReport for the panel behind the same card.
    ''' </summary>
    Private Sub ShowItemwiseSaleReportFromMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactPanel.Click
        If UserRights.IsAllowed("itemwise_sale_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.ItemwiseSalesReportForm.Visible = False Then
                My.Forms.ItemwiseSalesReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the cash book only when the user has View rights on "cash_book_report". An
    ''' already-visible instance is not shown again.
    ''' </summary>
    Private Sub ShowCashBook(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePictureBox.Click
        If UserRights.IsAllowed("cash_book_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.CashBookReportForm.Visible = False Then
                My.Forms.CashBookReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors ShowCashBook for the panel behind the same card.
    ''' </summary>
    Private Sub ShowCashBookFromMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuantityPanel.Click
        If UserRights.IsAllowed("cash_book_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.CashBookReportForm.Visible = False Then
                My.Forms.CashBookReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CallerForm is set to "PoS" only when the invoice list is actually being shown, after the
    ''' "invoice" View check passes.
    ''' </summary>
    Private Sub ShowInvoiceList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientPictureBox.Click
        If UserRights.IsAllowed("invoice", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.InvoiceListForm.Visible = False Then
                My.Forms.DashboardForm.CallerForm = "PoS"
                My.Forms.InvoiceListForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors ShowInvoiceList for the panel behind the same card.
    ''' </summary>
    Private Sub ShowInvoiceListFromMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressPanel.Click
        If UserRights.IsAllowed("invoice", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.InvoiceListForm.Visible = False Then
                My.Forms.DashboardForm.CallerForm = "PoS"
                My.Forms.InvoiceListForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the invoice list, gated on the "customer" View right, and it opens the
    ''' customer search form.
    ''' </summary>
    Private Sub ShowCustomerList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductPictureBox.Click
        If UserRights.IsAllowed("customer", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.SearchCustomersForm.Visible = False Then
                My.Forms.DashboardForm.CallerForm = "PoS"
                My.Forms.SearchCustomersForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors ShowCustomerList for the panel behind the same card.
    ''' </summary>
    Private Sub ShowCustomerListFromMenu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductImagePanel.Click
        If UserRights.IsAllowed("customer", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If My.Forms.SearchCustomersForm.Visible = False Then
                My.Forms.DashboardForm.CallerForm = "PoS"
                My.Forms.SearchCustomersForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the saved invoice whose Id is task for editing. The header and points come from
    ''' SaleInvoices and SpentPoints over the shared _connection. Payments and items come from
    ''' PaymentRegister and SaleInvoiceParticulars through their own connections. The item grid is
    ''' bound and totals are recomputed last. An empty task shows an error and closes the form. An
    ''' unknown id leaves the header and title unchanged, and the later queries simply return no
    ''' rows.
    ''' </summary>
    Friend Sub LoadInvoice(ByVal task As String)
        If task = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            Exit Sub
        End If
        ' The client fields and item table are cleared before any read, so nothing from a previous
        ' invoice remains in them.
        _invoiceTranId = task
        ClientComboBox.Text = ""
        MobileBox.Text = ""
        ParticularsTable.Clear()

        _connection.Open()
        Dim sqlstr As String
        Dim rcl As String = String.Empty
        Dim invnum As String = String.Empty
        Dim invtrnid As String = String.Empty
        sqlstr = "Select * from SaleInvoices where Id = @Id"
        Dim sqlcmd As New SqlCeCommand(sqlstr, _connection)
        sqlcmd.Parameters.AddWithValue("Id", task)
        Dim reader As SqlCeDataReader = sqlcmd.ExecuteReader

        If reader.Read Then

            ' BillType is read before InvoiceType because the GST case below depends on it.
            If reader.Item("DocTaxMethod") IsNot DBNull.Value Then
                BillType = CInt(reader.Item("DocTaxMethod"))
            End If

            If reader.Item("InvoiceType") IsNot DBNull.Value Then

                ' This mirrors ApplyInvoiceKindLayout but for editing. Whatever
                ' AllowInvoiceTypeChange says, only the saved type's button is shown at full
                ' width, and Generate becomes an "Update" caption on red.
                Select Case reader.Item("InvoiceType")
                    Case "GST"

                        ' As in ApplyInvoiceKindLayout, a BillType of 0 or 1 keeps the kind as
                        ' GST, and any other value gives a Bill of Supply.
                        If BillType = 1 Or BillType = 0 Then
                            InvoiceKind = "GST"
                        Else
                            InvoiceKind = "Bill of Supply"
                        End If

                        NonGstButton.ForeColor = Color.Black
                        NonGstButton.BackColor = Color.Gainsboro
                        NonGstButton.Image = ImageResources.IconPosBill18Black
                        GstButton.ForeColor = Color.White
                        GstButton.BackColor = Color.FromArgb(0, 100, 200)
                        GstButton.Image = ImageResources.IconPostInvoice18White
                        If BillType = 1 Or BillType = 0 Then
                            CgstLabel.Visible = True
                            CgstAmountLabel.Visible = True
                            SgstLabel.Visible = True
                            SgstAmountLabel.Visible = True
                            DiscountLabel.Location = New Point(141, 13)
                            DiscountAmountLabel.Location = New Point(205, 11)
                            RoundOffLabel.Location = New Point(141, 37)
                            RoundOffAmountLabel.Location = New Point(205, 35)
                        Else
                            CgstLabel.Visible = False
                            CgstAmountLabel.Visible = False
                            SgstLabel.Visible = False
                            SgstAmountLabel.Visible = False
                            DiscountLabel.Location = New Point(12, 13)
                            DiscountAmountLabel.Location = New Point(78, 11)
                            RoundOffLabel.Location = New Point(12, 37)
                            RoundOffAmountLabel.Location = New Point(78, 35)
                        End If
                        NonGstButton.Visible = False
                        GstButton.Visible = True
                        GstButton.Location = New Point(0, 0)
                        GstButton.Width = 499
                        GenerateButton.Text = "Update Tax Invoice"
                        GenerateButton.BackColor = Color.Red
                    Case "Bill of Supply"
                        InvoiceKind = "Bill of Supply"
                        NonGstButton.ForeColor = Color.Black
                        NonGstButton.BackColor = Color.Gainsboro
                        NonGstButton.Image = ImageResources.IconPosBill18Black
                        GstButton.ForeColor = Color.White
                        GstButton.BackColor = Color.FromArgb(0, 100, 200)
                        GstButton.Image = ImageResources.IconPostInvoice18White
                        CgstLabel.Visible = False
                        CgstAmountLabel.Visible = False
                        SgstLabel.Visible = False
                        SgstAmountLabel.Visible = False
                        DiscountLabel.Location = New Point(12, 13)
                        DiscountAmountLabel.Location = New Point(78, 11)
                        RoundOffLabel.Location = New Point(12, 37)
                        RoundOffAmountLabel.Location = New Point(78, 35)
                        NonGstButton.Visible = False
                        GstButton.Visible = True
                        GstButton.Location = New Point(0, 0)
                        GstButton.Width = 499
                        GenerateButton.Text = "Update Tax Invoice"
                        GenerateButton.BackColor = Color.Red
                    ' Any stored type other than "GST" or "Bill of Supply" loads as a non-GST
                    ' bill, with the GST button hidden.
                    Case Else
                        InvoiceKind = "Non GST"
                        GstButton.ForeColor = Color.Black
                        GstButton.BackColor = Color.Gainsboro
                        GstButton.Image = ImageResources.IconPosInvoice18Black
                        NonGstButton.ForeColor = Color.White
                        NonGstButton.BackColor = Color.FromArgb(0, 100, 200)
                        NonGstButton.Image = ImageResources.IconPosBill18White
                        CgstLabel.Visible = False
                        CgstAmountLabel.Visible = False
                        SgstLabel.Visible = False
                        SgstAmountLabel.Visible = False
                        DiscountLabel.Location = New Point(12, 13)
                        DiscountAmountLabel.Location = New Point(78, 11)
                        RoundOffLabel.Location = New Point(12, 37)
                        RoundOffAmountLabel.Location = New Point(78, 35)
                        GstButton.Visible = False
                        NonGstButton.Visible = True
                        NonGstButton.Width = 499
                        GenerateButton.Text = "Update Bill"
                        GenerateButton.BackColor = Color.Red
                End Select
                ' The raw InvoiceType text is kept for the window title.
                rcl = reader.Item("InvoiceType").ToString
            End If

            If reader.Item("InvoiceNo") IsNot DBNull.Value Then
                invnum = reader.Item("InvoiceNo").ToString
                _invoiceNo = invnum

            End If

            ' The mobile and client handlers are detached while their boxes are filled from the
            ' saved row, so the lookup and client-selection logic does not run. They are
            ' reattached below, after AccountId is read, and only when the invoice row was found.
            RemoveHandler MobileBox.Leave, AddressOf LoadClientByMobile

            RemoveHandler MobileBox.TextChanged, AddressOf MobileBox_TextChanged
            RemoveHandler ClientComboBox.Leave, AddressOf ClientComboBox_Leave
            RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
            RemoveHandler ClientComboBox.TextChanged, AddressOf ClientComboBox_TextChanged
            If reader.Item("MobileNo") IsNot DBNull.Value Then
                MobileBox.Text = reader.Item("MobileNo").ToString
                ' The stored client name is used only when the stored mobile number is not blank.
                If Trim(MobileBox.Text) <> "" Then
                    If reader.Item("ClientName") IsNot DBNull.Value Then
                        ClientComboBox.Text = reader.Item("ClientName").ToString
                    End If
                End If

            End If


            ' A non-empty AccountId is what allows the SpentPoints lookup below.
            If reader.Item("AccountId") IsNot DBNull.Value Then
                AccountId = reader.Item("AccountId").ToString
            End If


            AddHandler MobileBox.Leave, AddressOf LoadClientByMobile

            AddHandler MobileBox.TextChanged, AddressOf MobileBox_TextChanged
            AddHandler ClientComboBox.Leave, AddressOf ClientComboBox_Leave
            AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientComboBox_SelectedIndexChanged
            AddHandler ClientComboBox.TextChanged, AddressOf ClientComboBox_TextChanged

            If reader.Item("TranDate") IsNot DBNull.Value Then
                _invoiceDate = CDate(reader.Item("TranDate"))
            End If

            If reader.Item("DiscountAmt") IsNot DBNull.Value Then
                DiscountAmountBox.Text = reader.Item("DiscountAmt").ToString
            End If

            If reader.Item("TotalAmount") IsNot DBNull.Value Then
                _invoiceTotal = CDec(reader.Item("TotalAmount"))
            End If

            ' With an invoice number of 42 and a type of GST, the caption ends "(Invoice No.: 42,
            ' Type : GST) - Invoice Details".
            Me.Text = invtrnid + " (Invoice No.: " + invnum + ", Type : " + rcl + ") - Invoice Details"
        End If
        reader.Close()
        ' Points are read only when the dashboard has reward points enabled and the invoice has an
        ' AccountId. Only the first SpentPoints row is used.
        PointValue = String.Empty
        If My.Forms.DashboardForm.RewardPointsEnabled = True Then
            If AccountId <> String.Empty Then
                sqlstr = "Select PointsUsed, PointValue from SpentPoints where InvTranId = @Id"
                sqlcmd = New SqlCeCommand(sqlstr, _connection)
                sqlcmd.Parameters.AddWithValue("@Id", task)
                reader = sqlcmd.ExecuteReader
                If reader.Read Then

                    If reader.Item("PointsUsed") IsNot DBNull.Value Then
                        PointsUsed = reader.Item("PointsUsed").ToString
                    End If

                    If reader.Item("PointValue") IsNot DBNull.Value Then
                        PointValue = reader.Item("PointValue").ToString
                    End If

                End If
                reader.Close()
            End If
        End If
        _connection.Close()

        ' Fill opens and closes this separate connection itself, so the payment query does not
        ' depend on the shared _connection.
        Dim paytable As New DataTable
        sqlstr = "Select * from PaymentRegister where InvoiceTranId = @Id"
        Using con As New SqlCeConnection(ConnectionString)
            Using cmd As New SqlCeCommand(sqlstr, con)
                cmd.Parameters.AddWithValue("Id", task)
                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(paytable)
                End Using
            End Using
        End Using

        ' i counts rows, so the first two payments fill slots 1 and 2. Later rows only add to
        ' BalanceDue. A stored mode of "Card" is shown as "Card Payment".
        Dim i As Integer = 1
        For Each row As DataRow In paytable.Rows
            ' Every row's Amount is added through Val, and a null Amount adds 0. Three rows of
            ' 500, 300 and 200 add 1000.
            BalanceDue += Val(row("Amount").ToString)
            If i = 1 Then
                If row("PaymentMode") IsNot DBNull.Value Then
                    Select Case row("PaymentMode").ToString
                        Case "Card"
                            Payment1Mode = "Card Payment"
                        Case Else
                            Payment1Mode = row("PaymentMode").ToString
                    End Select
                End If

                ' The slot's Id, formatted amount and its share of TotalPaid are taken only when
                ' Amount is not null.
                If row("Amount") IsNot DBNull.Value Then
                    Payment1Id = row("Id").ToString
                    Payment1Amount = AppUtilities.FormatAmount(CDec(row("Amount").ToString))
                    TotalPaid += CDec(Val(row("Amount")))
                End If

                If row("PaymentRef") IsNot DBNull.Value Then
                    Payment1Ref = row("PaymentRef").ToString
                End If

            End If

            If i = 2 Then
                If row("PaymentMode") IsNot DBNull.Value Then
                    Select Case row("PaymentMode").ToString
                        Case "Card"
                            Payment2Mode = "Card Payment"
                        Case Else
                            Payment2Mode = row("PaymentMode").ToString
                    End Select
                End If

                If row("Amount") IsNot DBNull.Value Then
                    Payment2Id = row("Id").ToString
                    Payment2Amount = AppUtilities.FormatAmount(CDec(row("Amount").ToString))
                    TotalPaid += CDec(Val(row("Amount")))
                End If

                If row("PaymentRef") IsNot DBNull.Value Then
                    Payment2Ref = row("PaymentRef").ToString
                End If

            End If

            i += 1
        Next

        ' The two slot amounts are taken back off BalanceDue, read from their formatted text with
        ' Val.
        BalanceDue -= Val(Payment1Amount)
        BalanceDue -= Val(Payment2Amount)

        ' Deleted lines are skipped, and ordering by Id keeps the rows in the order they were
        ' entered. That order is the order z numbers them.
        sqlstr = "SELECT * from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim parttable As New DataTable

        Using con As New SqlCeConnection(ConnectionString)
            Using cmd As New SqlCeCommand(sqlstr, con)
                cmd.Parameters.AddWithValue("@Id", task)
                Using sda As New SqlCeDataAdapter(cmd)
                    sda.Fill(parttable)
                End Using
            End Using
        End Using

        ' z is the 1-based row number stored in the first column of each item row.
        Dim z As Integer = 1
        Dim iid As String = String.Empty
        Dim iin As String = String.Empty
        Dim iiu As String = String.Empty
        Dim iiq As String = String.Empty
        Dim iip As String = String.Empty
        Dim ino As String = String.Empty
        Dim iid_ As String = String.Empty
        Dim iia As String = String.Empty
        Dim irc As String = String.Empty
        Dim iis As String = String.Empty
        Dim iig As String = String.Empty
        Dim iisd As String = String.Empty
        Dim dn As String = String.Empty
        Dim iisn As String = String.Empty
        Dim mrps As String = String.Empty
        Dim iap As Decimal

        For Each row As DataRow In parttable.Rows

            ' The per-row values are reset at the start of each row so nothing carries over from
            ' the previous item. ino is assigned in both branches below.
            iid = String.Empty
            iin = String.Empty
            iiu = String.Empty
            iiq = String.Empty
            iip = String.Empty
            iid_ = String.Empty
            iia = String.Empty
            irc = String.Empty
            iis = String.Empty
            iig = String.Empty
            iisd = String.Empty
            dn = String.Empty
            iisn = String.Empty
            mrps = String.Empty


            iid = row("ItemId").ToString
            iin = row("ItemName").ToString
            iiu = row("Unit").ToString
            iiq = row("Qty").ToString
            iip = row("SalePrice").ToString
            iid_ = row("Discount").ToString
            iia = row("Amount").ToString
            irc = row("CGSTRate").ToString
            iis = row("SGSTRate").ToString
            iig = row("IGSTRate").ToString
            iisd = row("Description").ToString
            iisn = row("SerialNo").ToString
            mrps = row("MRP").ToString

            ' The display name is the item name, plus the description on a new line when there is
            ' one and IsPrintDescEnabled allows it. It is then followed by SerialLabel and the
            ' serial number when there is a serial and IsPrintSerialEnabled allows it.
            If iisd = "" Then
                dn = iin
            Else

                If AppUtilities.IsPrintDescEnabled(iid) = False Then
                    dn = iin
                Else
                    dn = iin + Environment.NewLine + iisd
                End If

            End If

            If iisn <> "" Then
                If AppUtilities.IsPrintSerialEnabled(iid) = True Then
                    dn += Environment.NewLine + SerialLabel + iisn
                End If
            End If
            ' ino is the net unit price after a percentage discount. For a price of 199.99 at 5%,
            ' the discount is 9.9995, the net is 189.9905, and rounding gives 189.99. An empty or
            ' zero discount keeps the sale price text as it is.
            If iid_ = String.Empty OrElse Val(iid_) = 0 Then
                ino = iip
            Else
                iap = Val(iip) * Val(iid_) / 100
                iap = Val(iip) - iap
                ino = CStr(Decimal.Round(iap, 2))
            End If

            ' The values must follow ParticularsTable's column order. ItemId, SalePrice and the
            ' net price must be numeric text because CInt and CDec convert them.
            ParticularsTable.Rows.Add(z, CInt(iid), iin, iiu, iiq, CDec(iip), iia, irc, iis, iig, iid_, iisd, dn, iisn, CDec(ino), Val(mrps), Val(ino))

            z += 1

        Next
        ' Binding can raise DataBindingComplete, which runs RefreshItemSummary. The tax totals are
        ' recomputed after that from the filled table.
        ParticularsGrid.DataSource = ParticularsTable
        ParticularsGrid.ClearSelection()
        RefreshTaxTotals()
    End Sub

    ''' <summary>
    ''' Both handlers move a Normal window to Maximized whenever the form is activated or its
    ''' visibility changes. A minimized window is left alone.
    ''' </summary>
    Private Sub MaximizeOnActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If WindowState = FormWindowState.Normal Then
            WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub MaximizeOnVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If WindowState = FormWindowState.Normal Then
            WindowState = FormWindowState.Maximized
        End If
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached with AddHandler.
    ''' </summary>
    Private Sub OnBackClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' The item summary is recomputed after every bind of ParticularsGrid, including the bind at
    ''' the end of LoadInvoice.
    ''' </summary>
    Private Sub OnGridBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ParticularsGrid.DataBindingComplete
        RefreshItemSummary()
    End Sub
End Class
