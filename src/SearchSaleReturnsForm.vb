' Lists sale returns in a grid filtered by period, return type and an optional keyword, and lets
' the user open, print, tick, delete or export them to Excel. StartSearch copies the filter
' controls into form fields and starts LoadWorker. Its DoWork builds and runs the query off the UI
' thread, and its completion handler binds the table, sets what is visible and shows the total.
' Filter handlers are detached around changes made in code, so one user change gives one search.
' DeleteFunction removes a return and its register rows in one transaction, and selections reach
' other forms through shared DashboardForm fields.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO

Public Class SearchSaleReturnsForm

#Region "Variables Form Level"
    'ConnectionString
    Private ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-level connection used only by DeleteFunction, which closes and reopens it for each
    ''' delete. The background query in LoadWorker_DoWork declares its own connection in a Using
    ''' block instead.
    ''' </summary>
    Private Connection As New SqlCeConnection(ConnectionString)
    ''' <summary>
    ''' Result of the last search. DoWork replaces it with a new table on the worker thread, then
    ''' the completion handler binds it to the grid and sums it for the total, and the export copies
    ''' it. It stays Nothing until the first search finishes.
    ''' </summary>
    Private dt_Searched_SalesReturns As DataTable
    ''' <summary>
    ''' Return id of the row last clicked or acted on, read from grid cell 12. The details and print
    ''' menu items pass it on through DashboardForm.DocumentNumber.
    ''' </summary>
    Friend _selectedId As String = String.Empty
    Friend CurrentDocumentLocalID As String = String.Empty

    'Variables private
    Private IsFormBusyInClosing As Boolean = False
    ''' <summary>
    ''' Receives DashboardForm.CallerForm at load. The shared marker is cleared at the same time, so
    ''' it is consumed only once.
    ''' </summary>
    Private CallerActionName As String = String.Empty
    ''' <summary>
    ''' Trimmed keyword captured by StartSearch. An empty value selects the plain query and skips
    ''' duplicate removal in DoWork.
    ''' </summary>
    Private Search_KeyWord As String = String.Empty
    ' If keyword empty, that means no keyword added and search all sale transactions based on other filters only
    Private Search_Type As String = String.Empty
    ''' <summary>
    ''' Date-only copies of the picker values, taken by StartSearch. They are used as the query
    ''' bounds and in the export file name.
    ''' </summary>
    Private Search_StartDate, Search_EndDate As Date

    'For multi select in datagridview
    Dim isAllSelected As Boolean = False

    'Export restricted in this edition
    Dim IsExportRestricted As Boolean = False

    'Set when the last DeleteFunction call committed
    Private LastDeleteSucceeded As Boolean = False

#End Region

#Region "Form Load"
    'Form load code
    Private Sub SearchSaleReturnsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reuses the icon associated with the running executable, so the form shows the
        ' application's icon.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        'Check user permissions
        If UserRights.IsAllowed("sale_return", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Closing from Load stops the form before any search starts, and Exit Sub keeps the
            ' rest of Load from running after Close.
            Me.Close()
            Exit Sub
        End If

        'Code to show msg panel acc to status 
        MessagePanel.Visible = False

        'Grid row height
        ReturnsGrid.RowTemplate.Height = 35

        'Code to set labels on basis of Bar code Number or Part Number from Setting
        Select Case Defaults.SerialLabel
            ' The label text goes into a shared field on OrderDocumentBuilder, not into a control
            ' on this form. Any SerialLabel value other than the three listed falls back to the
            ' serial-number label.
            Case "Part No"
                OrderDocumentBuilder._notes = "Part No. :"
            Case "Barcode"
                OrderDocumentBuilder._notes = "Barcode :"
            Case "Batch No"
                OrderDocumentBuilder._notes = "Batch No. :"
            Case Else
                OrderDocumentBuilder._notes = "S/N :"
        End Select

        'Code to set view for this form
        If DashboardForm.CallerForm <> String.Empty Then
            ' Copy the shared marker, then clear it, so a form opened later does not see the value
            ' that was left for this one.
            CallerActionName = DashboardForm.CallerForm
            DashboardForm.CallerForm = String.Empty
        End If
        ' A dashboard search opens this form with a document number, which becomes the keyword and
        ' is searched at once. If the number is empty, nothing is searched here and the period and
        ' type combos keep their designer state.
        If DashboardForm.DocumentType = "Dashboard Search" Then
            If DashboardForm.DocumentNumber <> String.Empty Then
                KeywordTextBox.Text = DashboardForm.DocumentNumber
                ' Clear the shared slots so reopening the form does not repeat the dashboard
                ' search.
                DashboardForm.DocumentType = String.Empty
                DashboardForm.DocumentNumber = String.Empty
                ' StartSearch reads FilterComboBox, which this path does not set, so the type
                ' filter is whatever the combo holds at this point.
                StartSearch()
            End If
        Else
            ' Detach the type filter handler so setting its index does not start a search. Setting
            ' PeriodComboBox.SelectedIndex next raises that combo's own handler, which sets the
            ' dates and calls StartSearch, so load gives a single search when the index changes.
            RemoveHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged
            FilterComboBox.SelectedIndex = 0
            PeriodComboBox.SelectedIndex = 3
            AddHandler FilterComboBox.SelectedIndexChanged, AddressOf FilterComboBox_SelectedIndexChanged 'To enable
            'No need to load the grid here, changing the period selection loads it
        End If

    End Sub
#End Region

#Region "Background Work Section"
    'Load data and refresh in grid
    Private Sub LoadWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles LoadWorker.DoWork

        'Query
        Dim SQL_SelectSalesReturns As String = String.Empty
        ' There are two query shapes. Without a keyword only SaleReturns is read. With a keyword
        ' it is joined to SaleReturnParticulars so item names and descriptions can match. Both
        ' exclude rows with Deleted set and bound TranDate inclusively by the two date parameters.
        If Search_KeyWord = String.Empty Then
            'No keyword: filter by period and type only
            Select Case Search_Type
                Case "GST"
                    SQL_SelectSalesReturns = "SELECT ReturnType, ReturnNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from SaleReturns where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ReturnType = 'GST' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    SQL_SelectSalesReturns = "SELECT ReturnType, ReturnNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from SaleReturns where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ReturnType = 'Non GST' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    SQL_SelectSalesReturns = "SELECT ReturnType, ReturnNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from SaleReturns where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate and ReturnType = 'Bill of Supply' Order By TranDate Desc, Id Desc"
                Case Else
                    ' Any other type text lists every return type, including Nothing when
                    ' FilterComboBox has no selection.
                    SQL_SelectSalesReturns = "SELECT ReturnType, ReturnNo, TranDate, MobileNo, ClientName, ClientState, Address, ClientGSTIN, TotalAmount, Id, InvoiceNo from SaleReturns where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' Code to add keyword search with the other filters
            Select Case Search_Type
                Case "GST"
                    SQL_SelectSalesReturns = "SELECT SR.ReturnType, SR.ReturnNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from SaleReturns AS SR, SaleReturnParticulars AS SP WHERE SR.Id = SP.ReturnTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.ReturnType = 'GST' and ("
                Case "Non GST"
                    SQL_SelectSalesReturns = "SELECT SR.ReturnType, SR.ReturnNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from SaleReturns AS SR, SaleReturnParticulars AS SP WHERE SR.Id = SP.ReturnTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.ReturnType = 'Non GST' and ("
                Case "Bill of Supply"
                    SQL_SelectSalesReturns = "SELECT SR.ReturnType, SR.ReturnNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from SaleReturns AS SR, SaleReturnParticulars AS SP WHERE SR.Id = SP.ReturnTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and SR.ReturnType = 'Bill of Supply' and ("
                Case Else
                    ' Because of the join, a keyword only finds a return that has at least one
                    ' particulars row, even when the match is in a SaleReturns column such as
                    ' ClientName.
                    SQL_SelectSalesReturns = "SELECT SR.ReturnType, SR.ReturnNo, SR.TranDate, SR.MobileNo, SR.ClientName, SR.ClientState, SR.Address, SR.ClientGSTIN, SR.TotalAmount, SR.Id, SR.InvoiceNo from SaleReturns AS SR, SaleReturnParticulars AS SP WHERE SR.Id = SP.ReturnTranId and SR.Deleted = 0 and SR.TranDate >= @FromDate and SR.TranDate <= @ToDate and ("
            End Select
            ' The OR list sits inside the parenthesis opened by each branch above, so the Deleted,
            ' date and type conditions still apply to every keyword match. This query sorts
            ' TranDate descending, like the query without a keyword.
            SQL_SelectSalesReturns &= "SR.InvoiceNo like @SearchWord or SR.ClientName like @SearchWord or SR.MobileNo like @SearchWord or SR.ReturnNo like @SearchWord or SP.ItemName like @SearchWord or SP.Description like @SearchWord or SR.Remarks like @SearchWord) Order By SR.TranDate Desc, SR.Id Desc"
        End If

        'Execute the query
        Using Connection = New SqlCeConnection(ConnectionString)
            Using cmd As New SqlCeCommand(SQL_SelectSalesReturns, Connection)
                With cmd
                    ' Both bounds are date-only values set by StartSearch. The worker reads only
                    ' these fields, never the picker controls.
                    .Parameters.AddWithValue("FromDate", Search_StartDate)
                    .Parameters.AddWithValue("ToDate", Search_EndDate)
                    ' The keyword is wrapped in wildcards for LIKE, so a keyword of abc matches
                    ' any listed column containing abc anywhere. The parameter is added even for
                    ' the query without a keyword, which does not reference it.
                    .Parameters.AddWithValue("@SearchWord", "%" & Search_KeyWord & "%")
                End With
                Using da = New SqlCeDataAdapter(cmd)
                    'Fill the table
                    dt_Searched_SalesReturns = New DataTable()
                    da.Fill(dt_Searched_SalesReturns)
                End Using
            End Using
        End Using

        'Removing unwanted duplicate entries from Datatable.
        If Search_KeyWord <> String.Empty Then
            Dim strid As String = String.Empty
            ' The join yields one row per matching particulars line, so a return that matches on
            ' three items appears three times. The query orders by TranDate and then Id
            ' descending, so those copies sit next to each other, and this backward walk keeps the
            ' last copy and removes the earlier ones. For example, with Ids 9, 9, 4, index 2
            ' stores 4, index 1 sees 9 and stores it, and index 0 sees 9 again and is removed.
            ' Walking backwards keeps RemoveAt from shifting rows not yet visited.
            For i As Integer = dt_Searched_SalesReturns.Rows.Count - 1 To 0 Step -1
                If strid = String.Empty Then
                    strid = CStr(dt_Searched_SalesReturns.Rows(i)("Id"))
                ElseIf strid = dt_Searched_SalesReturns.Rows(i)("Id").ToString Then
                    dt_Searched_SalesReturns.Rows.RemoveAt(i)
                Else
                    strid = dt_Searched_SalesReturns.Rows(i)("Id").ToString
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. If FormClosing deferred a close, this re-enables the
    ''' form and closes it now that the worker is idle. Otherwise it binds the table and updates the
    ''' view.
    ''' </summary>
    Private Sub LoadWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        'Check CloseMe flag, If it is true Close this form
        If IsFormBusyInClosing = True Then
            Me.Enabled = True
            ' Close raises FormClosing again, and LoadWorker no longer reports busy at this point.
            Me.Close()
            IsFormBusyInClosing = False
        Else

            'Load data in form
            LoadingPicture.Visible = False
            ' On a query error the grid stays hidden, as StartSearch left it, and its data source
            ' is not changed. The select-all handler is still reattached so it stays paired with
            ' the RemoveHandler in StartSearch.
            If e.Error IsNot Nothing Then
                AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            'Load data in grid
            ReturnsGrid.DataSource = dt_Searched_SalesReturns
            ReturnsGrid.ClearSelection()
            ' Column 11 gets the Indian-English culture, so values formatted in it follow that
            ' culture's digit grouping. Column 12 is hidden, and its cell value is what the rest
            ' of the form reads as the return id.
            ReturnsGrid.Columns(11).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ReturnsGrid.Columns(12).Visible = False

            ' Visiblity adjustments according to result
            If dt_Searched_SalesReturns.Rows.Count <= 0 Then
                NoRecordsPicture.Visible = True
                ReturnsGrid.Visible = False
                SelectAllCheckBox.Visible = False
                SelectAllLink.Visible = False
                DeleteLink.Visible = False
            Else
                NoRecordsPicture.Visible = False
                ReturnsGrid.Visible = True
                SelectAllCheckBox.Visible = True
                SelectAllLink.Visible = True
                DeleteLink.Visible = True
            End If

            'Reattach the select all handler
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

            'Total amount of listed returns
            Dim TotalAmount As Decimal = CDec(IIf(IsDBNull(dt_Searched_SalesReturns.Compute("SUM(TotalAmount)", "")), "0", dt_Searched_SalesReturns.Compute("SUM(TotalAmount)", "")))
            ' Compute returns DBNull when the table has no rows, and IIf replaces that with "0",
            ' so an empty search shows a total of zero. The figure is shown with two decimals and
            ' Indian-English grouping after the currency symbol.
            TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & TotalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
    End Sub

    ''' <summary>
    '''  Process data and call backgroundworkers
    ''' </summary>
    Friend Sub StartSearch()
        'Check for background workers are not busy, If any is busy send message
        If LoadWorker.IsBusy <> True Then

            'Get the search content from filters
            Search_Type = FilterComboBox.SelectedItem

            'To have force this to be unchecked
            RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            ' The select-all handler was detached just before this line, so clearing the box does
            ' not toggle every row. LoadWorker_RunWorkerCompleted reattaches it on both its
            ' success and its error path.
            SelectAllCheckBox.Checked = False
            ' Reset the toggle state as well, so the next SelectAllGridRows call ticks every row
            ' instead of clearing them.
            isAllSelected = False

            'Date range
            Search_StartDate = FromDatePicker.Value.Date
            ' Only the date part of each picker is kept, so both bounds are midnight values.
            Search_EndDate = ToDatePicker.Value.Date

            'Check search text box have any data or not
            If Trim(KeywordTextBox.Text) = "" Then
                ' A keyword made only of spaces counts as no keyword.
                Search_KeyWord = String.Empty
            Else
                Search_KeyWord = Trim(KeywordTextBox.Text)
            End If

            'Bg worker to display data in grid
            LoadingPicture.Visible = True
            NoRecordsPicture.Visible = False
            ReturnsGrid.Visible = False
            ' The grid stays hidden and the loading picture shows until the completion handler
            ' decides what to display.
            LoadWorker.RunWorkerAsync()
        Else
            ' A second search while one is running is refused, not queued. Filters the user has
            ' just changed are not searched until the next trigger.
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region

#Region "Datagridview Section"

    'Show serial number in grid view
    Private Sub ReturnsGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles ReturnsGrid.RowPrePaint
        ' Writes a 1-based serial number into cell 1 of each row as it is painted, so the
        ' numbering follows the displayed order. For example, the row at index 0 shows 1.
        If e.RowIndex >= 0 Then
            ' Set only when it differs: each set repaints the row, which paints it again.
            If Not Object.Equals(ReturnsGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then ReturnsGrid.Rows(e.RowIndex).Cells(1).Value = e.RowIndex + 1
        End If
    End Sub

    'Mouse click on grid and to show option for views
    Private Sub ReturnsGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ReturnsGrid.CellClick
        If e.RowIndex >= 0 Then
            ' Turns the screen mouse position into a point relative to the form, using fixed
            ' offsets of 5 and 23, so the context menu opens near the click.
            Dim ObjectPosition_X As Integer = Control.MousePosition.X - Me.Location.X - 5
            Dim ObjectPosition_Y As Integer = Control.MousePosition.Y - Me.Location.Y - 23
            Dim p As Point = New Point(ObjectPosition_X, ObjectPosition_Y)
            ' Clicks in column 0, the check box column, do not open the menu. The row's id is
            ' still recorded below.
            If e.ColumnIndex <> 0 Then
                GridContextMenu.Show(Me, p)
            End If
            ' This runs on every row click, so the menu items act on the row clicked last.
            _selectedId = ReturnsGrid.Rows(e.RowIndex).Cells(12).Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Requires the Add right. It then opens SaleReturnForm, only if that form is not already
    ''' visible, with _selectedId cleared and this form's marker placed in DashboardForm.CallerForm.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        'Check user permissions
        If UserRights.IsAllowed("sale_return", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Code to open sale invoice search form to select invoice for its return
        If SaleReturnForm.Visible = False Then
            DashboardForm.CallerForm = "Sale Return Search"
            _selectedId = String.Empty
            SaleReturnForm.Show(Me)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form and Page Down moves focus into the grid. Other keys are left
    ''' unhandled.
    ''' </summary>
    Private Sub SearchSaleReturnsForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            'Close the form
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            'Switch Focus to DatagridView
            ReturnsGrid.Focus()
            e.Handled = True
        End If
    End Sub


#End Region

#Region "Searching"

    'Reload grid and set focus to search box
    Friend Sub RefreshAndFocus()
        ' Reruns the search with the current filters and returns focus to the keyword box. If a
        ' search is already running, StartSearch shows its busy message instead.
        StartSearch()
        KeywordTextBox.Focus()
    End Sub

#End Region

#Region "Form Closing"
    'Memory clean up
    Private Sub SearchSaleReturnsForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' When either worker is busy nothing is released here, and FormClosing defers the close
        ' until the worker completes.
        If LoadWorker.IsBusy = False And SearchWorker.IsBusy = False Then
            dt_Searched_SalesReturns = Nothing
            MyBase.Dispose()
        End If
    End Sub

    'Open sale return
    Private Sub DetailsMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsMenuItem.Click
        ' Opens the return recorded in _selectedId by putting it in DashboardForm.DocumentNumber
        ' with this form's caller marker. Nothing happens if SaleReturnForm is already visible.
        If SaleReturnForm.Visible = False Then
            DashboardForm.DocumentNumber = _selectedId
            DashboardForm.CallerForm = "Sale Return Search"
            SaleReturnForm.Show(Me)
        End If
    End Sub

    'Grid KeyDown events
    Private Sub ReturnsGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles ReturnsGrid.KeyDown
        ' Enter opens the current row's return, the same as a double-click. Delete removes it
        ' through DeleteFunction with confirmation, passing cell 6 as the name shown in the
        ' prompt.
        If e.KeyCode = Keys.Enter Then
            If ReturnsGrid.CurrentCell.RowIndex >= 0 Then
                'Code to open return
                If SaleReturnForm.Visible = False Then
                    _selectedId = ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Sale Return Search"
                    DashboardForm.DocumentNumber = _selectedId
                    SaleReturnForm.Show(Me)
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Delete Then
            If ReturnsGrid.CurrentCell.RowIndex >= 0 Then
                _selectedId = ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                'Send return id and customer name to delete function 
                DeleteFunction(_selectedId, ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
            End If
        End If
    End Sub

    'Open return on double click
    Private Sub ReturnsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ReturnsGrid.CellDoubleClick
        ' Double-clicks in column 0, the check box column, are ignored so ticking a row does not
        ' open it. The row is taken from CurrentCell, not from e.RowIndex.
        If e.ColumnIndex <> 0 Then
            If ReturnsGrid.CurrentCell.RowIndex >= 0 Then
                'Check return form is showing already or not
                If SaleReturnForm.Visible = False Then
                    _selectedId = ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Sale Return Search"
                    DashboardForm.DocumentNumber = _selectedId
                    SaleReturnForm.Show(Me)
                End If
            End If
        End If
    End Sub

    'Delete from context menu
    Private Sub DeleteMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        ' Deletes the current row's return with confirmation. The id is read again from the grid
        ' instead of being taken from the earlier click.
        If ReturnsGrid.CurrentCell.RowIndex >= 0 Then
            _selectedId = ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            DeleteFunction(_selectedId, ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(6).Value.ToString, True)
        End If
    End Sub

    'Permissions of premium features
    Private Sub SearchSaleReturnsForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Restrict export when not permitted
        If AccessControl.IsAdminMode = True Then
            ' In admin mode without the export role, the grid allows only single-cell selection
            ' with clipboard copying turned off. IsExportRestricted then makes ExportButton_Click
            ' do nothing.
            If AccessControl.IsRoleValid("report.export") = False Then
                ReturnsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ReturnsGrid.MultiSelect = False
                ReturnsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                IsExportRestricted = True
                HintTips.SetToolTip(ExportButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        ' Focus is set in Shown, not in Load, because a control can only take focus once the form
        ' is visible.
        KeywordTextBox.Focus()
    End Sub

#End Region

#Region "KeyDown - Search Section"
    'Search on Enter
    Private Sub KeywordTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeywordTextBox.KeyDown
        ' Enter in the keyword box runs the same path as the search button.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' While a worker runs, the close is cancelled, the form is disabled and IsFormBusyInClosing is
    ''' set, and LoadWorker_RunWorkerCompleted later sees the flag and closes the form. CancelAsync
    ''' only requests a stop, and DoWork never reads a cancellation flag, so the close waits for the
    ''' query to finish.
    ''' </summary>
    Private Sub SearchSaleReturnsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Code to do this when bgw is taking time to close
        If LoadWorker.IsBusy = True Or SearchWorker.IsBusy = True Then
            IsFormBusyInClosing = True
            If LoadWorker.IsBusy = True Then
                LoadWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows Message on a green panel and enables MessageTimer. The timer's first tick hides the
    ''' panel and stops the timer, so each call shows the message for one timer interval.
    ''' </summary>
    Public Sub ShowMessage(ByVal Message As String)
        'Display message and start time to hide panel
        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = Message
        MessageTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Hides the panel on the first tick and disables the timer until ShowMessage enables it again.
    ''' </summary>
    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        'Hide panel after time
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub
#End Region

#Region "View_Modify - Print_Export_Email - Delete Section"
    'Open print / export / email
    Private Sub PrintExportMenuItem_Click(sender As Object, e As EventArgs) Handles PrintExportMenuItem.Click
        ' The print form receives the document type and the selected return id through
        ' DashboardForm's shared fields, so they are set before it is shown.
        DashboardForm.DocumentType = "SALE RETURN"
        DashboardForm.DocumentNumber = _selectedId
        Me.Cursor = Cursors.WaitCursor
        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    'Delete Sale Return 
    Private Sub DeleteFunction(ByVal ReturnId As String, ByVal SupplierName As String, ByVal IsForceDelete As Boolean)
        ' Cleared first so that DeleteLink_LinkClicked counts this call only when the commit below
        ' is reached. Every early exit leaves it False.
        LastDeleteSucceeded = False
        'Check user permissions
        If UserRights.IsAllowed("sale_return", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Code to delete from SaleReturns, SaleReturnParticulars, SaleReturnSubTotals and related registers
        Dim Message As DialogResult
        ' True means a single delete: it asks for confirmation, asks for a passcode when an
        ' approval code is set, and refreshes the grid afterwards. False means a batch call whose
        ' caller has already asked once. Message is assigned only in the True case, and OrElse
        ' keeps it from being tested otherwise.
        If IsForceDelete = True Then
            Message = MessageBox.Show(String.Format("Are you sure to delete sale return issued to '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", SupplierName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        End If
        ' A No answer to the confirmation ends the call with nothing changed. Any other answer
        ' continues.
        If IsForceDelete = False OrElse Message <> Windows.Forms.DialogResult.No Then

            ' OrElse shows the passcode prompt only when an approval code is set, and only for a
            ' single delete. A batch delete asked once in DeleteLink_LinkClicked.
            If IsForceDelete = False OrElse DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog = Windows.Forms.DialogResult.OK Then

                'Get Details
                Dim TranNumber As String = String.Empty
                Dim StockTrackerId As String = String.Empty
                Dim LocalId As String = ReturnId
                Dim PaymentRegisterId As String = String.Empty

                'Open Database Connection
                If Connection.State <> ConnectionState.Closed Then
                    Connection.Close()
                End If
                Connection.Open()

                'Code to begin the trasaction
                Dim dbTrans As SqlCeTransaction = Connection.BeginTransaction()

                'Code to first get details from return id
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' StockTrackerId and ReturnNo must be read before the SaleReturns row is
                    ' deleted, because the ItemRegister and StaffCommissions deletes match on
                    ' them. If no row matches, both stay empty.
                    Command.CommandText = "Select StockTrackerId, ReturnNo from SaleReturns where ID = @Id"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Using reader As SqlCeDataReader = Command.ExecuteReader()
                        If reader.Read() Then
                            If reader("StockTrackerId") IsNot DBNull.Value Then
                                StockTrackerId = reader("StockTrackerId").ToString()
                            End If
                            If reader("ReturnNo") IsNot DBNull.Value Then
                                TranNumber = reader("ReturnNo").ToString()
                            End If
                        End If
                    End Using
                End Using

                'Code to get payment register id of this return
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' Only the first PaymentRegister row for this return is read. Its Id is needed
                    ' for the second AccountRegister delete, and it has to be read before
                    ' PaymentRegister itself is deleted further down.
                    Command.CommandText = "Select Id from PaymentRegister where ReturnTranId = @Id"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Using TReader As SqlCeDataReader = Command.ExecuteReader()
                        If TReader.Read() Then
                            If TReader("Id") IsNot DBNull.Value Then
                                PaymentRegisterId = TReader("Id").ToString
                            End If
                        End If
                    End Using
                End Using

                'Start deleting
                'Code to delete from SaleReturns
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' Each delete from here on runs in the same transaction. On failure it rolls
                    ' back, closes the connection, shows an error and logs the first 250
                    ' characters of the exception, leaving LastDeleteSucceeded False. If the
                    ' rollback itself fails, only the rollback error is logged and the connection
                    ' is left as it is. Rows are removed outright, not flagged through the Deleted
                    ' column that the search filters on.
                    Command.CommandText = "Delete from SaleReturns WHERE Id = @Id"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete from SaleReturnParticulars
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' Line items are matched by ReturnTranId, the same link the keyword search
                    ' joins on.
                    Command.CommandText = "Delete from SaleReturnParticulars WHERE ReturnTranId = @Id"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 2 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 2") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete from SaleReturnSubTotals
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' Subtotal rows are also linked to the return by ReturnTranId.
                    Command.CommandText = "Delete from SaleReturnSubTotals WHERE ReturnTranId = @Id"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 3 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 3") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete from PointsEarned 
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' Only points rows tagged with the SALE RETURN type are removed, so rows of
                    ' other document types with the same DocTranId stay.
                    Command.CommandText = "Delete from PointsEarned WHERE TranType = 'SALE RETURN' and DocTranId = @Id"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 3.1 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 3.1") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete from Item Register
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    Command.CommandText = "Delete from ItemRegister WHERE StockTrackerId = @Id"
                    ' Stock movements are keyed by the StockTrackerId read earlier, not by the
                    ' return id.
                    Command.Parameters.AddWithValue("@Id", StockTrackerId)
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 4 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 4") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete from account Register
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    Command.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                    With Command.Parameters
                        .AddWithValue("@Id", LocalId)
                        ' The return's own ledger entry is matched by TranType Sale Return
                        ' together with the return id.
                        .AddWithValue("@TranType", "Sale Return")
                    End With
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 5 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 5") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete payment entry from account Register
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    Command.CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @Id"
                    With Command.Parameters
                        .AddWithValue("@Id", PaymentRegisterId)
                        ' This second AccountRegister delete targets the payment entry. It uses
                        ' TranType Sale Returns, in the plural, with the PaymentRegister id read
                        ' earlier instead of the return id.
                        .AddWithValue("@TranType", "Sale Returns")
                    End With
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 6 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 6") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to Delete from staff commissions
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    Command.CommandText = "Delete from StaffCommissions WHERE InvTranId = @InvTranId and Description = @Description"
                    With Command.Parameters
                        .AddWithValue("@InvTranId", LocalId)
                        ' Commissions are matched on the return id plus a description rebuilt from
                        ' the return number, so the text must match the stored entry exactly. For
                        ' example, return number 15 gives Sale Return (Return No. 15).
                        .AddWithValue("@Description", "Sale Return (Return No. " & TranNumber & ")")
                    End With
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 7 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 7") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete payment Register
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' PaymentRegister is cleared after the AccountRegister payment entry, whose id
                    ' was read from this table before any delete.
                    Command.CommandText = "Delete from PaymentRegister WHERE ReturnTranId = @Id"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 8 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 8") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to delete TCSRegister
                Using Command As New SqlCeCommand()
                    Command.Transaction = dbTrans
                    Command.Connection = Connection
                    Command.CommandType = CommandType.Text
                    ' TCS rows are limited to the SALE RETURN type for this id.
                    Command.CommandText = "Delete from TCSRegister WHERE TranId = @Id and TranType = 'SALE RETURN'"
                    Command.Parameters.AddWithValue("@Id", LocalId)
                    Try
                        Command.ExecuteNonQuery()
                    Catch ex As Exception
                        'Error updating
                        Try
                            dbTrans.Rollback()
                        Catch RollBack_ex As Exception
                            DatabaseLogging.LogEvent(RollBack_ex.ToString().Substring(0, 250), "Error", "SR Delete 8 RB") 'Substring due to long error string challenge
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If Connection.State = ConnectionState.Open Then
                            Connection.Close()
                        End If
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "SR Delete 8") 'Substring due to long error string challenge
                        Exit Sub
                    End Try
                End Using

                'Code to commit this update to orignal database
                dbTrans.Commit(CommitMode.Immediate)
                ' CommitMode.Immediate flushes the commit to the database file at once.
                ' LastDeleteSucceeded becomes True only after the commit.
                LastDeleteSucceeded = True

                'Closing Connection
                If Connection.State = ConnectionState.Open Then
                    Connection.Close()
                End If

                'Insert Log
                DatabaseLogging.LogEvent(String.Format("Sale return issued to '{0}' deleted successfully", SupplierName), "User", "Sale Return Delete")

                'Reload grid
                If IsForceDelete = True Then
                    ' Only a single delete shows success and reruns the search here. A batch
                    ' reports its count and refreshes once in DeleteLink_LinkClicked.
                    MessageBox.Show(String.Format("Sale Return Issued To '{0}' Deleted Successfully!!", SupplierName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    StartSearch()
                End If
            End If
        End If
    End Sub
#End Region

#Region "Clicks - Filter Section"
    'Code to change dates according to preference
    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        ' The date picker handlers are detached while the dates are set, so each assignment does
        ' not switch the combo to Custom and start its own search. One StartSearch runs at the
        ' end, including for Custom, which keeps the current dates.
        RemoveHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        RemoveHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        Select Case PeriodComboBox.SelectedItem
            Case "Today"
                FromDatePicker.Value = Now
                ToDatePicker.Value = Now
            Case "Yesterday"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
                ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' Goes back to Monday. DayOfWeek counts Sunday as 0, so (day + 6) Mod 7 is the
                ' number of days since Monday. For example, Wednesday (3) gives 2 and Sunday (0)
                ' gives 6.
                FromDatePicker.Value = Now.AddDays(-((CInt(System.DateTime.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                ' The month is zero-padded to fit the MM/dd/yyyy pattern and parsed with the US
                ' culture. For example, month 3 becomes 03/01/ followed by the year, which is the
                ' first of that month.
                If Now.Month < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January the previous month is December of the year before. Other months are
                ' padded as in This month.
                If (Now.Month - 1) = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & (Now.Year - 1), "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ElseIf (Now.Month - 1) < 10 Then
                    FromDatePicker.Value = Date.ParseExact("0" & (Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact((Now.Month - 1) & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                ' Subtracting the day of the month plus one lands in the previous month; on the
                ' 15th it moves back 16 days. That date is passed to
                ' AppUtilities.GetLastDayOfMonth for the end of the range.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                ' The range starts on the first of January of the current year.
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
            Case "Custom"
                'Do nothing
        End Select
        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged

        'Refresh Grid
        StartSearch()
    End Sub

    'Show or hide the search hint
    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The hint label overlays the empty keyword box and hides as soon as any text is typed,
        ' even spaces.
        If KeywordTextBox.Text = "" Then
            SearchMaskLabel.Visible = True
        Else
            SearchMaskLabel.Visible = False
        End If
    End Sub

    'Code to change combo selection index
    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        ' Editing a date marks the period as Custom (index 9) while the period handler is
        ' detached, so the combo does not overwrite the dates the user just chose.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9 'Custom
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged

        'Refresh Grid
        StartSearch()
    End Sub

    'Code to change combo selection index
    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        ' Same as for the end date: marks the period Custom without running the period handler,
        ' then searches.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9 'Custom
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged

        'Refresh Grid
        StartSearch()
    End Sub

    'Code to set focus to search textbox
    Private Sub SearchMaskLabel_Click(sender As Object, e As EventArgs) Handles SearchMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    'For filter selection change
    Private Sub FilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FilterComboBox.SelectedIndexChanged
        ' Changing the return type filter reruns the search and puts focus back in the keyword
        ' box.
        StartSearch()
        KeywordTextBox.Focus()
    End Sub

    'Delete selected returns
    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked
        'Check user permissions
        If UserRights.IsAllowed("sale_return", "Delete") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' One confirmation and one passcode prompt cover the whole batch. Each ticked row is then
        ' passed to DeleteFunction with IsForceDelete False, which skips its own prompts.
        Dim Message As DialogResult = MessageBox.Show(String.Format("Are you sure to delete selected sale return(s)?" & Environment.NewLine & Environment.NewLine &
                                                                    "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Message <> Windows.Forms.DialogResult.No Then
            If DashboardForm.ApprovalCode = String.Empty OrElse New PasscodeForm().ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Ac As DataGridViewCell
                ' Moving the current cell to column 1 takes it off the check box column, so a tick
                ' still being edited is committed before the rows are read.
                Ac = ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(1)
                ReturnsGrid.CurrentCell = Ac
                ReturnsGrid.ClearSelection()
                Dim selectedCount As Integer = 0
                Dim ReturnId As String = String.Empty
                ' Rows with cell 0 ticked are deleted one at a time, each in its own transaction,
                ' so a failure stops only that row. selectedCount counts only the deletes that
                ' committed.
                For Each row As DataGridViewRow In ReturnsGrid.Rows
                    If Convert.ToBoolean(row.Cells(0).Value) = True Then
                        ReturnId = row.Cells(12).Value.ToString
                        DeleteFunction(ReturnId, row.Cells(6).Value.ToString, False)
                        If LastDeleteSucceeded = True Then
                            selectedCount = selectedCount + 1
                        End If
                    End If
                Next
                ' If no row was ticked, or none committed, the user is told to select records.
                ' Otherwise one refresh follows all the deletes.
                If selectedCount > 0 Then
                    MessageBox.Show(selectedCount & " sale return(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    StartSearch()
                Else
                    MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub

    'Select all rows
    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        Dim Ac As DataGridViewCell
        Ac = ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(1)
        ReturnsGrid.CurrentCell = Ac
        ReturnsGrid.ClearSelection()
        ' The select-all handler is detached because SelectAllGridRows sets
        ' SelectAllCheckBox.Checked, which would otherwise call SelectAllGridRows again and undo
        ' the toggle.
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        SelectAllGridRows()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    'Toggle the check mark of all grid rows
    Private Sub SelectAllGridRows()
        Dim i As Integer = 0
        ' Toggles by isAllSelected, not by the rows' current ticks. If all are marked selected it
        ' clears every row, otherwise it ticks every row, and the box and the flag are updated to
        ' match.
        If isAllSelected = True Then
            For i = 0 To ReturnsGrid.RowCount - 1 Step 1
                ReturnsGrid.Rows(i).Cells("SelectAll").Value = False
            Next
            SelectAllCheckBox.Checked = False
            isAllSelected = False
        Else
            For i = 0 To ReturnsGrid.RowCount - 1 Step 1
                ReturnsGrid.Rows(i).Cells("SelectAll").Value = True
            Next
            isAllSelected = True
            SelectAllCheckBox.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Called when the user ticks or clears the box. SelectAllGridRows then sets Checked to the
    ''' value the box already holds, so no second event follows as long as isAllSelected matches the
    ''' box.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        Dim Ac As DataGridViewCell
        Ac = ReturnsGrid.Rows(ReturnsGrid.CurrentCell.RowIndex).Cells(1)
        ReturnsGrid.CurrentCell = Ac
        ReturnsGrid.ClearSelection()
        SelectAllGridRows()
    End Sub
#End Region

#Region "Excel"
    'Export the listed returns to excel
    Private Sub ExportButton_Click(sender As Object, e As EventArgs) Handles ExportButton.Click
        'Check export restriction
        If IsExportRestricted = False Then
            ' Skipped entirely when IsExportRestricted was set in Shown.
            Dim Message As DialogResult = MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Message <> Windows.Forms.DialogResult.No Then

                Dim datatoexcel As New DataTable
                ' DefaultView.ToTable copies the rows in the order of the table's default view, so
                ' the export works on a copy and the grid's table is left untouched.
                datatoexcel = dt_Searched_SalesReturns.DefaultView.ToTable
                ' A text SNo column is inserted first and Id is dropped, which leaves eleven
                ' columns: SNo plus ten query columns.
                datatoexcel.Columns.Add("SNo", GetType(System.String)) _
                                     .SetOrdinal(0)
                datatoexcel.Columns.Remove("Id")
                Dim i As Integer = 0
                ' snumber is a String, but += 1 adds numerically, so the rows get 1, 2, 3 and so
                ' on.
                Dim snumber As String = 1
                For Each rows As DataRow In datatoexcel.Rows
                    datatoexcel.Rows(i)("SNo") = snumber
                    snumber += 1
                    i = i + 1
                Next
                i = 0
                ' After the reorder the columns run SNo, ReturnType, ReturnNo, TranDate,
                ' InvoiceNo, ClientName, MobileNo, Address, ClientGSTIN, ClientState, TotalAmount.
                ' The sheet widths, formats and header labels below rely on this order.
                datatoexcel.Columns("ReturnType").SetOrdinal(1)
                datatoexcel.Columns("ReturnNo").SetOrdinal(2)
                datatoexcel.Columns("TranDate").SetOrdinal(3)
                datatoexcel.Columns("InvoiceNo").SetOrdinal(4)
                datatoexcel.Columns("ClientName").SetOrdinal(5)
                datatoexcel.Columns("MobileNo").SetOrdinal(6)
                datatoexcel.Columns("Address").SetOrdinal(7)
                datatoexcel.Columns("ClientGSTIN").SetOrdinal(8)
                datatoexcel.Columns("ClientState").SetOrdinal(9)
                datatoexcel.Columns("TotalAmount").SetOrdinal(10)

                Try

                    Dim excel As New OfficeOpenXml.ExcelPackage()
                    Dim workSheet = excel.Workbook.Worksheets.Add("Sale Returns")
                    ' LoadFromDataTable with headers writes the column names in row 1 and the data
                    ' from row 2. The names in row 1 are replaced by readable labels further down.
                    workSheet.Cells("A1").LoadFromDataTable(datatoexcel, True)

                    'Font and number formats
                    workSheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                    ' After the reorder, column 4 (D) holds TranDate and column 11 (K) holds
                    ' TotalAmount.
                    workSheet.Column(4).Style.Numberformat.Format = "dd-MMM-yy"
                    workSheet.Column(11).Style.Numberformat.Format = "0.00"

                    'set column width
                    workSheet.Column(1).Width = 15
                    workSheet.Column(2).Width = 15
                    workSheet.Column(3).Width = 15
                    workSheet.Column(4).Width = 15
                    workSheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
                    workSheet.Column(5).Width = 15
                    ' The wider columns 6, 8 and 10 hold the customer name, address and state.
                    workSheet.Column(6).Width = 40
                    workSheet.Column(7).Width = 15
                    workSheet.Column(8).Width = 40
                    workSheet.Column(9).Width = 15
                    workSheet.Column(10).Width = 25
                    workSheet.Column(11).Width = 15

                    'Adding header in excel
                    workSheet.Cells("A1").Value = "SNo."
                    workSheet.Cells("B1").Value = "Type"
                    workSheet.Cells("C1").Value = "Return No."
                    workSheet.Cells("D1").Value = "Date"
                    workSheet.Cells("E1").Value = "Invoice No."
                    workSheet.Cells("F1").Value = "Customer Name"
                    workSheet.Cells("G1").Value = "Contact No."
                    workSheet.Cells("H1").Value = "Address"
                    workSheet.Cells("I1").Value = "GSTIN"
                    workSheet.Cells("J1").Value = "State"
                    workSheet.Cells("K1").Value = "Total Amount"

                    'Setting of header in excel
                    Dim HeaderCells As OfficeOpenXml.ExcelRange = workSheet.Cells("A1: XFD1")
                    ' The range A1 to XFD1 spans the whole first row, so the header styling
                    ' reaches past the eleven used columns.
                    HeaderCells.Style.Font.Bold = True
                    HeaderCells.Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                    HeaderCells.Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                    HeaderCells.Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                    HeaderCells.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                    'Preparing filename for excel
                    Dim sfd As New System.Windows.Forms.SaveFileDialog()
                    ' Dates become day_month_year for the suggested file name. For example, day 5
                    ' of month 4 gives 05_04_ followed by the year.
                    Dim fston As String = Format(Search_StartDate, "dd-MM-yyyy").Replace("-", "_")
                    Dim fendon As String = Format(Search_EndDate, "dd-MM-yyyy").Replace("-", "_")
                    sfd.FileName = "Sale_Returns_" & fston & "_to_" & fendon
                    sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                    sfd.FilterIndex = 1
                    ' Cancelling the save dialog writes nothing and just resets the cursor.
                    If sfd.ShowDialog() = DialogResult.OK Then
                        ' File.Create makes or empties the file and is closed at once, so
                        ' WriteAllBytes can open it and write the package bytes. Process.Start
                        ' then opens the saved file with its associated program.
                        Dim SaveExcel = File.Create(sfd.FileName)
                        SaveExcel.Close()
                        File.WriteAllBytes(sfd.FileName, excel.GetAsByteArray)
                        SaveExcel.Dispose()
                        Me.Cursor = Cursors.Default
                        Process.Start(sfd.FileName)
                    End If
                    Me.Cursor = Cursors.Default
                    HeaderCells.Dispose()
                    workSheet.Dispose()
                    excel.Dispose()
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

#End Region

End Class
