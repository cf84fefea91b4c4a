' A picker dialog that lists stock serial entries whose serial number starts with a search text,
' and passes the chosen row back to the form that opened it. On load it checks shared flags on
' other forms in a fixed order, and the first flag that is True decides which field is used as the
' search text. The grid is filled from ProductMaster joined to StockSerials, and each row's prices
' are then replaced from the serial row itself or from the product price list. Double-click or
' Enter passes grid column 5 to that caller's load method and clears its flag, and closing clears
' the first flag still set. A caller must therefore set its flag before showing the dialog, and
' only one flag should be True at a time.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class SelectItemForm
    ''' <summary>
    ''' Read once per form instance; Conn is a single connection that the price loop reuses, opening
    ''' and closing it for each row.
    ''' </summary>
    Private CONNECTION_STRING As String = BillingData.GetConnectionString()
    Private Conn As SqlCeConnection = New SqlCeConnection(CONNECTION_STRING)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SelectItemForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' Any label other than the three listed gets the header "Serial Numbers".
        Select Case Defaults.SerialLabel
            Case "Part No"
                Me.SerialNoColumn.HeaderText = "Part Numbers"
            Case "Barcode"
                Me.SerialNoColumn.HeaderText = "Barcode"
            Case "Batch No"
                Me.SerialNoColumn.HeaderText = "Batch Numbers"
            Case Else
                Me.SerialNoColumn.HeaderText = "Serial Numbers"
        End Select

        ' Only the first flag found True is used, in this order; if none is set,
        ' LoadItemAccordingToSerialSearch never runs and the grid stays empty.
        If (QuotationForm.IsSerialSelection = True) Then
            Call LoadItemAccordingToSerialSearch(QuotationForm.SerialSearchText)

        ElseIf (QuotationParticularsEditForm._isDirty = True) Then
            Call LoadItemAccordingToSerialSearch(QuotationParticularsEditForm._pendingMessage)

        ElseIf (ProformaInvoiceForm.IsSerialSearch = True) Then
            Call LoadItemAccordingToSerialSearch(ProformaInvoiceForm.SerialSearchText)

        ElseIf (ProformaParticularForm._isUpdating = True) Then
            Call LoadItemAccordingToSerialSearch(ProformaParticularForm._itemTitle)

        ElseIf (InvoiceForm2._includeCancelled = True) Then
            Call LoadItemAccordingToSerialSearch(InvoiceForm2._deliveryTerms)

        ElseIf (InvoiceParticularsEditForm._isInitialized = True) Then
            Call LoadItemAccordingToSerialSearch(InvoiceParticularsEditForm.strSenderFormName)

        ElseIf (InvoiceForm._isPaid = True) Then
            Call LoadItemAccordingToSerialSearch(InvoiceForm._invoiceDate)

        ElseIf DeliveryNoteForm._showSerialSelection = True Then
            Call LoadItemAccordingToSerialSearch(DeliveryNoteForm._serialSearchText)

        ElseIf (EditDeliveryChallanParticularsForm._hasChanges = True) Then
            Call LoadItemAccordingToSerialSearch(EditDeliveryChallanParticularsForm.purchaseqty)

        ElseIf SaleOrderForm.ShowPicker = True Then
            Call LoadItemAccordingToSerialSearch(SaleOrderForm._clientGstin)

        End If
    End Sub

    Private Sub LoadItemAccordingToSerialSearch(ByVal SearchKey As String)
        Dim SqlProductData As String = String.Empty
        ' Keeps only non-deleted serials from purchases or stock adjustment credits, with the
        ' newest Id first. The selected column order fixes the grid indices used later:
        ' MinSalePrice is column 2 and S.Id is column 5.
        SqlProductData = "SELECT P.ProductName, P.Saleprice, P.MinSalePrice, P.MRP, " &
                         "S.SerialNo, S.Id from ProductMaster AS P, StockSerials As S " &
                         "where S.Deleted = 0 and " &
                         "S.ProductId = P.Id and " &
                         "S.SerialNo like @SearchWord and " &
                         "(S.AccountType = 'PURCHASE' or " &
                         "S.AccountType = 'STOCK ADJUSTMENT CREDIT') " &
                         "Order By S.Id Desc"

        Dim dt As New DataTable

        Using sqlConnection As New System.Data.SqlServerCe.SqlCeConnection(CONNECTION_STRING)
            Using cmd As New SqlCeCommand(SqlProductData, sqlConnection)
                ' The appended % makes this a prefix match: "AB1" matches "AB100" and "AB12" but
                ' not "XAB1". An empty key matches every serial.
                cmd.Parameters.AddWithValue("@SearchWord", SearchKey & "%")
                Using da As New SqlCeDataAdapter(cmd)
                    da.Fill(dt)

                End Using
            End Using
        End Using

        ' The three price strings are cleared at the end of each loop pass, so an empty value
        ' means that no source gave a price for the current row.
        Dim SalePrice As String = String.Empty
        Dim MinSalePrice As String = String.Empty
        Dim MRP As String = String.Empty
        Dim ProductId As String = String.Empty
        Dim Idx As Integer = 0

        ' Each row's prices are read again from its own StockSerials record by Id. Idx follows the
        ' For Each position so the matching row in dt can be written back.
        For Each Row As DataRow In dt.Rows
            Conn.Open()
            Dim Sql As String = "Select ProductId, SalePrice, MinSalePrice, MRP from StockSerials WHERE Id = @Id"
            Dim SqlCE_cmd As New SqlCeCommand(Sql, Conn)
            SqlCE_cmd.Parameters.AddWithValue("Id", Row("Id"))
            Dim SqlCE_dataReader As SqlCeDataReader = SqlCE_cmd.ExecuteReader()
            ' A DBNull column leaves its variable empty, which later counts as having no price.
            If SqlCE_dataReader.Read Then
                If SqlCE_dataReader("ProductId") IsNot DBNull.Value Then
                    ProductId = SqlCE_dataReader("ProductId").ToString
                End If
                If SqlCE_dataReader("MinSalePrice") IsNot DBNull.Value Then
                    MinSalePrice = SqlCE_dataReader("MinSalePrice").ToString
                End If
                If SqlCE_dataReader("SalePrice") IsNot DBNull.Value Then
                    SalePrice = SqlCE_dataReader("SalePrice").ToString
                End If
                If SqlCE_dataReader("MRP") IsNot DBNull.Value Then
                    MRP = SqlCE_dataReader("MRP").ToString
                End If
            End If
            SqlCE_dataReader.Close()
            Conn.Close()

            ' The fallback applies only when the serial record has no sale price and the dashboard
            ' price-list option is on. Indices 0, 1 and 2 are MRP, minimum price and sale price,
            ' and all are taken only when index 2 is filled. For example, {"120","95","110"} gives
            ' MRP 120, minimum 95 and sale price 110.
            If SalePrice = String.Empty Then
                If DashboardForm.UseProductPriceList Then
                    Dim PriceList() As String = BillingData.GetProductPrices(ProductId)
                    If PriceList(2) <> String.Empty Then
                        If PriceList(0) <> String.Empty Then MRP = PriceList(0) Else MRP = String.Empty
                        If PriceList(1) <> String.Empty Then MinSalePrice = PriceList(1) Else MinSalePrice = String.Empty
                        SalePrice = PriceList(2)
                    End If
                End If
            End If

            ' When neither source gives a sale price, the row keeps the prices from ProductMaster.
            ' Otherwise, an empty minimum price or MRP is stored as DBNull, so the cell shows
            ' blank instead of an empty string.
            If SalePrice <> String.Empty Then
                If MinSalePrice = String.Empty Then dt.Rows(Idx)("MinSalePrice") = DBNull.Value Else dt.Rows(Idx)("MinSalePrice") = MinSalePrice
                dt.Rows(Idx)("SalePrice") = SalePrice
                If MRP = String.Empty Then dt.Rows(Idx)("MRP") = DBNull.Value Else dt.Rows(Idx)("MRP") = MRP
            End If
            Idx = Idx + 1
            ' Reset so the next row's fallback check starts from empty.
            SalePrice = String.Empty
            MinSalePrice = String.Empty
            MRP = String.Empty
        Next
        Idx = 0

        ' Column 2 (MinSalePrice in the query's order) is formatted with Indian number grouping.
        ItemsGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.RowTemplate.Height = 25
        ' Bound only after every row's prices are final.
        Me.ItemsGrid.DataSource = dt

        ItemsGrid.ClearSelection()
        ItemsGrid.Focus()
        ' Hidden after binding because the column exists only once the DataSource is set. Its
        ' value is still what the selection handlers read.
        Me.ItemsGrid.Columns(5).Visible = False
    End Sub

    ''' <summary>
    ''' A RowIndex of -1 (a header double-click) is ignored. For the other flags checked at load, a
    ''' double-click does nothing and the dialog stays open.
    ''' </summary>
    Private Sub ItemsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ItemsGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            If QuotationForm.IsSerialSelection Then
                QuotationForm.LoadProduct(Me.ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                QuotationForm.IsSerialSelection = False
                Me.Close()
            ElseIf ProformaInvoiceForm.IsSerialSearch Then
                ProformaInvoiceForm.LoadProductBySerial(Me.ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                ProformaInvoiceForm.IsSerialSearch = False
                Me.Close()
            ElseIf InvoiceForm2._includeCancelled Then
                InvoiceForm2.LoadStockItem(Me.ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                InvoiceForm2._includeCancelled = False
                Me.Close()
            ElseIf InvoiceForm._isPaid Then
                InvoiceForm.LoadProductDetails(Me.ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                InvoiceForm._isPaid = False
                Me.Close()

            ElseIf DeliveryNoteForm._showSerialSelection Then
                DeliveryNoteForm.LoadProduct(Me.ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                DeliveryNoteForm._showSerialSelection = False
                Me.Close()

            ElseIf SaleOrderForm.ShowPicker Then
                SaleOrderForm.LoadProductById(Me.ItemsGrid.Rows(e.RowIndex).Cells(5).Value.ToString)
                SaleOrderForm.ShowPicker = False
                Me.Close()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the double-click handler, each flag is tested on its own, and the dialog closes even
    ''' when no flag matched. Setting Handled stops the grid from moving to the next row on Enter.
    ''' </summary>
    Private Sub ItemsGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ItemsGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            If QuotationForm.IsSerialSelection Then
                QuotationForm.LoadProduct(Me.ItemsGrid.Rows(Me.ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                QuotationForm.IsSerialSelection = False
            End If

            If ProformaInvoiceForm.IsSerialSearch Then
                ProformaInvoiceForm.LoadProductBySerial(Me.ItemsGrid.Rows(Me.ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                ProformaInvoiceForm.IsSerialSearch = False
            End If

            If InvoiceForm2._includeCancelled Then
                InvoiceForm2.LoadStockItem(Me.ItemsGrid.Rows(Me.ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                InvoiceForm2._includeCancelled = False
            End If

            If InvoiceForm._isPaid Then
                InvoiceForm.LoadProductDetails(Me.ItemsGrid.Rows(Me.ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                InvoiceForm._isPaid = False
            End If

            If DeliveryNoteForm._showSerialSelection Then
                DeliveryNoteForm.LoadProduct(Me.ItemsGrid.Rows(Me.ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                DeliveryNoteForm._showSerialSelection = False
            End If

            If SaleOrderForm.ShowPicker Then
                SaleOrderForm.LoadProductById(Me.ItemsGrid.Rows(Me.ItemsGrid.CurrentCell.RowIndex).Cells(5).Value.ToString)
                SaleOrderForm.ShowPicker = False
            End If

            e.Handled = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only the first flag still True, in this order, is cleared. This also runs after a selection,
    ''' and by then the handler has already cleared the caller's own flag.
    ''' </summary>
    Private Sub SelectItemForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If (QuotationForm.IsSerialSelection = True) Then
            QuotationForm.IsSerialSelection = False
        ElseIf (QuotationParticularsEditForm._isDirty = True) Then
            QuotationParticularsEditForm._isDirty = False
        ElseIf (ProformaInvoiceForm.IsSerialSearch = True) Then
            ProformaInvoiceForm.IsSerialSearch = False
        ElseIf (ProformaParticularForm._isUpdating = True) Then
            ProformaParticularForm._isUpdating = False
        ElseIf (InvoiceForm2._includeCancelled = True) Then
            InvoiceForm2._includeCancelled = False
        ElseIf (InvoiceForm._isPaid = True) Then
            InvoiceForm._isPaid = False
        ElseIf (InvoiceParticularsEditForm._isInitialized = True) Then
            InvoiceParticularsEditForm._isInitialized = False
        ElseIf (DeliveryNoteForm._showSerialSelection = True) Then
            DeliveryNoteForm._showSerialSelection = False
        ElseIf (EditDeliveryChallanParticularsForm._hasChanges = True) Then
            EditDeliveryChallanParticularsForm._hasChanges = False
        ElseIf (SaleOrderForm.ShowPicker = True) Then
            SaleOrderForm.ShowPicker = False
        End If
    End Sub

    Private Sub SelectItemForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape cancels without a selection; the Closing handler then clears the caller's flag.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

End Class
