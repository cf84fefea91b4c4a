' A product lookup dialog. On load it fills the group, brand and rack combo boxes. SearchIt checks
' the filters and copies them into fields, then starts SearchWorker. DoWork picks one of sixteen
' queries from the filters that are set. It fills dt, adds a Balance column worked out from
' ItemRegister credits minus debits (cached once in dtBalance), and may replace prices with those
' of the latest purchase serial. The completion handler binds dt to the grid. Picking a row stores
' its first cell in _selectedItemId and closes with OK. A close requested during a search is held
' until the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class ProductSearchForm
    ''' <summary>
    ''' Connection string read once when the form is built and reused by every query the form runs.
    ''' </summary>
    Dim databasepath As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared connection used only by GetLatestPrices; DoWork opens it before the per-row loop and
    ''' closes it afterwards, while the query blocks open their own local connections of the same
    ''' name.
    ''' </summary>
    Dim con As New SqlCeConnection(databasepath)
    ''' <summary>
    ''' Read by the caller after the dialog returns OK; it stays empty unless a row is
    ''' double-clicked or Enter is pressed on the grid.
    ''' </summary>
    Friend _selectedItemId As String = String.Empty
    ''' <summary>
    ''' dt is replaced by each search; dtBalance holds the ItemRegister rows GetBalance sums, loaded
    ''' on the first search only.
    ''' </summary>
    Dim dt, dtBalance As New DataTable
    Dim vSearchText As String = String.Empty
    Dim GroupName As String = String.Empty
    Dim vSalePrice As Decimal = 0.0
    ''' <summary>
    ''' Set by FormClosing when the worker is busy, so RunWorkerCompleted knows to finish the
    ''' deferred close and then reset it.
    ''' </summary>
    Private CancelSearch As Boolean = False

    ''' <summary>
    ''' Filter values copied on the UI thread before the worker starts; group and brand hold what
    ''' the lookup calls return for the typed text, rack holds the trimmed rack text itself.
    ''' </summary>
    Dim vGroupName As String = String.Empty
    Dim vBrandName As String = String.Empty
    Dim vRackName As String = String.Empty

    ''' <summary>
    ''' Once True, later searches reuse dtBalance, so balances show the register as it was at the
    ''' first search of this form instance.
    ''' </summary>
    Dim BalanceLoaded As Boolean = False

    ''' <summary>
    ''' Scratch values written by GetBalance on each call.
    ''' </summary>
    Dim ToCredit As Decimal = 0.0
    Dim ToDebit As Decimal = 0.0
    Dim dbBalance As Decimal = 0.0

    Private Sub ProductSearchForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.SuspendLayout()
        ' Only the designer-defined grid columns are shown, so the extra columns in dt appear only
        ' where a designer column is bound to them.
        Me.ResultsGrid.AutoGenerateColumns = False
        LoadBrandname()
        Loadgroupname()
        LoadRacks()
        ' Until a search runs, the grid is hidden and the no-records image is shown.
        ResultsGrid.Visible = False
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        Me.ResumeLayout()
    End Sub

    Private Sub Loadgroupname()
        GroupCombo.BeginUpdate()
        GroupCombo.DataSource = BillingData.LoadLookupTable("group")
        GroupCombo.ValueMember = "Id"
        GroupCombo.DisplayMember = "GroupName"
        GroupCombo.EndUpdate()
        ' Text is cleared after binding so no group is preselected and SearchIt treats the box as
        ' an empty filter.
        GroupCombo.Text = ""
    End Sub

    Private Sub LoadBrandname()
        BrandCombo.BeginUpdate()
        BrandCombo.DataSource = BillingData.LoadLookupTable("brand")
        BrandCombo.ValueMember = "Id"
        BrandCombo.DisplayMember = "BrandName"
        BrandCombo.EndUpdate()
        BrandCombo.Text = ""
    End Sub

    Private Sub LoadRacks()
        RackCombo.DataSource = BillingData.LoadLookupTable("rack")
        ' Rack uses the same column for value and display because the rack text itself is the
        ' filter value.
        RackCombo.ValueMember = "LocationRack"
        RackCombo.DisplayMember = "LocationRack"
        RackCombo.Text = ""
    End Sub

    Private Sub SearchWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim FetchQuery As String = String.Empty
        ' Each of the eight blocks matches exactly one blank/non-blank pattern of group, brand and
        ' rack, so exactly one sets FetchQuery; its inner branch adds the keyword match. Example:
        ' group and rack filled, brand blank selects the block that filters on GroupName and
        ' LocationRack.
        If vGroupName = String.Empty And vBrandName = String.Empty And vRackName = String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        If vGroupName <> String.Empty And vBrandName = String.Empty And vRackName = String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        If vGroupName = String.Empty And vBrandName <> String.Empty And vRackName = String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where Brand = @Brand and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where Brand = @Brand and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        If vGroupName = String.Empty And vBrandName = String.Empty And vRackName <> String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        If vGroupName <> String.Empty And vBrandName <> String.Empty And vRackName = String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and Brand = @Brand and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and Brand = @Brand and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        If vGroupName <> String.Empty And vBrandName = String.Empty And vRackName <> String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        If vGroupName = String.Empty And vBrandName <> String.Empty And vRackName <> String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        If vGroupName <> String.Empty And vBrandName <> String.Empty And vRackName <> String.Empty Then
            If vSearchText = String.Empty Then
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 Order By Id Asc"
            Else
                FetchQuery = "Select ProductName, SalePrice, MinSalePrice, MRP, Id, LocationRack from ProductMaster where GroupName = @GroupName and Brand = @Brand and LocationRack = @Rack and Deleted = 0 and Status = 1 and (ProductName like @Keyword OR PrintName like @Keyword) Order By Id Asc"
            End If
        End If

        ' All four parameters are added whichever query was chosen, since each block refers to a
        ' different subset of them.
        Using con As New SqlCeConnection(databasepath)
            Using command As New SqlCeCommand(FetchQuery, con)
                With command
                    .Parameters.AddWithValue("Rack", vRackName)
                    .Parameters.AddWithValue("GroupName", vGroupName)
                    .Parameters.AddWithValue("Brand", vBrandName)
                    ' The keyword is wrapped in % for a contains match, e.g. "pen" becomes "%pen%"
                    ' and matches "Gel Pen Blue" in ProductName or PrintName.
                    .Parameters.AddWithValue("@Keyword", "%" & vSearchText & "%")
                End With
                Using da As New SqlCeDataAdapter(command)
                    ' A fresh table each time, so the copy bound to the grid while loading is not
                    ' changed under it.
                    dt = New DataTable
                    da.Fill(dt)
                End Using
            End Using
        End Using

        dt.Columns.Add("Balance", GetType(Decimal))

        'Load Balance
        Dim vBalance As Decimal = 0.0
        Dim ItmIndx As Integer = 0
        ' The whole register is read in one query rather than once per product; GetBalance then
        ' filters it in memory.
        If BalanceLoaded = False Then
            FetchQuery = "Select ItemId, CrQty, DrQty from ItemRegister WHERE Deleted = 0"

            Using con As New SqlCeConnection(databasepath)
                Using command As New SqlCeCommand(FetchQuery, con)
                    Using da As New SqlCeDataAdapter(command)
                        dtBalance = New DataTable
                        da.Fill(dtBalance)
                    End Using
                End Using
            End Using
            BalanceLoaded = True

        End If

        ' Opened once for all GetLatestPrices calls in the loop; Finally closes it even when a
        ' price read throws, and the error then reaches RunWorkerCompleted.
        con.Open()
        Try
        For Each drr As DataRow In dt.Rows
            ' ItmIndx moves in step with drr, so dt.Rows(ItmIndx) is the same row as drr.
            vBalance = GetBalance(drr("Id").ToString)
            ' FormatQuantity's string goes back into the Decimal column, e.g. a balance of 12.0 is
            ' stored as 12.
            dt.Rows(ItmIndx)("Balance") = FormatQuantity(vBalance)
            If DashboardForm.UseProductPriceList Then
                Dim PriceInfo() As String = GetLatestPrices(drr("Id").ToString)
                ' Index 2 is the latest sale price, 0 the MRP and 1 the minimum sale price; prices
                ' change only when a sale price was found, and MRP or minimum only when they are
                ' present too.
                If PriceInfo(2) <> String.Empty Then
                    If PriceInfo(0) <> String.Empty Then dt.Rows(ItmIndx)("MRP") = PriceInfo(0)
                    If PriceInfo(1) <> String.Empty Then dt.Rows(ItmIndx)("MinSalePrice") = PriceInfo(1)
                    dt.Rows(ItmIndx)("SalePrice") = PriceInfo(2)
                End If
            End If
            ItmIndx += 1
        Next
        ItmIndx = 0
        Finally
            con.Close()
        End Try

    End Sub

    Private Sub SearchWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' FormClosing disabled the form and cancelled the close, so it is re-enabled and closed
        ' here now that the worker is no longer busy.
        If CancelSearch Then
            Me.Enabled = True
            Me.Close()
            CancelSearch = False
            Exit Sub
        End If
        ' On failure dt may be missing or half built, so the grid stays hidden and only the
        ' message is shown.
        If e.Error IsNot Nothing Then
            LoadingImage.Visible = False
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
            MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        LoadingImage.Visible = False
        If dt.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If
        ' Grid columns at positions 2 to 4 format their numbers with the en-IN culture.
        ResultsGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(4).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.RowTemplate.Height = 30
        ResultsGrid.DataSource = dt
        ResultsGrid.ClearSelection()
        ResultsGrid.Focus()
    End Sub

    Private Sub SearchIt()
        ' At least one of the four criteria must be filled before a search starts.
        If Trim(GroupCombo.Text) = "" And Trim(BrandCombo.Text) = "" And Trim(RackCombo.Text) = "" And Trim(KeywordTextBox.Text) = "" Then
            MessageBox.Show("Enter valid search criteria", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Checked before the filter fields are overwritten, since a running DoWork reads
        ' vGroupName, vBrandName, vRackName and vSearchText.
        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        vRackName = String.Empty
        If Trim(RackCombo.Text) <> "" Then vRackName = Trim(RackCombo.Text)

        vGroupName = String.Empty
        If Trim(GroupCombo.Text) <> "" Then
            ' A String compared to Nothing with = is also true for an empty string, so an empty
            ' lookup result is rejected as well.
            vGroupName = BillingData.GetGroupIdByName(Trim(GroupCombo.Text))
            If vGroupName = Nothing Then
                MessageBox.Show("Select or enter valid group name", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        vBrandName = String.Empty
        If Trim(BrandCombo.Text) <> "" Then
            vBrandName = BillingData.GetBrandIdByName(Trim(BrandCombo.Text))
            If vBrandName = Nothing Then
                MessageBox.Show("Select or enter valid brand name", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        If Not SearchWorker.IsBusy Then
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ' While loading, the grid is hidden and bound to a copy of the previous results, so it
            ' no longer points at the dt the worker replaces.
            ResultsGrid.DataSource = dt.Copy
            ResultsGrid.Visible = False
            If Trim(KeywordTextBox.Text) <> "" Then
                vSearchText = Trim(KeywordTextBox.Text)
            Else
                vSearchText = String.Empty
            End If
            ' vSearchText is set just above this call, so the worker sees the keyword from this
            ' search.
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Escape returns focus to the dashboard and closes without setting a result.
    ''' </summary>
    Private Sub ProductSearchForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DashboardForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub ResultsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        Dim iBalance As String = String.Empty

        ' The bounds check is against dt because the grid can be bound to a copy of a different
        ' size while a search is running.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= dt.Rows.Count - 1 Then
            ' Read through DefaultView so the row index follows the view's current order.
            iBalance = dt.DefaultView(e.RowIndex)("Balance").ToString
            ' A negative stock balance shows red in the grid cell at position 5, zero or more
            ' shows green.
            If CDec(iBalance) < 0 Then
                ResultsGrid.Rows(e.RowIndex).Cells(5).Style.ForeColor = Color.Red
            Else
                ResultsGrid.Rows(e.RowIndex).Cells(5).Style.ForeColor = Color.Green
            End If

        End If
    End Sub

    Private Sub ProductSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While a search runs the close is cancelled and the form disabled; DoWork never checks
        ' CancellationPending, so the search runs to its end and RunWorkerCompleted closes the
        ' form.
        If SearchWorker.IsBusy Then
            CancelSearch = True
            If SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        SearchIt()
    End Sub

    Private Sub ResultsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ResultsGrid.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Double-clicking makes the clicked cell current, so CurrentCell's row is the clicked
            ' row; its first cell is handed back as the selection.
            _selectedItemId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(0).Value.ToString
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub ResultsGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ResultsGrid.KeyDown
        ' Enter on the grid picks the current row the same way as a double-click.
        If ResultsGrid.CurrentCell.RowIndex >= 0 And e.KeyCode = Keys.Enter Then
            _selectedItemId = ResultsGrid.Rows(ResultsGrid.CurrentCell.RowIndex).Cells(0).Value.ToString
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Uses the shared con, which the caller must have opened. Reads the newest non-deleted
    ''' purchase serial with a sale price, ordered by Id then AccountId descending. Returns MRP,
    ''' MinSalePrice, SalePrice, SalePrice2, SalePrice3 in that order, each empty when null or when
    ''' no row matches.
    ''' </summary>
    Public Function GetLatestPrices(ByVal ProductId As String) As String()
        Dim vSalePrice As String = String.Empty
        Dim vMRP As String = String.Empty
        Dim vMinSalePrice As String = String.Empty
        Dim vSalePrice2 As String = String.Empty
        Dim vSalePrice3 As String = String.Empty
        Dim checkQuery As String = "Select Top 1 MinSalePrice, SalePrice, MRP, SalePrice2, SalePrice3 from StockSerials where AccountType = 'PURCHASE' and ProductId =@ProductId and Deleted = 0 and SalePrice IS NOT NULL ORDER BY Id DESC, AccountId DESC"
        Dim viewCheckCommand As New SqlCeCommand(checkQuery, con)
        viewCheckCommand.Parameters.AddWithValue("ProductId", ProductId)
        Dim FieldReader As SqlCeDataReader
        FieldReader = viewCheckCommand.ExecuteReader
        If FieldReader.Read Then
            If FieldReader("MRP") IsNot DBNull.Value Then vMRP = FieldReader("MRP").ToString
            If FieldReader("SalePrice") IsNot DBNull.Value Then vSalePrice = FieldReader("SalePrice").ToString
            If FieldReader("MinSalePrice") IsNot DBNull.Value Then vMinSalePrice = FieldReader("MinSalePrice").ToString
            If FieldReader("SalePrice2") IsNot DBNull.Value Then vSalePrice2 = FieldReader("SalePrice2").ToString
            If FieldReader("SalePrice3") IsNot DBNull.Value Then vSalePrice3 = FieldReader("SalePrice3").ToString
        End If
        FieldReader.Close()
        Return {vMRP, vMinSalePrice, vSalePrice, vSalePrice2, vSalePrice3}
    End Function

    Public Function FormatQuantity(myNumber As Decimal) As String
        Dim WithoutFractionalValue As String
        ' Whole numbers lose their decimals: 5.000 gives "5", while 2.5 fails the test (CLng gives
        ' 2) and stays "2.5". Values outside the Long range make CLng throw.
        If myNumber = CLng(myNumber) Then
            WithoutFractionalValue = CStr(CLng(myNumber))
        Else
            WithoutFractionalValue = CStr(myNumber)
        End If
        Return WithoutFractionalValue
    End Function

    Public Function GetBalance(ProductId As String) As Decimal
        ' Retrieve the balance item qty from table
        'Load Balance
        Dim sCredit, sDebit As Object

        ' Sums the cached register rows for this item in memory; with no matching rows Compute
        ' returns DBNull, whose text is empty and which Val turns into 0.
        sCredit = dtBalance.Compute("Sum(CrQty)", "ItemId='" & ProductId & "'").ToString()
        sDebit = dtBalance.Compute("Sum(DrQty)", "ItemId='" & ProductId & "'").ToString()
        ToCredit = CDec(Val(sCredit.ToString))
        ToDebit = CDec(Val(sDebit.ToString))
        ' Balance is credits minus debits, e.g. credits 10 and 4 with a debit of 3 give 11.
        dbBalance = ToCredit - ToDebit
        Return dbBalance
    End Function

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the keyword box runs the same path as the Search button.
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub ProductSearchForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' While the worker may still read dtBalance it is left alone; otherwise the cached
        ' register rows are released as the form closes.
        If SearchWorker.IsBusy Then Exit Sub
        dtBalance.Clear()
        dtBalance = Nothing
    End Sub
End Class
