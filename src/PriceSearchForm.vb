' Looks up products whose code or name contains a term handed over by the dashboard form, and
' shows their prices and stock in a grid. Loading the form starts a background worker that fills
' the shared table dtPriceSearchItem and adds a stock balance to each row. The completion handler
' then binds that table to the grid. While the worker is running, closing the form is held back
' and replayed once the worker finishes. Hovering over a row can pop up the product's stored
' image, read from the database on each mouse move.
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.ComponentModel

Public Class PriceSearchForm
    Dim StringConnection As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by the hover-image lookup, which opens and closes it on every
    ''' mouse move.
    ''' </summary>
    Dim cn As New SqlCeConnection(StringConnection)
    ''' <summary>
    ''' Set by FormClosing when a search is still running, so the completion handler closes the form
    ''' instead of binding results.
    ''' </summary>
    Dim AllowClose As Boolean = False 'Used for Canceling thread If already in databaseprocess
    ''' <summary>
    ''' Replaced with a new table by each search run, and read later by the completion and
    ''' formatting handlers.
    ''' </summary>
    Dim dtPriceSearchItem As New DataTable
    Dim StrPriceSearch As String = String.Empty

    Private Sub frmpricesearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The form only searches when the dashboard has marked the request as a dashboard search
        ' and given a non-empty term; otherwise it closes at once.
        If My.Forms.DashboardForm.DocumentType = "Dashboard Search" Then
            ' Both dashboard values are cleared after reading, so a later open of this form does
            ' not reuse a stale request.
            My.Forms.DashboardForm.DocumentType = String.Empty
            If Not My.Forms.DashboardForm.DocumentNumber = "" Then
                StrPriceSearch = My.Forms.DashboardForm.DocumentNumber
                My.Forms.DashboardForm.DocumentNumber = String.Empty
                PriceSearchBind()
            Else
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub PriceSearch(ByVal sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim StrInvoice As String = String.Empty
        ' Runs on the worker thread, and the text is bound as a parameter. For example, the term
        ' "rice" becomes "%rice%" and matches any code or name containing it. Only rows not marked
        ' deleted are returned.
        StrInvoice = "Select ProductName, SalePrice, MinSalePrice, MRP, Id from ProductMaster where (ProductCode like @Keyword or ProductName like @Keyword) and Deleted = 0 Order By Id Asc"
        Using CnInvoice As New SqlCeConnection(StringConnection)
            Using CmdInvoice As New SqlCeCommand(StrInvoice, CnInvoice)
                CmdInvoice.Parameters.AddWithValue("@Keyword", "%" & StrPriceSearch & "%")
                Using DaInvoice As New SqlCeDataAdapter(CmdInvoice)
                    dtPriceSearchItem = New DataTable
                    DaInvoice.Fill(dtPriceSearchItem)
                End Using
            End Using
        End Using
        ' Balance is not a database column; it is added after Fill and set row by row below.
        dtPriceSearchItem.Columns.Add("Balance", GetType(Decimal))
        Dim GetTotalStock As Decimal = 0
        Dim GetCount As Integer = 0
        ' GetCount follows the loop's row position, so Rows(GetCount) is the same row as dr.
        For Each dr As DataRow In dtPriceSearchItem.Rows
            GetTotalStock = BillingData.GetItemStockBalance(dr("Id").ToString)
            dtPriceSearchItem.Rows(GetCount)("Balance") = AppUtilities.FormatAmount(GetTotalStock)
            If My.Forms.DashboardForm.UseProductPriceList Then
                Dim GetArrayName As String() = BillingData.GetProductPrices(dr("Id").ToString)
                ' A price-list override applies only when its sale price (index 2) is non-empty.
                ' An empty MRP (index 0) or minimum price (index 1) keeps the ProductMaster value.
                If Not GetArrayName(2) = String.Empty Then
                    If Not GetArrayName(0) = String.Empty Then
                        dtPriceSearchItem.Rows(GetCount)("MRP") = GetArrayName(0)
                    End If
                    If Not GetArrayName(1) = String.Empty Then
                        dtPriceSearchItem.Rows(GetCount)("MinSalePrice") = GetArrayName(1)
                    End If
                    dtPriceSearchItem.Rows(GetCount)("SalePrice") = GetArrayName(2)
                End If
            End If
            GetCount = GetCount + 1
        Next
        GetCount = 0
    End Sub

    Private Sub PriceSearchBackgroundCmplte(ByVal sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' Replays a close that was deferred while the worker ran. FormClosing runs again, and
        ' since the worker is no longer busy the close goes ahead.
        If AllowClose Then
            Me.Close()
            AllowClose = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' On a worker exception the grid stays hidden and the old results are not rebound.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Not dtPriceSearchItem.Rows.Count > 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If
        ' Columns 1 to 3 get Indian-English number formatting.
        ResultsGrid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(3).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.RowTemplate.Height = 30
        ResultsGrid.DataSource = dtPriceSearchItem
        ResultsGrid.ClearSelection()
        ' Column 5 stays hidden, but the hover handler still reads its value as the product Id.
        ResultsGrid.Columns(5).Visible = False
    End Sub

    Private Sub PriceSearchBind()
        ' A second search is refused while one runs, because BackgroundWorker cannot start twice.
        If Not SearchWorker.IsBusy = True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' The grid is bound to a copy and hidden, so it stops showing the table while the
            ' worker builds a new one.
            ResultsGrid.DataSource = dtPriceSearchItem.Copy()
            ResultsGrid.Visible = False
            SearchWorker.RunWorkerAsync() 'Starts the Background work asynchronously
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub frmpricesearch_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape hands focus back to the dashboard before closing.
        If e.KeyCode = Keys.Escape Then
            My.Forms.DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub ResultsGrid_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellMouseLeave
        ItemImage.Visible = False
    End Sub

    Private Sub ResultsGrid_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles ResultsGrid.CellMouseMove
        If My.Forms.DashboardForm.ShowItemImage Then
            If e.RowIndex >= 0 Then
                ' Places the picture near the cursor relative to the form's top-left corner. The 5
                ' and 23 offsets are fixed pixel shifts.
                Dim i As Integer = MousePosition.X - Me.Location.X - 5
                Dim j As Integer = MousePosition.Y - Me.Location.Y - 23
                Dim poimage As New Point(i, j)
                Dim StrGetimg As String = String.Empty
                StrGetimg = "Select ItemImage, ItemImageAvail from ProductMaster where Id = @Id"
                cn.Open()
                Dim CmdGetImg As New SqlCeCommand(StrGetimg, cn)
                ' The Id comes from grid column 5 of the hovered row.
                CmdGetImg.Parameters.AddWithValue("Id", ResultsGrid.Rows(e.RowIndex).Cells(5).Value.ToString())
                Dim drgetimg As SqlCeDataReader = CmdGetImg.ExecuteReader
                If drgetimg.Read() Then
                    If My.Forms.DashboardForm.ShowItemImage Then
                        If Not drgetimg("ItemImageAvail") Is DBNull.Value Then
                            ' An image is shown only when the availability flag is true and the
                            ' stored bytes are non-null; otherwise any previous picture stays as
                            ' it was.
                            If CBool(drgetimg("ItemImageAvail")) Then
                                If Not drgetimg("ItemImage") Is DBNull.Value Then
                                    Dim bytes As Byte() = CType(drgetimg("ItemImage"), Byte())
                                    If Not bytes Is Nothing Then
                                        Using mstream As New MemoryStream(bytes, 0, bytes.Length)
                                            mstream.Write(bytes, 0, bytes.Length)
                                            Dim bmp As New Bitmap(Image.FromStream(mstream, True))
                                            ItemImage.BackgroundImage = bmp
                                            ItemImage.BackgroundImageLayout = ImageLayout.Stretch
                                            ItemImage.Location = poimage
                                            ItemImage.Visible = True
                                        End Using
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Reader and connection are closed here on the normal path; they are not inside
                ' Using blocks.
                drgetimg.Close()
                cn.Close()
            End If
        End If
    End Sub


    Private Sub ResultsGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        Dim GetStockBalance As String = String.Empty
        If e.RowIndex >= 0 Then
            ' Stops rows beyond the table's count from indexing past the view.
            If e.RowIndex <= dtPriceSearchItem.Rows.Count - 1 Then
                GetStockBalance = dtPriceSearchItem.DefaultView.Item(e.RowIndex).Item("Balance").ToString
                ' Column 4 is coloured by stock: a negative balance (for example -2.00) is red,
                ' and zero or positive is green.
                If CDec(GetStockBalance) < 0 Then
                    ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
                Else
                    ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Green
                End If
            End If
        End If
    End Sub

    Private Sub frmpricesearch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close during a search is cancelled and the form disabled. The real close happens in
        ' the completion handler through AllowClose.
        If SearchWorker.IsBusy = True Then
            AllowClose = True
            If SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
