' Fills the purchase order's item entry fields from a SQL Server Compact database, looking a
' product up by code, by Id, by serial-number prefix or by barcode, and reloads a saved order with
' its payment and line items. The lookups open the shared _connection, read through
' SqlCeDataReader and close it again on each normal exit, so it must be closed whenever one of
' them starts. On a match, each product lookup clears the entry fields, writes name, unit, tax
' rate, price and cess, sets quantity to 1 and focuses it. The order type combo sets sOType and
' the shipping tax controls, and LoadPurchaseOrder sets that combo from the saved order, which
' runs the same handler.
Imports System.Data.SqlServerCe

Partial Public Class PurchaseOrderForm
    Inherits Form

    ''' <summary>
    ''' Holds the DocTaxMethod value of the order read by LoadPurchaseOrder; a null column leaves
    ''' the previous value in place.
    ''' </summary>
    Dim DocTaxingMethod As Integer

    ''' <summary>
    ''' Set by OnGstTypeChanged to the label of the chosen order type: Non GST, GST or Bill of
    ''' Supply.
    ''' </summary>
    Friend sOType As String
    ''' <summary>
    ''' When True, OnItemNameLeave returns at once, so leaving the item box does not title-case,
    ''' look up or offer to create a product.
    ''' </summary>
    Dim AcceptBarCodeScannerEntry As Boolean
    ''' <summary>
    ''' Set by LoadPurchaseOrder to CLOSED, OVERDUE or OPEN when the order's ShowStatus flag is on,
    ''' then passed to ApplyStatusStyle.
    ''' </summary>
    Dim sPurchaseOrderStatus As String

    ''' <summary>
    ''' Maps the order type index to sOType and the shipping tax controls: index 0 and 2 clear and
    ''' hide them, and index 1 shows them only when shipping is ticked. It also runs when
    ''' LoadPurchaseOrder changes SelectedIndex.
    ''' </summary>
    Private Sub OnGstTypeChanged(sender As Object, e As EventArgs) Handles TypeCombo.SelectedIndexChanged
        Select Case TypeCombo.SelectedIndex
            Case 0
                sOType = "Non GST"
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon2.Visible = False
            Case 1
                sOType = "GST"
                ' With shipping unticked, the GST case leaves the shipping tax controls as they
                ' were, so their visibility comes from the earlier state.
                If ShippingCheck.Checked = True Then
                    ShippingTaxCombo.Visible = True
                    TaxPercentLabel.Visible = True
                    ShippingTaxErrorIcon2.Visible = False
                End If
            Case 2
                sOType = "Bill of Supply"
                ShippingTaxCombo.Text = ""
                ShippingTaxCombo.Visible = False
                TaxPercentLabel.Visible = False
                ShippingTaxErrorIcon2.Visible = False
        End Select

        ' Runs for every index, including one that matches no case, after sOType and the shipping
        ' controls are settled.
        ApplyTaxTypeLayout()
    End Sub

    ''' <summary>
    ''' Enter in the code box starts a lookup: a product code lookup when CodeRadio is checked, or a
    ''' serial and barcode search when TaggingRadio is checked. Other keys pass through.
    ''' </summary>
    Private Sub OnBarcodeKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If CodeRadio.Checked = True Then
                LoadProductByCode(Trim(CodeTextBox2.Text))
            End If

            If TaggingRadio.Checked = True Then
                SearchSerialOrBarcode()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Empties the item entry boxes before each lookup so values from the previous product do not
    ''' carry into the next one. Because quantity and discount are emptied too, a following lookup
    ''' starts from quantity 1 and no discount.
    ''' </summary>
    Private Sub ClearItemFields()
        ItemBox.Text = ""
        ItemTaxCombo.Text = ""
        QuantityTextBox2.Text = ""
        PurchasePriceTextBox2.Text = ""
        TotalPriceTextBox2.Text = ""
        UnitCombo.Text = ""
        CessCombo.Text = ""
        ProductDiscountBox.Text = ""
    End Sub

    ''' <summary>
    ''' Looks up an active, undeleted product by exact ProductCode and fills the entry fields. An
    ''' empty code does nothing, not even clearing the fields. On a match the code box is emptied
    ''' and focus moves to quantity; with no match the code box is emptied and keeps focus for the
    ''' next entry.
    ''' </summary>
    Friend Sub LoadProductByCode(ByVal sText As String)
        If Not sText = "" Then
            ClearItemFields()

            Dim sSQL As String
            Dim sProductId As String
            Dim CMD As SqlCeCommand
            Dim DRD As SqlCeDataReader

            ' _connection must be closed on entry, since opening an open SqlCeConnection throws. Every
            ' path below closes it again.
            _connection.Open()

            'Verify Product Code

            sSQL = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where ProductCode = @ProductCode and Deleted = 0 and Status = 1"

            CMD = New SqlCeCommand(sSQL, _connection)
            CMD.Parameters.AddWithValue("ProductCode", sText)

            DRD = CMD.ExecuteReader

            ' Only the first matching row is read; further products with the same code are
            ' ignored.
            If DRD.Read Then
                sProductId = DRD.Item("Id")

                If Not DRD.Item("ProductName") Is System.DBNull.Value Then
                    ' SearchTextChanged is detached while the name is written so that filling the
                    ' box from the database does not start a name search; it is attached again
                    ' right after.
                    RemoveHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                    ItemBox.Text = DRD.Item("ProductName").ToString
                    AddHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                End If

                ' A null unit clears the unit combo explicitly; other null columns leave the
                ' fields as ClearItemFields left them.
                If Not DRD.Item("UoM") Is System.DBNull.Value Then
                    UnitCombo.Text = DRD.Item("UoM").ToString
                Else
                    UnitCombo.Text = ""
                End If

                If Not DRD.Item("IGSTRate") Is System.DBNull.Value Then
                    ' TypeCombo must have a selected item here, since ToString is called on
                    ' SelectedItem. The rate is filled only for GST orders, so Non GST and Bill of
                    ' Supply orders leave ItemTaxCombo empty.
                    If TypeCombo.SelectedItem.ToString = "GST" Then
                        ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(DRD.Item("IGSTRate")))
                    End If
                End If

                If Not DRD.Item("PurchasePrice") Is System.DBNull.Value Then
                    PurchasePriceTextBox2.Text = AppUtilities.FormatAmount(CDec(DRD.Item("PurchasePrice")))
                End If

                ' ClearItemFields has just emptied this box, so a match always starts at quantity
                ' 1.
                If Trim(QuantityTextBox2.Text) = "" Then
                    QuantityTextBox2.Text = "1"
                End If

                Dim decTotalAmount As Decimal = 0.0

                ' A quantity of zero or below, or text that Val reads as 0, gives a total of 0.00.
                If Val(QuantityTextBox2.Text) <= 0 Then
                    TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                Else
                    ' The total is quantity times price less a percentage discount: quantity 4,
                    ' price 25 and discount 10 give 100, less 10, so 90. Val reads only leading
                    ' digits, so 12kg counts as 12.
                    decTotalAmount = Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text)
                    Dim decDiscountValue As Decimal = 0.0
                    If Val(ProductDiscountBox.Text) > 0 Then decDiscountValue = (decTotalAmount) * Val(ProductDiscountBox.Text) / 100
                    decTotalAmount = decTotalAmount - decDiscountValue
                    TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Math.Round(decTotalAmount, 2))

                    TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                End If

                ' Cess is filled only when the dashboard has GST cess enabled and the order type
                ' is GST.
                If My.Forms.DashboardForm.GstCessEnabled Then
                    If TypeCombo.SelectedItem.ToString = "GST" Then
                        If Not DRD.Item("CessRate") Is System.DBNull.Value Then
                            CessCombo.Text = Val(DRD.Item("CessRate"))
                        End If
                    End If
                End If

                QuantityTextBox2.Focus()
                CodeTextBox2.Text = ""
            Else
                'Not Verified
                CodeTextBox2.Text = ""
                CodeTextBox2.Focus()
            End If

            DRD.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same fill as LoadProductByCode, but matched on the product Id and without the Deleted = 0
    ''' filter, so any product with Status = 1 is found. The code box is emptied on both outcomes.
    ''' </summary>
    Friend Sub LoadProductById2(ByVal sText As String)
        If Not sText = "" Then
            ClearItemFields()

            Dim sSQL As String
            Dim CMD As SqlCeCommand
            Dim DRD As SqlCeDataReader

            _connection.Open()

            'Verify Product Code

            sSQL = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"

            CMD = New SqlCeCommand(sSQL, _connection)
            CMD.Parameters.AddWithValue("Id", sText)

            DRD = CMD.ExecuteReader

            If DRD.Read Then
                If Not DRD.Item("ProductName") Is System.DBNull.Value Then
                    RemoveHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                    ItemBox.Text = DRD.Item("ProductName").ToString
                    AddHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                End If

                If Not DRD.Item("UoM") Is System.DBNull.Value Then
                    UnitCombo.Text = DRD.Item("UoM").ToString
                Else
                    UnitCombo.Text = ""
                End If

                If Not DRD.Item("IGSTRate") Is System.DBNull.Value Then
                    If TypeCombo.SelectedItem.ToString = "GST" Then
                        ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(DRD.Item("IGSTRate")))
                    End If
                End If

                If Not DRD.Item("PurchasePrice") Is System.DBNull.Value Then
                    PurchasePriceTextBox2.Text = AppUtilities.FormatAmount(CDec(DRD.Item("PurchasePrice")))
                End If

                If Trim(QuantityTextBox2.Text) = "" Then
                    QuantityTextBox2.Text = "1"
                End If

                Dim decTotalAmount As Decimal = 0.0

                If Val(QuantityTextBox2.Text) <= 0 Then
                    TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                Else
                    decTotalAmount = Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text)
                    Dim decDiscountValue As Decimal = 0.0
                    If Val(ProductDiscountBox.Text) > 0 Then decDiscountValue = (decTotalAmount) * Val(ProductDiscountBox.Text) / 100
                    decTotalAmount = decTotalAmount - decDiscountValue
                    TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Math.Round(decTotalAmount, 2))

                    TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                End If

                If My.Forms.DashboardForm.GstCessEnabled Then
                    If TypeCombo.SelectedItem.ToString = "GST" Then
                        If Not DRD.Item("CessRate") Is System.DBNull.Value Then
                            CessCombo.Text = Val(DRD.Item("CessRate"))
                        End If
                    End If
                End If

                QuantityTextBox2.Focus()
                CodeTextBox2.Text = ""
            Else
                'Not Verified
                CodeTextBox2.Text = ""
                CodeTextBox2.Focus()
            End If

            DRD.Close()
            _connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the code box text as a serial-number prefix and then as an exact barcode, filling
    ''' the entry fields from the product each one points to. More than one serial match opens
    ''' MatchingItemsForm instead. When both steps match, the barcode product is read last and
    ''' overwrites the fields the serial step wrote.
    ''' </summary>
    Private Sub SearchSerialOrBarcode()
        Dim sSQL As String

        Dim CMD As SqlCeCommand
        Dim DRD As SqlCeDataReader

        ' Blank input returns before the fields are cleared or the connection is opened.
        If Trim(CodeTextBox2.Text) = "" Then
            Exit Sub
        End If

        ClearItemFields()

        _connection.Open()

        'Verify Serial Number
        sSQL = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"

        CMD = New SqlCeCommand(sSQL, _connection)
        ' The trailing % makes this a prefix match: typing AB12 matches serials AB12 and AB123.
        CMD.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox2.Text) & "%")

        DRD = CMD.ExecuteReader

        If DRD.Read Then
            If Not DRD.Item("Expr1") Is System.DBNull.Value Then
                ' A count of 0 or 1 falls through to the direct lookup below. The typed text is
                ' stored in _entryMode and MatchingItemsForm opens modeless with this form as
                ' owner, so the reader and connection are closed before returning rather than
                ' after the picker finishes.
                If CInt(DRD.Item("Expr1").ToString) > 1 Then
                    _entryMode = Trim(CodeTextBox2.Text)
                    _isSaved = True
                    My.Forms.MatchingItemsForm.Show(Me)
                    DRD.Close()
                    _connection.Close()
                    Exit Sub
                End If
            End If
        Else
            ' Closing both before Exit leaves the connection closed for the next lookup.
            DRD.Close()
            _connection.Close()
            Exit Sub
        End If

        DRD.Close()

        Dim sSerialNoFound As String = String.Empty

        ' Uses the same filter as the count query. Only the first row is used, so with exactly one
        ' match that row decides the product.
        sSQL = "Select SerialNo, ProductId from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"

        CMD = New SqlCeCommand(sSQL, _connection)
        CMD.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox2.Text) & "%")

        DRD = CMD.ExecuteReader

        If DRD.Read Then
            If Not DRD.Item("SerialNo") Is System.DBNull.Value Then
                sSerialNoFound = DRD.Item("SerialNo").ToString
            End If

            If Not DRD.Item("ProductId") Is System.DBNull.Value Then
                sSQL = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"

                CMD = New SqlCeCommand(sSQL, _connection)
                ' The ProductId is copied from the open reader into the parameter before that
                ' reader is closed; a closed reader cannot be read.
                CMD.Parameters.AddWithValue("@Id", DRD.Item("ProductId"))

                DRD.Close()

                DRD = CMD.ExecuteReader

                If DRD.Read Then
                    If Not DRD.Item("ProductName") Is System.DBNull.Value Then
                        RemoveHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                        ItemBox.Text = DRD.Item("ProductName").ToString
                        AddHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                    End If

                    If Not DRD.Item("UoM") Is System.DBNull.Value Then
                        UnitCombo.Text = DRD.Item("UoM").ToString
                    Else
                        UnitCombo.Text = ""
                    End If

                    If Not DRD.Item("IGSTRate") Is System.DBNull.Value Then
                        If TypeCombo.SelectedItem.ToString = "GST" Then
                            ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(DRD.Item("IGSTRate")))
                        End If

                    End If

                    If Not DRD.Item("PurchasePrice") Is System.DBNull.Value Then
                        PurchasePriceTextBox2.Text = AppUtilities.FormatAmount(CDec(DRD.Item("PurchasePrice")))
                    End If

                    ' The serial path always sets quantity to 1 and computes the total without a
                    ' discount, so a price of 250.00 gives 250.00.
                    QuantityTextBox2.Text = "1"

                    Dim decTotalAmount As Decimal = 0.0

                    If Val(QuantityTextBox2.Text) <= 0 Then
                        TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                    Else
                        decTotalAmount = Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text)
                        TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                    End If

                    If My.Forms.DashboardForm.GstCessEnabled Then
                        If TypeCombo.SelectedItem.ToString = "GST" Then
                            If Not DRD.Item("CessRate") Is System.DBNull.Value Then
                                CessCombo.Text = Val(DRD.Item("CessRate"))
                            End If
                        End If
                    End If

                    QuantityTextBox2.Focus()

                End If
            End If
        End If

        ' Reached whether or not a serial matched, so the barcode lookup runs after every serial
        ' attempt that did not open the picker.
        DRD.Close()

        'BarCode
        sSQL = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"

        ' Barcodes match exactly, not by prefix. TOP 1 with ORDER BY ID DESC picks the most
        ' recently saved row when a barcode was saved more than once.
        CMD = New SqlCeCommand(sSQL, _connection)
        CMD.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox2.Text))

        DRD = CMD.ExecuteReader

        If DRD.Read Then
            If Not DRD.Item("ProductId") Is System.DBNull.Value Then
                sSQL = "Select Id, ProductName, PurchasePrice, UoM, CessRate, IGSTRate from ProductMaster where Id = @Id and Status = 1"

                CMD = New SqlCeCommand(sSQL, _connection)
                CMD.Parameters.AddWithValue("@Id", DRD.Item("ProductId"))

                DRD.Close()

                DRD = CMD.ExecuteReader

                If DRD.Read Then
                    If Not DRD.Item("ProductName") Is System.DBNull.Value Then
                        RemoveHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                        ItemBox.Text = DRD.Item("ProductName").ToString
                        AddHandler ItemBox.TextChanged, AddressOf SearchTextChanged
                    End If

                    If Not DRD.Item("UoM") Is System.DBNull.Value Then
                        UnitCombo.Text = DRD.Item("UoM").ToString
                    Else
                        UnitCombo.Text = ""
                    End If

                    If Not DRD.Item("IGSTRate") Is System.DBNull.Value Then
                        If TypeCombo.SelectedItem.ToString = "GST" Then
                            ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(DRD.Item("IGSTRate")))
                        End If
                    End If

                    If Not DRD.Item("PurchasePrice") Is System.DBNull.Value Then
                        PurchasePriceTextBox2.Text = AppUtilities.FormatAmount(CDec(DRD.Item("PurchasePrice")))
                    End If

                    QuantityTextBox2.Text = "1"

                    Dim decTotalAmount As Decimal = 0.0

                    If Val(QuantityTextBox2.Text) <= 0 Then
                        TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                    Else
                        decTotalAmount = Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text)
                        TotalPriceTextBox2.Text = AppUtilities.FormatAmount(decTotalAmount)
                    End If
                    If My.Forms.DashboardForm.GstCessEnabled Then
                        If TypeCombo.SelectedItem.ToString = "GST" Then
                            If Not DRD.Item("CessRate") Is System.DBNull.Value Then
                                CessCombo.Text = Val(DRD.Item("CessRate"))
                            End If
                        End If
                    End If

                    QuantityTextBox2.Focus()

                End If
            End If
        Else
            ' With no barcode row, the fields from a serial match, if any, stay as they are.
            DRD.Close()
            _connection.Close()
            Exit Sub
        End If

        DRD.Close()

        _connection.Close()
    End Sub

    ''' <summary>
    ''' Ticking shows the reference type, number box and labels, and resets the type to the first
    ''' entry; unticking hides them and the error icon. Both branches clear the number box, so any
    ''' typed number is discarded whenever the box changes state.
    ''' </summary>
    Private Sub OnDocReferenceChanged(sender As Object, e As EventArgs) Handles ReferenceCheck.CheckedChanged
        If ReferenceCheck.Checked Then
            ReferenceCombo.Visible = True
            ReferenceCombo.SelectedIndex = 0
            ReferenceTextBox.Visible = True
            ReferenceTextBox.Text = ""
            ReferenceTypeLabel.Visible = True
            DocumentNoLabel.Visible = True
        Else
            ReferenceCombo.Visible = False
            ReferenceTextBox.Visible = False
            ReferenceTextBox.Text = ""
            ReferenceErrorIcon.Visible = False
            ReferenceTypeLabel.Visible = False
            DocumentNoLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the order context to the reminder dialog through the dashboard's shared DocumentType
    ''' and DocumentNumber properties, then waits for the dialog to close.
    ''' </summary>
    Private Sub ReminderButton_Click(sender As Object, e As EventArgs) Handles ReminderButton.Click
        My.Forms.DashboardForm.DocumentType = "PURCHASE ORDER"
        My.Forms.DashboardForm.DocumentNumber = _orderId

        Dim reminder As New ReminderForm
        reminder.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reloads a saved order in a fixed sequence: header fields, the first payment record, line
    ''' items into ItemsTable, supplier name, supplier tax state, then grid binding and tax layout.
    ''' An empty Id shows an error and closes the form without opening the connection.
    ''' </summary>
    Private Sub LoadPurchaseOrder(sOrderId As String)
        If sOrderId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Me.Close()
            Exit Sub
        End If

        _connection.Open()
        Dim sSQL As String
        Dim CMD As SqlCeCommand
        Dim DRD As SqlCeDataReader

        Dim sPurchaseType As String = String.Empty
        Dim sSupName As String = String.Empty

        sSQL = "Select * from PurchaseOrders where Id = @Id"
        CMD = New SqlCeCommand(sSQL, _connection)
        CMD.Parameters.AddWithValue("Id", sOrderId)
        DRD = CMD.ExecuteReader

        If DRD.Read Then
            If Not DRD.Item("OrderType") Is System.DBNull.Value Then
                ' Changing SelectedIndex fires OnGstTypeChanged, which updates sOType and the
                ' shipping tax controls, and the type is then locked. FindStringExact returns -1
                ' for a type not in the list, which leaves nothing selected.
                TypeCombo.SelectedIndex = TypeCombo.FindStringExact(DRD.Item("OrderType"))
                TypeCombo.Enabled = False
                sPurchaseType = DRD.Item("OrderType").ToString
            End If

            If Not DRD.Item("OrderNo") Is System.DBNull.Value Then
                _orderNumber = DRD.Item("OrderNo").ToString
            End If

            If Not DRD.Item("TranDate") Is System.DBNull.Value Then
                DatePicker2.Value = DRD.Item("TranDate")
            End If

            If Not DRD.Item("MobileNo") Is System.DBNull.Value Then
                MobileTextBox2.Text = DRD.Item("MobileNo").ToString
            End If

            If Not DRD.Item("Address") Is System.DBNull.Value Then
                ' A null address or GSTIN resets the field to empty so that values from an earlier
                ' load do not remain.
                _address = DRD.Item("Address").ToString
            Else
                _address = String.Empty
            End If

            If Not DRD.Item("GSTIN") Is System.DBNull.Value Then
                _gstin = DRD.Item("GSTIN").ToString
            Else
                _gstin = String.Empty
            End If

            If Not DRD.Item("SupplierName") Is System.DBNull.Value Then
                sSupName = DRD.Item("SupplierName").ToString
            End If
            If Not DRD.Item("State") Is System.DBNull.Value Then
                StateCombo.Text = DRD.Item("State").ToString
            End If
            If Not DRD.Item("DeliveryTerms") Is System.DBNull.Value Then
                DeliveryTermsBox.Text = DRD.Item("DeliveryTerms").ToString
            End If
            If Not DRD.Item("Remarks") Is System.DBNull.Value Then
                RemarksBox.Text = DRD.Item("Remarks").ToString
            End If

            If Not DRD.Item("ValidTill") Is System.DBNull.Value Then
                ValidTillPicker2.Value = DRD.Item("ValidTill")
            End If

            ' A non-null shipping amount ticks the shipping box before the amount and tax rate are
            ' written; a null amount leaves shipping as it was.
            If Not DRD.Item("ShippingAmt") Is System.DBNull.Value Then
                ShippingCheck.Checked = True
                ShippingAmountTextBox2.Text = DRD.Item("ShippingAmt").ToString

                If Not DRD.Item("ShippingTaxRate") Is System.DBNull.Value Then
                    ShippingTaxCombo.Text = DRD.Item("ShippingTaxRate").ToString
                End If

            End If

            If Not DRD.Item("DocReference") Is System.DBNull.Value Then
                ' Ticking fires OnDocReferenceChanged, which clears ReferenceTextBox, so the
                ' number has to be written after the tick. If the box was already ticked, no event
                ' fires and the number is simply written.
                ReferenceCheck.Checked = True
                If Not DRD.Item("DocReferenceNo") Is System.DBNull.Value Then
                    ReferenceTextBox.Text = DRD.Item("DocReferenceNo").ToString
                End If
            End If

            If Not DRD.Item("DocTaxMethod") Is System.DBNull.Value Then
                DocTaxingMethod = DRD.Item("DocTaxMethod")
            End If

            ' A null ShippingCessRate leaves shippingCessRate as it was; an empty value is then
            ' replaced by Defaults.DefaultDiscount.
            If Not DRD.Item("ShippingCessRate") Is System.DBNull.Value Then
                shippingCessRate = DRD.Item("ShippingCessRate").ToString
            End If

            If shippingCessRate = String.Empty OrElse shippingCessRate = "" Then
                shippingCessRate = Defaults.DefaultDiscount
            End If

            ' Status is worked out only when ShowStatus is set. A closed order becomes CLOSED and
            ' loses its save and print buttons. Otherwise a ValidTill before today gives OVERDUE
            ' (valid till yesterday, for example), and today or later gives OPEN.
            If CBool(DRD.Item("ShowStatus")) Then
                If CBool(DRD.Item("isClosed")) Then
                    sPurchaseOrderStatus = "CLOSED"
                    SaveButton2.Visible = False
                    PrintButton2.Visible = False
                Else
                    If CDate(DRD.Item("ValidTill")) < Now.Date Then
                        sPurchaseOrderStatus = "OVERDUE"
                    Else
                        sPurchaseOrderStatus = "OPEN"
                    End If
                End If
                ApplyStatusStyle(sPurchaseOrderStatus)
            End If

            ' The window title is set only when the order row was found.
            Me.Text = sSupName & " (Purchase Order No.: " & _orderNumber & ", Type : " & sPurchaseType & ") - Purchase Order Details"
        End If

        DRD.Close()

        sSQL = "Select * from PaymentRegister WHERE POrderId = @Id"
        CMD = New SqlCeCommand(sSQL, _connection)
        CMD.Parameters.AddWithValue("Id", sOrderId)
        DRD = CMD.ExecuteReader
        ' Only the first PaymentRegister row for the order is read. A stored mode of Card selects
        ' the combo item Card Payment; any other mode is selected by its stored text.
        If DRD.Read Then
            If Not DRD.Item("PaymentMode") Is System.DBNull.Value Then
                PaymentModeCombo.SelectedItem = If(DRD.Item("PaymentMode").ToString = "Card", "Card Payment", DRD.Item("PaymentMode").ToString)
            End If

            If Not DRD.Item("PaymentRef") Is System.DBNull.Value Then
                TransactionIdBox.Text = DRD.Item("PaymentRef").ToString
            End If

            If Not DRD.Item("Amount") Is System.DBNull.Value Then
                PaidAmountBox.Text = DRD.Item("Amount").ToString
            End If
        End If
        DRD.Close()

        sSQL = "SELECT * from PurchaseOrderParticulars where OrderTranId = @Id And Deleted = 0 Order By Id ASC"

        ' The line items are read on a separate connection built from _connectionString while
        ' _connection stays open. Fill reads all rows at once, and the Using blocks close and
        ' dispose the connection, command and adapter even when Fill throws.
        Dim dt As New DataTable

        ' Fill the DataTable.
        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(
                sSQL, connection)
                command.Parameters.AddWithValue("@Id", sOrderId)
                Using adapter As New SqlCeDataAdapter(command)
                    adapter.Fill(dt)
                End Using
            End Using
        End Using

        ' i numbers the grid rows from 1, in the Id order the query returns.
        Dim i As Integer = 1
        Dim sItemName As String = String.Empty
        Dim sItemId As String = String.Empty
        Dim sUnit As String = String.Empty
        Dim sQty As String = String.Empty
        Dim sPurchasePrice As String = String.Empty
        Dim sAmount As String = String.Empty
        Dim sCGSTRate As String = String.Empty
        Dim sSGSTRate As String = String.Empty
        Dim sIGSTRate As String = String.Empty
        Dim sDiscount As String = String.Empty
        Dim sCessRate As String = String.Empty
        Dim sDescription As String = String.Empty
        Dim sDescriptionCombine As String = String.Empty

        For Each row As DataRow In dt.Rows
            sItemName = String.Empty
            sUnit = String.Empty
            sQty = String.Empty
            sPurchasePrice = String.Empty
            sAmount = String.Empty
            sCGSTRate = String.Empty
            sSGSTRate = String.Empty
            sIGSTRate = String.Empty
            sIGSTRate = String.Empty
            sDiscount = String.Empty
            sCessRate = String.Empty
            sDescription = String.Empty
            sDescriptionCombine = String.Empty

            sItemName = row("ItemName").ToString
            sItemId = row("ItemId").ToString
            sUnit = row("Unit").ToString
            sQty = row("Qty").ToString
            sPurchasePrice = row("PurchasePrice").ToString
            sAmount = row("Amount").ToString
            sCGSTRate = row("CgstRate").ToString
            sSGSTRate = row("SgstRate").ToString
            sIGSTRate = row("IgstRate").ToString
            sDiscount = row("Discount").ToString
            sCessRate = row("CessRate").ToString
            sDescription = row("Description").ToString

            ' With no description, the grid shows the item name alone. Otherwise the name and
            ' description go on two lines when Defaults.ShowBarcode is set, or else only for items
            ' where AppUtilities.IsPrintDescEnabled returns True. For example, item Bolt with
            ' description M8 gives Bolt, a line break, then M8.
            If sDescription = "" Then
                sDescriptionCombine = sItemName
            Else
                If Defaults.ShowBarcode Then
                    sDescriptionCombine = sItemName & Environment.NewLine & sDescription
                Else
                    If AppUtilities.IsPrintDescEnabled(sItemId) Then
                        sDescriptionCombine = sItemName & Environment.NewLine & sDescription
                    Else
                        sDescriptionCombine = sItemName
                    End If
                End If
            End If

            ' Values must follow the column order of ItemsTable. ItemId and
            ' PurchasePrice must be numeric and not empty, or CInt and CDec throw. Rows are
            ' appended to whatever the table already holds.
            ItemsTable.Rows.Add(i, CInt(sItemId), sItemName, sUnit, sQty, CDec(sPurchasePrice), sAmount, sCGSTRate, sSGSTRate, sIGSTRate, sCessRate, sDiscount, sDescription, sDescriptionCombine)

            i = i + 1
        Next

        ' Both supplier handlers are detached while the saved name is written, so restoring the
        ' order does not run supplier selection or leave logic; they are attached again right
        ' after.
        RemoveHandler VendorCombo.SelectedIndexChanged, AddressOf OnSupplierSelected
        RemoveHandler VendorCombo.Leave, AddressOf OnSupplierLeave
        VendorCombo.Text = sSupName
        AddHandler VendorCombo.SelectedIndexChanged, AddressOf OnSupplierSelected
        AddHandler VendorCombo.Leave, AddressOf OnSupplierLeave

        ' The supplier is found by exact company name. _previousState records the supplier's
        ' state, and _isSameTaxState is True when that state equals the trimmed order state. With
        ' no supplier row, both stay unchanged and no message appears.
        sSQL = "Select TaxState from SupplierRegister where CompanyName = @CompanyName"
        CMD = New SqlCeCommand(sSQL, _connection)
        CMD.Parameters.AddWithValue("@CompanyName", VendorCombo.Text)
        DRD = CMD.ExecuteReader

        If DRD.Read Then
            If Not DRD.Item("TaxState") Is System.DBNull.Value Then
                _previousState = DRD.Item("TaxState").ToString
                If DRD.Item("TaxState").ToString = Trim(StateCombo.Text) Then
                    _isSameTaxState = True
                Else
                    _isSameTaxState = False
                End If
            Else
                ' This warning appears for any order type whenever the supplier row exists but has
                ' no tax state.
                MessageBox.Show("Unable To Create GST Purchase Order!! No Tax State Available For Supplier", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        DRD.Close()

        _connection.Close()

        ' The grid is bound only after all rows are added and the connection is closed.
        ' ClearSelection stops the first row from showing as selected.
        ItemsGrid2.DataSource = ItemsTable
        ItemsGrid2.ClearSelection()

        ' Runs last, after the order type has been set from the record.
        ApplyTaxTypeLayout()
    End Sub

    ''' <summary>
    ''' Digits and control keys such as Backspace pass; any other typed character is dropped by
    ''' marking the key handled.
    ''' </summary>
    Private Sub OnNumericKeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MobileTextBox2.KeyPress
        'Allow only numbers!

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the product name typed in ProductCombo when focus leaves it. The text is title-cased
    ''' first, so every lookup uses that form. A known name loads the product. An unknown name asks
    ''' whether to create it, checks the Add right on purchase_order, then opens ProductEntryForm
    ''' with the name passed through the dashboard's shared fields.
    ''' </summary>
    Private Sub OnItemNameLeave(sender As Object, e As EventArgs) Handles ProductCombo.Leave
        If AcceptBarCodeScannerEntry Then
            Exit Sub
        End If
        If Trim(ProductCombo.Text) <> "" Then
            ProductCombo.Text = AppUtilities.ToTitleCase(Trim(ProductCombo.Text))

            If DatabaseChecks.ProductNameExists(Trim(ProductCombo.Text)) Then
                LoadProductByName(Trim(ProductCombo.Text))
            Else
                Dim sResponse As DialogResult = MessageBox.Show(String.Format("You entered a New item name '{0}' which does not exist in database. Do you like to add new item?", Trim(ProductCombo.Text)), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If sResponse = DialogResult.No Then
                    ProductCombo.Text = ""
                    ProductCombo.Focus()
                Else
                    If UserRights.IsAllowed("purchase_order", "Add") = False Then
                        MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ProductCombo.Text = ""
                        ProductCombo.Focus()
                        Exit Sub
                    End If
                    My.Forms.DashboardForm.DocumentType = "Product"
                    My.Forms.DashboardForm.DocumentNumber = Trim(ProductCombo.Text)
                    Dim productEntry As New ProductEntryForm
                    productEntry.ShowDialog()
                    productEntry.Dispose()

                    ' A DocumentType of Product Added, with the new name in DocumentNumber, marks
                    ' a product saved by the dialog. The shared fields are then emptied so that
                    ' later readers do not pick up old values.
                    If My.Forms.DashboardForm.DocumentType = "Product Added" Then
                        ProductCombo.Text = My.Forms.DashboardForm.DocumentNumber
                        'Product Added
                        My.Forms.DashboardForm.DocumentNumber = String.Empty
                        My.Forms.DashboardForm.DocumentType = String.Empty
                    End If

                    ' The name is checked again because the dialog may have been closed without
                    ' saving or saved under another name. The name is kept in sProductName across
                    ' LoadItemList and written back before the product is loaded.
                    If DatabaseChecks.ProductNameExists(Trim(ProductCombo.Text)) Then
                        Dim sProductName As String = Trim(ProductCombo.Text)

                        LoadItemList()

                        ProductCombo.Text = sProductName

                        LoadProductByName(Trim(ProductCombo.Text))
                    Else
                        ProductCombo.Text = ""
                        ProductCombo.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The discount box accepts digits, control keys and at most one dot, with no more than two
    ''' digits after the dot.
    ''' </summary>
    Private Sub OnPriceKeyPress(sender As Object, e As KeyPressEventArgs) Handles ProductDiscountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ProductDiscountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        ' Example: in 12.34 the dot is at index 2 and the length is 5, and 5 − 2 = 3, so a digit
        ' typed after the dot is refused. In 12.3 the difference is 2, so the digit is accepted.
        ' Digits typed before the dot are still allowed.
        If ProductDiscountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ProductDiscountBox.SelectionStart > ProductDiscountBox.Text.IndexOf(".") AndAlso ProductDiscountBox.Text.Length - ProductDiscountBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

End Class
