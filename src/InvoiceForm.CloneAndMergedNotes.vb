' Loads products and invoice lines into the invoice form. ProcessItemCode normalises a typed
' product name, loads the product and can open one of three picker dialogs, chosen by Defaults and
' DashboardForm flags; the pick is copied into the entry boxes and passed to ShowProductDetails.
' OpenProductEntry uses DashboardForm's DocumentType and DocumentNumber to exchange data with
' ProductEntryForm. LoadSaleInvoice and LoadDeliveryNotes read stored rows from SQL Server CE,
' build each line's print text and discounted net price, and append the lines to _itemsTable
' before binding it to ItemsGridView. The shared _connection is opened just before database work
' and closed right after it, while the line queries use their own connection built from
' _connectionString.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits Form


    ''' <summary>
    ''' Runs only when the form is not closing and the item box has text. The trimmed name is
    ''' title-cased and written back first, so every later Trim(ItemTextBox.Text) sees the
    ''' normalised name. SerialNumberBox is cleared up front, so an earlier item's serial stays
    ''' cleared when no picker returns a value.
    ''' </summary>
    Private Sub ProcessItemCode()
        'Itemname enter
        If Not _isClosing AndAlso ItemTextBox.Text <> "" Then
            ItemTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemTextBox.Text))
            SerialNumberBox.Text = ""
            ' A name that is not a known product is left as typed and nothing else happens.
            If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
                LoadProductByName(Trim(ItemTextBox.Text))
                ' Picks at most one of three dialogs, tested in order. The batch picker is used
                ' when the unit column is shown. Otherwise, when SerialLabel is "Serial No", the
                ' IMEI setting chooses between the two serial pickers. Every branch also requires
                ' ShowAvailableSerials.
                If Defaults.ShowUnitColumn And My.Forms.DashboardForm.ShowAvailableSerials Then
                    Dim Added As New BatchSelectionForm
                    Added.ProductName = Trim(ItemTextBox.Text)
                    Added.PriceLevel = _priceCategory.ToString
                    Added.GstType = CurrentVoucherId
                    Added.Opacity = 0
                    Dim dr As DialogResult = Added.ShowDialog
                    ' On OK, any expiry shown earlier is cleared and hidden, and the picked sale
                    ' price and serial are copied in. _connection is open only for the
                    ' ShowProductDetails call, which receives the picked id, MRP and minimum sale
                    ' price.
                    If dr = Windows.Forms.DialogResult.OK Then
                        ExpiryDate = String.Empty
                        ExpiryDateLabel.Visible = False
                        SalePriceTextBox.Text = Added.SelectedSalePrice
                        SerialNumberBox.Text = Added.SelectedSerialNo
                        _connection.Open()
                        ShowProductDetails(Added.ProductId, "PRODUCT MASTER", String.Empty, Added.SelectedMrp, Added.SelectedMinSalePrice, "", "1")
                        _connection.Close()
                    ElseIf dr = Windows.Forms.DialogResult.Cancel Then
                        ExpiryDate = String.Empty
                        ExpiryDateLabel.Visible = False

                    End If

                ElseIf Defaults.SerialLabel = "Serial No" And Not My.Forms.DashboardForm.ImeiTrackingEnabled And My.Forms.DashboardForm.ShowAvailableSerials Then
                    ' The serial picker opens only for products flagged as serial-tracked. The
                    ' flag is looked up through the product id resolved from the name.
                    If BillingData.IsSerialTracked(BillingData.GetProductIdByName(Trim(ItemTextBox.Text))) Then
                        Dim Added As New AvailableSerialNumbersForm2
                        Added._productName = Trim(ItemTextBox.Text)
                        Added._priceTier = _priceCategory.ToString
                        Added._taxType = CurrentVoucherId
                        Added.Opacity = 0
                        ' Unlike the batch branch, OK here copies price and serial but leaves
                        ' ExpiryDate untouched.
                        If Added.ShowDialog = Windows.Forms.DialogResult.OK Then
                            SalePriceTextBox.Text = Added._salePrice
                            SerialNumberBox.Text = Added._selectedBatchNo
                            _connection.Open()
                            ShowProductDetails(Added._productId, "PRODUCT MASTER", String.Empty, Added._mrp, Added._minSalePrice, "", "1")
                            _connection.Close()

                        End If
                    End If
                ElseIf Defaults.SerialLabel = "Serial No" And My.Forms.DashboardForm.ImeiTrackingEnabled And My.Forms.DashboardForm.ShowAvailableSerials Then
                    If BillingData.IsSerialTracked(BillingData.GetProductIdByName(Trim(ItemTextBox.Text))) Then
                        Dim Added As New AvailableSerialNumbersForm
                        Added._productCode = Trim(ItemTextBox.Text)
                        Added._priceLevel = _priceCategory.ToString
                        Added._gstType = CurrentVoucherId
                        Added.Opacity = 0
                        If Added.ShowDialog = Windows.Forms.DialogResult.OK Then
                            SalePriceTextBox.Text = Added._salePrice
                            SerialNumberBox.Text = Added._selectedSerialNo


                            ' With an empty description, IMEI 1 becomes the first line and IMEI 2
                            ' goes on the next line, or IMEI 2 stands alone if IMEI 1 is empty.
                            ' Example: IMEI 1 "A" and IMEI 2 "B" give "IMEI: A", a newline, then
                            ' "IMEI: B". The empty-string pieces in the concatenations add
                            ' nothing.
                            If ProductDescriptionBox.Text = "" Then
                                If Added._selectedImei1 <> String.Empty Then
                                    ProductDescriptionBox.Text = "IMEI: " & "" & Added._selectedImei1 & ""

                                End If
                                If Added._selectedImei2 <> String.Empty Then
                                    If Added._selectedImei1 <> String.Empty Then
                                        ProductDescriptionBox.Text += Environment.NewLine & "IMEI: " & "" & Added._selectedImei2 & ""

                                    Else
                                        ProductDescriptionBox.Text = "IMEI: " & "" & Added._selectedImei2 & ""

                                    End If
                                End If

                            Else

                                ' A description that already has text is kept, and each non-empty
                                ' IMEI is appended on its own line. Picking again appends more
                                ' lines, and earlier IMEI lines are not removed.
                                If Added._selectedImei1 <> String.Empty Then
                                    ProductDescriptionBox.Text += Environment.NewLine & "IMEI: " & "" & Added._selectedImei1 & ""

                                End If
                                If Added._selectedImei2 <> String.Empty Then
                                    ProductDescriptionBox.Text += Environment.NewLine & "IMEI: " & "" & Added._selectedImei2 & ""

                                End If

                            End If

                            _connection.Open()
                            ShowProductDetails(Added._productId, "PRODUCT MASTER", String.Empty, Added._mrp, Added._minSalePrice, "", "1")
                            _connection.Close()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Focus moves to the item box before the dialog opens, and OpenProductEntry writes its result
    ''' into that box.
    ''' </summary>
    Private Sub OnNewProductClick(sender As Object, e As EventArgs) Handles AddItemButton.Click
        ItemTextBox.Focus()
        OpenProductEntry()
    End Sub
    Private Sub OpenProductEntry()
        ' DashboardForm carries the result: the entry form is opened with type "Product", and this
        ' code reads "Product Added" plus the new name in DocumentNumber.
        My.Forms.DashboardForm.DocumentType = "Product"
        ' DocumentNumber is emptied before the dialog, so a value left from an earlier use is
        ' never read as the new product name.
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim Added As New ProductEntryForm
        ' ShowDialog blocks, so the DashboardForm fields below are read only after the entry form
        ' has closed.
        Added.ShowDialog()
        ' If the entry form did not set "Product Added", DocumentType stays "Product", because
        ' only the success path resets it. ItemTextBox then keeps whatever it held before.
        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemTextBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If
        ' Checks whatever the box now holds, either the new name or the earlier text. For a known
        ' name, the product lookup is cleared and refilled so it includes a newly added product,
        ' then the name is written back and the product is loaded.
        If DatabaseChecks.ProductNameExists(ItemTextBox.Text) Then
            Dim Item As String = ItemTextBox.Text
            ProductLookup.Clear()
            LoadProductLookup()
            ItemTextBox.Text = Item
            LoadProductByName(ItemTextBox.Text)
        Else
            ' An unknown name is wiped and focus returns to the item box for another entry.
            ItemTextBox.Text = ""
            ItemTextBox.Focus()
        End If


    End Sub
    ''' <summary>
    ''' Filters keys for ItemTaxBox. Only digits, control keys such as Backspace, and one decimal
    ''' point are allowed, with at most two digits after the point. Example: "12.5" has the point at
    ''' index 2 and length 4, and 4 - 2 = 2, so one more digit is accepted. In "12.55", 5 - 2 = 3,
    ''' so a digit typed after the point is blocked. A digit typed before the point is still
    ''' allowed.
    ''' </summary>
    Private Sub OnDecimalKeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxBox.KeyPress
        'AMOUNT

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        ElseIf ItemTaxBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ItemTaxBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            ' The digit limit applies only when the caret is past the point, so the whole part can
            ' still grow.
            If ItemTaxBox.SelectionStart > ItemTaxBox.Text.IndexOf(".") AndAlso (ItemTaxBox.Text.Length - ItemTaxBox.Text.IndexOf(".")) = 3 Then
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' An empty Id shows an error and closes the form without touching the database. Otherwise the
    ''' header fields go into the form controls, then the line rows are added to _itemsTable.
    ''' </summary>
    Private Sub LoadSaleInvoice(ByVal Id As String)
        If Id = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        ' _connection stays open from the header read until after the line rows have been loaded
        ' through a separate connection.
        _connection.Open()
        Dim ClientNameText As String = String.Empty
        Dim ClientStateText As String = String.Empty
        Dim ClientAddressText As String = String.Empty
        Dim ssql As String = "Select * from SaleInvoices where Id = @Id"
        Dim cmd As New SqlCeCommand(ssql, _connection)
        cmd.Parameters.AddWithValue("Id", Id)
        Dim RDR As SqlCeDataReader = cmd.ExecuteReader()
        ' If no header row matches, the controls keep their current values but the line rows are
        ' still loaded for the same Id.
        If RDR.Read Then
            'Employee
            If RDR("SoldBy") IsNot DBNull.Value Then
                SoldByComboBox.SelectedValue = RDR("SoldBy").ToString
            End If
            'Invoice Type
            If RDR("InvoiceType") IsNot DBNull.Value Then
                ' FindStringExact returns -1 for text not in the list, which leaves no type
                ' selected. The combo is then locked so the loaded type cannot be changed.
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(RDR("InvoiceType"))
                TypeComboBox.Enabled = False

            End If
            'Mobile No
            If RDR("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = RDR("MobileNo").ToString
            End If
            'Client Name
            If RDR("AccountId") IsNot DBNull.Value Then
                ' A non-null AccountId marks a customer-account bill, and the name goes into
                ' ClientCombo. Without it the bill is "Cash A/c" and the name goes into the
                ' free-text ClientBox.
                BillToComboBox.SelectedItem = "Customer A/c"


                If RDR("ClientName") IsNot DBNull.Value Then
                    ' OnClientChanged is detached while the combo text is set, so loading does not
                    ' trigger the handler, then reattached. The account balance is shown only when
                    ' both AccountId and ClientName are present.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientCombo.Text = RDR("ClientName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientNameText = RDR("ClientName").ToString
                    ShowAccountBalance(RDR("AccountId").ToString)
                End If
            Else
                BillToComboBox.SelectedItem = "Cash A/c"
                If RDR("ClientName") IsNot DBNull.Value Then
                    ClientBox.Text = RDR("ClientName").ToString
                    ClientNameText = RDR("ClientName").ToString
                End If
            End If
            'Client State
            If RDR("ClientState") IsNot DBNull.Value Then
                StateComboBox.Text = RDR("ClientState").ToString
            End If
            If RDR("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = RDR("Address").ToString
            End If
            If RDR("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = RDR("ClientGSTIN").ToString
            End If
            'Terms of Delivery
            If RDR("DeliveryTerms") IsNot DBNull.Value Then
                DeliveryTermsBox.Text = RDR("DeliveryTerms").ToString
            End If
            'Remarks
            If RDR("Remarks") IsNot DBNull.Value Then
                RemarksBox.Text = RDR("Remarks").ToString
            End If
            'Shipping
            If RDR("ShippingAmt") IsNot DBNull.Value Then
                ShippingAmountBox.Text = RDR("ShippingAmt").ToString

                ' The shipping tax rate is read only when a shipping amount is stored.
                If RDR("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxBox.Text = RDR("ShippingTaxRate").ToString

                End If
            End If
            If RDR("DiscountAmt") IsNot DBNull.Value Then
                ' The discount handler is detached for the same reason as the client combo:
                ' setting the loaded amount must not fire recalculation through
                ' OnDiscountAmountChanged2.
                RemoveHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                AllDiscountAmountBox.Text = RDR("DiscountAmt").ToString
                AddHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
            End If
            If RDR("DocReference") IsNot DBNull.Value Then
                ' The reference number is read only when a reference type is stored. The type is
                ' selected by matching the item text.
                ReferenceCombo.SelectedItem = RDR("DocReference").ToString
                If RDR("DocReferenceNo") IsNot DBNull.Value Then
                    ReferenceBox.Text = RDR("DocReferenceNo").ToString
                End If
            End If
        End If

        RDR.Close()
        ' Deleted = 0 skips soft-deleted lines, and ordering by Id keeps the stored line order, so
        ' the running line number follows it.
        ssql = "SELECT * from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim dt As New DataTable()
        Using Con1 As New SqlCeConnection(_connectionString)
            Using cmd1 As New SqlCeCommand(ssql, Con1)
                cmd1.Parameters.AddWithValue("@Id", Id)
                Using sda As New SqlCeDataAdapter(cmd1)
                    sda.Fill(dt)
                End Using
            End Using
        End Using
        _connection.Close()
        ' The line number starts at 1 on every call, and rows are appended to _itemsTable without
        ' clearing existing rows.
        Dim inc As Integer = 1
        Dim ItemId As String = String.Empty
        Dim ItemName As String = String.Empty
        Dim Unit As String = String.Empty
        Dim Qty As String = String.Empty
        Dim SalesPrice As String = String.Empty
        Dim NetPrice As String = String.Empty
        Dim DiscountPer As String = String.Empty
        Dim Amount As String = String.Empty
        Dim CGST As String = String.Empty
        Dim SGST As String = String.Empty
        Dim IGST As String = String.Empty
        Dim Description As String = String.Empty
        Dim RemarksOnce As String = String.Empty
        Dim SNo As String = String.Empty
        Dim MRPPer As String = String.Empty
        Dim ExpiryValue As String = String.Empty
        Dim CessRate As String = String.Empty
        Dim UnitUI As String = String.Empty
        Dim QtyUI As String = String.Empty

        For Each row As DataRow In dt.Rows
            ItemId = String.Empty
            ItemName = String.Empty
            Unit = String.Empty
            Qty = String.Empty
            SalesPrice = String.Empty
            DiscountPer = String.Empty
            Amount = String.Empty
            CGST = String.Empty
            SGST = String.Empty
            IGST = String.Empty
            Description = String.Empty
            RemarksOnce = String.Empty
            SNo = String.Empty
            MRPPer = String.Empty
            ExpiryValue = String.Empty
            CessRate = String.Empty
            UnitUI = String.Empty
            QtyUI = String.Empty


            ItemId = row("ItemId").ToString
            ItemName = row("ItemName").ToString
            Unit = row("Unit").ToString
            Qty = row("Qty").ToString
            SalesPrice = row("SalePrice").ToString
            DiscountPer = row("Discount").ToString
            Amount = row("Amount").ToString
            CGST = row("CGSTRate").ToString
            SGST = row("SGSTRate").ToString
            IGST = row("IGSTRate").ToString
            Description = row("Description").ToString ' Remarks
            SNo = row("SerialNo").ToString 'SNO
            MRPPer = row("MRP").ToString
            CessRate = row("CessRate").ToString
            UnitUI = row("UIUoM").ToString
            QtyUI = row("UIQty").ToString

            ' The display unit and quantity fall back to the base Unit and Qty when the stored
            ' value is null or empty.
            If row("UIUoM") Is DBNull.Value Then
                UnitUI = Unit
            ElseIf row("UIUoM").ToString = "" Then
                UnitUI = Unit
            End If
            If row("UIQty") Is DBNull.Value Then
                QtyUI = Qty
            ElseIf row("UIQty").ToString = "" Then
                QtyUI = Qty
            End If

            If Not row("ExpiryDate") Is DBNull.Value Then
                ExpiryValue = row("ExpiryDate").ToString
            End If

            ' Builds the printed line text. The item name always comes first. The description
            ' follows on a new line when it is non-empty and either ShowBarcode is on or the
            ' item's print-description flag is set.
            If Description = "" Then
                RemarksOnce = ItemName

            Else
                If Defaults.ShowBarcode Then
                    RemarksOnce = ItemName & Environment.NewLine & Description

                Else

                    If Not AppUtilities.IsPrintDescEnabled(ItemId) Then
                        RemarksOnce = ItemName

                    Else
                        RemarksOnce = ItemName & Environment.NewLine & Description

                    End If
                End If
            End If

            Dim SNO_Added As Boolean = False
            ' The serial is added on its own line, with SerialNoLabel as prefix, only when the
            ' item's print-serial flag is set. SNO_Added records that for the expiry step.
            If SNo <> "" Then
                If AppUtilities.IsPrintSerialEnabled(ItemId) Then
                    SNO_Added = True
                    RemarksOnce = RemarksOnce & Environment.NewLine & SerialNoLabel & SNo
                End If
            End If

            ' Expiry is printed only when the unit column is shown, a date is stored and the
            ' item's flag allows it. It goes on the serial line if one was added, otherwise on a
            ' new line, formatted as day/abbreviated month/year. CDate fails on text it cannot
            ' parse as a date.
            If Defaults.ShowUnitColumn AndAlso ExpiryValue <> String.Empty Then
                If AppUtilities.IsPrintExpiryEnabled(ItemId) Then
                    If SNO_Added Then
                        RemarksOnce = RemarksOnce & " Expiry Date : " & Format(CDate(ExpiryValue), "dd/MMM/yyyy")
                    Else
                        RemarksOnce = RemarksOnce & Environment.NewLine & "Expiry Date : " & Format(CDate(ExpiryValue), "dd/MMM/yyyy")
                    End If

                End If
            End If

            ' Net price is the sale price less the percent discount, rounded to 2 places. Example:
            ' SalePrice 250 and Discount 10 give 250 * 10 / 100 = 25, then 250 - 25 = 225. An
            ' empty or zero discount keeps the sale price text unchanged.
            If DiscountPer = String.Empty OrElse Val(DiscountPer) = 0 Then
                NetPrice = SalesPrice
            Else
                Dim Discount As Decimal = Val(SalesPrice) * Val(DiscountPer) / 100
                Discount = Val(SalesPrice) - Discount
                NetPrice = Decimal.Round(Discount, 2)
            End If

            ' Values are added by position, so their order must match _itemsTable's columns. CInt
            ' and CDec throw on empty or non-numeric ItemId, SalePrice or NetPrice. The 0 is a
            ' fixed value for that column.
            _itemsTable.Rows.Add(inc, CInt(ItemId), ItemName, Unit, Qty, CDec(SalesPrice), Amount,
                         CGST, SGST, IGST, DiscountPer, Description, RemarksOnce, SNo, CDec(NetPrice), Val(MRPPer), ExpiryValue, CessRate, 0, UnitUI, QtyUI)


            inc += 1
        Next
        ' The grid is rebound once after all rows are added, and its selection is cleared so no
        ' line starts highlighted.
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        GenerateInvoiceNumber(CurrentVoucherId)
        ApplyTaxModeLayout()

    End Sub


    ''' <summary>
    ''' Ids is a comma-separated list and is split through late binding. The loop stops at the first
    ''' empty entry, so "1,,2" loads only note 1. Lines from all notes are appended with one running
    ''' line number.
    ''' </summary>
    Private Sub LoadDeliveryNotes(ByVal Ids As Object)
        Dim Str() As String = Ids.Split(New Char() {","c})
        Dim ssql As String
        _connection.Open()
        Dim cmd As SqlCeCommand
        Dim RDR As SqlCeDataReader = Nothing
        Dim added As Boolean = False
        Dim inc As Integer = 1
        Try
        For Each Item In Str
            If Item = "" Then
                Exit For
            End If
            ' The invoice type is taken from the first note that has a register row. If an Id has
            ' no row, the next Id is tried, and once one is found later notes only add lines.
            If Not added Then
                ssql = "Select NoteType from DeliveryNoteRegister where Id = @Id"
                cmd = New SqlCeCommand(ssql, _connection)
                cmd.Parameters.AddWithValue("Id", Item)
                RDR = cmd.ExecuteReader()
                If RDR.Read Then
                    added = True
                    'Invoice Type
                    If RDR("NoteType") IsNot DBNull.Value Then
                        TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(RDR("NoteType"))
                        TypeComboBox.Enabled = False


                    End If
                End If
                RDR.Close()
            End If


            ' Each note's lines are loaded through their own connection while _connection stays
            ' open for the register lookups.
            ssql = "SELECT * from DeliveryNoteParticulars where NoteTranId = @Id and Deleted = 0 Order By Id ASC"
            Dim dt As New DataTable()

            Using Con1 As New SqlCeConnection(_connectionString)
                Using cmd1 As New SqlCeCommand(ssql, Con1)
                    cmd1.Parameters.AddWithValue("@Id", Item)
                    Using sda As New SqlCeDataAdapter(cmd1)
                        sda.Fill(dt)
                    End Using
                End Using
            End Using

            Dim ItemId As String = String.Empty
            Dim ItemName As String = String.Empty
            Dim Unit As String = String.Empty
            Dim Qty As String = String.Empty
            Dim SalesPrice As String = String.Empty
            Dim NetPrice As String = String.Empty
            Dim DiscountPer As String = String.Empty
            Dim Amount As String = String.Empty
            Dim CGST As String = String.Empty
            Dim SGST As String = String.Empty
            Dim IGST As String = String.Empty
            Dim Description As String = String.Empty
            Dim RemarksOnce As String = String.Empty
            Dim MRPPer As String = String.Empty
            Dim CessRate As String = String.Empty
            Dim UnitUI As String = String.Empty
            Dim QtyUI As String = String.Empty
            For Each row As DataRow In dt.Rows
                ItemId = String.Empty
                ItemName = String.Empty
                Unit = String.Empty
                Qty = String.Empty
                SalesPrice = String.Empty
                DiscountPer = String.Empty
                Amount = String.Empty
                CGST = String.Empty
                SGST = String.Empty
                IGST = String.Empty
                Description = String.Empty
                RemarksOnce = String.Empty
                MRPPer = String.Empty
                CessRate = String.Empty
                UnitUI = String.Empty
                QtyUI = String.Empty


                ItemId = row("ItemId").ToString
                ItemName = row("ItemName").ToString
                Unit = row("Unit").ToString
                Qty = row("Qty").ToString
                SalesPrice = row("SalePrice").ToString
                DiscountPer = row("Discount").ToString
                Amount = row("Amount").ToString
                CGST = row("CGSTRate").ToString
                SGST = row("SGSTRate").ToString
                IGST = row("IGSTRate").ToString
                Description = row("Description").ToString ' Remarks
                MRPPer = row("MRP").ToString
                CessRate = row("CessRate").ToString
                UnitUI = row("UIUoM").ToString
                QtyUI = row("UIQty").ToString

                ' As for invoices, the display unit and quantity fall back to the base values when
                ' the stored value is null or empty.
                If row("UIUoM") Is DBNull.Value Then
                    UnitUI = Unit
                ElseIf row("UIUoM").ToString = "" Then
                    UnitUI = Unit
                End If
                If row("UIQty") Is DBNull.Value Then
                    QtyUI = Qty
                ElseIf row("UIQty").ToString = "" Then
                    QtyUI = Qty
                End If


                ' Uses the same description rule as sale invoices. No serial or expiry text is
                ' added for delivery-note lines.
                If Description = "" Then
                    RemarksOnce = ItemName

                Else
                    If Defaults.ShowBarcode Then
                        RemarksOnce = ItemName & Environment.NewLine & Description

                    Else

                        If Not AppUtilities.IsPrintDescEnabled(ItemId) Then
                            RemarksOnce = ItemName

                        Else
                            RemarksOnce = ItemName & Environment.NewLine & Description

                        End If
                    End If
                End If

                ' Uses the same net-price formula as sale invoices. Example: 80 with 5% gives 80 -
                ' 4 = 76.00.
                If DiscountPer = String.Empty OrElse Val(DiscountPer) = 0 Then
                    NetPrice = SalesPrice

                Else
                    Dim Discount As Decimal = Val(SalesPrice) * Val(DiscountPer) / 100
                    Discount = Val(SalesPrice) - Discount
                    NetPrice = Decimal.Round(Discount, 2)
                End If

                ' The serial and expiry columns are filled with empty strings because
                ' delivery-note lines are read without them.
                _itemsTable.Rows.Add(inc, CInt(ItemId), ItemName, Unit, Qty, CDec(SalesPrice), Amount,
                             CGST, SGST, IGST, DiscountPer, Description, RemarksOnce, String.Empty, CDec(NetPrice), Val(MRPPer), String.Empty, CessRate, 0, UnitUI, QtyUI)


                inc += 1
            Next


        Next
        Finally
            ' The Finally block closes an open reader and _connection even if a query or a row
            ' conversion throws. The grid binding below runs only when the whole loop succeeds.
            If RDR IsNot Nothing AndAlso Not RDR.IsClosed Then RDR.Close()
            _connection.Close()
        End Try
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()

        GenerateInvoiceNumber(CurrentVoucherId)
        ' Once lines come from delivery notes, both hold buttons are disabled.
        HoldButton.Enabled = False
        SearchHoldButton.Enabled = False
        ApplyTaxModeLayout()

    End Sub

End Class
