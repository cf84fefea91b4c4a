' Shows two lists, quick-sale products and services, read from the local SQL Server Compact
' database, each in its own grid that the top buttons switch between. Each list loads on its own
' BackgroundWorker. The DoWork handler fills a form-level DataTable off the UI thread, and the
' RunWorkerCompleted handler binds that table, hides the Id column and shows or hides the shared
' empty-list image. The ScreenLoad flags make each worker get its handlers attached only on its
' first load. Double-clicking a row passes that row's Id to the dashboard and opens the sale
' invoice form.
Imports System.Data.SqlServerCe

Public Class QuickSaleForm
    Dim ConnectionStringPOS As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Separate workers let the product and service loads run independently, each guarded by its
    ''' own IsBusy check.
    ''' </summary>
    Dim bw As New System.ComponentModel.BackgroundWorker
    Dim bwService As New System.ComponentModel.BackgroundWorker
    Dim dtProduct As DataTable
    Dim dtService As DataTable
    Dim objtype As String = "Product"
    ''' <summary>
    ''' Stays True until the first product load completes, so BindProducts attaches the worker
    ''' handlers only once; attaching them on every call would run the query and the binding once
    ''' per attached copy.
    ''' </summary>
    Dim ScreenLoadProduct As Boolean = True
    Dim ScreenLoadService As Boolean = True
    ''' <summary>
    ''' Products are the first view shown, matching the initial value of objtype.
    ''' </summary>
    Private Sub frmviewquicksale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BindProducts()
    End Sub
    ''' <summary>
    ''' Swaps the button colours so the active tab is light and the other blue, shows only the
    ''' product grid and reloads it from the database on every click.
    ''' </summary>
    Private Sub ProductButton_Click(sender As Object, e As EventArgs) Handles ProductButton.Click
        ProductButton.ForeColor = Color.Black
        ProductButton.BackColor = Color.WhiteSmoke
        ServiceButton.ForeColor = Color.White
        ServiceButton.BackColor = Color.FromArgb(38, 122, 232)
        objtype = "Product"
        ServiceGrid.Visible = False
        ProductGrid.Visible = True
        BindProducts()
    End Sub
    Private Sub btnservice_Click(sender As Object, e As EventArgs) Handles ServiceButton.Click
        ServiceButton.ForeColor = Color.Black
        ServiceButton.BackColor = Color.WhiteSmoke
        ProductButton.ForeColor = Color.White
        ProductButton.BackColor = Color.FromArgb(38, 122, 232)
        objtype = "Service"
        ProductGrid.Visible = False
        ServiceGrid.Visible = True
        BindService()
    End Sub

    Private Sub BindProducts()
        ' A click while a load is still running is ignored rather than starting a second run,
        ' which RunWorkerAsync would reject with an exception.
        If bw.IsBusy <> True Then
            If ScreenLoadProduct = True Then
                AddHandler bw.DoWork, AddressOf bw_DoWork
                AddHandler bw.RunWorkerCompleted, AddressOf bw_RunWorkerCompleted
            End If
            bw.WorkerSupportsCancellation = True
            bw.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread, so it touches only the database and the dtProduct field, never
    ''' the controls.
    ''' </summary>
    Private Sub bw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim DtCheck As New DataTable
        Using ConnectionPOS As New SqlCeConnection(ConnectionStringPOS)
            ' Returns only rows that are not deleted and are flagged for quick sale, highest Id
            ' first; ProductName comes first so Id lands in column 1.
            Using Cmd As New SqlCeCommand("SELECT ProductName, Id from ProductMaster WHERE Deleted = 0 and QuickSale = 1 Order By Id Desc", ConnectionPOS)
                Using sda As New SqlCeDataAdapter(Cmd)
                    ' A fresh table on each run replaces the previous result instead of appending
                    ' to it.
                    dtProduct = New DataTable()
                    sda.Fill(dtProduct)
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Raised back on the UI thread after DoWork finishes, so it may update the grid and the image.
    ''' </summary>
    Private Sub bw_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' NoRecordsImage is shared with the service list, so whichever load finishes last decides
        ' its visibility.
        If dtProduct.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
        Else
            NoRecordsImage.Visible = True
        End If
        ProductGrid.RowTemplate.Height = 40
        ProductGrid.DataSource = dtProduct
        ' Index 1 is the Id column from the query; it stays in each row for the double-click
        ' handler but is hidden from view.
        ProductGrid.Columns(1).Visible = False
        ' Marks the handlers as attached, so later BindProducts calls reuse them.
        ScreenLoadProduct = False
        ProductGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Clears the selection the grid makes when data is bound, so no row starts highlighted.
    ''' </summary>
    Private Sub DataGridViewProduct_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ProductGrid.DataBindingComplete
        ProductGrid.ClearSelection()
    End Sub

    Private Sub DataGridViewProduct_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ProductGrid.CellDoubleClick
        ' Opens the invoice only when it is not already showing, so a second double-click does not
        ' reopen it over an open invoice.
        If ProductGrid.CurrentCell.RowIndex >= 0 AndAlso My.Forms.SaleInvoiceForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Quick Sale"
            ' The hidden Id is passed to the dashboard as DocumentNumber, and CallerForm is set
            ' with it; both are set before Show so they are in place when the invoice form opens.
            My.Forms.DashboardForm.DocumentNumber = ProductGrid.Rows(ProductGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
            My.Forms.SaleInvoiceForm.Show(My.Forms.DashboardForm)
        End If
    End Sub
    ''' <summary>
    ''' Highlights the hovered row and shows a hand cursor; the header row, index -1, is skipped.
    ''' </summary>
    Private Sub DataGridViewProduct_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ProductGrid.CellMouseEnter
        If e.RowIndex > -1 Then
            ProductGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.WhiteSmoke
            ProductGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            ProductGrid.Cursor = Cursors.Hand
        End If
    End Sub

    ''' <summary>
    ''' Restores the dark row style; because the event fires per cell, moving along a row runs leave
    ''' and then enter again.
    ''' </summary>
    Private Sub DataGridViewProduct_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ProductGrid.CellMouseLeave
        If e.RowIndex > -1 Then
            ProductGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            ProductGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            ProductGrid.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as BindProducts with its own worker and flag, so a product load and
    ''' a service load can run at the same time.
    ''' </summary>
    Private Sub BindService()
        If bwService.IsBusy <> True Then
            If ScreenLoadService = True Then
                AddHandler bwService.DoWork, AddressOf bwS_DoWork
                AddHandler bwService.RunWorkerCompleted, AddressOf bwS_RunWorkerCompleted
            End If
            bwService.WorkerSupportsCancellation = True
            bwService.RunWorkerAsync()
        End If
    End Sub
    Private Sub bwS_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim DtCheck As New DataTable
        Using ConnectionPOS As New SqlCeConnection(ConnectionStringPOS)
            ' Selects by Type = 'Service' and does not check the QuickSale flag, unlike the
            ' product query.
            Using Cmd As New SqlCeCommand("SELECT ProductName, Id from ProductMaster WHERE Type = 'Service' and Deleted = 0 Order By Id Desc", ConnectionPOS)
                Using sda As New SqlCeDataAdapter(Cmd)
                    dtService = New DataTable()
                    sda.Fill(dtService)
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Mirrors the product completion handler for the service grid and its own table.
    ''' </summary>
    Private Sub bwS_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If dtService.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
        Else
            NoRecordsImage.Visible = True
        End If
        ServiceGrid.RowTemplate.Height = 40
        ServiceGrid.DataSource = dtService
        ServiceGrid.Columns(1).Visible = False
        ScreenLoadService = False
        ServiceGrid.Refresh()
    End Sub
    Private Sub DataGridViewService_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ServiceGrid.DataBindingComplete
        ServiceGrid.ClearSelection()
    End Sub
    ''' <summary>
    ''' Works like the product double-click: the service row's hidden Id becomes DocumentNumber.
    ''' </summary>
    Private Sub DataGridViewService_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ServiceGrid.CellDoubleClick
        If ServiceGrid.CurrentCell.RowIndex >= 0 AndAlso My.Forms.SaleInvoiceForm.Visible = False Then
            My.Forms.DashboardForm.CallerForm = "Quick Sale"
            My.Forms.DashboardForm.DocumentNumber = ServiceGrid.Rows(ServiceGrid.CurrentCell.RowIndex).Cells(1).Value.ToString
            My.Forms.SaleInvoiceForm.Show(My.Forms.DashboardForm)
        End If
    End Sub
    Private Sub DataGridViewService_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ServiceGrid.CellMouseEnter
        If e.RowIndex > -1 Then
            ServiceGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.WhiteSmoke
            ServiceGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            ServiceGrid.Cursor = Cursors.Hand
        End If
    End Sub
    ''' <summary>
    ''' Puts back the dark style that the hover replaced.
    ''' </summary>
    Private Sub DataGridViewService_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ServiceGrid.CellMouseLeave
        If e.RowIndex > -1 Then
            ServiceGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            ServiceGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            ServiceGrid.Cursor = Cursors.Default
        End If
    End Sub
End Class
