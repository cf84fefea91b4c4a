' Builds a profit report for the sold lines handed to the form in _resultTable. When the form is
' shown, LoadData starts SearchWorker. Its DoWork loads purchase lines, outgoing stock quantities
' and product master prices into form-level tables, then costs each sold line through
' ComputePurchaseCost. ComputePurchaseCost reads only those tables, so DoWork must fill them
' before it is called. RunWorkerCompleted binds dt_Result to the grid and writes the amount, COGS
' and profit or loss totals. A close requested while the worker runs is held back until the
' completion handler closes the form again.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class ProfitabilityForm
    Dim sq As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Every adapter in DoWork uses this one connection; Fill opens a closed connection and closes
    ''' it again afterwards.
    ''' </summary>
    Dim conn As New SqlCeConnection(sq)
    ''' <summary>
    ''' Set when the form is closed while SearchWorker runs, so that RunWorkerCompleted closes the
    ''' form instead of showing results.
    ''' </summary>
    Dim closeallprocess As Boolean = False

#Region "Declare Variables"
    Dim dt_Result As New DataTable
    Dim dt_SaleData As New DataTable
    Dim dt_ProductPurchaseData As New DataTable
    Dim dt_ManufactureData As New DataTable
    Dim dt_ItemsData As New DataTable
    Dim dt_CategoryData As New DataTable
    Dim dt_StockTrackerData As New DataTable
    Dim dt_DeletedData As New DataTable
    Dim IsActivated As Boolean = False

    Friend _itemFilter As String = String.Empty
    Friend _categoryFilter As String = String.Empty
    ''' <summary>
    ''' DoWork reads Id, ItemId, ItemName, Qty and TotalPrice from each row of this table, so it
    ''' must have those columns before LoadData runs.
    ''' </summary>
    Friend _resultTable As New DataTable

    Dim swhereby As String = String.Empty 'use to filter data
    Dim fdate As Date 'use to filter data
    Dim tdate As Date 'use to filter data
    Dim sfilter As String = String.Empty 'use to filter data
    Dim sfilterx As String = String.Empty ' use to filter data
    Dim InventoryType As String = My.Forms.DashboardForm.CostingType 'use to filter data
    Dim sworkerstep As String = String.Empty

    Dim GroupKeys As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Dim sgroupbykeyname As String = String.Empty
    Dim sgroupbyid As String = String.Empty
#End Region

    Private Sub FrmReports_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        DataGridView.AutoGenerateColumns = False
        Me.DataGridView.RowTemplate.Height = 35
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        DataGridView.Visible = False

        ' Load runs before Shown starts the worker, so both tables have their columns before
        ' DoWork adds rows by position.
        Columns_DT_Result()
        Columns_PP_Result()
        AmountLabel.Text = "Total Amount : " + Defaults.CurrencySymbol + " 0.00"
        CogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " 0.00"
        TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " 0.00"
    End Sub

    ''' <summary>
    ''' Starting from Shown means the form and its wait label are already on screen when the work
    ''' begins.
    ''' </summary>
    Private Sub Forms_shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        LoadData()
    End Sub

    ''' <summary>
    ''' DoWork adds rows by position, so the order here must match its Rows.Add call. Amount, COGS
    ''' and Margin are Decimal so that Compute("SUM(...)") and the margin colouring can work on
    ''' them.
    ''' </summary>
    Private Sub Columns_DT_Result()
        dt_Result.Columns.Add("Id", GetType(String))
        dt_Result.Columns.Add("ItemId", GetType(String))
        dt_Result.Columns.Add("ItemName", GetType(String))
        dt_Result.Columns.Add("Qty", GetType(String))
        dt_Result.Columns.Add("Amount", GetType(Decimal))
        dt_Result.Columns.Add("COGS", GetType(Decimal))
        dt_Result.Columns.Add("Margin", GetType(Decimal))
    End Sub

    Private Sub Columns_PP_Result()
        dt_ProductPurchaseData.Columns.Add("ProductId", GetType(String))
        dt_ProductPurchaseData.Columns.Add("PurchasePrice", GetType(Decimal))
        dt_ProductPurchaseData.Columns.Add("Qty", GetType(Decimal))
        dt_ProductPurchaseData.Columns.Add("IGSTRate", GetType(String))
        ' Kept as Decimal so that sorting by it in ComputePurchaseCost is numeric, giving the
        ' first-in order.
        dt_ProductPurchaseData.Columns.Add("StockTrackerId", GetType(Decimal))
    End Sub

    Private Sub DataGridView_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridView.RowPrePaint
        ' Writes a 1-based row number into the first cell, so row index 0 shows 1. The check stops
        ' a value that is already correct from being written again on each repaint.
        If e.RowIndex >= 0 AndAlso Not Equals(DataGridView.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(DataGridView.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DataGridView.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        End If
    End Sub

    Private Sub FrmReports_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub FrmReports_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The close is cancelled and the form disabled while work is pending; the completion
        ' handler sees closeallprocess and calls Close again once IsBusy is false.
        If SearchWorker.IsBusy Then
            closeallprocess = True
            ' Notify the worker thread that a cancel has been requested.
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()

                ' Keep the form open until the background work has finished;
                ' the completion handler closes it again.
                e.Cancel = True
                ' Disable the form.
                Me.Enabled = False

            End If
        End If
    End Sub

    Private Sub LoadData()
        If SearchWorker.IsBusy <> True Then
            ' Start the asynchronous operation.
            WaitLabel.Text = "Please wait......preparing"
            WaitLabel.Visible = True
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' The grid gets a copy, so it is not bound to dt_Result while the worker thread clears
            ' and refills it.
            DataGridView.DataSource = dt_Result.Copy
            DataGridView.Visible = False
            sfilterx = "ALL"
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Prices each line of the handed document table at its purchase cost, first in, first out,
    ''' after every quantity already taken out of stock, and fills dt_Result with its amount, COGS
    ''' and margin.
    ''' </summary>
    Private Sub SearchWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        sworkerstep = "STEP 1"
        ' Clear keeps the columns from Columns_PP_Result and drops rows from any earlier run.
        dt_ProductPurchaseData.Clear()
        Dim purchases As New DataTable
        Using adapter As New SqlCeDataAdapter(New SqlCeCommand("Select P.ProductId, P.PurchasePrice, P.Qty, P.IGSTRate, P.PriceBeforeDiscount, P.Discount, PP.StockTrackerId from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0", conn))
            adapter.Fill(purchases)
        End Using
        For Each rw As DataRow In purchases.Rows
            ' A discount is a percentage of the price before discount: 200 less 10 % costs 180.
            Dim price As Decimal = Val(rw("PurchasePrice").ToString())
            ' Without a price before discount, PurchasePrice is used as it is; otherwise the
            ' discounted price is rounded to two decimals.
            If rw("PriceBeforeDiscount") IsNot DBNull.Value Then
                price = Math.Round(Val(rw("PriceBeforeDiscount")) - Val(rw("PriceBeforeDiscount")) * Val(rw("Discount").ToString()) / 100, 2)
            End If
            ' Values go in by position, matching Columns_PP_Result.
            dt_ProductPurchaseData.Rows.Add(rw("ProductId").ToString(), price, Val(rw("Qty").ToString()), rw("IGSTRate").ToString(), Val(rw("StockTrackerId").ToString()))
        Next
        SearchWorker.ReportProgress(50)
        sworkerstep = "STEP 2"
        dt_DeletedData = New DataTable
        ' StockTrackerId is converted to INT so it compares numerically with the StockTrackerId
        ' argument of ComputePurchaseCost.
        Using adapter As New SqlCeDataAdapter(New SqlCeCommand("Select ItemId, DrQty, CONVERT(INT, StockTrackerId) as StockTrackerId from ItemRegister WHERE Not DrQty IS NULL and Deleted = 0", conn))
            adapter.Fill(dt_DeletedData)
        End Using
        dt_StockTrackerData = New DataTable
        ' ProductMaster prices are the fallback rates when purchases do not cover a quantity.
        Using adapter As New SqlCeDataAdapter(New SqlCeCommand("Select Id, PurchasePrice, Deleted from ProductMaster", conn))
            adapter.Fill(dt_StockTrackerData)
        End Using
        sworkerstep = "FINAL"
        dt_Result.Clear()
        For Each rw As DataRow In _resultTable.Rows
            ' The document is not in stock yet, so every quantity taken out so far comes before it.
            Dim amount As Decimal = Val(rw("TotalPrice").ToString())
            ' Integer.MaxValue makes the StockTrackerId test in ComputePurchaseCost true for every
            ' register row.
            Dim cogs As Decimal = Math.Round(ComputePurchaseCost(rw("ItemId").ToString(), Val(rw("Qty").ToString()), Integer.MaxValue), 2)
            dt_Result.Rows.Add(rw("Id").ToString(), rw("ItemId").ToString(), rw("ItemName").ToString(), rw("Qty").ToString(), amount, cogs, amount - cogs)
        Next
        SearchWorker.ReportProgress(100)
    End Sub

    Private Sub SearchWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles SearchWorker.ProgressChanged
        Select Case sworkerstep
            Case "STEP 1"
                WaitLabel.Text = "Preparing data......" & e.ProgressPercentage & "% complete"
            Case "STEP 2"
                WaitLabel.Text = "Analyzing data......please wait"
            Case "FINAL"
                WaitLabel.Text = "Processing data......" & e.ProgressPercentage & "% complete"
        End Select
    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        If closeallprocess Then
            Me.Close()
            closeallprocess = False
            Exit Sub
        End If

        WaitLabel.Visible = False
        LoadingImage.Visible = False

        ' With no rows, the three totals return to zero.
        If dt_Result.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            DataGridView.Visible = False
            AmountLabel.Text = "Total Amount : " + Defaults.CurrencySymbol + " 0.00"
            TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " 0.00"
            CogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " 0.00"
        Else
            NoRecordsImage.Visible = False
            DataGridView.Visible = True
            Dim totalamount As Decimal = 0
            Dim totalcogs As Decimal = 0
            Dim totaldiff As Decimal = 0
            ' Compute returns DBNull when there is nothing to sum; the "0" fallback is then
            ' converted by CDec.
            totalamount = CDec(IIf(IsDBNull(dt_Result.Compute("SUM(Amount)", "")), "0", dt_Result.Compute("SUM(Amount)", "")))
            AmountLabel.Text = "Total Amount : " + Defaults.CurrencySymbol + " " & totalamount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            totalcogs = CDec(IIf(IsDBNull(dt_Result.Compute("SUM(COGS)", "")), "0", dt_Result.Compute("SUM(COGS)", "")))
            CogsLabel.Text = "Total COGS : " + Defaults.CurrencySymbol + " " & totalcogs.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            totaldiff = (totalamount - totalcogs)
            Dim totaldiffpercent As Decimal = 0
            ' Profit is shown as a percentage of COGS: amount 1200 and COGS 1000 give 200 and
            ' 20.00 %.
            If totaldiff = 0 Then
                TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " " & totaldiff.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " (" & totaldiffpercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " %)"
            End If
            If totaldiff > 0 Then
                If totalcogs = 0 Then
                    totaldiffpercent = totaldiff
                Else
                    totaldiffpercent = totaldiff / totalcogs
                End If
                totaldiffpercent = totaldiffpercent * 100
                TotalLabel.Text = "Profit : " + Defaults.CurrencySymbol + " " & totaldiff.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " (" & totaldiffpercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " %)"
            End If
            ' The label keeps the negative amount but shows a positive percentage: amount 800 and
            ' COGS 1000 give -200.00 and 20.00 %.
            If totaldiff < 0 Then
                If totalcogs = 0 Then
                    totaldiffpercent = totaldiff * -1
                Else
                    totaldiffpercent = totaldiff * -1
                    totaldiffpercent = totaldiffpercent / totalcogs
                End If
                totaldiffpercent = totaldiffpercent * 100
                TotalLabel.Text = "Loss : " + Defaults.CurrencySymbol + " " & totaldiff.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " (" & totaldiffpercent.ToString("N2", CultureInfo.GetCultureInfo("en-IN")) & " %)"
            End If

        End If
        ' Using en-IN groups digits in lakhs, so 1234567.5 shows as 12,34,567.50.
        DataGridView.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DataGridView.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' The worker has finished, so the live table can now be bound.
        DataGridView.DataSource = dt_Result
        DataGridView.ClearSelection()
        DataGridView.PerformLayout()
    End Sub

    ''' <summary>
    ''' Returns the total purchase cost of qty units of productid. It uses the purchase lines in
    ''' dt_ProductPurchaseData, after removing the quantity already taken out in dt_DeletedData
    ''' before StockTrackerId. Any quantity left uncovered is priced at the last remaining purchase
    ''' rate, or failing that at the ProductMaster price. A qty of 0 returns 0 whenever a purchase
    ''' line or an active ProductMaster row exists.
    ''' </summary>
    Public Function ComputePurchaseCost(productid As String, qty As Decimal, StockTrackerId As Integer) As Decimal
        Dim totalprice As Decimal = 0D
        Dim pp As Decimal = 0D
        Dim ppqty As Decimal = qty
        Dim lastqty As Decimal = qty
        Dim inventorydrqty As Decimal = 0D
        Dim addedrows As DataRow()
        Dim openingstockrowsDR As DataRow()
        Dim dt_AddedData As DataTable
        Dim rowindex As Integer
        Dim pprateleft As String
        Dim pprateselected As Decimal
        Dim deletedtotalsoldsatrate As Decimal
        Dim ppstockrows As DataRow()
        Dim ppstockrow As DataRow()
        Dim deletedstockrows As DataRow()

        ' Sorting by StockTrackerId ascending puts the oldest purchases first, and that order is
        ' what the two loops below consume.
        addedrows = dt_ProductPurchaseData.Select("ProductId='" & productid & "'", "StockTrackerId ASC")
        openingstockrowsDR = dt_DeletedData.Select("ItemId='" & productid & "'", "")
        If openingstockrowsDR.Length > 0 Then
            'Quantity already taken out before this stock entry
            For Each ddrow As DataRow In openingstockrowsDR.CopyToDataTable().Rows
                ' Only register rows with a lower tracker id count as taken out before this point.
                If Val(ddrow.Item("StockTrackerId")) < StockTrackerId Then
                    inventorydrqty = inventorydrqty + Val(ddrow.Item("DrQty"))
                End If
            Next
        End If

        If addedrows.Length <= 0 Then
            GoTo NoPPFound
        End If

        dt_AddedData = addedrows.CopyToDataTable()
        rowindex = 0
        'Reduce the purchases by the quantity already taken out
        For Each adrow As DataRow In dt_AddedData.Rows
            If inventorydrqty >= Val(adrow.Item("Qty")) Then
                inventorydrqty = CDec(inventorydrqty - Val(adrow.Item("Qty")))
                ' Delete only marks the row, so the enumeration goes on and rowindex still matches
                ' the row's position until AcceptChanges.
                adrow.Delete()
            Else
                dt_AddedData.Rows(rowindex).Item("Qty") = Val(adrow.Item("Qty")) - inventorydrqty
                Exit For
            End If
            rowindex = rowindex + 1
        Next
        ' Removes the rows marked deleted, leaving only the purchases that still have stock.
        dt_AddedData.AcceptChanges()

        'Take the sold quantity from the remaining purchases, oldest first
        For Each pprow As DataRow In dt_AddedData.Rows
            lastqty = ppqty
            ppqty = CDec(ppqty - Val(pprow.Item("Qty")))
            ' lastqty holds the part of the sale still uncovered before this row, so only that
            ' part is priced at this row's rate.
            If ppqty <= 0 Then
                pp = CDec(Val(pprow.Item("PurchasePrice").ToString()))
                totalprice = totalprice + (pp * lastqty)
                Exit For
            End If
            pp = CDec(pprow.Item("PurchasePrice"))
            totalprice = CDec(totalprice + (pp * Val(pprow.Item("Qty"))))
        Next

        ' Zero or less means the purchases covered the whole quantity.
        If ppqty <= 0 Then
            GoTo BalChk
        End If

        'Quantity still left: price it at the latest purchase rate
        pprateleft = String.Empty
        ' Empty when every purchase was used up by earlier outgoing stock; the ProductMaster price
        ' is then used instead.
        If dt_AddedData.Rows.Count > 0 Then
            pprateleft = CStr(Convert.ToDecimal(dt_AddedData.Rows(dt_AddedData.Rows.Count - 1).Item("PurchasePrice")))
        End If
        ' Id is compared without quotes, so productid must be numeric here; the highest Id comes
        ' first.
        ppstockrows = dt_StockTrackerData.Select("Deleted = 0 and Id=" & productid, "ID DESC")

        If ppstockrows.Length <= 0 Then
            GoTo DeletedStock
        End If

        If pprateleft = String.Empty Then
            pp = CDec(Val(ppstockrows(0).Item("PurchasePrice").ToString()))
        Else
            pp = CDec(Val(pprateleft))
        End If
        ' In the example, the 2 remaining units add 2 × 60 = 120, giving 600.
        pprateselected = pp * ppqty
        totalprice = totalprice + pprateselected
        GoTo BalChk

' Reached when the product has no active ProductMaster row; rates come from deleted rows instead.
DeletedStock:
        deletedstockrows = dt_StockTrackerData.Select("Deleted = 1 and Id=" & productid, "ID Desc")
        If pprateleft = String.Empty Then
            pp = CDec(Val(deletedstockrows(0).Item("PurchasePrice").ToString()))
        Else
            pp = CDec(Val(pprateleft))
        End If
        deletedtotalsoldsatrate = pp * ppqty
        totalprice = totalprice + deletedtotalsoldsatrate
        GoTo BalChk

' Reached when the product has no purchase lines at all, so the whole qty is priced at one
' ProductMaster rate.
NoPPFound:
        'No purchases listed, take the latest rate from the stock tracker
        ppstockrow = dt_StockTrackerData.Select("Deleted = 0 and Id=" & productid, "ID Desc")
        If ppstockrow.Length > 0 Then
            pp = CDec(Val(ppstockrow(0).Item("PurchasePrice").ToString()))
            totalprice = pp * qty
        Else
            deletedstockrows = dt_StockTrackerData.Select("Deleted = 1 and Id=" & productid, "ID Desc")
            pp = CDec(Val(deletedstockrows(0).Item("PurchasePrice").ToString()))
            totalprice = pp * qty
        End If

BalChk:
        Return totalprice
    End Function

    ''' <summary>
    ''' Margin is read through DefaultView by row index, so the colour follows the grid's row order.
    ''' The grid's sixth column is green for a zero or positive margin and red for a negative one.
    ''' </summary>
    Private Sub DataGridView_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView.CellFormatting
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt_Result.Rows.Count - 1 Then
            If Val(dt_Result.DefaultView(e.RowIndex).Item("Margin").ToString()) >= 0 Then
                Me.DataGridView.Rows(e.RowIndex).Cells(5).Style.ForeColor = System.Drawing.Color.Green
            Else
                Me.DataGridView.Rows(e.RowIndex).Cells(5).Style.ForeColor = System.Drawing.Color.Red
            End If
        End If
    End Sub
End Class
