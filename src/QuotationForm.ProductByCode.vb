' Fills the quotation's item-entry fields from one product row looked up by code, computes the
' line total, then shows stock and price for that product. LoadProductByCode detaches the ItemBox
' suggestion filter and the unit combo's line-update handler while it writes the fields, so its
' own edits don't fire them, and reattaches both afterwards. It opens and closes sqlceConn around
' ShowItemStockAndPrice, so the connection must be closed when it is called.
Imports System.Data.SqlServerCe

Partial Public Class QuotationForm
    Inherits Form

    Private isProductLoading As Boolean
    Private allowMfgTrigger As Boolean
    ''' <summary>
    ''' Keeps the GST text of the product loaded last.
    ''' </summary>
    Private currentGst As String

    Friend Sub LoadProductByCode(ByVal productCode As String)
        ' An empty code returns before any handler is detached, so nothing needs restoring.
        If productCode = "" Then Exit Sub
        isProductLoading = True
        isItemSelected = True
        RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
        ClearItemFields()
        Dim mrpText As String = String.Empty
        Dim gstText As String = String.Empty
        Dim batchText As String = String.Empty
        Dim sGstPercentage As String = String.Empty
        Dim cessText As String = String.Empty
        Dim dealText As String = String.Empty

        ' Read for the current price category and tax type; when element 0 is empty the fields
        ' stay cleared and only the ItemBox handler is reattached.
        Dim prdArray() As String = BillingData.ReadProductRow(productCode, priceCat, CmbType.SelectedItem.ToString, "CODE")
        If prdArray(0) <> String.Empty Then
            productCode = prdArray(0)  'PRODUCT CODE
            RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            ' With ShowLogo on, the unit list is rebuilt from the primary unit and, if present,
            ' the second unit; the deal unit is applied only after stock is shown.
            If Defaults.ShowLogo = True Then
                dealText = prdArray(11)
                UnitOfMeasureCombo.DataSource = Nothing
                UnitOfMeasureCombo.Items.Clear()
                UnitOfMeasureCombo.Items.Add(prdArray(2))
                If prdArray(10) <> String.Empty Then UnitOfMeasureCombo.Items.Add(prdArray(10))
                UnitOfMeasureCombo.Text = prdArray(2)
                allowMfgTrigger = False
            Else
                UnitOfMeasureCombo.Text = prdArray(2)
                allowMfgTrigger = False
            End If

            AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            SalePriceBox.Text = prdArray(7)
            ProductDescriptionBox.Text = prdArray(4)
            TxtProdDisc.Text = prdArray(3)
            sGstPercentage = prdArray(8)
            cessText = prdArray(9)
            mrpText = prdArray(5)   'MRP
            If mrpText <> String.Empty Then
                ' Whole-number MRPs lose their decimals: "120.00" shows as "120", while "120.50"
                ' stays unchanged because Val gives 120.5 and CInt gives 120.
                If Val(mrpText) = CInt(mrpText) Then
                    MrpTextBox.Text = CStr(CInt(mrpText))
                Else
                    MrpTextBox.Text = mrpText
                End If
            Else
                MrpTextBox.Text = mrpText
            End If
            gstText = prdArray(6)   'GST
            currentGst = gstText
            ItemBox.Text = prdArray(1) 'NAME

            ' A blank quantity defaults to 1, so the total is priced for one unit.
            If Trim(QuantityBox.Text) = "" Then QuantityBox.Text = "1"
            Dim sGrossTotal As Decimal = Decimal.Zero
            ' A zero or negative quantity shows a zero total.
            If Val(QuantityBox.Text) <= 0 Then
                TxtTotalPrice.Text = AppUtilities.FormatAmount(sGrossTotal)
            Else
                ' Example: quantity 2, price 150 and discount 10 give gross 300, discount 30 and
                ' total 270.00.
                sGrossTotal = Val(QuantityBox.Text) * Val(SalePriceBox.Text)   'CALCULATING GROSS TOTAL
                Dim sTotalDiscount As Decimal = Decimal.Zero
                If Val(TxtProdDisc.Text) > 0 Then
                    sTotalDiscount = sGrossTotal * Val(TxtProdDisc.Text) / 100   'CALCULATING DISCOUNT IN PRICE
                End If
                '<CALCULATING DISCOUNTED PRICE>
                sGrossTotal = sGrossTotal - sTotalDiscount  'AFTER DISCOUNT
                TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(sGrossTotal, 2))
            End If
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If CmbType.SelectedItem.ToString = "GST" Then
                    If sGstPercentage <> String.Empty Then
                        CessCombo.Text = CStr(Val(sGstPercentage))
                    End If
                End If
            End If
            If CmbType.SelectedItem.ToString = "GST" Then
                ' An empty cess value goes through Val as 0 and is shown as a formatted zero.
                ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(Val(cessText)))
            End If
            QuantityBox.Focus()
            TxtCode.Text = ""
            sqlceConn.Open()
            ShowItemStockAndPrice(productCode, "PRODUCT MASTER", String.Empty, mrpText, gstText, Trim(UnitOfMeasureCombo.Text), "1")
            sqlceConn.Close()
            If Defaults.ShowLogo = True And dealText <> String.Empty Then
                UnitOfMeasureCombo.Text = dealText
            End If
        End If
        AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
    End Sub
End Class
