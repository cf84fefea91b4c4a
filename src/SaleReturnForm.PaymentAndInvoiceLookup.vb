' Handles the sale-return form's payment fields, balance figure and price or discount calculator
' dialogs, and loads an existing sale invoice and its item lines from a SQL Server CE database.
' Choosing or typing an invoice number leads to LoadInvoice, which reads the SaleInvoices header
' into the client, shipping and tax fields and sets _invoiceId. LoadInvoice then calls
' LoadParticulars with that Id. Picking a product then calls LoadInvoiceParticulars, which reads
' that line from SaleInvoiceParticulars for the same _invoiceId. Each load opens and closes the
' shared _connection itself, so the connection must be closed when a load starts. Event handlers
' are detached around programmatic control changes so their logic does not run.
Imports System.Data.SqlServerCe

Partial Public Class SaleReturnForm
    Inherits Form

    ''' <summary>
    ''' Set by ResetForm to "GST", "Bill of Supply" or "Non GST", matching the TypeComboBox index it
    ''' selects.
    ''' </summary>
    Friend gcLastSelTaxType As String
    ''' <summary>
    ''' Set to True only by ShowClientBalance, and stays True in this file's code, so later edits to
    ''' the mobile or client fields hide the balance label.
    ''' </summary>
    Dim gbAccBalLabelVisible As Boolean
    ''' <summary>
    ''' Filled from the InvoiceNo column by LoadInvoice and cleared by ResetForm.
    ''' </summary>
    Friend _invoiceNo As String
    ''' <summary>
    ''' Reset to False whenever the product's unit and quantity fields are cleared or reloaded.
    ''' </summary>
    Dim gbUIPackSelected As Boolean

    ''' <summary>
    ''' Every mode clears the transaction-id box and relabels it, and only Cash disables it. Cash
    ''' also leaves MaxLength as it was, while every other mode sets it to 20.
    ''' </summary>
    Private Sub OnPaymentModeChanged(sender As Object, e As EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged
        Dim lcTransType = PaymentModeComboBox.SelectedItem
        Select Case lcTransType
            Case "Cash"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = False
                TransactionIdTextBox.Text = ""
            Case "Cheque"
                TransactionIdLabel.Text = "Cheque No."
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Text = ""
            Case "Card Payment"
                TransactionIdLabel.Text = "Last 5 Digit"
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Demand Draft"
                TransactionIdLabel.Text = "D.D. No."
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            Case "Bank Transfer"
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.Text = ""
            ' Any other item, including no selection, gets the generic label with the box enabled.
            Case Else
                TransactionIdLabel.Text = "Txn. ID"
                TransactionIdTextBox.Enabled = True
                TransactionIdTextBox.MaxLength = 20
                TransactionIdTextBox.Text = ""
        End Select
    End Sub

    Private Sub OnPaidAmountChanged(sender As Object, e As EventArgs) Handles InvoiceAmountPaidTextBox.TextChanged
        ' Val reads only the leading number and yields 0 for blank or non-numeric text. For
        ' example, a grand total of 500 with "150" typed gives a balance of 350, and with "" gives
        ' 500.
        BalanceTextBox.Text = Convert.ToDouble(_grandTotal) - Val(InvoiceAmountPaidTextBox.Text)
    End Sub

    Private Sub ShowClientBalance(ByVal lcClientId As String)
        ' The balance is fetched for the client Id with the "CLIENT" account kind and shown with
        ' two decimals, so 1234.5 is shown as the currency symbol followed by 1234.50.
        ClientInfoLabel.Text = "A/c Balance : " + Defaults.CurrencySymbol + " " + Format(BillingData.GetAccountBalance(lcClientId, "CLIENT"), "0.00")
        ClientInfoLabel.Visible = True
        gbAccBalLabelVisible = True
    End Sub

    Private Sub MobileTextBox_TextChanged(sender As Object, e As EventArgs) Handles MobileTextBox.TextChanged
        ' The label describes the previously chosen client, so any edit to the mobile number hides
        ' it until ShowClientBalance runs again.
        If gbAccBalLabelVisible = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub ClientComboBox_TextChanged(sender As Object, e As EventArgs) Handles ClientComboBox.TextChanged
        ' Same rule as for the mobile number: editing the client text hides the stale balance.
        If gbAccBalLabelVisible = True Then
            ClientInfoLabel.Visible = False
        End If
    End Sub

    Private Sub DiscountCalcIcon_Click(sender As Object, e As EventArgs) Handles DiscountCalcIcon.Click
        ' Both fields must be non-blank. Focus moves to the discount box even when the price is
        ' zero, but the dialog only opens for a positive price.
        If Trim(ProductNameComboBox.Text) <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            ProductDiscountTextBox.Focus()
            If Val(SalePriceTextBox.Text) > 0 Then
                ' ShowDialog is modal, so DashboardForm is set before the dialog runs and this
                ' method waits until the dialog closes.
                My.Forms.DashboardForm.DocumentNumber = "Sale Return"
                Dim SRFrmObj As New DiscountCalculatorForm
                SRFrmObj.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts an absolute discount amount into a percentage of the sale price. For example, 25
    ''' off a price of 200 gives 25 / 200 * 100 = 12.50. A discount equal to or above the price
    ''' leaves the field unchanged, and the price &gt; 0 check keeps the division from dividing by
    ''' zero.
    ''' </summary>
    Friend Sub UpdateDiscountPercent(ByVal lcDiscVal As String)
        If Trim(lcDiscVal) <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            If Val(SalePriceTextBox.Text) > 0 Then
                If Val(lcDiscVal) < Val(SalePriceTextBox.Text) Then
                    Dim lcCalDisc As Decimal
                    lcCalDisc = 0
                    lcCalDisc = (Val(lcDiscVal) / Val(SalePriceTextBox.Text)) * 100
                    ProductDiscountTextBox.Text = Format(lcCalDisc, "0.00")
                End If
            End If
        End If
    End Sub

    Private Sub SalePriceCalcIcon_Click(sender As Object, e As EventArgs) Handles SalePriceCalcIcon.Click
        ' The calculator is offered only while TypeComboBox is at index 1, which ResetForm maps to
        ' GST.
        If Trim(ProductNameComboBox.Text) <> "" And TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            If Val(SalePriceTextBox.Text) >= 0 Then
                ' The product name and the "Sale Return" tag are placed on DashboardForm before
                ' the modal dialog opens.
                My.Forms.DashboardForm.DocumentType = Trim(ProductNameComboBox.Text)
                My.Forms.DashboardForm.DocumentNumber = "Sale Return"
                Dim SRFrmObj As New SalePriceForm
                SRFrmObj.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With exclusive tax on and a rate given, tax is backed out of a tax-inclusive amount as
    ''' amount / (1 + rate / 100). For example, 118 at rate 18 gives 118 / 1.18 = 100.00. The result
    ''' is rounded to two decimals before FormatAmount. CDec throws on non-numeric rate text, while
    ''' Val on the amount does not.
    ''' </summary>
    Friend Sub UpdateSalePrice(ByVal lcSrQty As String, ByVal lcDiscRate As String, ByVal lbExclTaxOn As Boolean)
        If ProductNameComboBox.Text <> "" AndAlso Trim(lcSrQty) <> "" Then
            If lbExclTaxOn = True Then
                If lcDiscRate <> "" Then
                    Dim lnSrPrice As Decimal = CDec(lcDiscRate) / 100
                    lnSrPrice = lnSrPrice + 1
                    lnSrPrice = CDec(Val(lcSrQty)) / lnSrPrice
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(lnSrPrice, "0.00")))
                Else
                    ' Without a rate, or with exclusive tax off, the amount is copied as the price
                    ' unchanged.
                    SalePriceTextBox.Text = CDec(Val(lcSrQty))
                End If
            Else
                SalePriceTextBox.Text = CDec(Val(lcSrQty))
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty search value shows an error and closes the whole form. Otherwise, panels, shipping,
    ''' item rows and tax totals are cleared before the query so no data from a previous invoice
    ''' remains.
    ''' </summary>
    Private Sub LoadInvoice(ByVal lcSearchValue As String, ByVal lcSearchBy As String)
        If lcSearchValue = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
        Else
            HideTertiaryPanels()
            HideSecondaryPanels()
            ShippingCheckBox.Checked = False
            ItemsTable.Clear()
            RefreshTaxDisplay()

            ' Opened here and closed on both exits: the not-found branch and the end of the found
            ' path.
            _connection.Open()
            Dim lcSrchInNoSt As String

            ' "INVOICE ID" searches the Id column, which is what selecting from the list passes.
            ' Any other value searches InvoiceNo, which is typed text. With ORDER BY Id DESC and a
            ' single Read, the highest Id wins when several rows share an InvoiceNo.
            If lcSearchBy = "INVOICE ID" Then
                lcSrchInNoSt = "Select * from SaleInvoices where Id = @Id ORDER BY ID DESC"
            Else
                lcSrchInNoSt = "Select * from SaleInvoices where InvoiceNo = @Id ORDER BY ID DESC"
            End If
            Dim cmSaleSearch As New SqlCeCommand(lcSrchInNoSt, _connection)

            cmSaleSearch.Parameters.AddWithValue("Id", lcSearchValue)
            Dim MyReader = cmSaleSearch.ExecuteReader
            ' If the invoice is found
            If MyReader.Read = True Then
                If MyReader("Id") IsNot DBNull.Value Then
                    _invoiceId = MyReader("Id")
                End If
                If MyReader("InvoiceNo") IsNot DBNull.Value Then
                    _invoiceNo = MyReader("InvoiceNo")
                End If

                If MyReader("SoldBy") IsNot DBNull.Value Then
                    _gstinText = MyReader("SoldBy").ToString()
                Else
                    _gstinText = String.Empty
                End If

                If MyReader("InvoiceType") IsNot DBNull.Value Then
                    ' FindStringExact returns -1 when no item matches, which clears the selection.
                    ' The type-change handler stays attached here, unlike in ResetForm.
                    TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(MyReader("InvoiceType"))
                End If
                'Mobile
                If MyReader("MobileNo") IsNot DBNull.Value Then
                    MobileTextBox.Text = MyReader("MobileNo").ToString()
                Else
                    MobileTextBox.Text = ""
                End If
                'AccountId
                If MyReader("AccountId") IsNot DBNull.Value Then
                    ' A non-null AccountId marks a registered client, whose name goes into the
                    ' client combo. Otherwise the invoice is treated as a guest sale and the name
                    ' goes into the free-text box.
                    ClientRadio.Checked = True

                    If MyReader("ClientName") IsNot DBNull.Value Then
                        ' OnClientSelected is detached so that setting the combo text does not run
                        ' the client-selection logic.
                        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                        ClientComboBox.Text = MyReader("ClientName").ToString()
                        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientSelected
                    End If
                Else
                    GuestRadio.Checked = True
                    If MyReader("ClientName") IsNot DBNull.Value Then
                        ClientNameTextBox.Text = MyReader("ClientName").ToString()
                    Else
                        ClientNameTextBox.Text = ""
                    End If
                End If
                'ClientState
                If MyReader("ClientState") IsNot DBNull.Value Then
                    StateComboBox.Text = MyReader("ClientState").ToString()
                End If
                'Address
                If MyReader("Address") IsNot DBNull.Value Then
                    AddressTextBox.Text = MyReader("Address").ToString()
                Else
                    AddressTextBox.Text = ""
                End If
                'ClientGSTIN
                If MyReader("ClientGSTIN") IsNot DBNull.Value Then
                    ClientGstinTextBox.Text = MyReader("ClientGSTIN").ToString()
                Else
                    ClientGstinTextBox.Text = ""
                End If

                'ShippingCharges
                If MyReader("ShippingAmt") IsNot DBNull.Value Then
                    ' The shipping box is ticked, and its tax rate applied, only when a shipping
                    ' amount was stored. The cess rate below is read either way.
                    ShippingCheckBox.Checked = True
                    ShippingAmountTextBox.Text = MyReader("ShippingAmt").ToString()
                    If MyReader("ShippingTaxRate") IsNot DBNull.Value Then
                        ShippingTaxComboBox.Text = MyReader("ShippingTaxRate").ToString()
                    End If
                End If

                If MyReader("ShippingCessRate") IsNot DBNull.Value Then
                    _shippingCessRate = MyReader("ShippingCessRate").ToString()
                Else
                    _shippingCessRate = String.Empty
                End If
                ' An empty cess rate falls back to Defaults.DefaultDiscount.
                If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then
                    _shippingCessRate = Defaults.DefaultDiscount
                End If
            Else
                ' The reader and connection are closed before ResetForm and the early exit, so the
                ' next load can open _connection again.
                MyReader.Close()
                _connection.Close()
                MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ResetForm()
                InvoiceNoComboBox.Text = ""
                InvoiceNoComboBox.Focus()

                Exit Sub
            End If
            MyReader.Close()

            ' TCS is read in a second query on the same open connection, and only when
            ' Defaults.ShowTax is set. A missing row and a null value both give an empty string.
            If Defaults.ShowTax = True Then
                lcSrchInNoSt = "Select TCS from SaleInvoices where Id = @Id"
                Dim lcInvDetCm As New SqlCeCommand(lcSrchInNoSt, _connection)

                lcInvDetCm.Parameters.AddWithValue("Id", _invoiceId)
                MyReader = lcInvDetCm.ExecuteReader
                If MyReader.Read = True Then
                    If MyReader("TCS") IsNot DBNull.Value Then
                        _tcs = MyReader("TCS").ToString()
                    Else
                        _tcs = String.Empty
                    End If
                Else
                    _tcs = String.Empty
                End If
                MyReader.Close()
            End If
            ' Reward points are loaded while the connection is still open.
            If My.Forms.DashboardForm.RewardPointsEnabled Then
                LoadPointsEarned(_invoiceId)
            End If
            ' The connection is closed before LoadParticulars is called. An empty _invoiceId skips
            ' loading the item lines.
            _connection.Close()
            If _invoiceId <> String.Empty Then
                LoadParticulars(_invoiceId)
            End If
            ' Tax totals are refreshed again after the lines are loaded, since the refresh at the
            ' start ran on an empty table.
            RefreshTaxDisplay()
        End If
    End Sub

    Private Sub OnInvoiceNoLeave(sender As Object, e As EventArgs) Handles InvoiceNoComboBox.Leave
        ' The typed number is upper-cased before the lookup. A blank entry warns and returns focus
        ' without querying.
        InvoiceNoComboBox.Text = InvoiceNoComboBox.Text.ToUpper()
        If Trim(InvoiceNoComboBox.Text) = "" Then
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            InvoiceNoComboBox.Focus()
            Exit Sub
        Else
            LoadInvoice(Trim(InvoiceNoComboBox.Text), "INVOICE NO")
        End If
    End Sub

    Private Sub OnInvoiceSelected(sender As Object, e As EventArgs) Handles InvoiceNoComboBox.SelectedIndexChanged
        If InvoiceNoComboBox.SelectedIndex >= 0 Then
            ' SelectedValue carries the invoice Id, so the search is by Id rather than by the
            ' displayed number.
            LoadInvoice(InvoiceNoComboBox.SelectedValue, "INVOICE ID")
        Else
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            InvoiceNoComboBox.Focus()
        End If
    End Sub

    Private Sub OnItemChanged(sender As Object, e As EventArgs) Handles ProductNameComboBox.SelectedIndexChanged
        ' Clears every item field before loading, so a failed or skipped load leaves nothing from
        ' the previous product.
        ItemTaxComboBox.Text = ""
        ' Detached while clearing, so UomComboBox_SelectedIndexChanged does not run and gbUIPackSelected is
        ' reset to False without interference.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        gbUIPackSelected = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        SerialNumberTextBox.Text = ""
        CessComboBox.Text = ""
        ' Index 0, like no selection, only clears the fields. SelectedValue is the particulars row
        ' Id.
        If ProductNameComboBox.SelectedIndex > 0 Then
            LoadInvoiceParticulars(ProductNameComboBox.SelectedValue.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Reads the non-deleted line with this Id that belongs to the current _invoiceId, so
    ''' LoadInvoice must have set _invoiceId first.
    ''' </summary>
    Private Sub LoadInvoiceParticulars(ByVal lcId As String)
        Dim lcUnit As String = String.Empty
        Dim lcUIUoM As String = String.Empty

        _connection.Open()
        Dim lcInvParStr As String
        lcInvParStr = "Select Qty, Unit, SalePrice, Discount, Description, SerialNo, CessRate, IGSTRate, UIUoM, MRP, UIQty from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvoiceId and Deleted = 0"
        Dim lcInvParCmd As New SqlCeCommand(lcInvParStr, _connection)

        lcInvParCmd.Parameters.AddWithValue("Id", lcId)
        lcInvParCmd.Parameters.AddWithValue("InvoiceId", _invoiceId)

        Dim MyReader = lcInvParCmd.ExecuteReader
        If MyReader.Read = True Then
            ' Detached once for both unit branches and reattached after them, so filling the unit
            ' combo does not run UomComboBox_SelectedIndexChanged.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            ' With Defaults.ShowLogo set, the unit list holds both Unit and UIUoM. The shown unit
            ' is UIUoM, or Unit when UIUoM is empty, and the quantity is UIQty, or Qty when UIQty
            ' is null. For example, Unit "PCS" with UIUoM "BOX" lists both and shows BOX.
            If Defaults.ShowLogo = True Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()

                If MyReader("Unit") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(MyReader("Unit").ToString())
                    lcUnit = MyReader("Unit").ToString()
                End If
                If MyReader("UIUoM") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(MyReader("UIUoM").ToString())
                    lcUIUoM = MyReader("UIUoM").ToString()
                End If
                If lcUIUoM = String.Empty Then
                    lcUIUoM = lcUnit
                End If
                UomComboBox.Text = lcUIUoM

                gbUIPackSelected = False

                If MyReader("UIQty") IsNot DBNull.Value Then
                    QuantityTextBox.Text = MyReader("UIQty").ToString()
                Else
                    QuantityTextBox.Text = MyReader("Qty").ToString()
                End If
            Else
                ' Otherwise only the base unit and Qty are used, and the combo's item list is left
                ' as it was.
                If MyReader("Unit") IsNot DBNull.Value Then
                    UomComboBox.Text = MyReader("Unit").ToString()
                Else
                    UomComboBox.Text = ""
                End If
                QuantityTextBox.Text = MyReader("Qty").ToString()
                gbUIPackSelected = False
            End If

            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged

            If MyReader("SalePrice") IsNot DBNull.Value Then
                SalePriceTextBox.Text = MyReader("SalePrice").ToString()
            Else
                SalePriceTextBox.Text = ""
            End If
            If MyReader("MRP") IsNot DBNull.Value Then
                MrpTextBox.Text = MyReader("MRP").ToString()
            Else
                MrpTextBox.Text = ""
            End If
            If MyReader("Discount") IsNot DBNull.Value Then
                ProductDiscountTextBox.Text = MyReader("Discount").ToString()
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If MyReader("Description") IsNot DBNull.Value Then
                ProductDescriptionTextBox.Text = MyReader("Description").ToString()
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            If SerialNumberTextBox.Visible = True Then
                If MyReader("SerialNo") IsNot DBNull.Value Then
                    SerialNumberTextBox.Text = MyReader("SerialNo").ToString()
                Else
                    SerialNumberTextBox.Text = ""
                End If
            End If
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                ' Cess is shown only when GST cess is enabled and the invoice type is GST. Val
                ' turns a stored "0.00" into 0, which becomes "0" and is then blanked.
                If TypeComboBox.SelectedItem.ToString() = "GST" Then
                    If MyReader("CessRate") IsNot DBNull.Value Then
                        CessComboBox.Text = Val(MyReader("CessRate"))
                        If CessComboBox.Text = "0" Then
                            CessComboBox.Text = ""
                        End If
                    End If
                End If
            End If

            If MyReader("IGSTRate") IsNot DBNull.Value Then
                ' For a non-GST invoice with a stored rate, the tax box keeps the blank set by
                ' OnItemChanged.
                If TypeComboBox.SelectedItem.ToString() = "GST" Then
                    ItemTaxComboBox.Text = Val(MyReader("IGSTRate").ToString())
                End If
            Else
                ItemTaxComboBox.Text = ""
            End If
        Else
            ' No matching line clears the item fields the same way OnItemChanged does, again with
            ' the unit handler detached.
            ItemTaxComboBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            UomComboBox.Text = ""
            gbUIPackSelected = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            MrpTextBox.Text = ""
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            SerialNumberTextBox.Text = ""
            CessComboBox.Text = ""
        End If

        MyReader.Close()
        _connection.Close()
    End Sub

    ''' <summary>
    ''' Clearing _invoiceId and _invoiceNo means later item lookups match no invoice until another
    ''' LoadInvoice runs. The date limit is set to 365 days from now.
    ''' </summary>
    Private Sub ResetForm()
        _gstinText = String.Empty
        _invoiceId = String.Empty
        _invoiceNo = String.Empty
        MobileMandatoryLabel.Visible = False
        ClientComboBox.Text = ""
        ClientNameTextBox.Text = ""
        DatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)
        ClientGstinTextBox.Text = ""
        PaymentModeComboBox.SelectedIndex = 0
        InvoiceAmountPaidTextBox.Text = ""

        Dim lcTaxType As String = My.Forms.DashboardForm.DefaultInvoiceType
        ' The dashboard default maps to TypeComboBox index 1 for GST, 2 for Bill of Supply and 0
        ' for anything else. OnGstTypeChanged is detached so the programmatic selection runs none
        ' of its logic.
        Select Case lcTaxType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeComboBox.SelectedIndex = 1
                gcLastSelTaxType = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeComboBox.SelectedIndex = 2
                gcLastSelTaxType = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
                TypeComboBox.SelectedIndex = 0
                gcLastSelTaxType = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnGstTypeChanged
        End Select
        ' A DefaultCustomerType of 1 selects a registered client. Any other value selects guest
        ' with the name prefilled as "CASH".
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadio.Checked = True
        Else
            GuestRadio.Checked = True
            ClientNameTextBox.Text = "CASH"
        End If
        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            ClientRadio.Enabled = True
            GuestRadio.Enabled = True
        Else
            ClientRadio.Enabled = False
            GuestRadio.Enabled = False
        End If
        ' When Defaults.SmtpHost is non-empty, it is written into the state combo with
        ' OnStateChanged detached. When it is empty, the state is left as it was.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If
        ' Ends with the same panel, shipping, item and tax clearing that LoadInvoice does before
        ' its query.
        HideTertiaryPanels()
        HideSecondaryPanels()
        MobileTextBox.Text = ""
        AddressTextBox.Text = ""
        ShippingCheckBox.Checked = False
        ItemsTable.Clear()
        RefreshTaxDisplay()
    End Sub
End Class
