' Fills the sale invoice's item-entry fields from one ProductMaster row, then stages that item as
' the only row of itemsTable. LoadProduct reads the product and can override its prices from a
' price list. Unless the invoice type or a setting says prices exclude tax, it turns tax-inclusive
' prices into pre-tax amounts, using a lower apparel or footwear rate when the price is within a
' set limit. It then calls ShowPriceHint while its connection is still open, and then
' FillItemsTable, which calls ApplyTaxMode. The three TextChanged handlers recompute the line
' total from quantity, price and percent discount whenever one of those boxes changes.
Imports System.Data.SqlServerCe
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports BarcodeLib
Imports System.Globalization
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Text
Imports System.Management
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Linq
Imports DevExpress.XtraCharts
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports AutoUpdaterDotNET
Imports DevExpress.XtraPrinting.BarCode
Imports Newtonsoft.Json
Imports DevExpress.XtraEditors.Repository
Imports zkemkeeper
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraGrid
Imports System.Security.Cryptography
Imports Microsoft.PointOfService

Partial Public Class SaleInvoiceForm
    Inherits Form

    Private connection As SqlCeConnection
    ''' <summary>
    ''' Read only by ApplyTaxMode: on a GST invoice, 0 or 1 leads to RebuildTaxSummary and any other
    ''' value leads to RecalculateTotals.
    ''' </summary>
    Private supplyMode As Integer
    ''' <summary>
    ''' Cleared by ShowPriceHint on every product load; FillItemsTable writes it into the row
    ''' through Val, so an empty value becomes 0.
    ''' </summary>
    Private _lastPrice As String
    ''' <summary>
    ''' Copied unchanged into the staged item row by FillItemsTable.
    ''' </summary>
    Private extraInfo As String

    ''' <summary>
    ''' An empty id returns at once. Val(id) makes a non-numeric id look up Id 0, and rows flagged
    ''' InternalProduct are never matched.
    ''' </summary>
    Private Sub LoadProduct(ByVal id As String)
        If id = "" Then Exit Sub
        Dim mrp = String.Empty
        Dim minPrice = String.Empty
        Dim unitPrice = String.Empty
        ' The connection stays open until the Finally block, because ShowPriceHint runs its own
        ' query on it without opening it.
        _connection.Open()
        Dim reader As SqlCeDataReader = Nothing
        Try
        Dim csl As String = "Select ProductName, SalePrice, UoM, SaleDiscount, Description, MinSalePrice, MRP, CessRate from ProductMaster where InternalProduct = 0 and Id = @Id"
        Dim cmd1 As New SqlCeCommand(csl, _connection)
        cmd1.Parameters.AddWithValue("Id", Val(id))
        reader = cmd1.ExecuteReader
        If (reader.Read()) Then
            If Not (reader("ProductName") Is DBNull.Value) Then
                ItemLabel.Text = reader("ProductName").ToString
            End If

            If Not (reader("UoM") Is DBNull.Value) Then
                UomCombo.Text = reader("UoM").ToString
            Else
                UomCombo.Text = "" : End If

            If Not reader("MRP") Is DBNull.Value Then
                mrp = reader("MRP").ToString
            End If

            If Not (reader("MRP") Is DBNull.Value) Then
                mrp = reader("MRP").ToString
            End If

            If Not reader("MinSalePrice") Is DBNull.Value Then
                minPrice = reader("MinSalePrice").ToString
            End If

            If Not reader("SalePrice") Is DBNull.Value Then
                unitPrice = reader("SalePrice").ToString
            End If

            ' The price list wins only when it has a sale price (element 2). MRP and minimum price
            ' are then taken from it even when they are empty, which clears the values read from
            ' the table.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim prices() As String = BillingData.GetProductPrices(id)
                If Not prices(2) = String.Empty Then
                    If Not prices(0) = String.Empty Then
                        mrp = prices(0)
                    Else
                        mrp = String.Empty
                    End If

                    If Not prices(1) = String.Empty Then
                        minPrice = prices(1)
                    Else
                        minPrice = String.Empty
                    End If
                    unitPrice = prices(2)
                End If
            End If
            'filtering rate as per category 
            Dim category As String = BillingData.GetProductType(id)
            ' The category is looked up by id, but the product type is looked up by the name just
            ' shown in ItemLabel.
            Dim productType As String = BillingData.GetProductTypeByName(ItemLabel.Text)

            If Not unitPrice = String.Empty Then
                ' TypeCombo must have a selection here, or SelectedItem.ToString fails. Non GST
                ' and Bill of Supply invoices show the stored price as it is.
                If TypeCombo.SelectedItem.ToString() = "Non GST" OrElse TypeCombo.SelectedItem.ToString() = "Bill of Supply" Then
                    SalePriceBox.Text = AppUtilities.FormatAmount(Val(unitPrice))
                Else
                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                        SalePriceBox.Text = AppUtilities.FormatAmount(Val(unitPrice))
                    Else
                        Dim taxRate As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                        If productType = "Product" Then
                            ' The apparel or footwear rate replaces the product's rate only when
                            ' the tax-inclusive price is at or below the configured limit; an
                            ' empty limit turns the override off.
                            If category = "Apparel" Then
                                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                    If Convert.ToDouble(CDec(Val(unitPrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        taxRate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            ElseIf category = "Footwear" Then
                                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                    If Convert.ToDouble(CDec(Val(unitPrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        taxRate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                            End If
                        End If
                        ' Backs the tax out of an inclusive price: 118 at 18 gives rt = 1.18 and
                        ' 118 / 1.18 = 100.00. With no rate, the price is shown unchanged.
                        If Not taxRate = "" Then
                            Dim rt As Decimal = CDec(taxRate) / 100
                            rt = rt + 1
                            Dim total As Decimal = CDec(Val(unitPrice)) / rt
                            SalePriceBox.Text = AppUtilities.FormatAmount(Format(total, "0.00"))
                        Else
                            SalePriceBox.Text = AppUtilities.FormatAmount(Val(unitPrice))
                        End If
                    End If
                End If
            End If

            ' Same conversion as the sale price, but the limit is checked against the minimum
            ' price itself, so the minimum and sale prices can end up with different rates.
            If Not minPrice = String.Empty Then
                If TypeCombo.SelectedItem.ToString() = "Non GST" OrElse TypeCombo.SelectedItem.ToString() = "Bill of Supply" Then
                    minPrice = AppUtilities.FormatAmount(Val(minPrice))
                Else
                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                        minPrice = AppUtilities.FormatAmount(Val(minPrice))
                    Else
                        Dim taxRate As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                        If productType = "Product" Then
                            If category = "Apparel" Then
                                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                    If Convert.ToDouble(CDec(Val(minPrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        taxRate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            ElseIf category = "Footwear" Then
                                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                    If Convert.ToDouble(CDec(Val(minPrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        taxRate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                            End If
                        End If
                        If Not taxRate = "" Then
                            Dim rt As Decimal = CDec(taxRate) / 100
                            rt = rt + 1
                            Dim total As Decimal = CDec(Val(minPrice)) / rt
                            minPrice = AppUtilities.FormatAmount(Format(total, "0.00"))
                        Else
                            minPrice = AppUtilities.FormatAmount(Val(minPrice))
                        End If
                    End If
                End If
            End If

            If Not reader("SaleDiscount") Is DBNull.Value Then
                DiscountBox.Text = AppUtilities.FormatAmount(reader("SaleDiscount"))
            Else
                DiscountBox.Text = ""
            End If

            If Not (reader("Description") Is DBNull.Value) Then
                DescriptionBox.Text = reader("Description").ToString
            Else
                DescriptionBox.Text = ""
            End If

            ' Resetting the quantity to 1 also fires UpdateLineTotal; the block below computes the
            ' same total inline.
            QtyBox.Text = "1"

            Dim s As Decimal = 0
            If Val(QtyBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(s)
            Else
                s = Val(QtyBox.Text) * Val(SalePriceBox.Text)
                Dim disc As Decimal = 0
                If Val(DiscountBox.Text) > 0 Then
                    disc = s * Val(DiscountBox.Text) / 100
                End If
                s = s - disc
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(s, 2))
                ' This second assignment replaces the rounded value, so the box shows FormatAmount
                ' of the unrounded total.
                TotalPriceBox.Text = AppUtilities.FormatAmount(s)
            End If

            'Cess Rate
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                ' The stored cess rate is shown only on GST invoices with cess enabled; otherwise
                ' CessCombo keeps its previous text.
                If TypeCombo.SelectedItem.ToString() = "GST" Then
                    If Not (reader("CessRate") Is DBNull.Value) Then
                        CessCombo.Text = Val(reader("CessRate"))
                    End If
                End If
            End If
            SerialNoBox.Text = ""
            ' Passes the MRP as read and the minimum price after tax conversion. FillItemsTable
            ' must come after every box is filled, because it reads them back.
            ShowPriceHint(id, "PRODUCT MASTER", String.Empty, mrp, minPrice)
            FillItemsTable()
        Else
            ' When no row matches, only the serial number is cleared and the other boxes keep the
            ' previous item's values.
            SerialNoBox.Text = ""
        End If
        Finally
        If reader IsNot Nothing Then reader.Close()
        _connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the one-line stock and price hint. It needs _connection to be open already, since it
    ''' never opens or closes it.
    ''' </summary>
    Private Sub ShowPriceHint(ByVal id As String, ByVal sourceName As String, ByVal extra As String, ByVal mrp As String, ByVal minPrice As String)
        PriceInfoLabel2.Visible = False
        _lastPrice = String.Empty
        Dim query As String
        Dim reader As SqlCeDataReader
        Dim stockText As String = String.Empty
        Dim mrpText As String = mrp
        Dim minPriceText As String = minPrice
        Dim productType As String = String.Empty
        ' Unlike LoadProduct, the id is bound here as the raw string.
        query = "Select Type from ProductMaster where Id = @Id"
        Dim cmd1 As New SqlCeCommand(query, _connection)
        cmd1.Parameters.AddWithValue("Id", id)
        reader = cmd1.ExecuteReader
        If reader.Read Then
            If Not reader("Type") Is DBNull.Value Then
                productType = reader("Type").ToString
            End If
        End If
        reader.Close()
        cmd1.Dispose()
        If Not productType = String.Empty Then
            If productType = "Product" Then
                ' From here on, id is reused to accumulate the hint text.
                stockText = BillingData.GetItemStockBalance(id)
                id = String.Empty
                If Not stockText = String.Empty Then
                    Dim stock As Decimal = Val(stockText)
                    ' A whole-number stock is shown without decimals and a fractional stock with
                    ' two, using Indian digit grouping: 1234567 shows as "12,34,567" and 12.5 as
                    ' "12.50".
                    If stock = CInt(stock) Then
                        id = "In Stock : " & stock.ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        id = "In Stock : " & stock.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
                ' Each part is appended after five spaces, giving for example "In Stock : 5
                ' Min. Sale Price : ... M.R.P. : ...".
                If Not minPriceText = String.Empty Then
                    If id = String.Empty Then
                        id = "Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPriceText).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        id = id & "     Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPriceText).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
                If Not mrpText = String.Empty Then
                    If id = String.Empty Then
                        id = "M.R.P. : " & Defaults.CurrencySymbol & " " & CDec(mrpText).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        id = id & "     M.R.P. : " & Defaults.CurrencySymbol & " " & CDec(mrpText).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If
            Else
                ' Any type other than Product gets no stock or MRP, only a minimum service charge
                ' when one is given.
                id = String.Empty
                If Not minPriceText = String.Empty Then
                    id = "Min. Service Charge : " & Defaults.CurrencySymbol & " " & CDec(minPriceText).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If

            ' The label, hidden at the start, stays hidden when the type is missing or there is
            ' nothing to show.
            If Not id = String.Empty Then
                PriceInfoLabel2.Text = id
                PriceInfoLabel2.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Line total = quantity × price less a percent discount, rounded to 2 places: quantity 2,
    ''' price 50 and discount 10 give 100 − 10 = 90. A quantity of 0 or less shows 0.
    ''' </summary>
    Private Sub UpdateLineTotal(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtyBox.TextChanged

        Dim s As Decimal = 0

        If Val(QtyBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(s)
            Exit Sub
        End If

        s = Val(QtyBox.Text) * Val(SalePriceBox.Text)
        Dim disc As Decimal = 0

        If Val(DiscountBox.Text) > 0 Then
            disc = s * Val(DiscountBox.Text) / 100
        End If

        s = s - disc
        TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(s, 2))
    End Sub

    ''' <summary>
    ''' Same formula as UpdateLineTotal, run when the sale price changes, including when LoadProduct
    ''' sets it.
    ''' </summary>
    Private Sub RecomputeLineTotal(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalePriceBox.TextChanged

        Dim s As Decimal = 0

        If Val(QtyBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(s)
            Exit Sub
        End If

        s = Val(QtyBox.Text) * Val(SalePriceBox.Text)
        Dim disc As Decimal = 0

        If Val(DiscountBox.Text) > 0 Then
            disc = s * Val(DiscountBox.Text) / 100
        End If

        s = s - disc
        TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(s, 2))
    End Sub

    Private Sub OnDiscountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountBox.TextChanged
        ' Caps the discount at 100 percent. Setting Text fires this handler again with 100, which
        ' is not over the limit, and the caret moves to the end so typing can continue.
        If Val(DiscountBox.Text) > 100 Then
            DiscountBox.Text = "100"
            DiscountBox.Select(DiscountBox.Text.Length, 0)
        End If

        Dim s As Decimal = 0

        If Val(QtyBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(s)
            Exit Sub
        End If

        s = Val(QtyBox.Text) * Val(SalePriceBox.Text)
        Dim disc As Decimal = 0

        If Val(DiscountBox.Text) > 0 Then
            disc = s * Val(DiscountBox.Text) / 100
        End If

        s = s - disc
        TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(s, 2))
    End Sub

    ''' <summary>
    ''' Replaces whatever itemsTable held with a single row describing the item currently shown in
    ''' the entry boxes.
    ''' </summary>
    Private Sub FillItemsTable()
        Dim netPrice As String = String.Empty
        Dim emptyValue As String = String.Empty
        Dim itemName As String = Trim(ItemLabel.Text)
        Dim lastPrice As String = _lastPrice
        Dim cessText As String = Trim(CessCombo.Text)
        Dim GST, IGST, CESS As String
        ' Net unit price after discount: 200 at 5 percent gives 200 − 10 = 190. A blank or zero
        ' discount keeps the plain price.
        If Trim(DiscountBox.Text) = "" OrElse Val(Trim(DiscountBox.Text)) = 0 Then
            netPrice = Val(Trim(SalePriceBox.Text))
        Else
            Dim amount As Decimal = Val(Trim(SalePriceBox.Text)) * Val(Trim(DiscountBox.Text)) / 100
            amount = Val(Trim(SalePriceBox.Text)) - amount
            netPrice = Math.Round(amount, 2)
        End If
        ' The rates come back as GST, IGST and CESS in that order, looked up by the item's
        ' displayed name.
        Dim rates() As String = BillingData.GetProductTaxRatesByName(Trim(ItemLabel.Text))
        GST = rates(0) : IGST = rates(1) : CESS = rates(2)
        Dim category As String = BillingData.GetProductType(_pendingCode)

        ' Here the limit is compared with the discounted net price. When it applies, CESS gets the
        ' full special rate and GST and IGST each get half: a rate of 5 gives 2.5 each.
        If BillingData.GetProductTypeByName(ItemLabel.Text) = "Product" Then
            If category = "Apparel" Then
                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                    If Val(netPrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        CESS = My.Forms.DashboardForm.ApparelTaxRate
                        GST = System.Math.Round((Val(My.Forms.DashboardForm.ApparelTaxRate) / 2), 2)
                        IGST = GST
                    End If
                End If
            ElseIf category = "Footwear" Then
                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                    If Val(netPrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                        CESS = My.Forms.DashboardForm.FootwearTaxRate
                        GST = System.Math.Round((Val(My.Forms.DashboardForm.FootwearTaxRate) / 2), 2)
                        IGST = GST
                    End If
                End If
            End If
        End If
        itemsTable.Clear()
        ' CInt throws if _pendingCode is not numeric. The line total and sale price go through
        ' Val, so text Val cannot parse becomes 0.
        itemsTable.Rows.Add(1, CInt(_pendingCode), ItemLabel.Text, "", "1", CDec(Val(Trim(SalePriceBox.Text))), CDec(Val(Trim(TotalPriceBox.Text))), GST, IGST, CESS, Trim(DiscountBox.Text), Trim(DescriptionBox.Text), emptyValue, "", CDec(netPrice), CDec(Val(lastPrice)), extraInfo, cessText)
        ' Runs after the row is added, so whichever summary it triggers sees the new item.
        ApplyTaxMode()
    End Sub

    Private Sub ApplyTaxMode()
        ' Non GST and Bill of Supply invoices disable and clear the cess and recalculate totals.
        ' Any type other than these and GST changes nothing here.
        If TypeCombo.SelectedItem.ToString() = "Non GST" OrElse TypeCombo.SelectedItem.ToString = "Bill of Supply" Then
            CessCombo.Enabled = False : CessCombo.Text = ""
            RecalculateTotals()
        End If
        If TypeCombo.SelectedItem.ToString() = "GST" Then
            ' Only supplyMode 0 or 1 rebuilds the GST summary, and cess becomes editable only when
            ' the dashboard enables it; any other supplyMode falls back to RecalculateTotals.
            If supplyMode = 1 OrElse supplyMode = 0 Then
                If My.Forms.DashboardForm.GstCessEnabled = True Then
                    CessCombo.Enabled = True
                End If
                RebuildTaxSummary()
            Else
                RecalculateTotals()
            End If
        End If
    End Sub
End Class
