' Shows products whose stock balance has fallen to or below their reorder level, and lets the user
' send one of them to the purchase order form. Loading starts when the form loads and runs on a
' background worker, which queries the product list and checks each product's balance. The worker
' fills a shared table that the completion handler then binds to the grid. If the user closes the
' form while the worker is busy, the close is postponed until the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class LowLevelStocksForm
    Dim conString As String = BillingData.GetConnectionString()
    Dim myCon As New SqlCeConnection(conString)
    Dim dtProducts As DataTable = New DataTable
    ''' <summary>
    ''' Set when a close is requested during a load, so the completion handler finishes closing
    ''' instead of showing results.
    ''' </summary>
    Dim Is_Closing As Boolean = False

    ''' <summary>
    ''' Its columns are added by AddColumns before the first load, and its rows are filled on the
    ''' worker thread.
    ''' </summary>
    Friend _lowStockTable As New DataTable
    Private dtOriginal As New DataTable

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmpolowstock_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        AddColumns()
        LoadLowStocks()
    End Sub

    Private Sub AddColumns()
        _lowStockTable.Columns.Add("ProductCode", GetType(String))
        _lowStockTable.Columns.Add("ProductName", GetType(String))
        _lowStockTable.Columns.Add("Reorder", GetType(String))
        _lowStockTable.Columns.Add("Balance", GetType(String))
        _lowStockTable.Columns.Add("ProductId", GetType(String))
    End Sub

    Public Sub LoadLowStocks()
        ' Only one load may run at a time. A request made while the worker is busy is refused with
        ' a message, not queued.
        If BackgroundLoader.IsBusy <> True Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ProductGrid.Visible = False
            BackgroundLoader.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundLoader.DoWork
        Using myCon As New SqlCeConnection(conString)
            ' Products with a null reordering level are filtered out here, so the CDec conversion
            ' below never receives DBNull.
            Using cmd As New SqlCeCommand("Select Id, ProductName, ReorderingLevel, ProductCode from ProductMaster where Type = @Type and Deleted = 0 and InternalProduct = 0 and Not ReorderingLevel is null Order By Id ASC", myCon)
                cmd.Parameters.AddWithValue("Type", "Product")
                Using sda As SqlCeDataAdapter = New SqlCeDataAdapter(cmd)
                    dtProducts = New DataTable
                    sda.Fill(dtProducts)
                End Using
            End Using
        End Using

        Dim CurrentStock As Decimal = 0

        For Each dr As DataRow In dtProducts.Rows
            ' The balance is fetched once per product, so the load time grows with the number of
            ' products returned.
            CurrentStock = BillingData.GetItemStockBalance(dr("Id").ToString)
            ' A product is listed when its balance is at or below the reorder level. For example,
            ' with a reorder level of 10, a balance of 10 is listed and a balance of 12 is not.
            If CDec(dr("ReorderingLevel").ToString) >= CurrentStock Then
                _lowStockTable.Rows.Add(dr("ProductCode").ToString, dr("ProductName").ToString, dr("ReorderingLevel").ToString, AppUtilities.FormatAmount(CurrentStock), dr("Id").ToString)
            End If
        Next
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundLoader.RunWorkerCompleted
        ' Re-enabling the form before Close lets the close that was postponed in FormClosing go
        ' through.
        If Is_Closing = True Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            Is_Closing = False
        Else
            LoadingImage.Visible = False
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' On error, the loading image is hidden but the grid is not shown.
                Return
            End If
            ProductGrid.RowTemplate.Height = 35
            ProductGrid.DataSource = _lowStockTable
            ProductGrid.ClearSelection()
            ' Hides the grid column at index 5 after binding.
            ProductGrid.Columns(5).Visible = False
            If _lowStockTable.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ProductGrid.Visible = False
            Else
                NoRecordsImage.Visible = False
                ProductGrid.Visible = True
            End If
            ProductGrid.Focus()
        End If
    End Sub

    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ProductGrid.RowPrePaint
        ' Writes a 1-based row number into the first cell of each row as it is painted. For
        ' example, row index 0 shows 1. The comparison skips the write when the number is already
        ' there.
        If e.RowIndex >= 0 AndAlso Not Equals(Me.ProductGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            If Not Equals(Me.ProductGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.ProductGrid.Rows(e.RowIndex).Cells(0).Value = (e.RowIndex + 1)
        End If
    End Sub

    Private Sub frmpolowstock_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmpolowstock_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        dtProducts = Nothing
    End Sub

    Private Sub frmpolowstock_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels this close attempt and disables the form until the worker's completion handler
        ' closes it.
        If BackgroundLoader.IsBusy Then
            Is_Closing = True
            If (BackgroundLoader.IsBusy) Then
                ' The worker's loop does not check for cancellation, so the load runs to the end
                ' before the form closes.
                BackgroundLoader.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ProductGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Passes the value of cell index 2 in the clicked row to the purchase order form, then
            ' closes this form.
            My.Forms.PurchaseOrderForm.LoadProductByCode(ProductGrid.Rows(e.RowIndex).Cells(2).Value.ToString)
            Me.Close()
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles ProductGrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Does the same for the Enter key, using the current cell's row. This relies on the
            ' grid having a current cell.
            My.Forms.PurchaseOrderForm.LoadProductByCode(ProductGrid.Rows(ProductGrid.CurrentCell.RowIndex).Cells(2).Value.ToString)
            Me.Close()
        End If
    End Sub

End Class
