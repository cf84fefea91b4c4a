' Loads a client's contact details and fills a weighed-item invoice line from a scanned barcode.
' Enter in the code box, or Tab when the box is not blank, starts a lookup: by item code, or, in
' tagging mode, by FillFromBarcode or ProcessBarcodeSearch depending on the text's length and
' first character. FillFromBarcode sets the IsLookupSuspended and IsScanPending flags, detaches
' the item-name search handler, blanks the entry fields, reads one ProductMaster row, fills price,
' discount, total and tax, and then clicks Add. LoadClient2 sets _priceCategory, and
' FillFromBarcode reads it to pick the price column. On the error path of the tagging branch, the
' flags are reset and the search handler is attached again.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits Form

    ''' <summary>
    ''' Reads at most one ClientRegister row for the id through the form's shared _sqlConnection,
    ''' which this method opens and closes itself. Null columns blank their boxes, except State,
    ''' which keeps whatever it already showed.
    ''' </summary>
    Private Sub LoadClient2(ClientId As String)
        _sqlConnection.Open()
        Dim Qry As String = "Select MobileNo, Address, State, GSTIN, PriceCategory from ClientRegister where ClientId = @ClientId"
        Dim Cmd As SqlCeCommand = New SqlCeCommand(Qry, _sqlConnection)
        Cmd.Parameters.AddWithValue("ClientId", ClientId)

        Dim dr As SqlCeDataReader = Cmd.ExecuteReader
        If dr.Read Then
            If dr.Item("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = dr.Item("MobileNo").ToString
            Else
                MobileTextBox.Text = ""
            End If

            If dr.Item("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = dr.Item("Address").ToString
            Else
                AddressTextBox.Text = ""
            End If

            If dr.Item("State") IsNot DBNull.Value Then
                StateComboBox.Text = dr.Item("State").ToString
            End If

            If dr.Item("GSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = dr.Item("GSTIN").ToString
            Else
                ClientGstinTextBox.Text = ""
            End If

            ' The price category is only changed when the dashboard option is on; otherwise the
            ' value from an earlier client stays in force for later barcode fills.
            If My.Forms.DashboardForm.UsePriceCategory Then
                If dr.Item("PriceCategory") IsNot DBNull.Value Then
                    ' Val tolerates text in the column, so "2" gives 2 and non-numeric text gives
                    ' 0, the category that uses the base SalePrice column.
                    _priceCategory = CInt(Val(dr.Item("PriceCategory")))
                Else
                    _priceCategory = 0
                End If
            End If

            ' The account balance is only shown when the client row exists; the Else branch hides
            ' ClientInfoLabel instead.
            ShowAccountBalance(ClientId)
        Else
            ' No matching client: contact boxes are blanked, but StateComboBox and _priceCategory
            ' keep their previous values.
            MobileTextBox.Text = ""
            AddressTextBox.Text = ""
            ClientGstinTextBox.Text = ""
            ClientInfoLabel.Visible = False
        End If
        dr.Close()

        _sqlConnection.Close()

        ' Runs after the connection is closed, whether or not a client row was found, so the
        ' price-level label follows the current _priceCategory.
        ShowPriceLevelLabel()

    End Sub

    ''' <summary>
    ''' Runs on every CheckedChanged, but only acts when tagging mode becomes checked. Any
    ''' Defaults.SerialLabel value other than the three listed shows "Serial No.".
    ''' </summary>
    Private Sub UpdateCodeLabel(sender As Object, e As EventArgs) Handles TaggingRadioButton.CheckedChanged
        If TaggingRadioButton.Checked Then
            Select Case Defaults.SerialLabel
                Case "Part No"
                    TaggingTextLabel.Text = "Part No."
                Case "Barcode"
                    TaggingTextLabel.Text = "Barcode"
                Case "Batch No"
                    TaggingTextLabel.Text = "Batch No."
                Case Else
                    TaggingTextLabel.Text = "Serial No."
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of UpdateCodeLabel for plain item-code mode. The label text is fixed and does
    ''' not depend on Defaults.
    ''' </summary>
    Private Sub SetItemCodeLabel(sender As Object, e As EventArgs) Handles CodeRadioButton.CheckedChanged
        If CodeRadioButton.Checked Then
            TaggingTextLabel.Text = "Item Code"
        End If
    End Sub

    ''' <summary>
    ''' Enter key handler. Unlike the Tab path, blank text is not filtered out here, so an empty
    ''' code still reaches LoadProductByCode or the barcode branch.
    ''' </summary>
    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles CodeTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The two mode checks are separate Ifs rather than ElseIf, so this code itself does
            ' not stop both branches from running.
            If CodeRadioButton.Checked Then
                Try
                    Dim EnterCode = Trim(CodeTextBox.Text)
                    LoadProductByCode(EnterCode)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            End If
            If TaggingRadioButton.Checked Then
                Try
                    Dim EnterText = Trim(CodeTextBox.Text)
                    Dim EnterTextLength = Trim(CodeTextBox.Text).Length
                    ' A scale barcode is recognised only by its exact trimmed length and leading
                    ' character. For example, with BarcodeDigits "13" and start character "2", the
                    ' text "2001230015005" goes to FillFromBarcode, while a 12-character text goes
                    ' to ProcessBarcodeSearch.
                    If (Val(My.Forms.DashboardForm.BarcodeDigits) = EnterTextLength) And Trim(CodeTextBox.Text).StartsWith(My.Forms.DashboardForm.BarcodeStartChar) Then
                        FillFromBarcode(EnterText)
                    Else
                        ProcessBarcodeSearch()
                    End If
                Catch ex As Exception
                    ' FillFromBarcode may fail after it has detached the item-name handler and set
                    ' both flags. The flags are reset here, and Remove followed by Add leaves
                    ' exactly one subscription, because removing an unattached handler does
                    ' nothing.
                    ClearLookupFlags(sender, e)
                    RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                    AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                    MessageBox.Show(ex.Message)
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets only the scan flag and leaves IsLookupSuspended as it is, unlike ClearLookupFlags,
    ''' which resets both.
    ''' </summary>
    Private Sub ClearScanPending(sender As Object, e As EventArgs)
        IsScanPending = False
    End Sub

    ''' <summary>
    ''' Tab is handled in PreviewKeyDown because WinForms treats Tab as a focus-moving key, which a
    ''' plain KeyDown handler would not normally see. The logic mirrors OnSearchKeyDown but skips
    ''' blank text.
    ''' </summary>
    Private Sub OnSearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles CodeTextBox.PreviewKeyDown

        ' An empty or whitespace-only code leaves the box alone, so the user can tab past it
        ' without a lookup or an error message.
        If Trim(CodeTextBox.Text) <> "" Then
            If e.KeyCode = Keys.Tab Then
                If CodeRadioButton.Checked Then
                    Try
                        Dim EnterCode = Trim(CodeTextBox.Text)
                        LoadProductByCode(EnterCode)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                If TaggingRadioButton.Checked Then
                    Try
                        Dim EnterText = Trim(CodeTextBox.Text)
                        Dim EnterTextLength = Trim(CodeTextBox.Text).Length
                        If (Val(My.Forms.DashboardForm.BarcodeDigits) = EnterTextLength) And Trim(CodeTextBox.Text).StartsWith(My.Forms.DashboardForm.BarcodeStartChar) Then
                            FillFromBarcode(EnterText)
                        Else
                            ProcessBarcodeSearch()
                        End If
                    Catch ex As Exception
                        ' Same recovery as the Enter path: clear both flags and attach the
                        ' item-name handler exactly once before showing the error.
                        ClearLookupFlags(sender, e)
                        RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                        AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Has event-handler parameters but is called directly from the catch blocks, passing their
    ''' sender and e through.
    ''' </summary>
    Private Sub ClearLookupFlags(sender As Object, e As EventArgs)
        IsLookupSuspended = False
        IsScanPending = False
    End Sub

    ''' <summary>
    ''' Blanks every product entry control before a new item is filled. FillFromBarcode calls it
    ''' after detaching the item-name handler, so clearing ItemTextBox does not start a name search.
    ''' </summary>
    Private Sub ClearProductFields()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        ' The unit handler is detached while the text is cleared, so blanking the unit does not
        ' run UomComboBox_SelectedIndexChanged. IsUnitChanging is reset before the handler is
        ' attached again.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        IsUnitChanging = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""
        SerialNoTextBox.Text = ""
        PriceInfoLabel.Visible = False

    End Sub

    ''' <summary>
    ''' P1 is a full weighed-item barcode. Code and quantity are cut out by the positions in
    ''' DashboardForm, the product is looked up, its price, discount and total are filled in, and
    ''' then the line is added.
    ''' </summary>
    Friend Sub FillFromBarcode(P1 As String)
        ' Both flags are set before any parsing and are not cleared anywhere in this method. On
        ' failure, the callers' catch blocks reset them through ClearLookupFlags.
        IsLookupSuspended = True
        IsScanPending = True
        ' Detached first so that ClearProductFields and the name assignment below do not trigger
        ' OnItemSearchTextChanged.
        RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
        ClearProductFields()

        'P represents ProductCode
        'Q represents ProductQty
        Dim PCode As String = String.Empty
        Dim PQty As String = String.Empty

        'P = getting the product code
        PCode = P1.Substring(CInt(Val(My.Forms.DashboardForm.ItemCodeStart)), CInt(Val(My.Forms.DashboardForm.ItemCodeStop) - Val(My.Forms.DashboardForm.ItemCodeStart)))
        ' The code slice starts at ItemCodeStart and is ItemCodeStop minus ItemCodeStart
        ' characters long, so the stop position is exclusive. With start 1 and stop 7,
        ' "2001230015005" yields "001230", and Val and CStr reduce it to "1230". Positions beyond
        ' the text make Substring throw, which the callers catch.
        PCode = CStr(Val(PCode))

        'Q = getting the quantity from the barcode and converting it into 3 decimal value
        PQty = P1.Substring(CInt(Val(My.Forms.DashboardForm.WeightStart)), CInt(Val(My.Forms.DashboardForm.WeightStop) - Val(My.Forms.DashboardForm.WeightStart)))
        ' The weight digits are read as grams and divided by 1000. With WeightStart 7 and
        ' WeightStop 12, the same barcode yields "01500", which becomes 1500 and then "1.5".
        PQty = CStr(Val(PQty) / 1000)

        Dim MinSalePrice As String = String.Empty
        Dim RetailPrice As String = String.Empty
        Dim ProductMRP As String = String.Empty
        Dim CessRate As String = String.Empty

        Dim qry As String = String.Empty
        ' Only active rows of Type 'Product' match, and the code is compared in its zero-stripped
        ' form, such as "1230".
        qry = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where Type = 'Product' and ProductCode = @ItemCode and Status = 1"
        ' Uses its own connection from _connectionString, separate from the shared _sqlConnection
        ' that LoadClient2 opens and closes.
        Using Con As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand(qry, Con)
                Cmd.Parameters.AddWithValue("ItemCode", PCode)
                Con.Open()

                Using Dr As SqlCeDataReader = Cmd.ExecuteReader
                    ' When no row matches, nothing below is filled and IsProductFilled is not set,
                    ' yet the code after the Using blocks still runs, including the Add click.
                    If Dr.Read Then
                        If Dr.Item("ProductName") IsNot DBNull.Value Then
                            ' The product name is written with the search handler detached, so
                            ' filling the name does not open a name lookup.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                            ItemTextBox.Text = Dr.Item("ProductName").ToString
                            AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                        End If
                        ' The unit list is rebuilt with its change handler detached, so setting
                        ' the unit here does not run the unit-change logic.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
                        ' When Defaults.ShowLogo is set, the list is replaced by the base UoM and,
                        ' if present, SecondUnit, with the base unit selected. Otherwise only the
                        ' text is set, or blanked when UoM is null.
                        If Defaults.ShowLogo Then
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If Dr.Item("UoM") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(Dr.Item("UoM").ToString())
                                UomComboBox.Text = Dr.Item("UoM").ToString()
                            End If
                            If Dr.Item("SecondUnit") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(Dr.Item("SecondUnit").ToString())
                            End If
                            IsUnitChanging = False
                        Else
                            If Dr.Item("UoM") IsNot DBNull.Value Then
                                UomComboBox.Text = Dr.Item("UoM").ToString()
                            Else
                                UomComboBox.Text = ""
                            End If
                            IsUnitChanging = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged

                        If RetailPrice = String.Empty Then
                            ' MRP is kept as raw text here; its display form is decided near the
                            ' end of the method.
                            If Dr.Item("MRP") IsNot DBNull.Value Then
                                ProductMRP = Dr.Item("MRP").ToString()
                            End If

                            ' For Non GST or Bill of Supply invoices, or when sale prices already
                            ' exclude tax, the stored minimum is used as is. Otherwise tax is
                            ' taken out: with a rate of "18", a stored 118 becomes 118 / 1.18 =
                            ' 100.00.
                            If Dr.Item("MinSalePrice") IsNot DBNull.Value Then
                                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                    MinSalePrice = AppUtilities.FormatAmount(CDec(Dr.Item("MinSalePrice")))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        MinSalePrice = AppUtilities.FormatAmount(CDec(Dr.Item("MinSalePrice")))
                                    Else
                                        ' The third element returned by GetProductTaxRatesByName
                                        ' is treated as a percentage rate. An empty string means
                                        ' no division is applied.
                                        Dim StrProductTaxRate As String = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                        If StrProductTaxRate <> "" Then
                                            Dim TaxRate = CDec(StrProductTaxRate) / 100
                                            TaxRate = CDec(TaxRate) + CDec(1)

                                            TaxRate = CDec(Dr.Item("MinSalePrice")) / TaxRate

                                            ' Format "0.00" rounds the tax-exclusive amount to two
                                            ' decimals before it is formatted again for display.
                                            MinSalePrice = AppUtilities.FormatAmount(CDec(Format(TaxRate, "0.00")))
                                        Else
                                            MinSalePrice = AppUtilities.FormatAmount(CDec(Dr.Item("MinSalePrice")))
                                        End If
                                    End If
                                End If

                            End If


                            ' _priceCategory, set by LoadClient2, chooses the column: 0 uses
                            ' SalePrice, 1 uses SalePrice2, 2 uses SalePrice3, and any other value
                            ' falls back to SalePrice.
                            Select Case _priceCategory
                                Case 0 'TopPriceCategory Selection
                                    If Dr.Item("SalePrice") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice")))
                                                ' CessRate receives the same tax-rate string. It is
                                                ' shown later in ItemTaxComboBox for GST invoices.
                                                CessRate = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                            Else
                                                Dim StrProductTaxRate As String = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                                CessRate = StrProductTaxRate
                                                If StrProductTaxRate <> "" Then
                                                    Dim TaxRate = CDec(StrProductTaxRate) / 100
                                                    TaxRate = CDec(TaxRate) + CDec(1)

                                                    ' The tax-inclusive price is divided by 1 plus the
                                                    ' rate. For example, SalePrice 59 at rate 18 gives
                                                    ' 59 / 1.18 = 50.00 in the price box.
                                                    TaxRate = CDec(Dr.Item("SalePrice")) / TaxRate

                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(TaxRate, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice")))
                                                End If
                                            End If
                                        End If
                                    End If
                                ' When SalePrice2 is null, the price box stays blank from
                                ' ClearProductFields. GST invoices still get the tax rate, so the
                                ' tax box is filled.
                                Case 1
                                    If Dr.Item("SalePrice2") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice2")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice2")))
                                                CessRate = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                            Else
                                                Dim StrProductTaxRate As String = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                                CessRate = StrProductTaxRate
                                                If StrProductTaxRate <> "" Then
                                                    Dim TaxRate = CDec(StrProductTaxRate) / 100
                                                    TaxRate = CDec(TaxRate) + CDec(1)

                                                    TaxRate = CDec(Dr.Item("SalePrice2")) / TaxRate

                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(TaxRate, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice2")))
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' The match is on "GST" exactly, so other invoice types
                                        ' leave CessRate empty in this case.
                                        If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                            CessRate = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                        End If
                                    End If
                                Case 2
                                    If Dr.Item("SalePrice3") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice3")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice3")))
                                                CessRate = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                            Else
                                                Dim StrProductTaxRate As String = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                                CessRate = StrProductTaxRate
                                                If StrProductTaxRate <> "" Then
                                                    Dim TaxRate = CDec(StrProductTaxRate) / 100
                                                    TaxRate = CDec(TaxRate) + CDec(1)

                                                    TaxRate = CDec(Dr.Item("SalePrice3")) / TaxRate

                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(TaxRate, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice3")))
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Same fallback as category 1: a missing SalePrice3 leaves
                                        ' the price blank, but GST invoices still receive the tax
                                        ' rate.
                                        If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                            CessRate = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                        End If
                                    End If

                                ' Unlisted category values behave like category 0, including the
                                ' tax-rate lookup.
                                Case Else
                                    If Dr.Item("SalePrice") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice")))
                                                CessRate = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                            Else
                                                Dim StrProductTaxRate As String = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                                CessRate = StrProductTaxRate
                                                If StrProductTaxRate <> "" Then
                                                    Dim TaxRate = CDec(StrProductTaxRate) / 100
                                                    TaxRate = CDec(TaxRate) + CDec(1)

                                                    TaxRate = CDec(Dr.Item("SalePrice")) / TaxRate

                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(TaxRate, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SalePrice")))
                                                End If
                                            End If
                                        End If
                                    End If

                            End Select
                        Else
                            If MinSalePrice <> String.Empty Then
                                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                    MinSalePrice = AppUtilities.FormatAmount(CDec(MinSalePrice))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        MinSalePrice = AppUtilities.FormatAmount(CDec(MinSalePrice))
                                    Else
                                        Dim StrProductTaxRate As String = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                        If StrProductTaxRate <> "" Then
                                            Dim TaxRate = CDec(StrProductTaxRate) / 100
                                            TaxRate = CDec(TaxRate) + CDec(1)

                                            TaxRate = CDec(MinSalePrice) / TaxRate

                                            MinSalePrice = AppUtilities.FormatAmount(CDec(Format(TaxRate, "0.00")))
                                        Else
                                            MinSalePrice = AppUtilities.FormatAmount(CDec(MinSalePrice))
                                        End If
                                    End If
                                End If
                            End If


                            If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(RetailPrice))
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(RetailPrice))
                                    CessRate = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                Else
                                    Dim StrProductTaxRate As String = BillingData.GetProductTaxRatesByName(Dr.Item("ProductName").ToString())(2)
                                    CessRate = StrProductTaxRate
                                    If StrProductTaxRate <> "" Then
                                        Dim TaxRate = CDec(StrProductTaxRate) / 100
                                        TaxRate = CDec(TaxRate) + CDec(1)

                                        TaxRate = CDec(RetailPrice) / TaxRate

                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(TaxRate, "0.00")))
                                    Else
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(RetailPrice))
                                    End If
                                End If
                            End If
                        End If

                        ' SaleDiscount is treated below as a percentage of quantity times price.
                        If Dr.Item("SaleDiscount") IsNot DBNull.Value Then
                            ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(Dr.Item("SaleDiscount")))
                        Else
                            ProductDiscountTextBox.Text = ""
                        End If

                        If Dr.Item("Description") IsNot DBNull.Value Then
                            ProductDescriptionTextBox.Text = Dr.Item("Description").ToString
                        Else
                            ProductDescriptionTextBox.Text = ""
                        End If

                        ' The barcode weight becomes the line quantity, and the amount is computed
                        ' from the price box as it was just filled.
                        QuantityTextBox.Text = PQty
                        ' Nothing for a Decimal is zero, so a zero or negative quantity leaves a
                        ' total of 0.
                        Dim dblAmount As Decimal = Nothing
                        If Val(QuantityTextBox.Text) > 0 Then
                            ''This Quantity is amount after calculating discount

                            dblAmount = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)

                            Dim discPer As Decimal = Nothing

                            If Val(ProductDiscountTextBox.Text) > 0 Then
                                discPer = dblAmount * Val(ProductDiscountTextBox.Text) / 100
                            End If


                            ' Total is quantity times price minus the discount percentage. For
                            ' example, 1.5 × 50.00 = 75 and 10% off gives 67.5; with no discount,
                            ' discPer stays zero.
                            dblAmount = dblAmount - discPer
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(dblAmount, 2))
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(dblAmount)


                        Else
                            ' Non-positive quantity: the total box shows the formatted zero
                            ' amount.
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(dblAmount)
                        End If

                        ' The cess box is filled only when the dashboard enables cess, the invoice
                        ' type is GST and the product row has a CessRate.
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                If Dr.Item("CessRate") IsNot DBNull.Value Then
                                    CessComboBox.Text = Val(Dr.Item("CessRate"))
                                End If
                            End If
                        End If


                        ' The tax box shows the CessRate local, which holds the tax-rate string.
                        ' Val of an empty string is 0, so a product without a rate shows a
                        ' formatted zero.
                        If TypeComboBox.SelectedItem.ToString() = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(CessRate)))
                        End If

                        ' Focus moves to the unit box and the code box is cleared ready for the
                        ' next scan. Clearing it starts no lookup, because the searches are driven
                        ' by key events, not TextChanged.
                        UomComboBox.Focus()
                        CodeTextBox.Text = ""
                        RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                        AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged

                        If ProductMRP <> String.Empty Then
                            ' Whole-number MRPs are shown without decimals: "120.00" gives Val 120
                            ' and CInt 120, so "120" is shown. "120.50" gives 120.5 against 120,
                            ' so the text stays "120.50".
                            If Val(ProductMRP) = CInt(ProductMRP) Then
                                MrpTextBox.Text = CInt(ProductMRP)
                            Else
                                MrpTextBox.Text = ProductMRP
                            End If
                        Else
                            MrpTextBox.Text = ProductMRP
                        End If

                        ' Keeps the tax-adjusted minimum sale price for later use. IsProductFilled
                        ' is set only when a product row was read.
                        _minSalePriceText = MinSalePrice
                        IsProductFilled = True
                    End If
                End Using
            End Using
        End Using

        ' Re-attached after the Using blocks, so the item-name handler is attached exactly once
        ' whether or not a row was found.
        RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
        AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged

        ' LastMrp ends up empty when no product row matched, because ProductMRP keeps its initial
        ' empty value.
        LastMrp = String.Empty
        LastMrp = ProductMRP

        ' Adds the filled line through the Add button's click handler. This runs even when no
        ' product matched, and both flags set at the start are still True at this point.
        AddButton.PerformClick()
    End Sub

End Class
