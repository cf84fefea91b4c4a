Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports Microsoft.Reporting.WinForms
Imports System.Globalization


Public Class EarnedPointsReportForm

    'Shared variables
    Dim conString As String = BillingData.GetConnectionString()    'Holds the connectionstring
    ''' <summary>
    ''' Only GetDPReportSettings uses this connection. The search declares its own in a Using block
    ''' that shadows this field.
    ''' </summary>
    Dim sqlCon As New SqlCeConnection(conString)           'Holds the SQL connection
    Dim CurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol    'Currency symbol of en-IN culture
    Dim SAllFromDate As Date                'Stores From date value
    Dim SAllToDate As Date                  'Stores Up to date value

    Dim AllDataDB As New DataTable          'Holds data from database
    Dim AllDataDisplay As New DataTable     'Data in Query Suitable format (before loading grid, column header renaming and formatting)
    Dim CloseApp As Boolean = False         'Used to track background worker thread status during form closing
    Dim IsDataChanged As Boolean = False    'Signals that search data must be prepared again for print or export
    Dim SAllClient As String = String.Empty       'Stores Client value
    Dim SAllInvoice As String = String.Empty      'Stores Invoice No. value
    Dim SAllContact As String = String.Empty      'Stores Contact No. value
    Dim SAllType As String = String.Empty          'Stores filter on Type
    Dim ClientNamesAll As New DataTable      'Table containing the unique client names
    Dim ClientListDict As New Dictionary(Of String, String)     'Dictionary to store client names for autocomplete
    Dim IsFromSuggestion As Boolean = False        'Flag = True when suggestion is selected, to prevent propagation, handling in textchange event
    Dim RedeemPointValue As String = String.Empty      'Holds redeem point value
    Dim emaildisabled As Boolean = False               'Used when export features are not available
    Dim DPReportsLogo As New DataTable                 'Holds report header data
    Dim PdfFilepath As String = String.Empty           'Holds pdf file path

    Private Sub EarnedPointsReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)    ' Shows icon in taskbar

        'PERMISSIONS - NO VIEW RIGHT
        If UserRights.IsAllowed("earned_point_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Exit Sub stops the rest of Load, so no lookup, settings read or search runs for a
            ' user without view rights.
            Me.Close()
            Exit Sub
        End If


        'Load to and from datepicker values
        DateFromPicker.Value = AppUtilities.AddDaysTo(Now(), -7)       'Defaults to last 7 days
        DateUpToPicker.Value = Now()                                        'Defaults to today

        SAllFromDate = DateFromPicker.Value.Date      'Erase time part from date
        SAllToDate = DateUpToPicker.Value.Date

        'Load datagridview top 7 days
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False
        TypeComboBox.SelectedIndex = 0


        LoadClientNamesAutoComplete()   'Load and cache client names for autocomplete
        MakeSearchTable()            'Make search display table 
        ' The point rate must be loaded before ExecuteSearch so that the first completed search
        ' can price the total points.
        GetDPReportSettings()          'Getting the settings from database
        ExecuteSearch()

    End Sub

    ''' <summary>
    ''' Positions matter more than names here: Col1 to Col9 feed the report and the Excel sheet in
    ''' order. Adding these columns a second time throws on duplicate names, so this runs once per
    ''' form.
    ''' </summary>
    Private Sub MakeSearchTable()
        'Make AllDataDisplay for search results
        AllDataDisplay.Columns.Add("Col1", GetType(String))
        AllDataDisplay.Columns.Add("Col2", GetType(String))
        AllDataDisplay.Columns.Add("Col3", GetType(String))
        AllDataDisplay.Columns.Add("Col4", GetType(String))
        AllDataDisplay.Columns.Add("Col5", GetType(String))
        AllDataDisplay.Columns.Add("Col6", GetType(String))
        AllDataDisplay.Columns.Add("Col7", GetType(String))
        AllDataDisplay.Columns.Add("Col8", GetType(String))
        AllDataDisplay.Columns.Add("Col9", GetType(String))
    End Sub
    Private Sub LoadClientNamesAutoComplete()
        ClientNamesAll = BillingData.LoadLookupTable("uniqueclientnames")     'Fetch client name table

        For Each row As DataRow In ClientNamesAll.Rows
            ' Dictionary.Add throws if a name comes back twice, so the lookup must return distinct
            ' names. The lowercase copy lets TextChanged match without regard to case.
            ClientListDict.Add(row("FullName").ToString, row("FullName").ToString.ToLower)    'Add all client names to dictionary list
        Next

    End Sub
    Private Sub CustomerNameBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerNameBox.TextChanged
        'Popup suggestion when user types in some text
        Dim SuggestText As String
        If Trim(CustomerNameBox.Text).Count > 0 Then      'If there is atleast some text
            ClientSuggestionList.Items.Clear()                  'Clear item list
            SuggestText = Trim(CustomerNameBox.Text).ToLower 'Convert text to lowercase and trim whitespaces
            For Each kvp As KeyValuePair(Of String, String) In ClientListDict
                If kvp.Value.Contains(SuggestText) Then     'If a client dictionary text having lowercase key contains the search text
                    ClientSuggestionList.Items.Add(kvp.Key)       'Add to list items
                End If
            Next
            If ClientSuggestionList.Items.Count > 0 Then         'If item list contains atleast one item
                ' Height grows by 20 pixels per item, so 3 matches give 60. From 10 matches on, it
                ' stays at 145 and the list scrolls.
                If ClientSuggestionList.Items.Count < 10 Then
                    ClientSuggestionList.Height = 20 * ClientSuggestionList.Items.Count 'Set height dynamically
                Else
                    ClientSuggestionList.Height = 145                      'Or keep to maximum
                End If
                ' A CustomerNameBox LostFocus caused by clicking into the list leaves the list
                ' open; see CustomerNameBox_LostFocus.
                IsFromSuggestion = False                    'Clear any pending suggestion selection flag
                ClientSuggestionList.Visible = True                  'Make item list visible
            Else
                ClientSuggestionList.Visible = False        'Hide list if no item present
            End If
        Else
            HideClientSuggestions()    'If no text or (len(trim)=0), hide list
        End If
    End Sub
    Private Sub CustomerNameBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CustomerNameBox.KeyDown
        If e.KeyCode = Keys.Tab Then                  'If Tab key pressed, Make items invisible, handle keyevent, exit sub
            ContactNoBox.Focus()
            HideClientSuggestions()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then   'If down arrow key pressed
            If ClientSuggestionList.Visible Then                              'If list is visible,
                ClientSuggestionList.SelectedIndex = 0                       'Initialize selected index to first element
                IsFromSuggestion = True                     'Set suggestion selection flag
                ClientSuggestionList.Focus()                             'Give focus to listbox
                e.Handled = True                                    'Set key handled to true, default handling doesn't occur in base code
            Else
                ' With the list hidden, Down opens it with every client name, not a filtered
                ' subset.
                For Each kvp As KeyValuePair(Of String, String) In ClientListDict
                    ClientSuggestionList.Items.Add(kvp.Key)
                Next
                If ClientSuggestionList.Items.Count > 0 Then         'If item list contains atleast one item
                    If ClientSuggestionList.Items.Count < 10 Then
                        ClientSuggestionList.Height = 20 * ClientSuggestionList.Items.Count 'Set height dynamically
                    Else
                        ClientSuggestionList.Height = 145                      'Or keep to maximum
                    End If
                    ClientSuggestionList.PerformLayout()                 'Perform a layout operation compute correct height
                    ClientSuggestionList.Visible = True                  'Make item list visible
                    ClientSuggestionList.SelectedIndex = 0                       'Initialize selected index to first element
                    IsFromSuggestion = True                     'Set suggestion selection flag
                    ClientSuggestionList.Focus()                             'Give focus to listbox
                End If
                e.Handled = True                                    'Set key handled to true, default handling doesn't occur in base code
            End If
        ElseIf e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then   'If up arrow key pressed
            If ClientSuggestionList.Visible Then                              'If list is visible,
                ClientSuggestionList.SelectedIndex = ClientSuggestionList.Items.Count - 1                        'Initialize selected index to last element
                IsFromSuggestion = True                     'Set suggestion selection flag
                ClientSuggestionList.Focus()                             'Give focus to listbox
                e.Handled = True                                    'Set key handled to true, default handling doesn't occur in base code
            Else        'If list is invisible
                For Each kvp As KeyValuePair(Of String, String) In ClientListDict  'Load elements from dictionary to item list
                    ClientSuggestionList.Items.Add(kvp.Key)
                Next
                If ClientSuggestionList.Items.Count > 0 Then         'If item list contains atleast one item
                    If ClientSuggestionList.Items.Count < 10 Then
                        ClientSuggestionList.Height = 20 * ClientSuggestionList.Items.Count 'Set height dynamically
                    Else
                        ClientSuggestionList.Height = 145                      'Or keep to maximum
                    End If
                    ClientSuggestionList.PerformLayout()                 'Perform a layout operation compute correct height
                    ClientSuggestionList.Visible = True                  'Make item list visible
                    ClientSuggestionList.SelectedIndex = ClientSuggestionList.Items.Count - 1                        'Initialize selected index to last element
                    IsFromSuggestion = True                     'Set suggestion selection flag
                    ClientSuggestionList.Focus()                             'Give focus to listbox
                End If
                e.Handled = True                                    'Set key handled to true, default handling doesn't occur in base code
            End If
        End If

    End Sub
    Private Sub HideClientSuggestions()
        ClientSuggestionList.Visible = False
        ClientSuggestionList.Items.Clear()
    End Sub
    Private Sub ClientSuggestionList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ClientSuggestionList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Setting Text raises TextChanged, which refills and shows the list again.
            ' HideClientSuggestions must come after this assignment to leave the list hidden.
            CustomerNameBox.Text = ClientSuggestionList.SelectedItem
            ContactNoBox.Focus()
            HideClientSuggestions()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            HideClientSuggestions()
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub ClientSuggestionList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ClientSuggestionList.MouseClick
        ' A click on empty space leaves SelectedIndex at -1, and this check skips copying in that
        ' case.
        If ClientSuggestionList.Items.Count > 0 And ClientSuggestionList.SelectedIndex > -1 Then
            CustomerNameBox.Text = ClientSuggestionList.SelectedItem
            ContactNoBox.Focus()
            HideClientSuggestions()
        End If
    End Sub

    Private Sub CustomerNameBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerNameBox.LostFocus
        If IsFromSuggestion Then        'If focus was set from suggestion selection
            IsFromSuggestion = False    'Reset the suggestion selection flag
        ElseIf ClientSuggestionList.Visible AndAlso ClientSuggestionList.RectangleToScreen(ClientSuggestionList.ClientRectangle).Contains(Control.MousePosition) Then
            'Focus is moving into the list by mouse, keep it open
        Else                           'If not from suggestion, then clear suggestions
            HideClientSuggestions()
        End If
    End Sub

    Private Sub ClientSuggestionList_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ClientSuggestionList.PreviewKeyDown
        ' A ListBox does not treat Tab as an input key, so KeyDown never sees it. Marking it as
        ' input here is what lets Tab accept the highlighted name.
        If e.KeyData = Keys.Tab Then
            CustomerNameBox.Text = ClientSuggestionList.SelectedItem
            ContactNoBox.Focus()
            HideClientSuggestions()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub ClientSuggestionList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClientSuggestionList.LostFocus
        HideClientSuggestions()
    End Sub

    Private Sub Form_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        HideClientSuggestions()
    End Sub

    Public Sub ExecuteSearch()
        ' While a search is still running, a second one is refused, not queued.
        If SearchWorker.IsBusy <> True Then
            TotalPointsLabel.Text = "Total Points : 0"
            PointsValueLabel.Text = "Points Value : " + CurrencySymbol + " 0.00"
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            ' DoWork runs on a background thread and reads only these copied fields, never the
            ' controls, so every filter must be copied here before RunWorkerAsync.
            SAllClient = Trim(CustomerNameBox.Text)
            SAllInvoice = Trim(InvoiceNoBox.Text)
            SAllContact = Trim(ContactNoBox.Text)
            ' Index 0 is "Any", which leaves the type filter out of the query.
            If TypeComboBox.SelectedIndex > 0 Then       'If filter is selected
                SAllType = TypeComboBox.SelectedItem
            Else
                SAllType = String.Empty            'disable type filter
            End If
            ' The worker, the report title and the file names all use these copies, so they stay
            ' the same even if the pickers change during a search.
            SAllFromDate = DateFromPicker.Value.Date      'Erase time part from date
            SAllToDate = DateUpToPicker.Value.Date
            ResultsGroupBox.Text = "Points earned from " + Format(SAllFromDate, "dd-MMM-yyyy") + " to " + Format(SAllToDate, "dd-MMM-yyyy")
            SearchWorker.RunWorkerAsync()    'Start Background search
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub

    Private Sub SearchWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        Dim SearchString As String = "Select P.TranDate, P.TranType, C.FullName, C.MobileNo, P.InvoiceNo, P.InvoiceAmt, P.PointsEarned, P.ExpiringOn from PointsEarned P, ClientRegister C WHERE C.ClientId = P.ClientId and TranDate >= @FromDate and TranDate <= @ToDate "
        Dim WhereString As String = String.Empty              'Stores the where caluse of the select string at later stage
        Dim OrderbyString As String = String.Empty

        'Dynamically create where string clause with wildcard for like operator so that query can work for starting letters
        If Not SAllClient = String.Empty Then
            WhereString = "C.FullName like @FullName"
        End If

        If Not SAllContact = String.Empty Then
            If WhereString = String.Empty Then
                WhereString = "C.MobileNo like @ContactNo"
            Else
                WhereString = WhereString & " and C.MobileNo like @ContactNo"
            End If
        End If

        If Not SAllInvoice = String.Empty Then
            If WhereString = String.Empty Then
                WhereString = "P.InvoiceNo like @InvoiceNo"
            Else
                WhereString = WhereString & " and P.InvoiceNo like @InvoiceNo"
            End If
        End If


        If Not SAllType = String.Empty Then
            If WhereString = String.Empty Then
                WhereString = "P.TranType like @Type"
            Else
                WhereString = WhereString & " and P.TranType like @Type"
            End If
        End If

        OrderbyString = " Order By P.Id ASC"           'Order by Id ascending

        'Construct the full Query string with where clause
        If WhereString = String.Empty Then
            ' The base query already ends in a WHERE with the date range, so extra conditions are
            ' joined with " and ". With no filters, only the ORDER BY is added.
            SearchString = SearchString + WhereString + OrderbyString
        Else
            SearchString = SearchString + " and " + WhereString + OrderbyString
        End If

        'Using clause for Automatic resource cleanup
        Using sqlCon As New SqlCeConnection(conString)
            Using ComSearch As New SqlCeCommand(SearchString, sqlCon)
                With ComSearch
                    ' Wrapping the text in % on both sides matches it anywhere in the column, so
                    ' "ram" also finds a name that contains it in the middle. All four parameters
                    ' are always added, whatever filters are in WhereString.
                    .Parameters.AddWithValue("FullName", "%" & SAllClient & "%")            'Wildcard % needed for like operator
                    .Parameters.AddWithValue("ContactNo", "%" & SAllContact & "%")          'Wildcard % needed for like operator
                    .Parameters.AddWithValue("InvoiceNo", "%" & SAllInvoice & "%")          'Wildcard % needed for like operator
                    .Parameters.AddWithValue("Type", "%" & SAllType & "%")
                    .Parameters.AddWithValue("FromDate", SAllFromDate)
                    .Parameters.AddWithValue("ToDate", SAllToDate)

                    Using DAdapterSearch As New SqlCeDataAdapter(ComSearch)
                        ' The grid is bound to AllDataDB. A fresh table replaces the old one
                        ' instead of being refilled, so no rows from the previous search remain.
                        AllDataDB = New DataTable    'Must instantiate new datatable so that no data is retained from previous search
                        DAdapterSearch.Fill(AllDataDB)        'Fill the above datatable with results
                    End Using
                End With
            End Using
        End Using

        ' GetDataSuitableForQuery runs on the worker thread here. It touches only AllDataDisplay,
        ' so it must not be changed to read or update controls.
        IsDataChanged = True      'Signal to suggest data is changed
        GetDataSuitableForQuery()   'Prepares the suitable datatable for view query and pdf creation from search results above

    End Sub
    Private Sub SearchWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' FormClosing cancels a close while a search runs and sets CloseApp. By the time this
        ' handler runs, IsBusy is already False, so this Close goes through instead of being
        ' cancelled again.
        If CloseApp = True Then      'Conditional denying data display

            Me.Close()      'Resume closing as background work has completed
            CloseApp = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' Column 6 is Amount with format "c". The en-IN provider gives the en-IN currency symbol
        ' and Indian grouping, so 123456.5 shows as 1,23,456.50 after the symbol.
        ResultsGrid.Columns(6).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' RowTemplate only affects rows created after it is set, so the height has to be set
        ' before the DataSource assignment below.
        ResultsGrid.RowTemplate.Height = 35
        ResultsGrid.DataSource = AllDataDB           'Bind to grid
        ' Binding selects the first cell by default. Clearing the selection leaves no row
        ' highlighted.
        ResultsGrid.ClearSelection()

        'If Search result nil
        If AllDataDB.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If

        'Calculate Sum of Points
        Dim SumPoints As Decimal
        SumPoints = 0
        ' Compute returns DBNull when there are no rows, so "0" is used instead and converted to
        ' Decimal. IIf evaluates both branches, so the SUM is computed twice.
        SumPoints = IIf(IsDBNull(AllDataDB.Compute("SUM(PointsEarned)", "")), "0", AllDataDB.Compute("SUM(PointsEarned)", ""))

        'Calculation of points value 
        TotalPointsLabel.Text = "Total Points : " + SumPoints.ToString(("N0"), CultureInfo.GetCultureInfo("en-IN"))    'N0 = zero decimal point formatting 1,234
        ' Val returns 0 for an empty or non-numeric RedeemPointValue, so the value reads 0.00 when
        ' the setting is missing. For example, 1,250 points at 0.25 per point gives 312.50.
        PointsValueLabel.Text = "Points Value : " + CurrencySymbol + " " + (Val(SumPoints * (Val(RedeemPointValue)))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Reads the point rate from the first AppSettings row only; a NULL value leaves
    ''' RedeemPointValue empty. This uses the shared sqlCon, unlike the search, which opens its own
    ''' connection.
    ''' </summary>
    Private Sub GetDPReportSettings()
        sqlCon.Open()


        Dim query As String = "Select RedeemPointValue from AppSettings"
        Dim comm As New SqlCeCommand(query, sqlCon)
        Dim PointReader As SqlCeDataReader = comm.ExecuteReader
        If PointReader.Read Then      'Note: It is Read() method not read
            If Not PointReader("RedeemPointValue") Is System.DBNull.Value Then
                RedeemPointValue = PointReader("RedeemPointValue").ToString
            End If
        End If
        PointReader.Close()      'Release resources

        sqlCon.Close()
    End Sub

    'Update SerialNo field w.r.t sort. Upon sorting SerialNo field maintains the grid sort order
    Private Sub ResultsGrid_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ResultsGrid.RowPrePaint
        ' SerialNo has no DataPropertyName, so its value is written at paint time from the display
        ' position. After any sort the numbers still run 1, 2, 3 from top to bottom.
        If e.RowIndex >= 0 Then
            If Not Equals(ResultsGrid.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then ResultsGrid.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1             'Create Serial No column
        End If
    End Sub

    'Mark data as changed if sorted
    Private Sub ResultsGrid_Sorted(sender As Object, e As EventArgs) Handles ResultsGrid.Sorted
        ' Sorting the bound grid sorts AllDataDB.DefaultView, and GetDataSuitableForQuery reads
        ' that view. Flagging the change makes print and export follow the sort the user sees.
        IsDataChanged = True      'Signal to suggest data is changed
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        ExecuteSearch()
    End Sub

    Private Sub ResetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        TypeComboBox.SelectedIndex = 0
        CustomerNameBox.Text = ""
        InvoiceNoBox.Text = ""
        ContactNoBox.Text = ""
        'Reset datepicker values to default
        DateFromPicker.Value = AppUtilities.AddDaysTo(Now(), -7)       'Defaults to last 7 days
        DateUpToPicker.Value = Now()
        ExecuteSearch()
    End Sub
    Private Sub EarnedPointsReportForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SearchWorker.IsBusy = True Then
            CloseApp = True         'Signal main thread to close
            If (SearchWorker.IsBusy = True) Then
                SearchWorker.CancelAsync()       'Cancel Worker Thread - Sends cancel signal to workerthread
                ' The form is disabled rather than closed because DoWork never reads
                ' CancellationPending. The query runs to its end, and RunWorkerCompleted then
                ' closes the form.
                e.Cancel = True                     'Closing cancelled
                Me.Enabled = False
            End If
        End If

    End Sub

    Private Sub EarnedPointsReportForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()             'Close form on pressing escape        
            e.Handled = True
        End If
    End Sub

    Private Sub EarnedPointsReportForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Release resources
        AllDataDB = Nothing     'Release resource
        AllDataDisplay = Nothing
    End Sub

    'Shows data for today
    Private Sub TodayLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodayLabel.Click
        HideClientSuggestions()

        ' Both pickers get the current time, and ExecuteSearch keeps only the date part.
        DateFromPicker.Value = Now()
        DateUpToPicker.Value = Now()

        ExecuteSearch()
    End Sub

    'Shows data for yesterday
    Private Sub YesterdayLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YesterdayLabel.Click
        HideClientSuggestions()

        DateFromPicker.Value = AppUtilities.AddDaysTo(Now(), -1)
        DateUpToPicker.Value = AppUtilities.AddDaysTo(Now(), -1)

        ExecuteSearch()
    End Sub

    'Shows data for last 7 days
    Private Sub Last7DaysLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last7DaysLabel.Click
        HideClientSuggestions()

        DateFromPicker.Value = AppUtilities.AddDaysTo(Now(), -7)
        DateUpToPicker.Value = Now()

        ExecuteSearch()
    End Sub

    'Shows data for last 30 days
    Private Sub Last30DaysLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last30DaysLabel.Click
        HideClientSuggestions()

        DateFromPicker.Value = AppUtilities.AddDaysTo(Now(), -30)
        DateUpToPicker.Value = Now()

        ExecuteSearch()
    End Sub

    'Prepare the table from search data suitable for query building
    Private Sub GetDataSuitableForQuery()
        'Get the search table data suitable for Query building

        If IsDataChanged = True Then
            Dim Counter As Integer = 1
            Dim col1 As String = String.Empty,
                col2 As String = String.Empty,
                col3 As String = String.Empty,
                col4 As String = String.Empty,
                col5 As String = String.Empty,
                col6 As String = String.Empty,
                col7 As String = String.Empty,
                col8 As String = String.Empty
            AllDataDisplay.Clear()      'Clear data in search results table
            ' ToTable copies rows in the view's current sort order, which is the grid order after
            ' a column header click.
            For Each drow As DataRow In AllDataDB.DefaultView.ToTable.Rows         'Loop through every row in search results table
                col1 = Format(CDate(drow("TranDate")), "dd-MMM-yy")
                col2 = drow("TranType").ToString
                col3 = drow("FullName").ToString
                col4 = drow("MobileNo").ToString()
                col5 = drow("InvoiceNo").ToString()
                col6 = (New Decimal(Val(drow("InvoiceAmt").ToString))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                ' N2 with en-IN gives two decimals and Indian grouping, so 1234.5 becomes
                ' 1,234.50.
                col7 = (New Decimal(Val(drow("PointsEarned").ToString))).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                If Not drow("ExpiringOn") Is DBNull.Value Then
                    ' Rows with no expiry get an empty cell instead of being passed to CDate.
                    col8 = Format(CDate(drow("ExpiringOn")), "dd-MMM-yy")       'Some items may be empty and dbnull
                Else
                    col8 = String.Empty
                End If

                ' Counter fills Col1 as the serial number. Col2 to Col9 hold date, type, name,
                ' contact, invoice, amount, points and expiry, in that order. The report dataset
                ' and the Excel captions depend on these positions.
                AllDataDisplay.Rows.Add(Counter, col1, col2, col3, col4, col5, col6, col7, col8)     'Add displayable data in different datatable
                Counter = Counter + 1
            Next
            IsDataChanged = False
        End If

    End Sub

    Private Sub ExportPdfButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportPdfButton.Click
        ' emaildisabled is set in the Shown handler and gates print, email, PDF and Excel alike.
        If emaildisabled = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ReportAction("EXPORT")
        Exit Sub
    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        If emaildisabled = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ReportAction("PRINT")
        Exit Sub
    End Sub

    Private Sub EmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click

        If emaildisabled = True Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ReportAction("EMAIL")
        Exit Sub
    End Sub
    Private Sub ReportAction(ByVal Action As String)
        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Rebuilds the display table only if a search or sort has happened since the last build.
        GetDataSuitableForQuery()     'Gets the data suitable for query

        'If no records to show may be because of not selecting the filter option
        If AllDataDisplay.Rows.Count <= 0 Then       'If No records on grid
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        DPReportsLogo = BillingData.GetHeaderPrintData("")
        Dim Report As New LocalReport
        Try
            ' The names DataSet1 and DataSet2 must match the dataset names in the embedded report
            ' definition.
            Report.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", DPReportsLogo))
            Report.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", AllDataDisplay))
            Report.ReportEmbeddedResource = "ZalvoVia.rptearnedpointreport.rdlc"
            ' Parameter names must match those declared in the report.
            Dim ReportParameter3 As New ReportParameter("documentTitle", "POINTS EARNED REPORT")
            Dim ReportParameter2 As New ReportParameter("timePeriod", "From " + Format((SAllFromDate), "dd-MM-yyyy") + " to " + Format((SAllToDate), "dd-MM-yyyy"))
            Dim ReportParameter = {ReportParameter2, ReportParameter3}
            Report.SetParameters(ReportParameter)

            'PDF EXPORT
            Dim Filepath As String = Path.Combine(Path.GetTempPath(), "ZalvoVia")
            ' The folder is emptied by deleting and recreating it, so only the current PDF
            ' remains. A file still open elsewhere makes Delete throw, which lands in the Catch
            ' below.
            If Not Directory.Exists(Filepath) Then
                Directory.CreateDirectory(Filepath)
            Else
                Directory.Delete(Filepath, True)
                Directory.CreateDirectory(Filepath)
            End If

            ' Dashes become underscores, so the file name reads
            ' Points_Earned_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim PdfNamefrom As String = Format((SAllFromDate), "dd-MM-yyyy").Replace("-", "_")
            Dim PdfNameUpTo As String = Format((SAllToDate), "dd-MM-yyyy").Replace("-", "_")
            Dim PdfName As String = "Points_Earned_" + PdfNamefrom + "_to_" + PdfNameUpTo + ".pdf"

            PdfFilepath = Filepath + "\" + PdfName       'Path for pdf file

            Dim Result As String = InvoicePrinter2.HandleReportAction(Action, Filepath, PdfName, PdfFilepath, Report, "", "")
            Report.Dispose()
            Me.Cursor = Cursors.Default

            ' SUCCESS shows a message only for EXPORT. Any result other than the three listed
            ' shows nothing.
            Select Case Result
                Case "SUCCESS"
                    If Action = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FILE IN USE"
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Report.Dispose()
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ExportExcelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportExcelButton.Click

        If emaildisabled = True Then
            Exit Sub
        End If

        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        GetDataSuitableForQuery()     'Gets the data suitable for query

        'If no records to show may be because of not selecting the filter option
        If AllDataDisplay.Rows.Count <= 0 Then       'If No records on grid
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Try
            Dim excel As New ExcelPackage

            Dim ExcelWorkSheet = excel.Workbook.Worksheets.Add("Points Earned")  'Header

            ' With the header flag set, row 1 first receives the names Col1 to Col9. The captions
            ' set below overwrite them, so they must stay after this load.
            ExcelWorkSheet.Cells("A1").LoadFromDataTable(AllDataDisplay, True)    'Load from datatable                 

            ' This font applies to every cell and is set before the header row is made bold below.
            ExcelWorkSheet.Cells.Style.Font.SetFromFont(New System.Drawing.Font("Calibri", 11))
            ExcelWorkSheet.Column(1).Width = 10
            ExcelWorkSheet.Column(2).Width = 20
            ExcelWorkSheet.Column(3).Width = 20
            ExcelWorkSheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            ExcelWorkSheet.Column(4).Width = 40
            ExcelWorkSheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            ExcelWorkSheet.Column(5).Width = 20
            ExcelWorkSheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            ExcelWorkSheet.Column(6).Width = 20
            ExcelWorkSheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left
            ExcelWorkSheet.Column(7).Width = 20
            ExcelWorkSheet.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            ExcelWorkSheet.Column(8).Width = 20
            ExcelWorkSheet.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right
            ExcelWorkSheet.Column(9).Width = 20
            ExcelWorkSheet.Column(9).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left

            ExcelWorkSheet.Cells("A1").Value = "S.No."
            ExcelWorkSheet.Cells("B1").Value = "Date"
            ExcelWorkSheet.Cells("C1").Value = "Type"
            ExcelWorkSheet.Cells("D1").Value = "Customer"
            ExcelWorkSheet.Cells("E1").Value = "Contact No."
            ExcelWorkSheet.Cells("F1").Value = "Invoice No."
            ExcelWorkSheet.Cells("G1").Value = "Amount"
            ExcelWorkSheet.Cells("H1").Value = "Points Earned"
            ExcelWorkSheet.Cells("I1").Value = "Expiring On"

            ' XFD is the last column of an xlsx sheet, so this styles the whole first row.
            Dim HeaderRange As ExcelRange = ExcelWorkSheet.Cells("A1:XFD1")
            With HeaderRange
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
            End With

            Dim Sfd As New SaveFileDialog
            Dim PdfNamefrom As String = Format((SAllFromDate), "dd-MM-yyyy").Replace("-", "_")
            Dim PdfNameUpTo As String = Format((SAllToDate), "dd-MM-yyyy").Replace("-", "_")
            Sfd.FileName = "Points_Earned_" + PdfNamefrom + "_to_" + PdfNameUpTo
            Sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            Sfd.FilterIndex = 1

            If Sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim filestr As IO.FileStream
                filestr = IO.File.Create(Sfd.FileName)
                filestr.Close()
                IO.File.WriteAllBytes(Sfd.FileName, excel.GetAsByteArray())
                filestr.Dispose()
                Me.Cursor = Cursors.Default
                ' Opens the saved file in its default application. If that fails, the Catch shows
                ' the generic error.
                Process.Start(Sfd.FileName)       'Opens file in default application
            End If
            Me.Cursor = Cursors.Default
            HeaderRange.Dispose()
            ExcelWorkSheet.Dispose()
            excel.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub EarnedPointsReportForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        'Disable export features when not permitted
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then

            ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultsGrid.MultiSelect = False
            ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            emaildisabled = True
            ToolTipHelp.SetToolTip(ExportExcelButton, "This feature is not available in the Lite Edition.")
            ToolTipHelp.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
            ToolTipHelp.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            ToolTipHelp.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If

    End Sub
End Class
